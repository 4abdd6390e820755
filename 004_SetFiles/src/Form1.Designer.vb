<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class Form1
	Inherits System.Windows.Forms.Form

	'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	
	'Windows フォーム デザイナーで必要です。
	Private components As System.ComponentModel.IContainer
	Public WithEvents btnCancel As System.Windows.Forms.Button
	Public WithEvents btnOK As System.Windows.Forms.Button
	Public WithEvents btnFolderA As System.Windows.Forms.Button
    Public WithEvents btnFolderB As System.Windows.Forms.Button
    Public WithEvents txtFolderB As System.Windows.Forms.TextBox
    Public WithEvents txtFolderA As System.Windows.Forms.TextBox
    Public WithEvents lblFolderB As System.Windows.Forms.Label
    Public WithEvents lblFolderA As System.Windows.Forms.Label
    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnFolderA = New System.Windows.Forms.Button()
        Me.btnFolderB = New System.Windows.Forms.Button()
        Me.txtFolderB = New System.Windows.Forms.TextBox()
        Me.txtFolderA = New System.Windows.Forms.TextBox()
        Me.lblFolderB = New System.Windows.Forms.Label()
        Me.lblFolderA = New System.Windows.Forms.Label()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(218, 99)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(73, 33)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "キャンセル"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(104, 99)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(73, 33)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "OK"
        '
        'btnFolderA
        '
        Me.btnFolderA.Location = New System.Drawing.Point(449, 17)
        Me.btnFolderA.Name = "btnFolderA"
        Me.btnFolderA.Size = New System.Drawing.Size(49, 20)
        Me.btnFolderA.TabIndex = 1
        Me.btnFolderA.Tag = "0"
        Me.btnFolderA.Text = "設定"
        '
        'btnFolderB
        '
        Me.btnFolderB.Location = New System.Drawing.Point(449, 51)
        Me.btnFolderB.Name = "btnFolderB"
        Me.btnFolderB.Size = New System.Drawing.Size(49, 20)
        Me.btnFolderB.TabIndex = 3
        Me.btnFolderB.Tag = "1"
        Me.btnFolderB.Text = "設定"
        '
        'txtFolderB
        '
        Me.txtFolderB.AcceptsReturn = True
        Me.txtFolderB.Location = New System.Drawing.Point(104, 51)
        Me.txtFolderB.Name = "txtFolderB"
        Me.txtFolderB.Size = New System.Drawing.Size(334, 19)
        Me.txtFolderB.TabIndex = 2
        Me.txtFolderB.Tag = "1"
        Me.txtFolderB.Text = "（学習者のパソコンからもアクセスできるフォルダーを指定してください。）"
        '
        'txtFolderA
        '
        Me.txtFolderA.AcceptsReturn = True
        Me.txtFolderA.Location = New System.Drawing.Point(104, 17)
        Me.txtFolderA.Name = "txtFolderA"
        Me.txtFolderA.Size = New System.Drawing.Size(334, 19)
        Me.txtFolderA.TabIndex = 0
        Me.txtFolderA.Tag = "0"
        Me.txtFolderA.Text = "Text1"
        '
        'lblFolderB
        '
        Me.lblFolderB.Location = New System.Drawing.Point(12, 54)
        Me.lblFolderB.Name = "lblFolderB"
        Me.lblFolderB.Size = New System.Drawing.Size(86, 18)
        Me.lblFolderB.TabIndex = 1
        Me.lblFolderB.Text = "複写先フォルダー"
        '
        'lblFolderA
        '
        Me.lblFolderA.Location = New System.Drawing.Point(12, 20)
        Me.lblFolderA.Name = "lblFolderA"
        Me.lblFolderA.Size = New System.Drawing.Size(86, 18)
        Me.lblFolderA.TabIndex = 0
        Me.lblFolderA.Text = "複写元フォルダー"
        '
        'Form1
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(511, 144)
        Me.Controls.Add(Me.btnFolderB)
        Me.Controls.Add(Me.btnFolderA)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.txtFolderB)
        Me.Controls.Add(Me.txtFolderA)
        Me.Controls.Add(Me.lblFolderB)
        Me.Controls.Add(Me.lblFolderA)
        Me.KeyPreview = True
        Me.Name = "Form1"
        Me.Text = "ファイルのセットアップ"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog

End Class
