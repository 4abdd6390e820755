<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSetPaper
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
	Public WithEvents lblPaper As System.Windows.Forms.Label
	Public WithEvents cmbPaper As System.Windows.Forms.ComboBox
	Public WithEvents lblTop As System.Windows.Forms.Label
	Public WithEvents txtTop As System.Windows.Forms.TextBox
	Public WithEvents lblBottom As System.Windows.Forms.Label
	Public WithEvents txtBottom As System.Windows.Forms.TextBox
	Public WithEvents lblLeft As System.Windows.Forms.Label
	Public WithEvents txtLeft As System.Windows.Forms.TextBox
	Public WithEvents lblRight As System.Windows.Forms.Label
	Public WithEvents txtRight As System.Windows.Forms.TextBox
	Public WithEvents lblFont As System.Windows.Forms.Label
	Public WithEvents cmbFont As System.Windows.Forms.ComboBox
	Public WithEvents lblSize As System.Windows.Forms.Label
	Public WithEvents txtSize As System.Windows.Forms.TextBox
	Public WithEvents chkLand As System.Windows.Forms.CheckBox
	Public WithEvents btnOK As System.Windows.Forms.Button
	Public WithEvents btnPrint As System.Windows.Forms.Button
	Public WithEvents btnCancel As System.Windows.Forms.Button
	'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
	'Windows フォーム デザイナーを使用して変更できます。  
	'コード エディターを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.lblPaper = New System.Windows.Forms.Label
		Me.cmbPaper = New System.Windows.Forms.ComboBox
		Me.lblTop = New System.Windows.Forms.Label
		Me.txtTop = New System.Windows.Forms.TextBox
		Me.lblBottom = New System.Windows.Forms.Label
		Me.txtBottom = New System.Windows.Forms.TextBox
		Me.lblLeft = New System.Windows.Forms.Label
		Me.txtLeft = New System.Windows.Forms.TextBox
		Me.lblRight = New System.Windows.Forms.Label
		Me.txtRight = New System.Windows.Forms.TextBox
		Me.lblFont = New System.Windows.Forms.Label
		Me.cmbFont = New System.Windows.Forms.ComboBox
		Me.lblSize = New System.Windows.Forms.Label
		Me.txtSize = New System.Windows.Forms.TextBox
		Me.chkLand = New System.Windows.Forms.CheckBox
		Me.btnOK = New System.Windows.Forms.Button
		Me.btnPrint = New System.Windows.Forms.Button
		Me.btnCancel = New System.Windows.Forms.Button
		Me.SuspendLayout()
		'
		'lblPaper
		'
		Me.lblPaper.AutoSize = True
		Me.lblPaper.Location = New System.Drawing.Point(16, 19)
		Me.lblPaper.Name = "lblPaper"
		Me.lblPaper.Text = "用紙"
		'
		'cmbPaper
		'
		Me.cmbPaper.Location = New System.Drawing.Point(96, 16)
		Me.cmbPaper.Name = "cmbPaper"
		Me.cmbPaper.Items.AddRange(New Object() {"B4", "A4", "B5", "A3", "A5"})
		Me.cmbPaper.Size = New System.Drawing.Size(80, 22)
		Me.cmbPaper.TabIndex = 0
		'
		'lblTop
		'
		Me.lblTop.AutoSize = True
		Me.lblTop.Location = New System.Drawing.Point(16, 53)
		Me.lblTop.Name = "lblTop"
		Me.lblTop.Text = "上余白"
		'
		'txtTop
		'
		Me.txtTop.Location = New System.Drawing.Point(96, 50)
		Me.txtTop.Name = "txtTop"
		Me.txtTop.Size = New System.Drawing.Size(80, 22)
		Me.txtTop.TabIndex = 1
		'
		'lblBottom
		'
		Me.lblBottom.AutoSize = True
		Me.lblBottom.Location = New System.Drawing.Point(206, 53)
		Me.lblBottom.Name = "lblBottom"
		Me.lblBottom.Text = "下余白"
		'
		'txtBottom
		'
		Me.txtBottom.Location = New System.Drawing.Point(286, 50)
		Me.txtBottom.Name = "txtBottom"
		Me.txtBottom.Size = New System.Drawing.Size(80, 22)
		Me.txtBottom.TabIndex = 2
		'
		'lblLeft
		'
		Me.lblLeft.AutoSize = True
		Me.lblLeft.Location = New System.Drawing.Point(16, 87)
		Me.lblLeft.Name = "lblLeft"
		Me.lblLeft.Text = "左余白"
		'
		'txtLeft
		'
		Me.txtLeft.Location = New System.Drawing.Point(96, 84)
		Me.txtLeft.Name = "txtLeft"
		Me.txtLeft.Size = New System.Drawing.Size(80, 22)
		Me.txtLeft.TabIndex = 3
		'
		'lblRight
		'
		Me.lblRight.AutoSize = True
		Me.lblRight.Location = New System.Drawing.Point(206, 87)
		Me.lblRight.Name = "lblRight"
		Me.lblRight.Text = "右余白"
		'
		'txtRight
		'
		Me.txtRight.Location = New System.Drawing.Point(286, 84)
		Me.txtRight.Name = "txtRight"
		Me.txtRight.Size = New System.Drawing.Size(80, 22)
		Me.txtRight.TabIndex = 4
		'
		'lblFont
		'
		Me.lblFont.AutoSize = True
		Me.lblFont.Location = New System.Drawing.Point(16, 121)
		Me.lblFont.Name = "lblFont"
		Me.lblFont.Text = "フォント"
		'
		'cmbFont
		'
		Me.cmbFont.Location = New System.Drawing.Point(96, 118)
		Me.cmbFont.Name = "cmbFont"
		Me.cmbFont.Size = New System.Drawing.Size(190, 22)
		Me.cmbFont.TabIndex = 5
		'
		'lblSize
		'
		Me.lblSize.AutoSize = True
		Me.lblSize.Location = New System.Drawing.Point(16, 155)
		Me.lblSize.Name = "lblSize"
		Me.lblSize.Text = "サイズ"
		'
		'txtSize
		'
		Me.txtSize.Location = New System.Drawing.Point(96, 152)
		Me.txtSize.Name = "txtSize"
		Me.txtSize.Size = New System.Drawing.Size(80, 22)
		Me.txtSize.TabIndex = 6
		'
		'chkLand
		'
		Me.chkLand.Location = New System.Drawing.Point(206, 16)
		Me.chkLand.Name = "chkLand"
		Me.chkLand.Size = New System.Drawing.Size(80, 24)
		Me.chkLand.TabIndex = 7
		Me.chkLand.Text = "横"
		'
		'btnOK
		'
		Me.btnOK.Location = New System.Drawing.Point(75, 194)
		Me.btnOK.Name = "btnOK"
		Me.btnOK.Size = New System.Drawing.Size(95, 28)
		Me.btnOK.TabIndex = 8
		Me.btnOK.Text = "OK"
		'
		'btnPrint
		'
		Me.btnPrint.Location = New System.Drawing.Point(180, 194)
		Me.btnPrint.Name = "btnPrint"
		Me.btnPrint.Size = New System.Drawing.Size(95, 28)
		Me.btnPrint.TabIndex = 9
		Me.btnPrint.Text = "印刷"
		'
		'btnCancel
		'
		Me.btnCancel.Location = New System.Drawing.Point(285, 194)
		Me.btnCancel.Name = "btnCancel"
		Me.btnCancel.Size = New System.Drawing.Size(95, 28)
		Me.btnCancel.TabIndex = 10
		Me.btnCancel.Text = "キャンセル"
		'
		'FormSetPaper
		'
		Me.AcceptButton = Me.btnOK
		Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.CancelButton = Me.btnCancel
		Me.ClientSize = New System.Drawing.Size(400, 234)
		Me.Controls.Add(Me.lblPaper)
		Me.Controls.Add(Me.cmbPaper)
		Me.Controls.Add(Me.lblTop)
		Me.Controls.Add(Me.txtTop)
		Me.Controls.Add(Me.lblBottom)
		Me.Controls.Add(Me.txtBottom)
		Me.Controls.Add(Me.lblLeft)
		Me.Controls.Add(Me.txtLeft)
		Me.Controls.Add(Me.lblRight)
		Me.Controls.Add(Me.txtRight)
		Me.Controls.Add(Me.lblFont)
		Me.Controls.Add(Me.cmbFont)
		Me.Controls.Add(Me.lblSize)
		Me.Controls.Add(Me.txtSize)
		Me.Controls.Add(Me.chkLand)
		Me.Controls.Add(Me.btnOK)
		Me.Controls.Add(Me.btnPrint)
		Me.Controls.Add(Me.btnCancel)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.KeyPreview = True
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "FormSetPaper"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "印刷スタイルの設定"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region
End Class
