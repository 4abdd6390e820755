Imports DoriosE.BelvarenSub
Imports DoriosE.BelvarenEval

' The problem library (chapters, sections, patterns), MakePro, MakeAnswer and the answer comparison of CheckAnswer.
Public Class LibraryTests
    ''' <summary>
    ''' Each instance gets its own temp folder, made unique by a GUID in "N" format, so the pattern
    ''' files that WritePat writes in one test never meet another test's files.
    ''' </summary>
    Private ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "LibraryTests" & Guid.NewGuid().ToString("N"))

    ' FormAnsIn.AnaAns itself (AA, CM and the MW it passes to EvalOpe), called on a form object that is never shown.
    Private Shared ReadOnly AnsIn As Object = NewAnsIn()
    ''' <summary>
    ''' GetUninitializedObject builds a FormAnsIn without running its constructor, so no controls or
    ''' window are created; only its instance method AnaAns is used.
    ''' </summary>
    Private Shared Function NewAnsIn() As Object
        Dim F = Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(DoriosE.FormAnsIn))
        ' The constructor never ran, so the finalizer is kept from running on an object whose
        ' fields were never set up.
        GC.SuppressFinalize(F)
        Return F
    End Function
    Private Shared Function AnaAns(ByVal W As String) As String
        Dim A() As Object = {W}
        ' The result is read back from A(0) and not from Invoke's return value, because Invoke
        ' copies a ByRef argument's new value into the argument array.
        GetType(DoriosE.FormAnsIn).GetMethod("AnaAns", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(AnsIn, A)
        Return A(0)
    End Function

    ' CheckAnswer's steps on the student's input and on each accepted form of the answer template.
    Private Shared Function Judge(ByVal Input As String, ByVal Template As String) As Boolean
        ' Narrowing turns full-width characters into half-width ones, so "１／２" and "１２ , ４" are
        ' compared as "1/2" and "12 , 4".
        Dim WP = StrConv(Input, VbStrConv.Narrow)
        Change1(WP)
        ' Each space is removed in turn by deleting at the position of the first one left, so "12
        ' , 4" becomes "12,4" before DelPa and Change2 run.
        Do While InStr(WP, " ") > 0 : DelCha(WP, InStr(WP, " ")) : Loop
        DelPa(WP, 0)
        Change2(WP)
        WP = AnaAns(WP)
        ' Only the text before the first "$" is compared. Each ";"-separated form is narrowed,
        ' stripped of spaces and passed through AnaAns. For example, input "0.5" against
        ' "0.25;1/2" fails on "0.25" and matches on "1/2".
        For Each S In Split(StrConv(Split(Template, "$")(0), VbStrConv.Narrow).Replace(" ", ""), ";")
            If AnaAns(S) = WP Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Writes C01/S01.txt in this order: NPro, "題", NPro groups of problem, answer and two blank
    ''' lines, the pair count, the name/range pairs, seven "0" lines and "例". It then loads chapter
    ''' 1 section 1 from Root.
    ''' </summary>
    Private Sub WritePat(ByVal NPro As String, ByVal Problem As String, ByVal Answer As String, ParamArray Items() As String)
        Directory.CreateDirectory(Path.Combine(Root, "C01"))
        Dim L As New List(Of String) From {NPro, "題"}
        ' Val("0") is 0, so a count of "0" writes no problem lines at all, which is the fault the
        ' error test expects.
        For I = 1 To Val(NPro) : L.AddRange({Problem, Answer, "", ""}) : Next
        L.Add(Items.Length \ 2) : L.AddRange(Items)
        L.AddRange({"0", "0", "0", "0", "0", "0", "0", "例"})
        File.WriteAllLines(Path.Combine(Root, "C01", "S01.txt"), L)
        ' ProbPath and the loaded pattern are shared state, so every later MakePro in the test
        ' draws from this file.
        ProbPath = Root
        LoadPat(1, 1)
    End Sub

    <Fact>
    Public Sub ShippedSectionsLoadAndTheirOwnAnswersAreAccepted()
        Dim D = AppDomain.CurrentDomain.BaseDirectory
        ' The loop climbs from the test binaries until a parent holds "003_DoriosE". TrimEnd is
        ' needed because GetDirectoryName of a path ending in a separator returns the same folder.
        Do Until Directory.Exists(Path.Combine(D, "003_DoriosE")) : D = Path.GetDirectoryName(D.TrimEnd("/"c, "\"c)) : Loop
        ProbPath = Path.Combine(D, "003_DoriosE", "Dorios", "Problem")
        LoadChapName()
        Assert.True(OkF)
        ' Appending "" makes a Nothing name compare equal to "", so chapter 1 passes whether its
        ' name was left unset or empty.
        Assert.Equal({"分数", ""}, {Chapter(10).Name, Chapter(1).Name & ""})
        LoadSecName(10)
        Assert.Equal({" 2 同じ分母の分数のたし算  小4", ""}, {FNListSec(2, Section(10, 2)), Section(10, 4).Name & ""})
        SetInit()
        For Each CS In {"5,13", "6,6", "6,8", "10,2", "10,3", "10,6", "10,23", "11,2", "11,41"}
            Dim C = CInt(Split(CS, ",")(0)), S = CInt(Split(CS, ",")(1))
            LoadSecName(C)
            Assert.NotEqual("", Section(C, S).Name)
            LoadPat(C, S)
            MakePro(Pro)
            Assert.False(PatErrorF, ErrorString)
            For N = 1 To NPro
                ' Answers sit 10 places after their problems. The input is the template's first
                ' form, for example "2R3" from "2R3;R12$…", and it must be accepted against the
                ' whole template.
                Assert.True(Judge(Split(Split(Pro(N + 10), "$")(0), ";")(0), Pro(N + 10)), CS & " " & Pro(N) & " " & Pro(N + 10))
            Next
        Next
    End Sub

    <Fact>
    Public Sub MakeProDrawsWithinRangesAndVaries()
        ' A is drawn from 1..9 and B from A+1..A+3. The answer is the sum, then "$", then the text
        ' "A たす B".
        WritePat("5", "{A}+{B}=", "{A+B}${A}たす{B}", "A", "1..9", "B", "A+1..A+3")
        Dim Sets As New HashSet(Of String)
        For K = 1 To 10
            MakePro(Pro)
            For N = 1 To 5
                ' A problem reads like "3+5=", so splitting on "+" gives "3" and "5=", and the "="
                ' is trimmed.
                Dim A = CInt(Split(Pro(N), "+")(0)), B = CInt(Split(Pro(N), "+")(1).TrimEnd("="c))
                Assert.InRange(A, 1, 9) : Assert.InRange(B - A, 1, 3)
                Assert.Equal((A + B) & "$" & A & "たす" & B, Pro(N + 10))
                ' Within one draw, no problem may repeat an earlier one.
                For I = 1 To N - 1 : Assert.NotEqual(Pro(I), Pro(N)) : Next
            Next
            Sets.Add(String.Join("|", Pro))
        Next
        ' Ten draws must produce at least two different joined sets, which shows MakePro does not
        ' repeat one fixed set.
        Assert.True(Sets.Count > 1)
    End Sub

    <Fact>
    Public Sub PatternFaultsSetPatErrorF()
        WritePat("0", "{A}", "{A}", "A", "1..9")
        Assert.True(PatErrorF) : Assert.Contains("問題数", ErrorString)
        ProbPath = Path.Combine(Root, "none")
        LoadPat(1, 1)
        Assert.True(PatErrorF) : Assert.Contains("S01.txt", ErrorString)
        WritePat("2", "{A+}", "{A}", "A", "1..9")
        Assert.False(PatErrorF)
        MakePro(Pro)
        ' "{A+}" loads without error, but MakePro fails on it and leaves Pro(1) as Nothing.
        Assert.True(PatErrorF) : Assert.Contains("計算できません", ErrorString) : Assert.Null(Pro(1))
    End Sub

    <Fact>
    Public Sub MakeAnswerShowsFirstFormAndTail()
        Dim A = "2R3;R12$ルートの外に出す", B = "1_1/2*3"
        ' MakeAnswer changes its arguments in place. The expected results show that it keeps the
        ' first ";" form and the "$" tail, and shows R as √, _ as と and * as ×.
        MakeAnswer(A) : MakeAnswer(B)
        Assert.Equal({"2√3$ルートの外に出す", "1と1/2×3"}, {A, B})
    End Sub

    <Theory>
    <InlineData("2/4", "1/2", 1, 0, True)>
    <InlineData("0.5", "0.25;1/2", 1, 0, True)>
    <InlineData("0.3", "1/3", 1, 0, False)>
    <InlineData("1と1/2", "3/2", 1, 0, True)>
    <InlineData("１／２", "0.5", 1, 0, True)>
    <InlineData("1/2,2", "0.5,2", 1, 0, True)>
    <InlineData("12,345", "12345", 1, 0, False)>
    <InlineData("12,345", "12345", 1, 1, True)>
    <InlineData("2/4", "1/2", 0, 0, False)>
    <InlineData("１２ , ４", "12,4$あまり", 0, 0, True)>
    <InlineData("((3))", "3", 0, 0, True)>
    <InlineData("2×(−3)", "2*-3", 0, 0, True)>
    <InlineData("2(3)", "23", 0, 0, False)>
    Public Sub AnswersCompareAsCheckAnswerRunsThem(ByVal Input As String, ByVal Template As String, ByVal AA As Integer, ByVal CM As Integer, ByVal Expected As Boolean)
        ' AA and CM are shared fields, so each case sets both. The results depend on them: "2/4"
        ' matches "1/2" only in the case with AA 1, and "12,345" matches "12345" only with CM 1.
        DoriosE.BelvarenSub.AA = AA : DoriosE.BelvarenSub.CM = CM
        Assert.Equal(Expected, Judge(Input, Template))
    End Sub
End Class
