' DoriosE's jobs through its own code. The start-up (FormMain_Load, which holds the trial check)
' is not run: each test sets the module state itself and starts behind the check.
Namespace DoriosE
Public Class DoriosETests
    ''' <summary>
    ''' Reaches private handlers and module routines by reflection.
    ''' </summary>
    Private Const NP_ As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Static

    ' FormMain without its Load handler, data in a fresh folder, student 1 of group 1, a two-problem set.
    Private Function Setup() As FormMain
        Dim Main = Global.DoriosE.My.MyProject.Forms.FormMain
        ' RemoveHandler matches on target and method, so a new delegate for FormMain_Load removes
        ' the one wired by Handles, and showing FormMain no longer runs start-up.
        RemoveHandler Main.Load, CType([Delegate].CreateDelegate(GetType(EventHandler), Main, GetType(FormMain).GetMethod("FormMain_Load", NP_)), EventHandler)
        Dim Dir = Path.Combine(Path.GetTempPath(), "DoriosETests")
        ' Module state and files persist across tests, so each test starts with an empty folder.
        If Directory.Exists(Dir) Then Directory.Delete(Dir, True)
        Directory.CreateDirectory(Dir)
        BelvarenPath = Dir
        ProjectSubFolder = "ZalvoLix\DoriosETests"  ' window places go here, not to the student's settings
        Main.LoadDoriosE()                          ' defaults; StudPath = Dir/Student
        GroupNo = 1 : StudentNo = 1 : GName(1) = "1組"
        LoadCondData()                              ' no Cond.dat: RS 0, NP 3, MAns 999, RepeatF
        MR = 0 : StoppedF = False
        Student(1) = New StudentType With {.Number = "101", .Name = "生徒", .PNo = "C5,13,E", .ProF = 1}
        ' Clears the per-problem arrays left by an earlier test in the same process.
        For Each A As Array In New Array() {AnsF, AnsN, InpAns, StdAns, HntF, SolF, ExmF, Pro}
            Array.Clear(A, 0, A.Length)
        Next
        NPro = 2 : M = 1 : MP = 0 : FirstRightAnsN = 0 : RightAnsN = 0
        ' Here the answer to problem N is at Pro(N + 10).
        Pro(1) = "1+2=" : Pro(11) = "3" : Pro(2) = "2+3=" : Pro(12) = "5"
        AA = 0 : CM = 0 : NA = 0 : NB = 0 : NX = 0 : NK = 0 : HP = ""
        For I = 0 To 7                              ' the display windows, as FormMain_Load makes them
            frmDisplay(I) = New FormDisp(I <> FPHS) : frmDisplay(I).FormNo = I
        Next
        Return Main
    End Function

    ' As SetBelvaren leaves it while a problem runs.
    Private Function Begin() As FormAnsIn
        Setup()
        ExeF = True
        Dim A = Global.DoriosE.My.MyProject.Forms.FormAnsIn
        A.Show() : A.DispState()
        Return A
    End Function

    ' Types S and presses Enter; FormSureAns and the messages are answered with R. Returns the messages.
    Private Function Answer(ByVal A As FormAnsIn, ByVal S As String, Optional ByVal R As DialogResult = DialogResult.OK) As String
        A.Text1.Text = S
        Using Auto As New AutoAnswer(R)
            ' CheckAnswer is what pressing Enter calls. Dialogs opened while it runs are answered
            ' by AutoAnswer, and their captions and texts are returned joined with "|".
            GetType(FormAnsIn).GetMethod("CheckAnswer", NP_).Invoke(A, Nothing)
            Return String.Join("|", Auto.Seen)
        End Using
    End Function

    <Fact>
    Public Sub RightAnswerIsSentOnlyWhenConfirmedThenScoresAndMovesOn()
        Dim A = Begin()
        Answer(A, "3", DialogResult.Cancel)         ' FormSureAns canceled: nothing counted
        Assert.False(OkF)
        Assert.Equal(0, Student(1).Score) : Assert.Equal(0, AnsN(1))
        Answer(A, "3")
        ' A right answer on the first try scores 10, counts in FirstRightAnsN, and moves M to 2.
        Assert.True(AnsF(1)) : Assert.Equal(10, Student(1).Score)
        Assert.Equal(1, FirstRightAnsN) : Assert.Equal(2, M)
    End Sub

    <Fact>
    Public Sub WrongAnswerCostsTenIsCountedAndStays()
        Dim A = Begin()
        Answer(A, "4")
        Assert.False(AnsF(1)) : Assert.Equal(1, AnsN(1)) : Assert.Equal(-10, Student(1).Score)
        ' StdAns records the try number, the mark and the text typed.
        Assert.Equal(1, M) : Assert.Equal("1[×]：4", StdAns(1))
        MP = 99                                     ' a hundred answers judged with the log off (MR 0)
        Answer(A, "4") : Answer(A, "4")
        ' Two judged answers starting from 99 leave MP at 1, so the count wraps round.
        Assert.Equal(1, MP)
    End Sub

    <Fact>
    Public Sub CommaRequiredAndForbiddenStringsGiveHintsWithoutCounting()
        Dim A = Begin()
        Pro(11) = "x=1,2" : NA = 1 : CA(1) = "x" : NB = 1 : CB(1) = "-"
        Assert.Contains(", がたりません。", Answer(A, "x=1"))
        Assert.Contains(", が多すぎます。", Answer(A, "x=1,2,3"))
        Assert.Contains("x がたりません。", Answer(A, "y=1,2"))
        Assert.Contains("- は間違いです。", Answer(A, "x=-1,2"))
        ' The hints neither count an answer nor change the score.
        Assert.Equal(0, AnsN(1)) : Assert.Equal(0, Student(1).Score)
    End Sub

    <Fact>
    Public Sub FinishingTheSetJudgesPassOrFail()
        Dim A = Begin()
        NPro = 1
        Assert.Contains("このセクションは合格です。", Answer(A, "3"))
        ' Passing adds 100 to the 10 for the answer, drops everything before "E" from PNo, and
        ' sets SheetNo 1 and ProF 0.
        Assert.Equal(10 + 100, Student(1).Score) : Assert.Equal("E", Student(1).PNo)
        Assert.Equal(1, Student(1).SheetNo) : Assert.Equal(0, Student(1).ProF)
        ' First-try rate under RS: fail, the list is kept (its "E" ends the run instead of building a set).
        A = Begin()
        NPro = 1 : RS = 100 : MAns = 1 : Student(1).PNo = "E,C5,13"
        Assert.Contains("％に達しませんでした。", Answer(A, "4"))
        ' With RS 100 and MAns 1, one wrong answer closes the set below the rate: -10 for the
        ' answer and -100 for failing.
        Assert.Equal(-10 - 100, Student(1).Score) : Assert.Equal("E,C5,13", Student(1).PNo)
    End Sub

    <Fact>
    Public Sub NextProNoWrapsToTheNextOpenProblem()
        Setup()
        NPro = 5 : MAns = 3 : M = 4
        AnsF(2) = True : AnsF(3) = True : AnsN(4) = 3 : AnsF(5) = True
        ' Problems 2, 3 and 5 are answered and problem 4 has used all 3 tries, so the search from
        ' 4 wraps to 1; once 1 is answered too, M becomes 0.
        NextProNo()
        Assert.Equal(1, M)
        AnsF(1) = True
        NextProNo()
        Assert.Equal(0, M)
    End Sub

    <Fact>
    Public Sub SavedSetReloadsAndEachStopCostsWhenStoppedF()
        Setup()
        M = 2 : AnsN(2) = 1 : InpAns(2) = "4" : HntF(1) = True : CM = 1 : HP = "例" : NA = 1 : CA(1) = "x"
        SecName = "節" : Student(1).Score = 500 : StoppedF = True
        SavePro()
        SaveEndFlag(1) : SaveEndFlag(1)             ' two sessions broken off
        Array.Clear(AnsN, 0, AnsN.Length) : Array.Clear(Pro, 0, Pro.Length) : NPro = 0 : M = 0 : CM = 0 : HP = ""
        LoadPro()
        Assert.True(OkF)
        Assert.Equal(2, NPro) : Assert.Equal(2, M) : Assert.Equal("2+3=", Pro(2)) : Assert.Equal("5", Pro(12))
        Assert.Equal("4", InpAns(2)) : Assert.True(HntF(1)) : Assert.Equal(1, CM) : Assert.Equal("例", HP) : Assert.Equal("x", CA(1))
        ' Each break-off adds 1 to every problem's AnsN and costs 1000, so 500 drops to -1500.
        Assert.Equal(2, AnsN(1)) : Assert.Equal(3, AnsN(2)) : Assert.Equal(500 - 2000, Student(1).Score)
        StoppedF = False                            ' the records are read only with StoppedF
        LoadPro()
        ' Without StoppedF, AnsN(2) keeps its saved 1 and the score stays at the -1500 of the
        ' first load.
        Assert.Equal(1, AnsN(2)) : Assert.Equal(-1500, Student(1).Score)
    End Sub

    <Fact>
    Public Sub ResultFileOverMRKeepsItsLaterHalf()
        Setup()
        Dim SaveResultPro = GetType(BelvarenE).GetMethod("SaveResultPro", NP_)
        Dim F = Path.Combine(FnStudPath(), FNStudResult(1))
        Directory.CreateDirectory(FnStudPath())
        Pro(1) = StrDup(100, "a") : Pro(11) = StrDup(100, "b")
        MR = 100
        For I = 1 To 10
            SecName = "節" & Format(I, "00")
            SaveResultPro.Invoke(Nothing, Nothing)
            ' Each pass ends with the end-of-set record 2, the same record FormAnsIn.SaveResult(2)
            ' writes.
            swOpen(F, True) : swWriteData(2) : swClose()   ' end of a set, as FormAnsIn.SaveResult(2)
        Next
        MR = 1                                      ' 1000 bytes
        SecName = "最新"
        SaveResultPro.Invoke(Nothing, Nothing)
        Dim S = File.ReadAllText(F)
        ' The shortened file starts at a set boundary and keeps the later sets.
        Assert.StartsWith("0,", S)
        Assert.DoesNotContain("節01", S)
        Assert.Contains("節10", S) : Assert.Contains("最新", S)
        For I = 1 To 5                              ' no set ended past the halfway line: kept whole
            SecName = "次" & I : SaveResultPro.Invoke(Nothing, Nothing)
        Next
        S = File.ReadAllText(F)
        Assert.Contains("最新", S) : Assert.Contains("次5", S)
    End Sub

    <Fact>
    Public Sub LongHelpIsShownAndScrollsToItsEnds()
        Setup()
        ' The 120 long lines overflow the window in both directions, so both scroll bars are in
        ' use.
        File.WriteAllLines(Path.Combine(BelvarenPath, "HelpE.txt"), Enumerable.Range(1, 120).Select(Function(I) "行" & I & StrDup(60, "あ")))
        DisplayHelp()
        Dim D = frmDisplay(FHelp)
        For I = 1 To 300
            For Each K In {39, 40}                  ' right and down arrows
                GetType(FormDisp).GetMethod("Picture1_KeyDown", NP_).Invoke(D, {K, 0})
            Next
        Next
        ' Maximum - LargeChange + 1 is the largest value a user can reach on a WinForms scroll
        ' bar.
        Assert.True(D.VScroll1.Value > 0 And D.VScroll1.Value <= D.VScroll1.Maximum - D.VScroll1.LargeChange + 1)
        Assert.True(D.HScroll1.Value <= D.HScroll1.Maximum - D.HScroll1.LargeChange + 1)
        D.Close()
    End Sub

    <Fact>
    Public Sub EndCancelledKeepsTheDrill()
        Dim Main = Setup()
        Main.Show()
        Using Auto As New AutoAnswer(DialogResult.Cancel)
            GetType(FormMain).GetMethod("MenuFile_Click", NP_).Invoke(Main, {New ToolStripMenuItem With {.Tag = 6}, EventArgs.Empty})
            Assert.Contains("ドリオスを終了します。", String.Join("|", Auto.Seen))
        End Using
        ' Cancelling the end confirmation leaves FormMain open.
        Assert.False(Main.IsDisposed)
        Main.Hide()
    End Sub

    <Fact>
    Public Sub InputNoFindsTheStudentAndChecksThePassword()
        Setup()
        NGroup = 1 : NStud = 2
        Student(1) = New StudentType With {.Number = "101", .Name = "A"}
        Student(2) = New StudentType With {.Number = "102", .Name = "B", .PNo = "C5,13", .PassWord = "pw"}
        SaveStudName() : SaveStudPNo(1) : SaveStudPNo(2)
        ' Clearing Student makes FormInputNo read the students back from the saved files.
        Array.Clear(Student, 0, Student.Length) : StudentNo = 0
        Dim F As New FormInputNo
        F.Show()
        F.TextNo.Text = "102" : F.TextPass.Text = "xx"
        Using Auto As New AutoAnswer
            F.btnOK.PerformClick()
            Assert.Contains("パスワードが違います。", String.Join("|", Auto.Seen))
        End Using
        Assert.Equal(0, StudentNo) : Assert.False(F.IsDisposed)
        F.TextPass.Text = "pw"
        F.btnOK.PerformClick()
        ' Closing the form disposes it because it was shown modelessly, and InputF keeps the
        ' process running.
        Assert.Equal(2, StudentNo) : Assert.Equal("C5,13", Student(2).PNo) : Assert.True(F.IsDisposed)
    End Sub

    <Fact>
    Public Sub ChosenLessonBecomesTheListAndRuns()
        Setup()
        NLess = 1 : LName(1) = "まとめ" : LPNo(1) = "F,E"
        SaveLesson() : LessLoadF = False
        Dim F = Global.DoriosE.My.MyProject.Forms.FormSelectLessE
        F.Show()
        Using Auto As New AutoAnswer
            F.btnOK.PerformClick()
            Assert.Contains("終了証書", String.Join("|", Auto.Seen))   ' "F" ran: the certificate
        End Using
        Assert.Equal("E", Student(1).PNo)
    End Sub

    <Fact>
    Public Sub ChosenSectionIsMadeAndSet()
        Dim Main = Setup()
        For Each N In {"MenuEndPro", "MenuProNo"}    ' the menu lists FormMain_Load builds
            Dim A = CType(GetType(FormMain).GetField(N, NP_).GetValue(Main), Array)
            ' Slot 0 is left empty, and slots 1 to 10 are filled as FormMain_Load would fill them.
            For I = 1 To 10 : A.SetValue(New ToolStripMenuItem, I) : Next
        Next
        ProbPath = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Problem")
        LoadChapName() : ChapNo = 10
        Dim F = Global.DoriosE.My.MyProject.Forms.FormSelectChapE
        F.Show()
        ' Index 9 and index 5 stand for chapter 10 and section 6.
        F.ListChap.SelectedIndex = 9 : F.ListSec.SelectedIndex = 5
        Using Auto As New AutoAnswer
            F.btnOK.PerformClick()
        End Using
        Assert.Equal(10, ChapNo) : Assert.Equal(6, SecNo)
        Assert.False(PatErrorF) : Assert.Equal(1, M) : Assert.NotEqual("", Pro(1))
    End Sub

    <Fact>
    Public Sub QuestionIsSavedInTheReport()
        Setup()
        Directory.CreateDirectory(FnStudPath())
        Dim F As New FormQuestion
        F.Show()
        F.TextBox1.Text = "分数の割り算がわかりません。"
        F.btnOK.PerformClick()
        Assert.Contains("分数の割り算がわかりません。", File.ReadAllText(Path.Combine(FnStudPath(), "Report.txt")))
    End Sub

    ' VelviZo's 印刷スタイル for DoriosE, as its SaveDoriosE writes DoriosE.dat; the student has chosen none.
    <Fact>
    Public Sub TeachersPrintStyleIsUsedWhileTheStudentHasNone()
        Dim Main = Setup()
        swOpen(Path.Combine(BelvarenPath, "DoriosE.dat"), False)
        For Each V In New Object() {"5.03", ProbPath, StudPath, "", 100, "ＭＳ ゴシック", 11, 200, 800, 1, 5, 1, 5, "ＭＳ ゴシック", 11, "A5", True, 12, 14, 16, 18, "ＭＳ 明朝", 13}
            swWriteData(V)
        Next
        swClose()
        Main.LoadDoriosE()                          ' then LoadPrintCond, as FormMain_Load does
        GetType(FormMain).GetMethod("LoadPrintCond", NP_).Invoke(Main, Nothing)
        ' The expected values are taken from the teacher's list above.
        Assert.Equal({"A5", "True", "12", "18", "13"}, {PaperKind, CStr(PaperLand), CStr(PrinterMarginTop), CStr(PrinterMarginRight), CStr(PrinterFontSize)})
    End Sub
End Class
End Namespace
