<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormPassWordSet
#Region "Windows フォーム デザイナーによって生成されたコード "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'この呼び出しは、Windows フォーム デザイナーで必要です。
		InitializeComponent()
	End Sub
	'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Windows フォーム デザイナーで必要です。
	Private components As System.ComponentModel.IContainer
	Public WithEvents lblPassWord As System.Windows.Forms.Label
	Public WithEvents txtPassWord As System.Windows.Forms.TextBox
	Public WithEvents lblConfirm As System.Windows.Forms.Label
	Public WithEvents txtConfirm As System.Windows.Forms.TextBox
	Public WithEvents btnOK As System.Windows.Forms.Button
	Public WithEvents btnCancel As System.Windows.Forms.Button
	'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
	'Windows フォーム デザイナーを使用して変更できます。  
	'コード エディターを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.lblPassWord = New System.Windows.Forms.Label
		Me.txtPassWord = New System.Windows.Forms.TextBox
		Me.lblConfirm = New System.Windows.Forms.Label
		Me.txtConfirm = New System.Windows.Forms.TextBox
		Me.btnOK = New System.Windows.Forms.Button
		Me.btnCancel = New System.Windows.Forms.Button
		Me.SuspendLayout()
		'
		'lblPassWord
		'
		Me.lblPassWord.AutoSize = True
		Me.lblPassWord.Location = New System.Drawing.Point(12, 18)
		Me.lblPassWord.Name = "lblPassWord"
		Me.lblPassWord.TabIndex = 0
		Me.lblPassWord.Text = "パスワード"
		'
		'txtPassWord
		'
		Me.txtPassWord.Location = New System.Drawing.Point(130, 15)
		Me.txtPassWord.Name = "txtPassWord"
		Me.txtPassWord.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
		Me.txtPassWord.Size = New System.Drawing.Size(180, 22)
		Me.txtPassWord.TabIndex = 1
		'
		'lblConfirm
		'
		Me.lblConfirm.AutoSize = True
		Me.lblConfirm.Location = New System.Drawing.Point(12, 50)
		Me.lblConfirm.Name = "lblConfirm"
		Me.lblConfirm.TabIndex = 2
		Me.lblConfirm.Text = "確認のため再入力"
		'
		'txtConfirm
		'
		Me.txtConfirm.Location = New System.Drawing.Point(130, 47)
		Me.txtConfirm.Name = "txtConfirm"
		Me.txtConfirm.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
		Me.txtConfirm.Size = New System.Drawing.Size(180, 22)
		Me.txtConfirm.TabIndex = 3
		'
		'btnOK
		'
		Me.btnOK.Location = New System.Drawing.Point(100, 92)
		Me.btnOK.Name = "btnOK"
		Me.btnOK.Size = New System.Drawing.Size(97, 33)
		Me.btnOK.TabIndex = 4
		Me.btnOK.Text = "OK"
		'
		'btnCancel
		'
		Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.btnCancel.Location = New System.Drawing.Point(210, 92)
		Me.btnCancel.Name = "btnCancel"
		Me.btnCancel.Size = New System.Drawing.Size(97, 33)
		Me.btnCancel.TabIndex = 5
		Me.btnCancel.Text = "キャンセル"
		'
		'FormPassWordSet
		'
		Me.AcceptButton = Me.btnOK
		Me.CancelButton = Me.btnCancel
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.AutoSize = True
		Me.ClientSize = New System.Drawing.Size(330, 140)
		Me.Controls.Add(Me.lblPassWord)
		Me.Controls.Add(Me.txtPassWord)
		Me.Controls.Add(Me.lblConfirm)
		Me.Controls.Add(Me.txtConfirm)
		Me.Controls.Add(Me.btnOK)
		Me.Controls.Add(Me.btnCancel)
		Me.Name = "FormPassWordSet"
		Me.Text = "パスワードの設定"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region
End Class
