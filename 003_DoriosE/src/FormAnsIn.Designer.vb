<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAnsIn
#Region "Windows フォーム デザイナで生成されたコード "

	'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub

	'Windows フォーム デザイナで必要です。
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents btnKeyOk As System.Windows.Forms.Button
	Public WithEvents btnKeyBackSpace As System.Windows.Forms.Button
	Public WithEvents btnKeyDelete As System.Windows.Forms.Button
	Public WithEvents btnKeyRoot As System.Windows.Forms.Button
	Public WithEvents btnKeyEqual As System.Windows.Forms.Button
	Public WithEvents btnKeyComma As System.Windows.Forms.Button
	Public WithEvents btnKey0 As System.Windows.Forms.Button
	Public WithEvents btnKeySlash As System.Windows.Forms.Button
	Public WithEvents btnKey3 As System.Windows.Forms.Button
	Public WithEvents btnKey2 As System.Windows.Forms.Button
	Public WithEvents btnKey1 As System.Windows.Forms.Button
	Public WithEvents btnKeyMinus As System.Windows.Forms.Button
	Public WithEvents btnKey6 As System.Windows.Forms.Button
	Public WithEvents btnKey5 As System.Windows.Forms.Button
	Public WithEvents btnKey4 As System.Windows.Forms.Button
	Public WithEvents btnKeyPlus As System.Windows.Forms.Button
	Public WithEvents btnKey9 As System.Windows.Forms.Button
	Public WithEvents btnKey8 As System.Windows.Forms.Button
	Public WithEvents btnKey7 As System.Windows.Forms.Button
	Public WithEvents grpTenKey As System.Windows.Forms.GroupBox
	Public WithEvents Text1 As System.Windows.Forms.TextBox
	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.grpTenKey = New System.Windows.Forms.GroupBox()
		Me.btnKeyOk = New System.Windows.Forms.Button()
		Me.btnKeyBackSpace = New System.Windows.Forms.Button()
		Me.btnKeyDelete = New System.Windows.Forms.Button()
		Me.btnKeyRoot = New System.Windows.Forms.Button()
		Me.btnKeyEqual = New System.Windows.Forms.Button()
		Me.btnKeyComma = New System.Windows.Forms.Button()
		Me.btnKey0 = New System.Windows.Forms.Button()
		Me.btnKeySlash = New System.Windows.Forms.Button()
		Me.btnKey3 = New System.Windows.Forms.Button()
		Me.btnKey2 = New System.Windows.Forms.Button()
		Me.btnKey1 = New System.Windows.Forms.Button()
		Me.btnKeyMinus = New System.Windows.Forms.Button()
		Me.btnKey6 = New System.Windows.Forms.Button()
		Me.btnKey5 = New System.Windows.Forms.Button()
		Me.btnKey4 = New System.Windows.Forms.Button()
		Me.btnKeyPlus = New System.Windows.Forms.Button()
		Me.btnKey9 = New System.Windows.Forms.Button()
		Me.btnKey8 = New System.Windows.Forms.Button()
		Me.btnKey7 = New System.Windows.Forms.Button()
		Me.Text1 = New System.Windows.Forms.TextBox()
		Me.grpMark = New System.Windows.Forms.GroupBox()
		Me.lblNPass = New System.Windows.Forms.Label()
		Me.lblNSol = New System.Windows.Forms.Label()
		Me.lblNExam = New System.Windows.Forms.Label()
		Me.lblNHint = New System.Windows.Forms.Label()
		Me.lblScore = New System.Windows.Forms.Label()
		Me.lblNPassTop = New System.Windows.Forms.Label()
		Me.lblNSolTop = New System.Windows.Forms.Label()
		Me.lblNExamTop = New System.Windows.Forms.Label()
		Me.lblNHintTop = New System.Windows.Forms.Label()
		Me.lblScoreTop = New System.Windows.Forms.Label()
		Me.DataGridView1 = New System.Windows.Forms.DataGridView()
		Me.Button1 = New System.Windows.Forms.Button()
		Me.grpTenKey.SuspendLayout()
		Me.grpMark.SuspendLayout()
		CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'grpTenKey
		'
		Me.grpTenKey.Controls.Add(Me.btnKeyOk)
		Me.grpTenKey.Controls.Add(Me.btnKeyBackSpace)
		Me.grpTenKey.Controls.Add(Me.btnKeyDelete)
		Me.grpTenKey.Controls.Add(Me.btnKeyRoot)
		Me.grpTenKey.Controls.Add(Me.btnKeyEqual)
		Me.grpTenKey.Controls.Add(Me.btnKeyComma)
		Me.grpTenKey.Controls.Add(Me.btnKey0)
		Me.grpTenKey.Controls.Add(Me.btnKeySlash)
		Me.grpTenKey.Controls.Add(Me.btnKey3)
		Me.grpTenKey.Controls.Add(Me.btnKey2)
		Me.grpTenKey.Controls.Add(Me.btnKey1)
		Me.grpTenKey.Controls.Add(Me.btnKeyMinus)
		Me.grpTenKey.Controls.Add(Me.btnKey6)
		Me.grpTenKey.Controls.Add(Me.btnKey5)
		Me.grpTenKey.Controls.Add(Me.btnKey4)
		Me.grpTenKey.Controls.Add(Me.btnKeyPlus)
		Me.grpTenKey.Controls.Add(Me.btnKey9)
		Me.grpTenKey.Controls.Add(Me.btnKey8)
		Me.grpTenKey.Controls.Add(Me.btnKey7)
		Me.grpTenKey.Location = New System.Drawing.Point(498, 66)
		Me.grpTenKey.Margin = New System.Windows.Forms.Padding(4)
		Me.grpTenKey.Name = "grpTenKey"
		Me.grpTenKey.Padding = New System.Windows.Forms.Padding(0)
		Me.grpTenKey.Size = New System.Drawing.Size(258, 155)
		Me.grpTenKey.TabIndex = 4
		Me.grpTenKey.TabStop = False
		'
		'btnKeyOk
		'
		Me.btnKeyOk.Location = New System.Drawing.Point(151, 101)
		Me.btnKeyOk.Margin = New System.Windows.Forms.Padding(4)
		Me.btnKeyOk.Name = "btnKeyOk"
		Me.btnKeyOk.Size = New System.Drawing.Size(97, 38)
		Me.btnKeyOk.TabIndex = 23
		Me.btnKeyOk.Tag = "{ENTER}"
		Me.btnKeyOk.Text = "OK"
		Me.btnKeyOk.UseVisualStyleBackColor = False
		'
		'btnKeyBackSpace
		'
		Me.btnKeyBackSpace.Location = New System.Drawing.Point(151, 36)
		Me.btnKeyBackSpace.Margin = New System.Windows.Forms.Padding(4)
		Me.btnKeyBackSpace.Name = "btnKeyBackSpace"
		Me.btnKeyBackSpace.Size = New System.Drawing.Size(97, 29)
		Me.btnKeyBackSpace.TabIndex = 22
		Me.btnKeyBackSpace.Tag = "{BS}"
		Me.btnKeyBackSpace.Text = "BackSpace"
		Me.btnKeyBackSpace.UseVisualStyleBackColor = False
		'
		'btnKeyDelete
		'
		Me.btnKeyDelete.Location = New System.Drawing.Point(151, 0)
		Me.btnKeyDelete.Margin = New System.Windows.Forms.Padding(4)
		Me.btnKeyDelete.Name = "btnKeyDelete"
		Me.btnKeyDelete.Size = New System.Drawing.Size(97, 29)
		Me.btnKeyDelete.TabIndex = 21
		Me.btnKeyDelete.Tag = "{DEL}"
		Me.btnKeyDelete.Text = "Delete"
		Me.btnKeyDelete.UseVisualStyleBackColor = False
		'
		'btnKeyRoot
		'
		Me.btnKeyRoot.Location = New System.Drawing.Point(114, 110)
		Me.btnKeyRoot.Margin = New System.Windows.Forms.Padding(4)
		Me.btnKeyRoot.Name = "btnKeyRoot"
		Me.btnKeyRoot.Size = New System.Drawing.Size(28, 29)
		Me.btnKeyRoot.TabIndex = 20
		Me.btnKeyRoot.Tag = "R"
		Me.btnKeyRoot.Text = "R"
		Me.btnKeyRoot.UseVisualStyleBackColor = False
		'
		'btnKeyEqual
		'
		Me.btnKeyEqual.Location = New System.Drawing.Point(78, 110)
		Me.btnKeyEqual.Margin = New System.Windows.Forms.Padding(4)
		Me.btnKeyEqual.Name = "btnKeyEqual"
		Me.btnKeyEqual.Size = New System.Drawing.Size(28, 29)
		Me.btnKeyEqual.TabIndex = 19
		Me.btnKeyEqual.Tag = "="
		Me.btnKeyEqual.Text = "="
		Me.btnKeyEqual.UseVisualStyleBackColor = False
		'
		'btnKeyComma
		'
		Me.btnKeyComma.Location = New System.Drawing.Point(40, 110)
		Me.btnKeyComma.Margin = New System.Windows.Forms.Padding(4)
		Me.btnKeyComma.Name = "btnKeyComma"
		Me.btnKeyComma.Size = New System.Drawing.Size(28, 29)
		Me.btnKeyComma.TabIndex = 18
		Me.btnKeyComma.Tag = ","
		Me.btnKeyComma.Text = ","
		Me.btnKeyComma.UseVisualStyleBackColor = False
		'
		'btnKey0
		'
		Me.btnKey0.Location = New System.Drawing.Point(4, 110)
		Me.btnKey0.Margin = New System.Windows.Forms.Padding(4)
		Me.btnKey0.Name = "btnKey0"
		Me.btnKey0.Size = New System.Drawing.Size(28, 29)
		Me.btnKey0.TabIndex = 17
		Me.btnKey0.Tag = "0"
		Me.btnKey0.Text = "0"
		Me.btnKey0.UseVisualStyleBackColor = False
		'
		'btnKeySlash
		'
		Me.btnKeySlash.Location = New System.Drawing.Point(114, 73)
		Me.btnKeySlash.Margin = New System.Windows.Forms.Padding(4)
		Me.btnKeySlash.Name = "btnKeySlash"
		Me.btnKeySlash.Size = New System.Drawing.Size(28, 29)
		Me.btnKeySlash.TabIndex = 16
		Me.btnKeySlash.Tag = "/"
		Me.btnKeySlash.Text = "/"
		Me.btnKeySlash.UseVisualStyleBackColor = False
		'
		'btnKey3
		'
		Me.btnKey3.Location = New System.Drawing.Point(78, 73)
		Me.btnKey3.Margin = New System.Windows.Forms.Padding(4)
		Me.btnKey3.Name = "btnKey3"
		Me.btnKey3.Size = New System.Drawing.Size(28, 29)
		Me.btnKey3.TabIndex = 15
		Me.btnKey3.Tag = "3"
		Me.btnKey3.Text = "3"
		Me.btnKey3.UseVisualStyleBackColor = False
		'
		'btnKey2
		'
		Me.btnKey2.Location = New System.Drawing.Point(42, 73)
		Me.btnKey2.Margin = New System.Windows.Forms.Padding(4)
		Me.btnKey2.Name = "btnKey2"
		Me.btnKey2.Size = New System.Drawing.Size(28, 29)
		Me.btnKey2.TabIndex = 14
		Me.btnKey2.Tag = "2"
		Me.btnKey2.Text = "2"
		Me.btnKey2.UseVisualStyleBackColor = False
		'
		'btnKey1
		'
		Me.btnKey1.Location = New System.Drawing.Point(4, 73)
		Me.btnKey1.Margin = New System.Windows.Forms.Padding(4)
		Me.btnKey1.Name = "btnKey1"
		Me.btnKey1.Size = New System.Drawing.Size(28, 29)
		Me.btnKey1.TabIndex = 13
		Me.btnKey1.Tag = "1"
		Me.btnKey1.Text = "1"
		Me.btnKey1.UseVisualStyleBackColor = False
		'
		'btnKeyMinus
		'
		Me.btnKeyMinus.Location = New System.Drawing.Point(114, 36)
		Me.btnKeyMinus.Margin = New System.Windows.Forms.Padding(4)
		Me.btnKeyMinus.Name = "btnKeyMinus"
		Me.btnKeyMinus.Size = New System.Drawing.Size(28, 29)
		Me.btnKeyMinus.TabIndex = 12
		Me.btnKeyMinus.Tag = "-"
		Me.btnKeyMinus.Text = "-"
		Me.btnKeyMinus.UseVisualStyleBackColor = False
		'
		'btnKey6
		'
		Me.btnKey6.Location = New System.Drawing.Point(78, 36)
		Me.btnKey6.Margin = New System.Windows.Forms.Padding(4)
		Me.btnKey6.Name = "btnKey6"
		Me.btnKey6.Size = New System.Drawing.Size(28, 29)
		Me.btnKey6.TabIndex = 11
		Me.btnKey6.Tag = "6"
		Me.btnKey6.Text = "6"
		Me.btnKey6.UseVisualStyleBackColor = False
		'
		'btnKey5
		'
		Me.btnKey5.Location = New System.Drawing.Point(40, 36)
		Me.btnKey5.Margin = New System.Windows.Forms.Padding(4)
		Me.btnKey5.Name = "btnKey5"
		Me.btnKey5.Size = New System.Drawing.Size(28, 29)
		Me.btnKey5.TabIndex = 10
		Me.btnKey5.Tag = "5"
		Me.btnKey5.Text = "5"
		Me.btnKey5.UseVisualStyleBackColor = False
		'
		'btnKey4
		'
		Me.btnKey4.Location = New System.Drawing.Point(4, 36)
		Me.btnKey4.Margin = New System.Windows.Forms.Padding(4)
		Me.btnKey4.Name = "btnKey4"
		Me.btnKey4.Size = New System.Drawing.Size(28, 29)
		Me.btnKey4.TabIndex = 9
		Me.btnKey4.Tag = "4"
		Me.btnKey4.Text = "4"
		Me.btnKey4.UseVisualStyleBackColor = False
		'
		'btnKeyPlus
		'
		Me.btnKeyPlus.Location = New System.Drawing.Point(114, 0)
		Me.btnKeyPlus.Margin = New System.Windows.Forms.Padding(4)
		Me.btnKeyPlus.Name = "btnKeyPlus"
		Me.btnKeyPlus.Size = New System.Drawing.Size(28, 29)
		Me.btnKeyPlus.TabIndex = 8
		Me.btnKeyPlus.Tag = "+"
		Me.btnKeyPlus.Text = "+"
		Me.btnKeyPlus.UseVisualStyleBackColor = False
		'
		'btnKey9
		'
		Me.btnKey9.Location = New System.Drawing.Point(78, 0)
		Me.btnKey9.Margin = New System.Windows.Forms.Padding(4)
		Me.btnKey9.Name = "btnKey9"
		Me.btnKey9.Size = New System.Drawing.Size(28, 29)
		Me.btnKey9.TabIndex = 7
		Me.btnKey9.Tag = "9"
		Me.btnKey9.Text = "9"
		Me.btnKey9.UseVisualStyleBackColor = False
		'
		'btnKey8
		'
		Me.btnKey8.Location = New System.Drawing.Point(40, 0)
		Me.btnKey8.Margin = New System.Windows.Forms.Padding(4)
		Me.btnKey8.Name = "btnKey8"
		Me.btnKey8.Size = New System.Drawing.Size(28, 29)
		Me.btnKey8.TabIndex = 6
		Me.btnKey8.Tag = "8"
		Me.btnKey8.Text = "8"
		Me.btnKey8.UseVisualStyleBackColor = False
		'
		'btnKey7
		'
		Me.btnKey7.Location = New System.Drawing.Point(4, 0)
		Me.btnKey7.Margin = New System.Windows.Forms.Padding(4)
		Me.btnKey7.Name = "btnKey7"
		Me.btnKey7.Size = New System.Drawing.Size(28, 29)
		Me.btnKey7.TabIndex = 5
		Me.btnKey7.Tag = "7"
		Me.btnKey7.Text = "7"
		Me.btnKey7.UseVisualStyleBackColor = False
		'
		'Text1
		'
		Me.Text1.AcceptsReturn = True
		Me.Text1.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.Text1.Location = New System.Drawing.Point(8, 9)
		Me.Text1.Margin = New System.Windows.Forms.Padding(4)
		Me.Text1.Name = "Text1"
		Me.Text1.Size = New System.Drawing.Size(735, 22)
		Me.Text1.TabIndex = 0
		Me.Text1.Text = "Text1"
		'
		'grpMark
		'
		Me.grpMark.Controls.Add(Me.lblNPass)
		Me.grpMark.Controls.Add(Me.lblNSol)
		Me.grpMark.Controls.Add(Me.lblNExam)
		Me.grpMark.Controls.Add(Me.lblNHint)
		Me.grpMark.Controls.Add(Me.lblScore)
		Me.grpMark.Controls.Add(Me.lblNPassTop)
		Me.grpMark.Controls.Add(Me.lblNSolTop)
		Me.grpMark.Controls.Add(Me.lblNExamTop)
		Me.grpMark.Controls.Add(Me.lblNHintTop)
		Me.grpMark.Controls.Add(Me.lblScoreTop)
		Me.grpMark.Location = New System.Drawing.Point(257, 82)
		Me.grpMark.Margin = New System.Windows.Forms.Padding(4)
		Me.grpMark.Name = "grpMark"
		Me.grpMark.Padding = New System.Windows.Forms.Padding(4)
		Me.grpMark.Size = New System.Drawing.Size(223, 134)
		Me.grpMark.TabIndex = 6
		Me.grpMark.TabStop = False
		'
		'lblNPass
		'
		Me.lblNPass.AutoSize = True
		Me.lblNPass.ForeColor = System.Drawing.Color.Red
		Me.lblNPass.Location = New System.Drawing.Point(150, 106)
		Me.lblNPass.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lblNPass.Name = "lblNPass"
		Me.lblNPass.Size = New System.Drawing.Size(15, 15)
		Me.lblNPass.TabIndex = 9
		Me.lblNPass.Text = "0"
		'
		'lblNSol
		'
		Me.lblNSol.AutoSize = True
		Me.lblNSol.ForeColor = System.Drawing.Color.Red
		Me.lblNSol.Location = New System.Drawing.Point(150, 82)
		Me.lblNSol.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lblNSol.Name = "lblNSol"
		Me.lblNSol.Size = New System.Drawing.Size(15, 15)
		Me.lblNSol.TabIndex = 8
		Me.lblNSol.Text = "0"
		'
		'lblNExam
		'
		Me.lblNExam.AutoSize = True
		Me.lblNExam.ForeColor = System.Drawing.Color.Red
		Me.lblNExam.Location = New System.Drawing.Point(150, 60)
		Me.lblNExam.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lblNExam.Name = "lblNExam"
		Me.lblNExam.Size = New System.Drawing.Size(15, 15)
		Me.lblNExam.TabIndex = 7
		Me.lblNExam.Text = "0"
		'
		'lblNHint
		'
		Me.lblNHint.AutoSize = True
		Me.lblNHint.ForeColor = System.Drawing.Color.Red
		Me.lblNHint.Location = New System.Drawing.Point(150, 36)
		Me.lblNHint.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lblNHint.Name = "lblNHint"
		Me.lblNHint.Size = New System.Drawing.Size(15, 15)
		Me.lblNHint.TabIndex = 6
		Me.lblNHint.Text = "0"
		'
		'lblScore
		'
		Me.lblScore.AutoSize = True
		Me.lblScore.ForeColor = System.Drawing.Color.Red
		Me.lblScore.Location = New System.Drawing.Point(150, 14)
		Me.lblScore.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lblScore.Name = "lblScore"
		Me.lblScore.Size = New System.Drawing.Size(15, 15)
		Me.lblScore.TabIndex = 5
		Me.lblScore.Text = "0"
		'
		'lblNPassTop
		'
		Me.lblNPassTop.AutoSize = True
		Me.lblNPassTop.Location = New System.Drawing.Point(8, 106)
		Me.lblNPassTop.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lblNPassTop.Name = "lblNPassTop"
		Me.lblNPassTop.Size = New System.Drawing.Size(116, 15)
		Me.lblNPassTop.TabIndex = 4
		Me.lblNPassTop.Text = "後回し請求回数："
		'
		'lblNSolTop
		'
		Me.lblNSolTop.AutoSize = True
		Me.lblNSolTop.Location = New System.Drawing.Point(8, 82)
		Me.lblNSolTop.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lblNSolTop.Name = "lblNSolTop"
		Me.lblNSolTop.Size = New System.Drawing.Size(115, 15)
		Me.lblNSolTop.TabIndex = 3
		Me.lblNSolTop.Text = "解  答請求回数："
		'
		'lblNExamTop
		'
		Me.lblNExamTop.AutoSize = True
		Me.lblNExamTop.Location = New System.Drawing.Point(8, 60)
		Me.lblNExamTop.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lblNExamTop.Name = "lblNExamTop"
		Me.lblNExamTop.Size = New System.Drawing.Size(115, 15)
		Me.lblNExamTop.TabIndex = 2
		Me.lblNExamTop.Text = "例  題請求回数："
		'
		'lblNHintTop
		'
		Me.lblNHintTop.AutoSize = True
		Me.lblNHintTop.Location = New System.Drawing.Point(8, 36)
		Me.lblNHintTop.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lblNHintTop.Name = "lblNHintTop"
		Me.lblNHintTop.Size = New System.Drawing.Size(107, 15)
		Me.lblNHintTop.TabIndex = 1
		Me.lblNHintTop.Text = "ヒント請求回数："
		'
		'lblScoreTop
		'
		Me.lblScoreTop.AutoSize = True
		Me.lblScoreTop.Location = New System.Drawing.Point(8, 14)
		Me.lblScoreTop.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lblScoreTop.Name = "lblScoreTop"
		Me.lblScoreTop.Size = New System.Drawing.Size(95, 15)
		Me.lblScoreTop.TabIndex = 0
		Me.lblScoreTop.Text = "得　　　　　点："
		'
		'DataGridView1
		'
		Me.DataGridView1.AllowUserToAddRows = False
		Me.DataGridView1.AllowUserToDeleteRows = False
		Me.DataGridView1.AllowUserToResizeColumns = False
		Me.DataGridView1.AllowUserToResizeRows = False
		Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.DataGridView1.Enabled = False
		Me.DataGridView1.GridColor = System.Drawing.Color.Green
		Me.DataGridView1.Location = New System.Drawing.Point(8, 99)
		Me.DataGridView1.Margin = New System.Windows.Forms.Padding(4)
		Me.DataGridView1.Name = "DataGridView1"
		Me.DataGridView1.RowTemplate.Height = 21
		Me.DataGridView1.ScrollBars = System.Windows.Forms.ScrollBars.None
		Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
		Me.DataGridView1.Size = New System.Drawing.Size(189, 98)
		Me.DataGridView1.TabIndex = 7
		'
		'Button1
		'
		Me.Button1.AutoSize = True
		Me.Button1.Location = New System.Drawing.Point(8, 38)
		Me.Button1.Name = "Button1"
		Me.Button1.Size = New System.Drawing.Size(62, 25)
		Me.Button1.TabIndex = 0
		Me.Button1.Text = "最大値"
		Me.Button1.UseVisualStyleBackColor = True
		Me.Button1.Visible = False
		'
		'FormAnsIn
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.ClientSize = New System.Drawing.Size(759, 229)
		Me.ControlBox = False
		Me.Controls.Add(Me.Button1)
		Me.Controls.Add(Me.grpTenKey)
		Me.Controls.Add(Me.grpMark)
		Me.Controls.Add(Me.DataGridView1)
		Me.Controls.Add(Me.Text1)
		Me.ForeColor = System.Drawing.Color.Black
		Me.KeyPreview = True
		Me.Margin = New System.Windows.Forms.Padding(4)
		Me.Name = "FormAnsIn"
		Me.Text = "Form1"
		Me.grpTenKey.ResumeLayout(False)
		Me.grpMark.ResumeLayout(False)
		Me.grpMark.PerformLayout()
		CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents grpMark As System.Windows.Forms.GroupBox
	Friend WithEvents lblScore As System.Windows.Forms.Label
	Friend WithEvents lblNPassTop As System.Windows.Forms.Label
	Friend WithEvents lblNSolTop As System.Windows.Forms.Label
	Friend WithEvents lblNExamTop As System.Windows.Forms.Label
	Friend WithEvents lblNHintTop As System.Windows.Forms.Label
	Friend WithEvents lblScoreTop As System.Windows.Forms.Label
	Friend WithEvents lblNPass As System.Windows.Forms.Label
	Friend WithEvents lblNSol As System.Windows.Forms.Label
	Friend WithEvents lblNExam As System.Windows.Forms.Label
	Friend WithEvents lblNHint As System.Windows.Forms.Label
	Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
	Friend WithEvents Button1 As System.Windows.Forms.Button
#End Region
End Class
