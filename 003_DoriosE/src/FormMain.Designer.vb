Imports System.Drawing.Printing
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMain
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public WithEvents mnuSelectLesson As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuSelectProblem As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFileSepa1 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuPrintProblem As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFileSepa2 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuEnd As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuFile As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuProblem As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuInput As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuCond As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuArrange As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuViewSepa1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuHint As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuExample As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuSolution As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuViewSepa2 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuProName As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuStudentAnswer As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuEndPro1 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuEndPro2 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuEndPro3 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuEndPro4 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuEndPro5 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuEndPro6 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuEndPro7 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuEndPro8 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuEndPro9 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuEndPro10 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuEndPro As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuReport As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuView As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuChangeBack As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuChangeNext As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuProNo1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuProNo2 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuProNo3 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuProNo4 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuProNo5 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuProNo6 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuProNo7 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuProNo8 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuProNo9 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuProNo10 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuChangeAnyone As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuChangeSepa1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuChangePass As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuChange As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSoundDorichan As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSoundElectric As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSoundUser As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSoundNon As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSound As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPassword As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuToolSepa1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuSetDisplay As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSetPrint As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuTool As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHowTo As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuQuestion As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHomePage As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuHelp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMain))
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.MenuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSelectLesson = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSelectProblem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSepa1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuPrintProblem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSepa2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEnd = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuView = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProblem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInput = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCond = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArrange = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewSepa1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExample = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSolution = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewSepa2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuProName = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuStudentAnswer = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEndPro = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEndPro1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEndPro2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEndPro3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEndPro4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEndPro5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEndPro6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEndPro7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEndPro8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEndPro9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEndPro10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReport = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuChange = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuChangeBack = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuChangeNext = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuChangeAnyone = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProNo1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProNo2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProNo3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProNo4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProNo5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProNo6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProNo7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProNo8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProNo9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProNo10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuChangeSepa1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuChangePass = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuTool = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSound = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSoundDorichan = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSoundElectric = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSoundUser = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSoundNon = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPassword = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolSepa1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSetDisplay = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSetPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHowTo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuQuestion = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHomePage = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpSepa1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuVersion = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.MainMenu1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuFile, Me.MenuView, Me.MenuChange, Me.MenuTool, Me.MenuHelp})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(509, 26)
        Me.MainMenu1.TabIndex = 1
        '
        'MenuFile
        '
        Me.MenuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSelectLesson, Me.mnuSelectProblem, Me.mnuFileSepa1, Me.mnuPrintProblem, Me.mnuFileSepa2, Me.mnuEnd})
        Me.MenuFile.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.MenuFile.Name = "MenuFile"
        Me.MenuFile.Size = New System.Drawing.Size(68, 22)
        Me.MenuFile.Text = "ファイル"
        '
        'mnuSelectLesson
        '
        Me.mnuSelectLesson.Name = "mnuSelectLesson"
        Me.mnuSelectLesson.Size = New System.Drawing.Size(152, 22)
        Me.mnuSelectLesson.Tag = "1"
        Me.mnuSelectLesson.Text = "講座の選択"
        '
        'mnuSelectProblem
        '
        Me.mnuSelectProblem.Name = "mnuSelectProblem"
        Me.mnuSelectProblem.Size = New System.Drawing.Size(152, 22)
        Me.mnuSelectProblem.Tag = "2"
        Me.mnuSelectProblem.Text = "問題の選択"
        '
        'mnuFileSepa1
        '
        Me.mnuFileSepa1.Name = "mnuFileSepa1"
        Me.mnuFileSepa1.Size = New System.Drawing.Size(149, 6)
        '
        'mnuPrintProblem
        '
        Me.mnuPrintProblem.Name = "mnuPrintProblem"
        Me.mnuPrintProblem.Size = New System.Drawing.Size(152, 22)
        Me.mnuPrintProblem.Tag = "4"
        Me.mnuPrintProblem.Text = "問題の印刷"
        '
        'mnuFileSepa2
        '
        Me.mnuFileSepa2.Name = "mnuFileSepa2"
        Me.mnuFileSepa2.Size = New System.Drawing.Size(149, 6)
        '
        'mnuEnd
        '
        Me.mnuEnd.Name = "mnuEnd"
        Me.mnuEnd.Size = New System.Drawing.Size(152, 22)
        Me.mnuEnd.Tag = "6"
        Me.mnuEnd.Text = "終了"
        '
        'MenuView
        '
        Me.MenuView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuProblem, Me.mnuHelp, Me.mnuInput, Me.mnuCond, Me.mnuArrange, Me.mnuViewSepa1, Me.mnuHint, Me.mnuExample, Me.mnuSolution, Me.mnuViewSepa2, Me.mnuProName, Me.mnuStudentAnswer, Me.mnuEndPro, Me.mnuReport})
        Me.MenuView.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.MenuView.Name = "MenuView"
        Me.MenuView.Size = New System.Drawing.Size(44, 22)
        Me.MenuView.Text = "表示"
        '
        'mnuProblem
        '
        Me.mnuProblem.Name = "mnuProblem"
        Me.mnuProblem.Size = New System.Drawing.Size(152, 22)
        Me.mnuProblem.Tag = "1"
        Me.mnuProblem.Text = "問題"
        '
        'mnuHelp
        '
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(152, 22)
        Me.mnuHelp.Tag = "2"
        Me.mnuHelp.Text = "入力例"
        '
        'mnuInput
        '
        Me.mnuInput.Name = "mnuInput"
        Me.mnuInput.Size = New System.Drawing.Size(152, 22)
        Me.mnuInput.Tag = "3"
        Me.mnuInput.Text = "答えの入力"
        '
        'mnuCond
        '
        Me.mnuCond.Name = "mnuCond"
        Me.mnuCond.Size = New System.Drawing.Size(152, 22)
        Me.mnuCond.Tag = "4"
        Me.mnuCond.Text = "学習条件"
        '
        'mnuArrange
        '
        Me.mnuArrange.Name = "mnuArrange"
        Me.mnuArrange.Size = New System.Drawing.Size(152, 22)
        Me.mnuArrange.Tag = "5"
        Me.mnuArrange.Text = "表示調整"
        '
        'mnuViewSepa1
        '
        Me.mnuViewSepa1.Name = "mnuViewSepa1"
        Me.mnuViewSepa1.Size = New System.Drawing.Size(149, 6)
        '
        'mnuHint
        '
        Me.mnuHint.Name = "mnuHint"
        Me.mnuHint.Size = New System.Drawing.Size(152, 22)
        Me.mnuHint.Tag = "7"
        Me.mnuHint.Text = "ヒント"
        '
        'mnuExample
        '
        Me.mnuExample.Name = "mnuExample"
        Me.mnuExample.Size = New System.Drawing.Size(152, 22)
        Me.mnuExample.Tag = "8"
        Me.mnuExample.Text = "例題"
        '
        'mnuSolution
        '
        Me.mnuSolution.Name = "mnuSolution"
        Me.mnuSolution.Size = New System.Drawing.Size(152, 22)
        Me.mnuSolution.Tag = "9"
        Me.mnuSolution.Text = "解答"
        '
        'mnuViewSepa2
        '
        Me.mnuViewSepa2.Name = "mnuViewSepa2"
        Me.mnuViewSepa2.Size = New System.Drawing.Size(149, 6)
        '
        'mnuProName
        '
        Me.mnuProName.Name = "mnuProName"
        Me.mnuProName.Size = New System.Drawing.Size(152, 22)
        Me.mnuProName.Tag = "11"
        Me.mnuProName.Text = "問題名"
        '
        'mnuStudentAnswer
        '
        Me.mnuStudentAnswer.Name = "mnuStudentAnswer"
        Me.mnuStudentAnswer.Size = New System.Drawing.Size(152, 22)
        Me.mnuStudentAnswer.Tag = "12"
        Me.mnuStudentAnswer.Text = "入力した答え"
        '
        'mnuEndPro
        '
        Me.mnuEndPro.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEndPro1, Me.mnuEndPro2, Me.mnuEndPro3, Me.mnuEndPro4, Me.mnuEndPro5, Me.mnuEndPro6, Me.mnuEndPro7, Me.mnuEndPro8, Me.mnuEndPro9, Me.mnuEndPro10})
        Me.mnuEndPro.Name = "mnuEndPro"
        Me.mnuEndPro.Size = New System.Drawing.Size(152, 22)
        Me.mnuEndPro.Tag = "13"
        Me.mnuEndPro.Text = "終了した問"
        '
        'mnuEndPro1
        '
        Me.mnuEndPro1.Name = "mnuEndPro1"
        Me.mnuEndPro1.Size = New System.Drawing.Size(102, 22)
        Me.mnuEndPro1.Tag = "1"
        Me.mnuEndPro1.Text = "問１"
        '
        'mnuEndPro2
        '
        Me.mnuEndPro2.Name = "mnuEndPro2"
        Me.mnuEndPro2.Size = New System.Drawing.Size(102, 22)
        Me.mnuEndPro2.Tag = "2"
        Me.mnuEndPro2.Text = "問２"
        '
        'mnuEndPro3
        '
        Me.mnuEndPro3.Name = "mnuEndPro3"
        Me.mnuEndPro3.Size = New System.Drawing.Size(102, 22)
        Me.mnuEndPro3.Tag = "3"
        Me.mnuEndPro3.Text = "問３"
        '
        'mnuEndPro4
        '
        Me.mnuEndPro4.Name = "mnuEndPro4"
        Me.mnuEndPro4.Size = New System.Drawing.Size(102, 22)
        Me.mnuEndPro4.Tag = "4"
        Me.mnuEndPro4.Text = "問４"
        '
        'mnuEndPro5
        '
        Me.mnuEndPro5.Name = "mnuEndPro5"
        Me.mnuEndPro5.Size = New System.Drawing.Size(102, 22)
        Me.mnuEndPro5.Tag = "5"
        Me.mnuEndPro5.Text = "問５"
        '
        'mnuEndPro6
        '
        Me.mnuEndPro6.Name = "mnuEndPro6"
        Me.mnuEndPro6.Size = New System.Drawing.Size(102, 22)
        Me.mnuEndPro6.Tag = "6"
        Me.mnuEndPro6.Text = "問６"
        '
        'mnuEndPro7
        '
        Me.mnuEndPro7.Name = "mnuEndPro7"
        Me.mnuEndPro7.Size = New System.Drawing.Size(102, 22)
        Me.mnuEndPro7.Tag = "7"
        Me.mnuEndPro7.Text = "問７"
        '
        'mnuEndPro8
        '
        Me.mnuEndPro8.Name = "mnuEndPro8"
        Me.mnuEndPro8.Size = New System.Drawing.Size(102, 22)
        Me.mnuEndPro8.Tag = "8"
        Me.mnuEndPro8.Text = "問８"
        '
        'mnuEndPro9
        '
        Me.mnuEndPro9.Name = "mnuEndPro9"
        Me.mnuEndPro9.Size = New System.Drawing.Size(102, 22)
        Me.mnuEndPro9.Tag = "9"
        Me.mnuEndPro9.Text = "問９"
        '
        'mnuEndPro10
        '
        Me.mnuEndPro10.Name = "mnuEndPro10"
        Me.mnuEndPro10.Size = New System.Drawing.Size(102, 22)
        Me.mnuEndPro10.Tag = "10"
        Me.mnuEndPro10.Text = "問10"
        '
        'mnuReport
        '
        Me.mnuReport.Name = "mnuReport"
        Me.mnuReport.Size = New System.Drawing.Size(152, 22)
        Me.mnuReport.Tag = "14"
        Me.mnuReport.Text = "学習履歴"
        '
        'MenuChange
        '
        Me.MenuChange.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuChangeBack, Me.mnuChangeNext, Me.mnuChangeAnyone, Me.mnuChangeSepa1, Me.mnuChangePass})
        Me.MenuChange.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.MenuChange.Name = "MenuChange"
        Me.MenuChange.Size = New System.Drawing.Size(56, 22)
        Me.MenuChange.Text = "問変更"
        '
        'mnuChangeBack
        '
        Me.mnuChangeBack.Name = "mnuChangeBack"
        Me.mnuChangeBack.Size = New System.Drawing.Size(152, 22)
        Me.mnuChangeBack.Tag = "1"
        Me.mnuChangeBack.Text = "前の問へ"
        '
        'mnuChangeNext
        '
        Me.mnuChangeNext.Name = "mnuChangeNext"
        Me.mnuChangeNext.Size = New System.Drawing.Size(152, 22)
        Me.mnuChangeNext.Tag = "2"
        Me.mnuChangeNext.Text = "次の問へ"
        '
        'mnuChangeAnyone
        '
        Me.mnuChangeAnyone.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuProNo1, Me.mnuProNo2, Me.mnuProNo3, Me.mnuProNo4, Me.mnuProNo5, Me.mnuProNo6, Me.mnuProNo7, Me.mnuProNo8, Me.mnuProNo9, Me.mnuProNo10})
        Me.mnuChangeAnyone.Name = "mnuChangeAnyone"
        Me.mnuChangeAnyone.Size = New System.Drawing.Size(152, 22)
        Me.mnuChangeAnyone.Tag = "3"
        Me.mnuChangeAnyone.Text = "任意の問へ"
        '
        'mnuProNo1
        '
        Me.mnuProNo1.Name = "mnuProNo1"
        Me.mnuProNo1.Size = New System.Drawing.Size(102, 22)
        Me.mnuProNo1.Tag = "1"
        Me.mnuProNo1.Text = "問１"
        '
        'mnuProNo2
        '
        Me.mnuProNo2.Enabled = False
        Me.mnuProNo2.Name = "mnuProNo2"
        Me.mnuProNo2.Size = New System.Drawing.Size(102, 22)
        Me.mnuProNo2.Tag = "2"
        Me.mnuProNo2.Text = "問２"
        Me.mnuProNo2.Visible = False
        '
        'mnuProNo3
        '
        Me.mnuProNo3.Enabled = False
        Me.mnuProNo3.Name = "mnuProNo3"
        Me.mnuProNo3.Size = New System.Drawing.Size(102, 22)
        Me.mnuProNo3.Tag = "3"
        Me.mnuProNo3.Text = "問３"
        Me.mnuProNo3.Visible = False
        '
        'mnuProNo4
        '
        Me.mnuProNo4.Enabled = False
        Me.mnuProNo4.Name = "mnuProNo4"
        Me.mnuProNo4.Size = New System.Drawing.Size(102, 22)
        Me.mnuProNo4.Tag = "4"
        Me.mnuProNo4.Text = "問４"
        Me.mnuProNo4.Visible = False
        '
        'mnuProNo5
        '
        Me.mnuProNo5.Enabled = False
        Me.mnuProNo5.Name = "mnuProNo5"
        Me.mnuProNo5.Size = New System.Drawing.Size(102, 22)
        Me.mnuProNo5.Tag = "5"
        Me.mnuProNo5.Text = "問５"
        Me.mnuProNo5.Visible = False
        '
        'mnuProNo6
        '
        Me.mnuProNo6.Enabled = False
        Me.mnuProNo6.Name = "mnuProNo6"
        Me.mnuProNo6.Size = New System.Drawing.Size(102, 22)
        Me.mnuProNo6.Tag = "6"
        Me.mnuProNo6.Text = "問６"
        Me.mnuProNo6.Visible = False
        '
        'mnuProNo7
        '
        Me.mnuProNo7.Enabled = False
        Me.mnuProNo7.Name = "mnuProNo7"
        Me.mnuProNo7.Size = New System.Drawing.Size(102, 22)
        Me.mnuProNo7.Tag = "7"
        Me.mnuProNo7.Text = "問７"
        Me.mnuProNo7.Visible = False
        '
        'mnuProNo8
        '
        Me.mnuProNo8.Enabled = False
        Me.mnuProNo8.Name = "mnuProNo8"
        Me.mnuProNo8.Size = New System.Drawing.Size(102, 22)
        Me.mnuProNo8.Tag = "8"
        Me.mnuProNo8.Text = "問８"
        Me.mnuProNo8.Visible = False
        '
        'mnuProNo9
        '
        Me.mnuProNo9.Enabled = False
        Me.mnuProNo9.Name = "mnuProNo9"
        Me.mnuProNo9.Size = New System.Drawing.Size(102, 22)
        Me.mnuProNo9.Tag = "9"
        Me.mnuProNo9.Text = "問９"
        Me.mnuProNo9.Visible = False
        '
        'mnuProNo10
        '
        Me.mnuProNo10.Enabled = False
        Me.mnuProNo10.Name = "mnuProNo10"
        Me.mnuProNo10.Size = New System.Drawing.Size(102, 22)
        Me.mnuProNo10.Tag = "10"
        Me.mnuProNo10.Text = "問10"
        Me.mnuProNo10.Visible = False
        '
        'mnuChangeSepa1
        '
        Me.mnuChangeSepa1.Name = "mnuChangeSepa1"
        Me.mnuChangeSepa1.Size = New System.Drawing.Size(149, 6)
        '
        'mnuChangePass
        '
        Me.mnuChangePass.Name = "mnuChangePass"
        Me.mnuChangePass.Size = New System.Drawing.Size(152, 22)
        Me.mnuChangePass.Tag = "5"
        Me.mnuChangePass.Text = "後回し"
        '
        'MenuTool
        '
        Me.MenuTool.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSound, Me.mnuPassword, Me.mnuToolSepa1, Me.mnuSetDisplay, Me.mnuSetPrint})
        Me.MenuTool.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.MenuTool.Name = "MenuTool"
        Me.MenuTool.Size = New System.Drawing.Size(56, 22)
        Me.MenuTool.Text = "ツール"
        '
        'mnuSound
        '
        Me.mnuSound.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSoundDorichan, Me.mnuSoundElectric, Me.mnuSoundUser, Me.mnuSoundNon})
        Me.mnuSound.Name = "mnuSound"
        Me.mnuSound.Size = New System.Drawing.Size(184, 22)
        Me.mnuSound.Tag = "1"
        Me.mnuSound.Text = "音の設定"
        '
        'mnuSoundDorichan
        '
        Me.mnuSoundDorichan.Name = "mnuSoundDorichan"
        Me.mnuSoundDorichan.Size = New System.Drawing.Size(136, 22)
        Me.mnuSoundDorichan.Tag = "1"
        Me.mnuSoundDorichan.Text = "ドリちゃん"
        '
        'mnuSoundElectric
        '
        Me.mnuSoundElectric.Name = "mnuSoundElectric"
        Me.mnuSoundElectric.Size = New System.Drawing.Size(136, 22)
        Me.mnuSoundElectric.Tag = "2"
        Me.mnuSoundElectric.Text = "電子音"
        '
        'mnuSoundUser
        '
        Me.mnuSoundUser.Name = "mnuSoundUser"
        Me.mnuSoundUser.Size = New System.Drawing.Size(136, 22)
        Me.mnuSoundUser.Tag = "3"
        Me.mnuSoundUser.Text = "ユーザー"
        '
        'mnuSoundNon
        '
        Me.mnuSoundNon.Name = "mnuSoundNon"
        Me.mnuSoundNon.Size = New System.Drawing.Size(136, 22)
        Me.mnuSoundNon.Tag = "4"
        Me.mnuSoundNon.Text = "音なし"
        '
        'mnuPassword
        '
        Me.mnuPassword.Name = "mnuPassword"
        Me.mnuPassword.Size = New System.Drawing.Size(184, 22)
        Me.mnuPassword.Tag = "2"
        Me.mnuPassword.Text = "パスワードの設定"
        '
        'mnuToolSepa1
        '
        Me.mnuToolSepa1.Name = "mnuToolSepa1"
        Me.mnuToolSepa1.Size = New System.Drawing.Size(181, 6)
        '
        'mnuSetDisplay
        '
        Me.mnuSetDisplay.Name = "mnuSetDisplay"
        Me.mnuSetDisplay.Size = New System.Drawing.Size(184, 22)
        Me.mnuSetDisplay.Tag = "4"
        Me.mnuSetDisplay.Text = "数式画面の設定"
        '
        'mnuSetPrint
        '
        Me.mnuSetPrint.Name = "mnuSetPrint"
        Me.mnuSetPrint.Size = New System.Drawing.Size(184, 22)
        Me.mnuSetPrint.Tag = "5"
        Me.mnuSetPrint.Text = "印刷スタイルの設定"
        '
        'MenuHelp
        '
        Me.MenuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHowTo, Me.mnuQuestion, Me.mnuHomePage, Me.mnuHelpSepa1, Me.mnuVersion})
        Me.MenuHelp.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.MenuHelp.Name = "MenuHelp"
        Me.MenuHelp.Size = New System.Drawing.Size(56, 22)
        Me.MenuHelp.Text = "ヘルプ"
        '
        'mnuHowTo
        '
        Me.mnuHowTo.Name = "mnuHowTo"
        Me.mnuHowTo.Size = New System.Drawing.Size(160, 22)
        Me.mnuHowTo.Tag = "1"
        Me.mnuHowTo.Text = "使用方法"
        '
        'mnuQuestion
        '
        Me.mnuQuestion.Name = "mnuQuestion"
        Me.mnuQuestion.Size = New System.Drawing.Size(160, 22)
        Me.mnuQuestion.Tag = "2"
        Me.mnuQuestion.Text = "質問"
        '
        'mnuHomePage
        '
        Me.mnuHomePage.Name = "mnuHomePage"
        Me.mnuHomePage.Size = New System.Drawing.Size(160, 22)
        Me.mnuHomePage.Tag = "3"
        Me.mnuHomePage.Text = "ホームページ"
        '
        'mnuHelpSepa1
        '
        Me.mnuHelpSepa1.Name = "mnuHelpSepa1"
        Me.mnuHelpSepa1.Size = New System.Drawing.Size(157, 6)
        '
        'mnuVersion
        '
        Me.mnuVersion.Name = "mnuVersion"
        Me.mnuVersion.Size = New System.Drawing.Size(160, 22)
        Me.mnuVersion.Tag = "5"
        Me.mnuVersion.Text = "バージョン情報"
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'FormMain
        '
        Me.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.ClientSize = New System.Drawing.Size(509, 301)
        Me.Controls.Add(Me.MainMenu1)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Name = "FormMain"
        Me.Text = "MDIForm1"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Public WithEvents mnuHelpSepa1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuVersion As System.Windows.Forms.ToolStripMenuItem
#End Region
End Class
