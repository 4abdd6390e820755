<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public WithEvents mnuInitializeStudent As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFileSepa1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuLoadStudent As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSaveStudent As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFileSepa2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuPrintData As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPrintLesson As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFileSepa3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuEnd As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuFile As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuUnDo As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuReDo As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuEditSepa1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuCut As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuCopy As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPaste As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuDuplicate As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuNumbering As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuDelete As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuEditSepa2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuLineInsert As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuLineDelete As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuEditSepa3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuFind As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuReplace As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuEditSepa4 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuClip As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuEdit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuGroup As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuLesson As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuProNo As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuMessage As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSetSepa1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuStudent As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuCondition As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSetSepa2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuEnvironment As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPassword As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSetSepa3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuStyleDisplay As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuStylePrint As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuSet As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuDisplayHistory As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuDisplayReport As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuToolSepa1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuDeleteHistory As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuDeleteReport As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuAnalyze As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHomePage As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHelpSepa1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuHelpVersion As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuHelp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMain))
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.MenuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInitializeStudent = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSepa1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuLoadStudent = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveStudent = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSepa2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuPrintData = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrintLesson = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSepa3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEnd = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUnDo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReDo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditSepa1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCut = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDuplicate = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNumbering = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditSepa2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuLineInsert = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLineDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditSepa3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFind = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReplace = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditSepa4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuClip = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSet = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGroup = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProNo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLesson = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMessage = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSetSepa1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuStudent = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCondition = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSetSepa2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEnvironment = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPassword = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSetSepa3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuStyleDisplay = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuStylePrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuAnalyze = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDisplayReport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeleteReport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolSepa1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuDisplayHistory = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeleteHistory = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolSepa2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuView = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewCond = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuTool = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuScreen = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuToolPro = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHomePage = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpSepa1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHelpVersion = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpVerUp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpStartVerUp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpSepa2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHelpResist = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpRemove = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.pumUndo = New System.Windows.Forms.ToolStripMenuItem()
        Me.pumRedo = New System.Windows.Forms.ToolStripMenuItem()
        Me.pumSepa1 = New System.Windows.Forms.ToolStripSeparator()
        Me.pumCut = New System.Windows.Forms.ToolStripMenuItem()
        Me.pumCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.pumPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.pumDuplicate = New System.Windows.Forms.ToolStripMenuItem()
        Me.pumNumbering = New System.Windows.Forms.ToolStripMenuItem()
        Me.pumDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.pumSepa2 = New System.Windows.Forms.ToolStripSeparator()
        Me.pumLineInsert = New System.Windows.Forms.ToolStripMenuItem()
        Me.pumLineDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.pumSepa3 = New System.Windows.Forms.ToolStripSeparator()
        Me.pumFind = New System.Windows.Forms.ToolStripMenuItem()
        Me.pumReplace = New System.Windows.Forms.ToolStripMenuItem()
        Me.pumSepa4 = New System.Windows.Forms.ToolStripSeparator()
        Me.pumClip = New System.Windows.Forms.ToolStripMenuItem()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.MainMenu1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuFile, Me.MenuEdit, Me.MenuSet, Me.MenuAnalyze, Me.MenuTool, Me.MenuHelp})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(472, 26)
        Me.MainMenu1.TabIndex = 1
        '
        'MenuFile
        '
        Me.MenuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuInitializeStudent, Me.mnuFileSepa1, Me.mnuLoadStudent, Me.mnuSaveStudent, Me.mnuFileSepa2, Me.mnuPrintData, Me.mnuPrintLesson, Me.mnuFileSepa3, Me.mnuEnd})
        Me.MenuFile.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.MenuFile.Name = "MenuFile"
        Me.MenuFile.Size = New System.Drawing.Size(85, 22)
        Me.MenuFile.Tag = "1"
        Me.MenuFile.Text = "ファイル(&F)"
        '
        'mnuInitializeStudent
        '
        Me.mnuInitializeStudent.Name = "mnuInitializeStudent"
        Me.mnuInitializeStudent.Size = New System.Drawing.Size(199, 22)
        Me.mnuInitializeStudent.Tag = "1"
        Me.mnuInitializeStudent.Text = "生徒データの初期化(&I)"
        '
        'mnuFileSepa1
        '
        Me.mnuFileSepa1.Name = "mnuFileSepa1"
        Me.mnuFileSepa1.Size = New System.Drawing.Size(196, 6)
        '
        'mnuLoadStudent
        '
        Me.mnuLoadStudent.Name = "mnuLoadStudent"
        Me.mnuLoadStudent.Size = New System.Drawing.Size(199, 22)
        Me.mnuLoadStudent.Tag = "3"
        Me.mnuLoadStudent.Text = "生徒データの回収(&L)"
        '
        'mnuSaveStudent
        '
        Me.mnuSaveStudent.Name = "mnuSaveStudent"
        Me.mnuSaveStudent.Size = New System.Drawing.Size(199, 22)
        Me.mnuSaveStudent.Tag = "4"
        Me.mnuSaveStudent.Text = "生徒データの保存(&S)"
        '
        'mnuFileSepa2
        '
        Me.mnuFileSepa2.Name = "mnuFileSepa2"
        Me.mnuFileSepa2.Size = New System.Drawing.Size(196, 6)
        '
        'mnuPrintData
        '
        Me.mnuPrintData.Name = "mnuPrintData"
        Me.mnuPrintData.Size = New System.Drawing.Size(199, 22)
        Me.mnuPrintData.Tag = "6"
        Me.mnuPrintData.Text = "データの印刷(&D)"
        '
        'mnuPrintLesson
        '
        Me.mnuPrintLesson.Name = "mnuPrintLesson"
        Me.mnuPrintLesson.Size = New System.Drawing.Size(199, 22)
        Me.mnuPrintLesson.Tag = "7"
        Me.mnuPrintLesson.Text = "講座内容の印刷(&L)"
        '
        'mnuFileSepa3
        '
        Me.mnuFileSepa3.Name = "mnuFileSepa3"
        Me.mnuFileSepa3.Size = New System.Drawing.Size(196, 6)
        '
        'mnuEnd
        '
        Me.mnuEnd.Name = "mnuEnd"
        Me.mnuEnd.Size = New System.Drawing.Size(199, 22)
        Me.mnuEnd.Tag = "9"
        Me.mnuEnd.Text = "終了(&X)"
        '
        'MenuEdit
        '
        Me.MenuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuUnDo, Me.mnuReDo, Me.mnuEditSepa1, Me.mnuCut, Me.mnuCopy, Me.mnuPaste, Me.mnuDuplicate, Me.mnuNumbering, Me.mnuDelete, Me.mnuEditSepa2, Me.mnuLineInsert, Me.mnuLineDelete, Me.mnuEditSepa3, Me.mnuFind, Me.mnuReplace, Me.mnuEditSepa4, Me.mnuClip})
        Me.MenuEdit.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.MenuEdit.Name = "MenuEdit"
        Me.MenuEdit.Size = New System.Drawing.Size(61, 22)
        Me.MenuEdit.Tag = "2"
        Me.MenuEdit.Text = "編集(&E)"
        '
        'mnuUnDo
        '
        Me.mnuUnDo.Name = "mnuUnDo"
        Me.mnuUnDo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.mnuUnDo.Size = New System.Drawing.Size(215, 22)
        Me.mnuUnDo.Tag = "1"
        Me.mnuUnDo.Text = "元に戻す(&U)"
        '
        'mnuReDo
        '
        Me.mnuReDo.Name = "mnuReDo"
        Me.mnuReDo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Y), System.Windows.Forms.Keys)
        Me.mnuReDo.Size = New System.Drawing.Size(215, 22)
        Me.mnuReDo.Tag = "2"
        Me.mnuReDo.Text = "繰り返す(&R)"
        '
        'mnuEditSepa1
        '
        Me.mnuEditSepa1.Name = "mnuEditSepa1"
        Me.mnuEditSepa1.Size = New System.Drawing.Size(212, 6)
        '
        'mnuCut
        '
        Me.mnuCut.Name = "mnuCut"
        Me.mnuCut.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.mnuCut.Size = New System.Drawing.Size(215, 22)
        Me.mnuCut.Tag = "4"
        Me.mnuCut.Text = "切り取り(&T)"
        '
        'mnuCopy
        '
        Me.mnuCopy.Name = "mnuCopy"
        Me.mnuCopy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mnuCopy.Size = New System.Drawing.Size(215, 22)
        Me.mnuCopy.Tag = "5"
        Me.mnuCopy.Text = "コピー(&C)"
        '
        'mnuPaste
        '
        Me.mnuPaste.Name = "mnuPaste"
        Me.mnuPaste.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.mnuPaste.Size = New System.Drawing.Size(215, 22)
        Me.mnuPaste.Tag = "6"
        Me.mnuPaste.Text = "貼り付け(&P)"
        '
        'mnuDuplicate
        '
        Me.mnuDuplicate.Name = "mnuDuplicate"
        Me.mnuDuplicate.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.mnuDuplicate.Size = New System.Drawing.Size(215, 22)
        Me.mnuDuplicate.Tag = "7"
        Me.mnuDuplicate.Text = "下へ複写(&W)"
        '
        'mnuNumbering
        '
        Me.mnuNumbering.Name = "mnuNumbering"
        Me.mnuNumbering.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.mnuNumbering.Size = New System.Drawing.Size(215, 22)
        Me.mnuNumbering.Tag = "8"
        Me.mnuNumbering.Text = "連番割り付け(&N)"
        '
        'mnuDelete
        '
        Me.mnuDelete.Name = "mnuDelete"
        Me.mnuDelete.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.mnuDelete.Size = New System.Drawing.Size(215, 22)
        Me.mnuDelete.Tag = "9"
        Me.mnuDelete.Text = "削除(&D)"
        '
        'mnuEditSepa2
        '
        Me.mnuEditSepa2.Name = "mnuEditSepa2"
        Me.mnuEditSepa2.Size = New System.Drawing.Size(212, 6)
        '
        'mnuLineInsert
        '
        Me.mnuLineInsert.Name = "mnuLineInsert"
        Me.mnuLineInsert.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.mnuLineInsert.Size = New System.Drawing.Size(215, 22)
        Me.mnuLineInsert.Tag = "11"
        Me.mnuLineInsert.Text = "行挿入(&I)"
        '
        'mnuLineDelete
        '
        Me.mnuLineDelete.Name = "mnuLineDelete"
        Me.mnuLineDelete.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.mnuLineDelete.Size = New System.Drawing.Size(215, 22)
        Me.mnuLineDelete.Tag = "12"
        Me.mnuLineDelete.Text = "行削除(&E)"
        '
        'mnuEditSepa3
        '
        Me.mnuEditSepa3.Name = "mnuEditSepa3"
        Me.mnuEditSepa3.Size = New System.Drawing.Size(212, 6)
        '
        'mnuFind
        '
        Me.mnuFind.Name = "mnuFind"
        Me.mnuFind.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.mnuFind.Size = New System.Drawing.Size(215, 22)
        Me.mnuFind.Tag = "14"
        Me.mnuFind.Text = "検索(&F)"
        '
        'mnuReplace
        '
        Me.mnuReplace.Name = "mnuReplace"
        Me.mnuReplace.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.mnuReplace.Size = New System.Drawing.Size(215, 22)
        Me.mnuReplace.Tag = "15"
        Me.mnuReplace.Text = "置換(&H)"
        '
        'mnuEditSepa4
        '
        Me.mnuEditSepa4.Name = "mnuEditSepa4"
        Me.mnuEditSepa4.Size = New System.Drawing.Size(212, 6)
        '
        'mnuClip
        '
        Me.mnuClip.Name = "mnuClip"
        Me.mnuClip.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.mnuClip.Size = New System.Drawing.Size(215, 22)
        Me.mnuClip.Tag = "17"
        Me.mnuClip.Text = "全コピー(&A)"
        '
        'MenuSet
        '
        Me.MenuSet.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuGroup, Me.mnuProNo, Me.mnuLesson, Me.mnuMessage, Me.mnuSetSepa1, Me.mnuStudent, Me.mnuCondition, Me.mnuSetSepa2, Me.mnuEnvironment, Me.mnuPassword, Me.mnuSetSepa3, Me.mnuStyleDisplay, Me.mnuStylePrint})
        Me.MenuSet.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.MenuSet.Name = "MenuSet"
        Me.MenuSet.Size = New System.Drawing.Size(62, 22)
        Me.MenuSet.Tag = "3"
        Me.MenuSet.Text = "設定(&S)"
        '
        'mnuGroup
        '
        Me.mnuGroup.Name = "mnuGroup"
        Me.mnuGroup.Size = New System.Drawing.Size(165, 22)
        Me.mnuGroup.Tag = "1"
        Me.mnuGroup.Text = "グループ(&G)"
        '
        'mnuProNo
        '
        Me.mnuProNo.Name = "mnuProNo"
        Me.mnuProNo.Size = New System.Drawing.Size(165, 22)
        Me.mnuProNo.Tag = "2"
        Me.mnuProNo.Text = "問題番号(&P)"
        '
        'mnuLesson
        '
        Me.mnuLesson.Name = "mnuLesson"
        Me.mnuLesson.Size = New System.Drawing.Size(165, 22)
        Me.mnuLesson.Tag = "3"
        Me.mnuLesson.Text = "講座(&L)"
        '
        'mnuMessage
        '
        Me.mnuMessage.Name = "mnuMessage"
        Me.mnuMessage.Size = New System.Drawing.Size(165, 22)
        Me.mnuMessage.Tag = "4"
        Me.mnuMessage.Text = "メッセージ(&M)"
        '
        'mnuSetSepa1
        '
        Me.mnuSetSepa1.Name = "mnuSetSepa1"
        Me.mnuSetSepa1.Size = New System.Drawing.Size(162, 6)
        '
        'mnuStudent
        '
        Me.mnuStudent.Name = "mnuStudent"
        Me.mnuStudent.Size = New System.Drawing.Size(165, 22)
        Me.mnuStudent.Tag = "6"
        Me.mnuStudent.Text = "生徒データ(&S)"
        '
        'mnuCondition
        '
        Me.mnuCondition.Name = "mnuCondition"
        Me.mnuCondition.Size = New System.Drawing.Size(165, 22)
        Me.mnuCondition.Tag = "7"
        Me.mnuCondition.Text = "学習条件(&C)"
        '
        'mnuSetSepa2
        '
        Me.mnuSetSepa2.Name = "mnuSetSepa2"
        Me.mnuSetSepa2.Size = New System.Drawing.Size(162, 6)
        '
        'mnuEnvironment
        '
        Me.mnuEnvironment.Name = "mnuEnvironment"
        Me.mnuEnvironment.Size = New System.Drawing.Size(165, 22)
        Me.mnuEnvironment.Tag = "9"
        Me.mnuEnvironment.Text = "使用環境(&E)"
        '
        'mnuPassword
        '
        Me.mnuPassword.Name = "mnuPassword"
        Me.mnuPassword.Size = New System.Drawing.Size(165, 22)
        Me.mnuPassword.Tag = "10"
        Me.mnuPassword.Text = "パスワード(&W)"
        '
        'mnuSetSepa3
        '
        Me.mnuSetSepa3.Name = "mnuSetSepa3"
        Me.mnuSetSepa3.Size = New System.Drawing.Size(162, 6)
        '
        'mnuStyleDisplay
        '
        Me.mnuStyleDisplay.Name = "mnuStyleDisplay"
        Me.mnuStyleDisplay.Size = New System.Drawing.Size(165, 22)
        Me.mnuStyleDisplay.Tag = "12"
        Me.mnuStyleDisplay.Text = "数式画面(&D)"
        '
        'mnuStylePrint
        '
        Me.mnuStylePrint.Name = "mnuStylePrint"
        Me.mnuStylePrint.Size = New System.Drawing.Size(165, 22)
        Me.mnuStylePrint.Tag = "13"
        Me.mnuStylePrint.Text = "印刷スタイル(&F)"
        '
        'MenuAnalyze
        '
        Me.MenuAnalyze.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDisplayReport, Me.mnuDeleteReport, Me.mnuToolSepa1, Me.mnuDisplayHistory, Me.mnuDeleteHistory, Me.mnuToolSepa2, Me.mnuView, Me.mnuViewCond})
        Me.MenuAnalyze.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.MenuAnalyze.Name = "MenuAnalyze"
        Me.MenuAnalyze.Size = New System.Drawing.Size(62, 22)
        Me.MenuAnalyze.Tag = "4"
        Me.MenuAnalyze.Text = "分析(&A)"
        '
        'mnuDisplayReport
        '
        Me.mnuDisplayReport.Name = "mnuDisplayReport"
        Me.mnuDisplayReport.Size = New System.Drawing.Size(179, 22)
        Me.mnuDisplayReport.Tag = "1"
        Me.mnuDisplayReport.Text = "レポートの表示(&R)"
        '
        'mnuDeleteReport
        '
        Me.mnuDeleteReport.Name = "mnuDeleteReport"
        Me.mnuDeleteReport.Size = New System.Drawing.Size(179, 22)
        Me.mnuDeleteReport.Tag = "2"
        Me.mnuDeleteReport.Text = "レポートの削除(&D)"
        '
        'mnuToolSepa1
        '
        Me.mnuToolSepa1.Name = "mnuToolSepa1"
        Me.mnuToolSepa1.Size = New System.Drawing.Size(176, 6)
        '
        'mnuDisplayHistory
        '
        Me.mnuDisplayHistory.Name = "mnuDisplayHistory"
        Me.mnuDisplayHistory.Size = New System.Drawing.Size(179, 22)
        Me.mnuDisplayHistory.Tag = "4"
        Me.mnuDisplayHistory.Text = "学習履歴の表示(&H)"
        '
        'mnuDeleteHistory
        '
        Me.mnuDeleteHistory.Name = "mnuDeleteHistory"
        Me.mnuDeleteHistory.Size = New System.Drawing.Size(179, 22)
        Me.mnuDeleteHistory.Tag = "5"
        Me.mnuDeleteHistory.Text = "学習履歴の削除(&E)"
        '
        'mnuToolSepa2
        '
        Me.mnuToolSepa2.Name = "mnuToolSepa2"
        Me.mnuToolSepa2.Size = New System.Drawing.Size(176, 6)
        '
        'mnuView
        '
        Me.mnuView.Name = "mnuView"
        Me.mnuView.Size = New System.Drawing.Size(179, 22)
        Me.mnuView.Tag = "7"
        Me.mnuView.Text = "学習状況の表示(&V)"
        '
        'mnuViewCond
        '
        Me.mnuViewCond.Name = "mnuViewCond"
        Me.mnuViewCond.Size = New System.Drawing.Size(179, 22)
        Me.mnuViewCond.Tag = "8"
        Me.mnuViewCond.Text = "学習状況の設定(&U)"
        '
        'MenuTool
        '
        Me.MenuTool.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuScreen, Me.ToolStripSeparator2, Me.MenuToolPro})
        Me.MenuTool.Name = "MenuTool"
        Me.MenuTool.Size = New System.Drawing.Size(74, 22)
        Me.MenuTool.Text = "ツール(&T)"
        '
        'mnuScreen
        '
        Me.mnuScreen.Name = "mnuScreen"
        Me.mnuScreen.Size = New System.Drawing.Size(160, 22)
        Me.mnuScreen.Text = "画面の設定(&S)"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(157, 6)
        '
        'MenuToolPro
        '
        Me.MenuToolPro.Name = "MenuToolPro"
        Me.MenuToolPro.Size = New System.Drawing.Size(160, 22)
        Me.MenuToolPro.Text = "登録問題の編集"
        '
        'MenuHelp
        '
        Me.MenuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelp, Me.mnuHomePage, Me.mnuHelpSepa1, Me.mnuHelpVersion, Me.mnuHelpVerUp, Me.mnuHelpStartVerUp, Me.mnuHelpSepa2, Me.mnuHelpResist, Me.mnuHelpRemove})
        Me.MenuHelp.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.MenuHelp.Name = "MenuHelp"
        Me.MenuHelp.Size = New System.Drawing.Size(75, 22)
        Me.MenuHelp.Tag = "5"
        Me.MenuHelp.Text = "ヘルプ(&H)"
        '
        'mnuHelp
        '
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(214, 22)
        Me.mnuHelp.Tag = "1"
        Me.mnuHelp.Text = "使用方法(&U)"
        '
        'mnuHomePage
        '
        Me.mnuHomePage.Name = "mnuHomePage"
        Me.mnuHomePage.Size = New System.Drawing.Size(214, 22)
        Me.mnuHomePage.Tag = "2"
        Me.mnuHomePage.Text = "ホームページ(&H)"
        '
        'mnuHelpSepa1
        '
        Me.mnuHelpSepa1.Name = "mnuHelpSepa1"
        Me.mnuHelpSepa1.Size = New System.Drawing.Size(211, 6)
        '
        'mnuHelpVersion
        '
        Me.mnuHelpVersion.Name = "mnuHelpVersion"
        Me.mnuHelpVersion.Size = New System.Drawing.Size(214, 22)
        Me.mnuHelpVersion.Tag = "5"
        Me.mnuHelpVersion.Text = "バージョン情報(&V)"
        '
        'mnuHelpVerUp
        '
        Me.mnuHelpVerUp.Name = "mnuHelpVerUp"
        Me.mnuHelpVerUp.Size = New System.Drawing.Size(214, 22)
        Me.mnuHelpVerUp.Text = "最新版の確認と更新(&N)"
        '
        'mnuHelpStartVerUp
        '
        Me.mnuHelpStartVerUp.Name = "mnuHelpStartVerUp"
        Me.mnuHelpStartVerUp.Size = New System.Drawing.Size(214, 22)
        Me.mnuHelpStartVerUp.Text = "起動時に最新版を確認(&S)"
        '
        'mnuHelpSepa2
        '
        Me.mnuHelpSepa2.Name = "mnuHelpSepa2"
        Me.mnuHelpSepa2.Size = New System.Drawing.Size(211, 6)
        '
        'mnuHelpResist
        '
        Me.mnuHelpResist.Name = "mnuHelpResist"
        Me.mnuHelpResist.Size = New System.Drawing.Size(214, 22)
        Me.mnuHelpResist.Tag = "8"
        Me.mnuHelpResist.Text = "製品の登録(&R)"
        '
        'mnuHelpRemove
        '
        Me.mnuHelpRemove.Name = "mnuHelpRemove"
        Me.mnuHelpRemove.Size = New System.Drawing.Size(214, 22)
        Me.mnuHelpRemove.Text = "製品の取消(&R)"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pumUndo, Me.pumRedo, Me.pumSepa1, Me.pumCut, Me.pumCopy, Me.pumPaste, Me.pumDuplicate, Me.pumNumbering, Me.pumDelete, Me.pumSepa2, Me.pumLineInsert, Me.pumLineDelete, Me.pumSepa3, Me.pumFind, Me.pumReplace, Me.pumSepa4, Me.pumClip})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(216, 314)
        Me.ContextMenuStrip1.Tag = ""
        '
        'pumUndo
        '
        Me.pumUndo.Name = "pumUndo"
        Me.pumUndo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.pumUndo.Size = New System.Drawing.Size(215, 22)
        Me.pumUndo.Tag = "1"
        Me.pumUndo.Text = "元に戻す(&U)"
        '
        'pumRedo
        '
        Me.pumRedo.Name = "pumRedo"
        Me.pumRedo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Y), System.Windows.Forms.Keys)
        Me.pumRedo.Size = New System.Drawing.Size(215, 22)
        Me.pumRedo.Tag = "2"
        Me.pumRedo.Text = "繰り返す(&R)"
        '
        'pumSepa1
        '
        Me.pumSepa1.Name = "pumSepa1"
        Me.pumSepa1.Size = New System.Drawing.Size(212, 6)
        Me.pumSepa1.Tag = "3"
        '
        'pumCut
        '
        Me.pumCut.Name = "pumCut"
        Me.pumCut.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.pumCut.Size = New System.Drawing.Size(215, 22)
        Me.pumCut.Tag = "4"
        Me.pumCut.Text = "切り取り(&T)"
        '
        'pumCopy
        '
        Me.pumCopy.Name = "pumCopy"
        Me.pumCopy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.pumCopy.Size = New System.Drawing.Size(215, 22)
        Me.pumCopy.Tag = "5"
        Me.pumCopy.Text = "コピー(&C)"
        '
        'pumPaste
        '
        Me.pumPaste.Name = "pumPaste"
        Me.pumPaste.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.pumPaste.Size = New System.Drawing.Size(215, 22)
        Me.pumPaste.Tag = "6"
        Me.pumPaste.Text = "貼り付け(&P)"
        '
        'pumDuplicate
        '
        Me.pumDuplicate.Name = "pumDuplicate"
        Me.pumDuplicate.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.pumDuplicate.Size = New System.Drawing.Size(215, 22)
        Me.pumDuplicate.Tag = "7"
        Me.pumDuplicate.Text = "下へ複写(&W)"
        '
        'pumNumbering
        '
        Me.pumNumbering.Name = "pumNumbering"
        Me.pumNumbering.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.pumNumbering.Size = New System.Drawing.Size(215, 22)
        Me.pumNumbering.Tag = "8"
        Me.pumNumbering.Text = "連番割り付け(&N)"
        '
        'pumDelete
        '
        Me.pumDelete.Name = "pumDelete"
        Me.pumDelete.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.pumDelete.Size = New System.Drawing.Size(215, 22)
        Me.pumDelete.Tag = "9"
        Me.pumDelete.Text = "削除(&D)"
        '
        'pumSepa2
        '
        Me.pumSepa2.Name = "pumSepa2"
        Me.pumSepa2.Size = New System.Drawing.Size(212, 6)
        Me.pumSepa2.Tag = "10"
        '
        'pumLineInsert
        '
        Me.pumLineInsert.Name = "pumLineInsert"
        Me.pumLineInsert.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.pumLineInsert.Size = New System.Drawing.Size(215, 22)
        Me.pumLineInsert.Tag = "11"
        Me.pumLineInsert.Text = "行挿入(&I)"
        '
        'pumLineDelete
        '
        Me.pumLineDelete.Name = "pumLineDelete"
        Me.pumLineDelete.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.pumLineDelete.Size = New System.Drawing.Size(215, 22)
        Me.pumLineDelete.Tag = "12"
        Me.pumLineDelete.Text = "行削除(&E)"
        '
        'pumSepa3
        '
        Me.pumSepa3.Name = "pumSepa3"
        Me.pumSepa3.Size = New System.Drawing.Size(212, 6)
        Me.pumSepa3.Tag = "13"
        '
        'pumFind
        '
        Me.pumFind.Name = "pumFind"
        Me.pumFind.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.pumFind.Size = New System.Drawing.Size(215, 22)
        Me.pumFind.Tag = "14"
        Me.pumFind.Text = "検索(&F)"
        '
        'pumReplace
        '
        Me.pumReplace.Name = "pumReplace"
        Me.pumReplace.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.pumReplace.Size = New System.Drawing.Size(215, 22)
        Me.pumReplace.Tag = "15"
        Me.pumReplace.Text = "置換(&H)"
        '
        'pumSepa4
        '
        Me.pumSepa4.Name = "pumSepa4"
        Me.pumSepa4.Size = New System.Drawing.Size(212, 6)
        Me.pumSepa4.Tag = "16"
        '
        'pumClip
        '
        Me.pumClip.Name = "pumClip"
        Me.pumClip.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.pumClip.Size = New System.Drawing.Size(215, 22)
        Me.pumClip.Tag = "17"
        Me.pumClip.Text = "全コピー(&A)"
        '
        'FormMain
        '
        Me.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.ClientSize = New System.Drawing.Size(472, 316)
        Me.Controls.Add(Me.MainMenu1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Name = "FormMain"
        Me.Text = "ドリオス（学習管理）"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Public WithEvents pumUndo As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents pumRedo As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents pumSepa1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents pumCut As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents pumCopy As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents pumPaste As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents pumDuplicate As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents pumNumbering As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents pumDelete As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents pumSepa2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents pumLineInsert As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents pumLineDelete As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents pumSepa3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents pumFind As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents pumReplace As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents pumSepa4 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents pumClip As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents mnuToolSepa2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewCond As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpResist As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpRemove As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuTool As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuScreen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpVerUp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpStartVerUp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpSepa2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuToolPro As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
End Class
