<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Friend Class FormCond
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Public WithEvents txtLastWord As System.Windows.Forms.TextBox
    Public WithEvents txtFirstWord As System.Windows.Forms.TextBox
    Public WithEvents txtEndWord As System.Windows.Forms.TextBox
    Public WithEvents txtStartWord As System.Windows.Forms.TextBox
    Public WithEvents txtAfterN As System.Windows.Forms.TextBox
    Public WithEvents optRepeatNo As System.Windows.Forms.RadioButton
    Public WithEvents optRepeatYes As System.Windows.Forms.RadioButton
    Public WithEvents grpRepeat As System.Windows.Forms.GroupBox
    Public WithEvents btnCancel As System.Windows.Forms.Button
    Public WithEvents btnOK As System.Windows.Forms.Button
    Public WithEvents optPrintNo As System.Windows.Forms.RadioButton
    Public WithEvents optPrintYes As System.Windows.Forms.RadioButton
    Public WithEvents grpPrint As System.Windows.Forms.GroupBox
    Public WithEvents optLowNo As System.Windows.Forms.RadioButton
    Public WithEvents optLowYes As System.Windows.Forms.RadioButton
    Public WithEvents grpLow As System.Windows.Forms.GroupBox
    Public WithEvents txtSolutionN As System.Windows.Forms.TextBox
    Public WithEvents txtHintN As System.Windows.Forms.TextBox
    Public WithEvents txtAnswerN As System.Windows.Forms.TextBox
    Public WithEvents txtSuccessN As System.Windows.Forms.TextBox
    Public WithEvents txtSuccessP As System.Windows.Forms.TextBox
    Public WithEvents lblLastWord As System.Windows.Forms.Label
    Public WithEvents lblFirstWord As System.Windows.Forms.Label
    Public WithEvents lblEndWord As System.Windows.Forms.Label
    Public WithEvents lblStartWord As System.Windows.Forms.Label
    Public WithEvents lblAfterN As System.Windows.Forms.Label
    Public WithEvents lblExampleN As System.Windows.Forms.Label
    Public WithEvents lblSolutionN As System.Windows.Forms.Label
    Public WithEvents lblHintN As System.Windows.Forms.Label
    Public WithEvents lblAnswerN As System.Windows.Forms.Label
    Public WithEvents lblSuccessN As System.Windows.Forms.Label
    Public WithEvents lblSuccessP As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.txtLastWord = New System.Windows.Forms.TextBox
        Me.txtFirstWord = New System.Windows.Forms.TextBox
        Me.txtEndWord = New System.Windows.Forms.TextBox
        Me.txtStartWord = New System.Windows.Forms.TextBox
        Me.txtAfterN = New System.Windows.Forms.TextBox
        Me.grpRepeat = New System.Windows.Forms.GroupBox
        Me.optRepeatNo = New System.Windows.Forms.RadioButton
        Me.optRepeatYes = New System.Windows.Forms.RadioButton
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.grpPrint = New System.Windows.Forms.GroupBox
        Me.optPrintNo = New System.Windows.Forms.RadioButton
        Me.optPrintYes = New System.Windows.Forms.RadioButton
        Me.grpLow = New System.Windows.Forms.GroupBox
        Me.optLowNo = New System.Windows.Forms.RadioButton
        Me.optLowYes = New System.Windows.Forms.RadioButton
        Me.txtSolutionN = New System.Windows.Forms.TextBox
        Me.txtHintN = New System.Windows.Forms.TextBox
        Me.txtAnswerN = New System.Windows.Forms.TextBox
        Me.txtSuccessN = New System.Windows.Forms.TextBox
        Me.txtSuccessP = New System.Windows.Forms.TextBox
        Me.lblLastWord = New System.Windows.Forms.Label
        Me.lblFirstWord = New System.Windows.Forms.Label
        Me.lblEndWord = New System.Windows.Forms.Label
        Me.lblStartWord = New System.Windows.Forms.Label
        Me.lblAfterN = New System.Windows.Forms.Label
        Me.lblExampleN = New System.Windows.Forms.Label
        Me.lblSolutionN = New System.Windows.Forms.Label
        Me.lblHintN = New System.Windows.Forms.Label
        Me.lblAnswerN = New System.Windows.Forms.Label
        Me.lblSuccessN = New System.Windows.Forms.Label
        Me.lblSuccessP = New System.Windows.Forms.Label
        Me.grpHello = New System.Windows.Forms.GroupBox
        Me.optHelloYes = New System.Windows.Forms.RadioButton
        Me.optHelloNo = New System.Windows.Forms.RadioButton
        Me.grpSound = New System.Windows.Forms.GroupBox
        Me.optSoundNo = New System.Windows.Forms.RadioButton
        Me.optSoundYes = New System.Windows.Forms.RadioButton
        Me.grpStop = New System.Windows.Forms.GroupBox
        Me.optStopYes = New System.Windows.Forms.RadioButton
        Me.optStopNo = New System.Windows.Forms.RadioButton
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtExampleN = New System.Windows.Forms.TextBox
        Me.grpRepeat.SuspendLayout()
        Me.grpPrint.SuspendLayout()
        Me.grpLow.SuspendLayout()
        Me.grpHello.SuspendLayout()
        Me.grpSound.SuspendLayout()
        Me.grpStop.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtLastWord
        '
        Me.txtLastWord.AcceptsReturn = True
        Me.txtLastWord.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLastWord.Location = New System.Drawing.Point(149, 330)
        Me.txtLastWord.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtLastWord.Name = "txtLastWord"
        Me.txtLastWord.Size = New System.Drawing.Size(488, 22)
        Me.txtLastWord.TabIndex = 25
        '
        'txtFirstWord
        '
        Me.txtFirstWord.AcceptsReturn = True
        Me.txtFirstWord.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFirstWord.Location = New System.Drawing.Point(149, 300)
        Me.txtFirstWord.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtFirstWord.Name = "txtFirstWord"
        Me.txtFirstWord.Size = New System.Drawing.Size(488, 22)
        Me.txtFirstWord.TabIndex = 23
        '
        'txtEndWord
        '
        Me.txtEndWord.AcceptsReturn = True
        Me.txtEndWord.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEndWord.Location = New System.Drawing.Point(149, 270)
        Me.txtEndWord.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtEndWord.Name = "txtEndWord"
        Me.txtEndWord.Size = New System.Drawing.Size(488, 22)
        Me.txtEndWord.TabIndex = 22
        '
        'txtStartWord
        '
        Me.txtStartWord.AcceptsReturn = True
        Me.txtStartWord.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtStartWord.Location = New System.Drawing.Point(149, 240)
        Me.txtStartWord.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtStartWord.Name = "txtStartWord"
        Me.txtStartWord.Size = New System.Drawing.Size(488, 22)
        Me.txtStartWord.TabIndex = 21
        '
        'txtAfterN
        '
        Me.txtAfterN.AcceptsReturn = True
        Me.txtAfterN.Location = New System.Drawing.Point(149, 200)
        Me.txtAfterN.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtAfterN.MaxLength = 3
        Me.txtAfterN.Name = "txtAfterN"
        Me.txtAfterN.Size = New System.Drawing.Size(43, 22)
        Me.txtAfterN.TabIndex = 7
        Me.txtAfterN.Tag = "6"
        '
        'grpRepeat
        '
        Me.grpRepeat.Controls.Add(Me.optRepeatNo)
        Me.grpRepeat.Controls.Add(Me.optRepeatYes)
        Me.grpRepeat.Location = New System.Drawing.Point(245, 20)
        Me.grpRepeat.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grpRepeat.Name = "grpRepeat"
        Me.grpRepeat.Padding = New System.Windows.Forms.Padding(0)
        Me.grpRepeat.Size = New System.Drawing.Size(183, 51)
        Me.grpRepeat.TabIndex = 11
        Me.grpRepeat.TabStop = False
        Me.grpRepeat.Text = "問の繰り返し"
        '
        'optRepeatNo
        '
        Me.optRepeatNo.AutoSize = True
        Me.optRepeatNo.Location = New System.Drawing.Point(96, 20)
        Me.optRepeatNo.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.optRepeatNo.Name = "optRepeatNo"
        Me.optRepeatNo.Size = New System.Drawing.Size(64, 19)
        Me.optRepeatNo.TabIndex = 9
        Me.optRepeatNo.TabStop = True
        Me.optRepeatNo.Text = "しない"
        '
        'optRepeatYes
        '
        Me.optRepeatYes.AutoSize = True
        Me.optRepeatYes.Location = New System.Drawing.Point(11, 20)
        Me.optRepeatYes.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.optRepeatYes.Name = "optRepeatYes"
        Me.optRepeatYes.Size = New System.Drawing.Size(52, 19)
        Me.optRepeatYes.TabIndex = 8
        Me.optRepeatYes.TabStop = True
        Me.optRepeatYes.Text = "する"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(541, 378)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(97, 41)
        Me.btnCancel.TabIndex = 32
        Me.btnCancel.Text = "キャンセル"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(416, 378)
        Me.btnOK.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(97, 41)
        Me.btnOK.TabIndex = 31
        Me.btnOK.Text = "OK"
        '
        'grpPrint
        '
        Me.grpPrint.Controls.Add(Me.optPrintNo)
        Me.grpPrint.Controls.Add(Me.optPrintYes)
        Me.grpPrint.Location = New System.Drawing.Point(245, 90)
        Me.grpPrint.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grpPrint.Name = "grpPrint"
        Me.grpPrint.Padding = New System.Windows.Forms.Padding(0)
        Me.grpPrint.Size = New System.Drawing.Size(183, 51)
        Me.grpPrint.TabIndex = 12
        Me.grpPrint.TabStop = False
        Me.grpPrint.Text = "問題の印刷"
        '
        'optPrintNo
        '
        Me.optPrintNo.AutoSize = True
        Me.optPrintNo.Location = New System.Drawing.Point(96, 20)
        Me.optPrintNo.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.optPrintNo.Name = "optPrintNo"
        Me.optPrintNo.Size = New System.Drawing.Size(64, 19)
        Me.optPrintNo.TabIndex = 11
        Me.optPrintNo.TabStop = True
        Me.optPrintNo.Text = "しない"
        '
        'optPrintYes
        '
        Me.optPrintYes.AutoSize = True
        Me.optPrintYes.Location = New System.Drawing.Point(11, 20)
        Me.optPrintYes.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.optPrintYes.Name = "optPrintYes"
        Me.optPrintYes.Size = New System.Drawing.Size(52, 19)
        Me.optPrintYes.TabIndex = 10
        Me.optPrintYes.TabStop = True
        Me.optPrintYes.Text = "する"
        '
        'grpLow
        '
        Me.grpLow.Controls.Add(Me.optLowNo)
        Me.grpLow.Controls.Add(Me.optLowYes)
        Me.grpLow.Location = New System.Drawing.Point(245, 160)
        Me.grpLow.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grpLow.Name = "grpLow"
        Me.grpLow.Padding = New System.Windows.Forms.Padding(0)
        Me.grpLow.Size = New System.Drawing.Size(183, 51)
        Me.grpLow.TabIndex = 13
        Me.grpLow.TabStop = False
        Me.grpLow.Text = "低レベルの出題"
        '
        'optLowNo
        '
        Me.optLowNo.AutoSize = True
        Me.optLowNo.Location = New System.Drawing.Point(96, 20)
        Me.optLowNo.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.optLowNo.Name = "optLowNo"
        Me.optLowNo.Size = New System.Drawing.Size(64, 19)
        Me.optLowNo.TabIndex = 13
        Me.optLowNo.TabStop = True
        Me.optLowNo.Text = "しない"
        '
        'optLowYes
        '
        Me.optLowYes.AutoSize = True
        Me.optLowYes.Location = New System.Drawing.Point(11, 20)
        Me.optLowYes.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.optLowYes.Name = "optLowYes"
        Me.optLowYes.Size = New System.Drawing.Size(52, 19)
        Me.optLowYes.TabIndex = 12
        Me.optLowYes.TabStop = True
        Me.optLowYes.Text = "する"
        '
        'txtSolutionN
        '
        Me.txtSolutionN.AcceptsReturn = True
        Me.txtSolutionN.Location = New System.Drawing.Point(149, 170)
        Me.txtSolutionN.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSolutionN.MaxLength = 3
        Me.txtSolutionN.Name = "txtSolutionN"
        Me.txtSolutionN.Size = New System.Drawing.Size(43, 22)
        Me.txtSolutionN.TabIndex = 6
        Me.txtSolutionN.Tag = "5"
        '
        'txtHintN
        '
        Me.txtHintN.AcceptsReturn = True
        Me.txtHintN.Location = New System.Drawing.Point(149, 110)
        Me.txtHintN.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtHintN.MaxLength = 3
        Me.txtHintN.Name = "txtHintN"
        Me.txtHintN.Size = New System.Drawing.Size(43, 22)
        Me.txtHintN.TabIndex = 4
        Me.txtHintN.Tag = "3"
        '
        'txtAnswerN
        '
        Me.txtAnswerN.AcceptsReturn = True
        Me.txtAnswerN.Location = New System.Drawing.Point(149, 80)
        Me.txtAnswerN.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtAnswerN.MaxLength = 3
        Me.txtAnswerN.Name = "txtAnswerN"
        Me.txtAnswerN.Size = New System.Drawing.Size(43, 22)
        Me.txtAnswerN.TabIndex = 3
        Me.txtAnswerN.Tag = "2"
        '
        'txtSuccessN
        '
        Me.txtSuccessN.AcceptsReturn = True
        Me.txtSuccessN.Location = New System.Drawing.Point(149, 50)
        Me.txtSuccessN.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSuccessN.MaxLength = 3
        Me.txtSuccessN.Name = "txtSuccessN"
        Me.txtSuccessN.Size = New System.Drawing.Size(43, 22)
        Me.txtSuccessN.TabIndex = 2
        Me.txtSuccessN.Tag = "1"
        '
        'txtSuccessP
        '
        Me.txtSuccessP.AcceptsReturn = True
        Me.txtSuccessP.Location = New System.Drawing.Point(149, 20)
        Me.txtSuccessP.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSuccessP.MaxLength = 3
        Me.txtSuccessP.Name = "txtSuccessP"
        Me.txtSuccessP.Size = New System.Drawing.Size(43, 22)
        Me.txtSuccessP.TabIndex = 1
        Me.txtSuccessP.Tag = "0"
        '
        'lblLastWord
        '
        Me.lblLastWord.AutoSize = True
        Me.lblLastWord.Location = New System.Drawing.Point(11, 330)
        Me.lblLastWord.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLastWord.Name = "lblLastWord"
        Me.lblLastWord.Size = New System.Drawing.Size(127, 15)
        Me.lblLastWord.TabIndex = 30
        Me.lblLastWord.Text = "全問終了時実行文"
        Me.ToolTip1.SetToolTip(Me.lblLastWord, "Mｎ：番号ｎのメッセージを表示する　" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F　：修了証書を表示する" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "E　：問題を選択で" & _
                "きない状態にする" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "《入力例》F,M4,E")
        '
        'lblFirstWord
        '
        Me.lblFirstWord.AutoSize = True
        Me.lblFirstWord.Location = New System.Drawing.Point(11, 300)
        Me.lblFirstWord.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFirstWord.Name = "lblFirstWord"
        Me.lblFirstWord.Size = New System.Drawing.Size(127, 15)
        Me.lblFirstWord.TabIndex = 29
        Me.lblFirstWord.Text = "初回開始時実行文"
        Me.ToolTip1.SetToolTip(Me.lblFirstWord, "Mｎ：番号ｎのメッセージを表示する　" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "A　：フォームの表示調整をする" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "H　：使用方法を表示する" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "《入力例》M3,A,H")
        '
        'lblEndWord
        '
        Me.lblEndWord.AutoSize = True
        Me.lblEndWord.Location = New System.Drawing.Point(11, 270)
        Me.lblEndWord.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblEndWord.Name = "lblEndWord"
        Me.lblEndWord.Size = New System.Drawing.Size(127, 15)
        Me.lblEndWord.TabIndex = 27
        Me.lblEndWord.Text = "学習終了時実行文"
        Me.ToolTip1.SetToolTip(Me.lblEndWord, "Mｎ：番号ｎのメッセージを表示する" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "《入力例》M2")
        '
        'lblStartWord
        '
        Me.lblStartWord.AutoSize = True
        Me.lblStartWord.Location = New System.Drawing.Point(11, 240)
        Me.lblStartWord.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblStartWord.Name = "lblStartWord"
        Me.lblStartWord.Size = New System.Drawing.Size(127, 15)
        Me.lblStartWord.TabIndex = 25
        Me.lblStartWord.Text = "学習開始時実行文"
        Me.ToolTip1.SetToolTip(Me.lblStartWord, "Mｎ：番号ｎのメッセージを表示する" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "《入力例》M1")
        '
        'lblAfterN
        '
        Me.lblAfterN.AutoSize = True
        Me.lblAfterN.Location = New System.Drawing.Point(11, 200)
        Me.lblAfterN.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAfterN.Name = "lblAfterN"
        Me.lblAfterN.Size = New System.Drawing.Size(108, 15)
        Me.lblAfterN.TabIndex = 24
        Me.lblAfterN.Text = "後回し請求回数"
        Me.ToolTip1.SetToolTip(Me.lblAfterN, "0～999" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "未入力は無限回")
        '
        'lblExampleN
        '
        Me.lblExampleN.AutoSize = True
        Me.lblExampleN.Location = New System.Drawing.Point(11, 140)
        Me.lblExampleN.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblExampleN.Name = "lblExampleN"
        Me.lblExampleN.Size = New System.Drawing.Size(97, 15)
        Me.lblExampleN.TabIndex = 23
        Me.lblExampleN.Text = "例題請求回数"
        Me.ToolTip1.SetToolTip(Me.lblExampleN, "0～999" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "未入力は無限回")
        '
        'lblSolutionN
        '
        Me.lblSolutionN.AutoSize = True
        Me.lblSolutionN.Location = New System.Drawing.Point(11, 170)
        Me.lblSolutionN.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSolutionN.Name = "lblSolutionN"
        Me.lblSolutionN.Size = New System.Drawing.Size(97, 15)
        Me.lblSolutionN.TabIndex = 22
        Me.lblSolutionN.Text = "解答請求回数"
        Me.ToolTip1.SetToolTip(Me.lblSolutionN, "0～999" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "未入力は無限回")
        '
        'lblHintN
        '
        Me.lblHintN.AutoSize = True
        Me.lblHintN.Location = New System.Drawing.Point(11, 110)
        Me.lblHintN.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblHintN.Name = "lblHintN"
        Me.lblHintN.Size = New System.Drawing.Size(99, 15)
        Me.lblHintN.TabIndex = 21
        Me.lblHintN.Text = "ヒント請求回数"
        Me.ToolTip1.SetToolTip(Me.lblHintN, "0～999" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "未入力は無限回")
        '
        'lblAnswerN
        '
        Me.lblAnswerN.AutoSize = True
        Me.lblAnswerN.Location = New System.Drawing.Point(11, 80)
        Me.lblAnswerN.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAnswerN.Name = "lblAnswerN"
        Me.lblAnswerN.Size = New System.Drawing.Size(67, 15)
        Me.lblAnswerN.TabIndex = 20
        Me.lblAnswerN.Text = "解答回数"
        Me.ToolTip1.SetToolTip(Me.lblAnswerN, "1～999")
        '
        'lblSuccessN
        '
        Me.lblSuccessN.AutoSize = True
        Me.lblSuccessN.Location = New System.Drawing.Point(11, 50)
        Me.lblSuccessN.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSuccessN.Name = "lblSuccessN"
        Me.lblSuccessN.Size = New System.Drawing.Size(97, 15)
        Me.lblSuccessN.TabIndex = 19
        Me.lblSuccessN.Text = "合格解答回数"
        Me.ToolTip1.SetToolTip(Me.lblSuccessN, "1～999")
        '
        'lblSuccessP
        '
        Me.lblSuccessP.AutoSize = True
        Me.lblSuccessP.Location = New System.Drawing.Point(11, 20)
        Me.lblSuccessP.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSuccessP.Name = "lblSuccessP"
        Me.lblSuccessP.Size = New System.Drawing.Size(110, 15)
        Me.lblSuccessP.TabIndex = 0
        Me.lblSuccessP.Text = "合格正答率(％）"
        Me.ToolTip1.SetToolTip(Me.lblSuccessP, "0～100")
        '
        'grpHello
        '
        Me.grpHello.Controls.Add(Me.optHelloYes)
        Me.grpHello.Controls.Add(Me.optHelloNo)
        Me.grpHello.Location = New System.Drawing.Point(456, 22)
        Me.grpHello.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grpHello.Name = "grpHello"
        Me.grpHello.Padding = New System.Windows.Forms.Padding(0)
        Me.grpHello.Size = New System.Drawing.Size(183, 51)
        Me.grpHello.TabIndex = 14
        Me.grpHello.TabStop = False
        Me.grpHello.Text = "挨拶"
        '
        'optHelloYes
        '
        Me.optHelloYes.AutoSize = True
        Me.optHelloYes.Location = New System.Drawing.Point(11, 20)
        Me.optHelloYes.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.optHelloYes.Name = "optHelloYes"
        Me.optHelloYes.Size = New System.Drawing.Size(52, 19)
        Me.optHelloYes.TabIndex = 4
        Me.optHelloYes.TabStop = True
        Me.optHelloYes.Text = "する"
        Me.optHelloYes.UseVisualStyleBackColor = False
        '
        'optHelloNo
        '
        Me.optHelloNo.AutoSize = True
        Me.optHelloNo.Location = New System.Drawing.Point(96, 20)
        Me.optHelloNo.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.optHelloNo.Name = "optHelloNo"
        Me.optHelloNo.Size = New System.Drawing.Size(64, 19)
        Me.optHelloNo.TabIndex = 5
        Me.optHelloNo.TabStop = True
        Me.optHelloNo.Text = "しない"
        Me.optHelloNo.UseVisualStyleBackColor = False
        '
        'grpSound
        '
        Me.grpSound.Controls.Add(Me.optSoundNo)
        Me.grpSound.Controls.Add(Me.optSoundYes)
        Me.grpSound.Location = New System.Drawing.Point(456, 90)
        Me.grpSound.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grpSound.Name = "grpSound"
        Me.grpSound.Padding = New System.Windows.Forms.Padding(0)
        Me.grpSound.Size = New System.Drawing.Size(183, 51)
        Me.grpSound.TabIndex = 15
        Me.grpSound.TabStop = False
        Me.grpSound.Text = "正解音"
        '
        'optSoundNo
        '
        Me.optSoundNo.AutoSize = True
        Me.optSoundNo.Location = New System.Drawing.Point(96, 20)
        Me.optSoundNo.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.optSoundNo.Name = "optSoundNo"
        Me.optSoundNo.Size = New System.Drawing.Size(58, 19)
        Me.optSoundNo.TabIndex = 7
        Me.optSoundNo.TabStop = True
        Me.optSoundNo.Text = "禁止"
        Me.optSoundNo.UseVisualStyleBackColor = False
        '
        'optSoundYes
        '
        Me.optSoundYes.AutoSize = True
        Me.optSoundYes.Location = New System.Drawing.Point(11, 20)
        Me.optSoundYes.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.optSoundYes.Name = "optSoundYes"
        Me.optSoundYes.Size = New System.Drawing.Size(58, 19)
        Me.optSoundYes.TabIndex = 6
        Me.optSoundYes.TabStop = True
        Me.optSoundYes.Text = "許可"
        Me.optSoundYes.UseVisualStyleBackColor = False
        '
        'grpStop
        '
        Me.grpStop.Controls.Add(Me.optStopYes)
        Me.grpStop.Controls.Add(Me.optStopNo)
        Me.grpStop.Location = New System.Drawing.Point(456, 160)
        Me.grpStop.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grpStop.Name = "grpStop"
        Me.grpStop.Padding = New System.Windows.Forms.Padding(0)
        Me.grpStop.Size = New System.Drawing.Size(183, 51)
        Me.grpStop.TabIndex = 16
        Me.grpStop.TabStop = False
        Me.grpStop.Text = "不正防止"
        '
        'optStopYes
        '
        Me.optStopYes.AutoSize = True
        Me.optStopYes.Location = New System.Drawing.Point(11, 20)
        Me.optStopYes.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.optStopYes.Name = "optStopYes"
        Me.optStopYes.Size = New System.Drawing.Size(52, 19)
        Me.optStopYes.TabIndex = 8
        Me.optStopYes.TabStop = True
        Me.optStopYes.Text = "する"
        Me.optStopYes.UseVisualStyleBackColor = False
        '
        'optStopNo
        '
        Me.optStopNo.AutoSize = True
        Me.optStopNo.Location = New System.Drawing.Point(96, 20)
        Me.optStopNo.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.optStopNo.Name = "optStopNo"
        Me.optStopNo.Size = New System.Drawing.Size(64, 19)
        Me.optStopNo.TabIndex = 9
        Me.optStopNo.TabStop = True
        Me.optStopNo.Text = "しない"
        Me.optStopNo.UseVisualStyleBackColor = False
        '
        'txtExampleN
        '
        Me.txtExampleN.AcceptsReturn = True
        Me.txtExampleN.Location = New System.Drawing.Point(149, 140)
        Me.txtExampleN.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtExampleN.MaxLength = 3
        Me.txtExampleN.Name = "txtExampleN"
        Me.txtExampleN.Size = New System.Drawing.Size(43, 22)
        Me.txtExampleN.TabIndex = 5
        Me.txtExampleN.Tag = "4"
        '
        'FormCond
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(657, 434)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.grpStop)
        Me.Controls.Add(Me.grpSound)
        Me.Controls.Add(Me.grpHello)
        Me.Controls.Add(Me.txtLastWord)
        Me.Controls.Add(Me.txtFirstWord)
        Me.Controls.Add(Me.txtEndWord)
        Me.Controls.Add(Me.txtStartWord)
        Me.Controls.Add(Me.txtAfterN)
        Me.Controls.Add(Me.txtExampleN)
        Me.Controls.Add(Me.grpRepeat)
        Me.Controls.Add(Me.grpPrint)
        Me.Controls.Add(Me.grpLow)
        Me.Controls.Add(Me.txtSolutionN)
        Me.Controls.Add(Me.txtHintN)
        Me.Controls.Add(Me.txtAnswerN)
        Me.Controls.Add(Me.txtSuccessN)
        Me.Controls.Add(Me.txtSuccessP)
        Me.Controls.Add(Me.lblLastWord)
        Me.Controls.Add(Me.lblFirstWord)
        Me.Controls.Add(Me.lblEndWord)
        Me.Controls.Add(Me.lblStartWord)
        Me.Controls.Add(Me.lblAfterN)
        Me.Controls.Add(Me.lblExampleN)
        Me.Controls.Add(Me.lblSolutionN)
        Me.Controls.Add(Me.lblHintN)
        Me.Controls.Add(Me.lblAnswerN)
        Me.Controls.Add(Me.lblSuccessN)
        Me.Controls.Add(Me.lblSuccessP)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormCond"
        Me.Text = "学習条件"
        Me.grpRepeat.ResumeLayout(False)
        Me.grpRepeat.PerformLayout()
        Me.grpPrint.ResumeLayout(False)
        Me.grpPrint.PerformLayout()
        Me.grpLow.ResumeLayout(False)
        Me.grpLow.PerformLayout()
        Me.grpHello.ResumeLayout(False)
        Me.grpHello.PerformLayout()
        Me.grpSound.ResumeLayout(False)
        Me.grpSound.PerformLayout()
        Me.grpStop.ResumeLayout(False)
        Me.grpStop.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents grpHello As System.Windows.Forms.GroupBox
    Public WithEvents optHelloYes As System.Windows.Forms.RadioButton
    Public WithEvents optHelloNo As System.Windows.Forms.RadioButton
    Public WithEvents grpSound As System.Windows.Forms.GroupBox
    Public WithEvents optSoundNo As System.Windows.Forms.RadioButton
    Public WithEvents optSoundYes As System.Windows.Forms.RadioButton
    Public WithEvents grpStop As System.Windows.Forms.GroupBox
    Public WithEvents optStopYes As System.Windows.Forms.RadioButton
    Public WithEvents optStopNo As System.Windows.Forms.RadioButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents txtExampleN As System.Windows.Forms.TextBox

End Class
