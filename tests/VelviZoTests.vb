' VelviZo's jobs through its own forms and modules: students, conditions, reports, learning view,
' password, licence and version check.
Public Class VelviZoTests
    ''' <summary>
    ''' Each instance gets its own GUID-named temp folder, used as StudPath, BelvarenPath and
    ''' SysPath.
    ''' </summary>
    Private ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "VelviZoTests" & Guid.NewGuid().ToString("N"))

    ''' <summary>
    ''' xUnit creates a new instance per test, so each test starts by pointing the shared StudPath
    ''' and GroupNo at a fresh folder and creating the folder that FnStudPath returns.
    ''' </summary>
    Public Sub New()
        VelviZo.StudPath = Root
        VelviZo.GroupNo = 1
        VelviZo.GName(1) = "1組"
        VelviZo.ScreenFontName = "ＭＳ ゴシック" : VelviZo.ScreenFontSize = 11
        Directory.CreateDirectory(VelviZo.FnStudPath())
    End Sub

    ''' <summary>
    ''' Runs Job while AutoAnswer answers every message with R, and returns the texts shown, in
    ''' order.
    ''' </summary>
    Private Function Answer(ByVal R As DialogResult, ByVal Job As Action) As List(Of String)
        Using A As New AutoAnswer(R)
            Job()
            Return A.Seen
        End Using
    End Function

    Private Sub SetStudent(ByVal I As Integer, ByVal Score As Integer)
        VelviZo.Student(I).Number = (100 + I).ToString
        VelviZo.Student(I).Name = "生徒" & I
        VelviZo.Student(I).Score = Score
    End Sub

    <Fact>
    Public Sub StudentSaveAsksYesNoCancel()
        VelviZo.NStud = 1 : SetStudent(1, 0)
        VelviZo.ChangedStud(1) = True
        Dim PNo = Path.Combine(VelviZo.FnStudPath(), VelviZo.FNStudPNo(1))
        ' Answering No writes nothing, keeps the changed flag and leaves CancelF false. Cancel
        ' sets CancelF. Yes writes the student's file and Stud.nam and clears the flag.
        Answer(DialogResult.No, Sub() VelviZo.SaveStud(MsgBoxStyle.YesNoCancel))
        Assert.False(File.Exists(PNo)) : Assert.True(VelviZo.ChangedStud(1)) : Assert.False(VelviZo.CancelF)
        Answer(DialogResult.Cancel, Sub() VelviZo.SaveStud(MsgBoxStyle.YesNoCancel))
        Assert.False(File.Exists(PNo)) : Assert.True(VelviZo.CancelF)
        Dim Seen = Answer(DialogResult.Yes, Sub() VelviZo.SaveStud(MsgBoxStyle.YesNoCancel))
        Assert.Contains(Seen, Function(S) S.Contains("1 人の生徒データを保存しますか"))
        Assert.True(File.Exists(PNo)) : Assert.False(VelviZo.ChangedStud(1))
        Assert.True(File.Exists(Path.Combine(VelviZo.FnStudPath(), "Stud.nam")))
    End Sub

    <Fact>
    Public Sub ConditionsAreSavedAndReadBack()
        Dim F As New VelviZo.FormCond
        F.Show()
        F.txtStartWord.Text = "おはよう" : F.optPrintYes.Checked = True
        F.btnOK.PerformClick()
        ' The shared values are cleared before LoadCondData, so passing values must come from what
        ' OK saved.
        VelviZo.StartWord = "" : VelviZo.PrintF = False
        VelviZo.LoadCondData()
        Assert.Equal("おはよう", VelviZo.StartWord) : Assert.True(VelviZo.PrintF)
    End Sub

    <Fact>
    Public Sub ReportAndHistoryAreShownAndReportDeleted()
        Dim Report = Path.Combine(VelviZo.FnStudPath(), "Report.txt")
        ' Opening with True appends, so Report.txt is created with this one line.
        VelviZo.swOpen(Report, True) : VelviZo.swWriteLine("■ 101 生徒1 からの報告") : VelviZo.swClose()
        File.WriteAllText(Path.Combine(VelviZo.FnStudPath(), VelviZo.FNStudResult(1)), "0" & vbCrLf & "問題 x+1" & vbCrLf & "1" & vbCrLf & vbCrLf & "x+1=2" & vbCrLf & "2" & vbCrLf & "2" & vbCrLf)
        SetStudent(1, 0) : VelviZo.PP = 1
        ' MenuNo 1 shows the report text and MenuNo 3 shows the history from the result file, with
        ' PP set to 1.
        For Each M In {1, 3}
            Dim R As New VelviZo.FormReport With {.MenuNo = M}
            R.Show()
            Assert.Contains(If(M = 1, "からの報告", "Answer:2"), R.txtReport.Text)
            R.Close()
        Next
        Dim Main As New VelviZo.FormMain
        Dim Item As New ToolStripMenuItem With {.Tag = 2}
        ' The analyse menu item tagged 2, answered Yes, deletes Report.txt.
        Answer(DialogResult.Yes, Sub() GetType(VelviZo.FormMain).GetMethod("MenuAnalyze_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Main, {Item, EventArgs.Empty}))
        Assert.False(File.Exists(Report))
    End Sub

    <Fact>
    Public Sub ViewSortsByScoreDescending()
        VelviZo.NStud = 3
        ' Scores 5, 9 and 7 saved to file give, in descending order, 102 (9), 103 (7), 101 (5).
        For Each P In {(1, 5), (2, 9), (3, 7)}
            SetStudent(P.Item1, P.Item2) : VelviZo.SaveStudPNo(P.Item1)
        Next
        VelviZo.NSort = 1 : VelviZo.SortItem(1) = 10 : VelviZo.SortDownF(1) = True : VelviZo.ViewInterval = 10
        Dim F As New VelviZo.FormView
        F.Show()
        Assert.Equal({"102", "103", "101"}, F.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(R) CStr(R.Cells(0).Value)).ToArray())
        ' The file now holds 12 while memory still holds 5. The timer tick reloads from the files,
        ' so 101 moves to the top.
        SetStudent(1, 12) : VelviZo.SaveStudPNo(1) : VelviZo.Student(1).Score = 5   ' a score written by the drill
        Invoke(F, "Timer1_Tick", F, EventArgs.Empty)
        Assert.Equal({"101", "102", "103"}, F.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(R) CStr(R.Cells(0).Value)).ToArray())
        F.Close()
        Dim C As New VelviZo.FormViewCond                                           ' 表示条件: an interval typed as "9e9"
        C.Show() : C.TextBox1.Text = "9e9"
        ' "9e9" is checked when the box is left and stored as 999.
        Invoke(C, "Text1_Leave", C.TextBox1, EventArgs.Empty) : C.btnOK.PerformClick()
        Assert.Equal(999, VelviZo.ViewInterval)
        VelviZo.Student(1).Score = 7                                                 ' an edit in 生徒データ after closing
        ' With the view closed, a tick no longer reloads scores, so the in-memory 7 stays.
        Invoke(F, "Timer1_Tick", F, EventArgs.Empty)
        Assert.Equal(7, VelviZo.Student(1).Score)
    End Sub

    ' A data window makes FormMain (its MDI parent) show; its Load reads the folders beside the tests.
    Private Function DataWindow(ByVal No As Integer) As VelviZo.FormData
        Dim F As VelviZo.FormData = Nothing
        ' Building the form may raise messages, so they are answered. The three shared folders are
        ' set again after construction so that Show's Load reads the test folder.
        Answer(DialogResult.OK, Sub() F = New VelviZo.FormData With {.FormNo = No})
        VelviZo.StudPath = Root : VelviZo.BelvarenPath = Root : VelviZo.GroupNo = 1
        Answer(DialogResult.OK, Sub() F.Show())
        Return F
    End Function

    Private Sub Invoke(ByVal O As Object, ByVal Name As String, ByVal ParamArray Args() As Object)
        O.GetType().GetMethod(Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(O, Args)
    End Sub

    <Fact>
    Public Sub MessagesAreSavedOnCloseAndShownAgain()
        ' Clearing MessLoadF makes the messages load again; 60 rows are used.
        VelviZo.MessLoadF = False : VelviZo.NMess = 60
        Dim F = DataWindow(4)
        F.DataGridView1.CurrentCell = F.DataGridView1.Rows(1).Cells(0)
        Invoke(F, "SetText", "")
        ' The comma is part of the text, so reading it back whole shows that the saved format
        ' keeps it inside one message.
        F.Text1.Text = "よくできました,次も" : F.GetText()
        F.Close()
        VelviZo.MessLoadF = False : VelviZo.Mess(2) = ""
        ' Mess(2) is cleared first, so the value must come from the file written when the window
        ' closed.
        VelviZo.LoadMess()
        Assert.Equal("よくできました,次も", VelviZo.Mess(2))
    End Sub

    <Fact>
    Public Sub SearchEndsAfterAHitInTheLastRow()
        VelviZo.MessLoadF = False : VelviZo.NMess = 60
        Dim F = DataWindow(4)
        ' Registering the window in FormDataA(4) is what lets FormReplace with FormNo 4 find the
        ' grid to search.
        VelviZo.FormDataA(4) = F : VelviZo.ReplaceF = False
        ' Row 59 is the last of the 60 rows.
        F.DataGridView1.Rows(59).Cells(0).Value = "がんばろう"
        Dim R As New VelviZo.FormReplace With {.FormNo = 4}
        R.Show() : R.txtSearchWord.Text = "がんば"
        R.btnNext.PerformClick()
        Assert.Equal(59, F.DataGridView1.CurrentCell.RowIndex)
        ' A second Next after a hit in the last row shows the end-of-search message and does not
        ' wrap to the top.
        Assert.Contains(Answer(DialogResult.OK, Sub() R.btnNext.PerformClick()), Function(S) S.Contains("検索が終了しました"))
        F.Close()
    End Sub

    <Fact>
    Public Sub StudentDataInitialisedAndHistoryDeleted()
        VelviZo.NStud = 2 : SetStudent(1, 5) : SetStudent(2, 9)
        VelviZo.SaveStudName()
        For I = 1 To 2
            VelviZo.SaveStudPNo(I)
            For Each N In {VelviZo.FNStudResult(I), VelviZo.FNStudPro(I)}
                File.WriteAllText(Path.Combine(VelviZo.FnStudPath(), N), "0")
            Next
        Next
        ' NStud is raised to 100 before window 3 opens, so the grid has rows beyond the two saved
        ' students.
        VelviZo.NStud = 100
        Dim F = DataWindow(3)
        VelviZo.FormDataA(3) = F
        VelviZo.SetSelectCells(F.DataGridView1, 2, 1, 2, 1)
        ' Only row 2 (student 2) is selected, so the Tag 5 analyse command, answered Yes, deletes
        ' one file: student 2's result file, while student 1's stays.
        Dim Seen = Answer(DialogResult.Yes, Sub() Invoke(F.MdiParent, "MenuAnalyze_Click", New ToolStripMenuItem With {.Tag = 5}, EventArgs.Empty))
        Assert.Contains(Seen, Function(S) S.Contains("1個のファイルを削除しました"))
        Assert.True(File.Exists(Path.Combine(VelviZo.FnStudPath(), VelviZo.FNStudResult(1))))
        Assert.False(File.Exists(Path.Combine(VelviZo.FnStudPath(), VelviZo.FNStudResult(2))))
        ' File menu Tag 1, answered OK, leaves only Stud.nam. Row 0 keeps "101", column 9 becomes
        ' empty, and student 1 is marked changed.
        Answer(DialogResult.OK, Sub() Invoke(F.MdiParent, "MenuFile_Click", New ToolStripMenuItem With {.Tag = 1}, EventArgs.Empty))
        Assert.Equal({"Stud.nam"}, Directory.GetFiles(VelviZo.FnStudPath()).Select(Function(X) Path.GetFileName(X)).ToArray())
        Assert.Equal({"101", "", "True"}, {CStr(F.DataGridView1.Rows(0).Cells(0).Value), CStr(F.DataGridView1.Rows(0).Cells(9).Value), CStr(VelviZo.ChangedStud(1))})
        ' The close is answered No, so the initialised data is not saved.
        Answer(DialogResult.No, Sub() F.Close())
    End Sub

    <Fact>
    Public Sub EndCancelledKeepsTheManagerElseSavesAndEnds()
        VelviZo.NStud = 1 : SetStudent(1, 0) : VelviZo.SaveStudName()
        Dim F = DataWindow(3)
        VelviZo.FormDataA(3) = F
        ' The edit to "C5,13" gives ending something to save; only the Yes answer below writes the
        ' student's file.
        F.DataGridView1.Rows(0).Cells(2).Value = "C5,13" : F.SetDo(1, 1, 3, 1, 3, "", "C5,13")
        Dim Main = F.MdiParent, PNo = Path.Combine(VelviZo.FnStudPath(), VelviZo.FNStudPNo(1))
        VelviZo.LocalAppDataPath = Root                     ' VelviZo.dat, written at the end, stays beside the tests
        ' Ending (Tag 9) answered Cancel leaves both forms open and writes nothing. Yes saves the
        ' file and disposes the main form.
        Answer(DialogResult.Cancel, Sub() Invoke(Main, "MenuFile_Click", New ToolStripMenuItem With {.Tag = 9}, EventArgs.Empty))
        Assert.False(Main.IsDisposed) : Assert.False(F.IsDisposed) : Assert.False(File.Exists(PNo))
        Answer(DialogResult.Yes, Sub() Invoke(Main, "MenuFile_Click", New ToolStripMenuItem With {.Tag = 9}, EventArgs.Empty))
        Assert.True(Main.IsDisposed) : Assert.True(File.Exists(PNo))
    End Sub

    <Fact>
    Public Sub EnvironmentChangesTheFoldersKeptInDoriosDat()
        VelviZo.BelvarenPath = Root : VelviZo.MR = 100
        Dim F As New VelviZo.FormEnviron
        F.Show()
        ' With txtRegion left empty, MR comes back as -1 after SaveDoriosE and LoadDoriosE, not
        ' the 100 set before.
        F.txtStudPath.Text = Path.Combine(Root, "Stud") : F.txtRegion.Text = ""
        F.btnOK.PerformClick()
        Dim Main As New VelviZo.FormMain
        Invoke(Main, "SaveDoriosE")
        VelviZo.StudPath = "" : VelviZo.MR = 0
        Invoke(Main, "LoadDoriosE")
        Assert.Equal({Path.Combine(Root, "Stud"), "-1"}, {VelviZo.StudPath, CStr(VelviZo.MR)})
    End Sub

    <Fact>
    Public Sub ProblemNumberIsInserted()
        Dim F As VelviZo.FormSelectPro = Nothing
        ' The constructor's messages are answered first; ProbPath is set afterwards so that
        ' chapters load from the Problem folder beside the tests.
        Answer(DialogResult.OK, Sub() F = New VelviZo.FormSelectPro)
        VelviZo.ProbPath = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Problem")
        VelviZo.LoadChapName()
        VelviZo.ChapNo = 10 : VelviZo.SecNo = 2 : VelviZo.SelectProNo = ""
        F.Show()
        Invoke(F, "ListSec_DoubleClick", F.ListSec, EventArgs.Empty)
        Assert.Equal("C10,2", F.Text1.Text)
        ' Its preview in a small window: the keys stop at the bars' ends, and a narrower preview puts
        ' the hidden bar back at 0.
        VelviZo.DisplayWidth = 200 : VelviZo.DisplayHeight = 100 : VelviZo.DisplayFontName = "ＭＳ ゴシック" : VelviZo.DisplayFontSize = 11
        ' A 200-wide preview in a 600×250 window is larger than the visible area, so both bars are
        ' in use.
        F.Size = New Drawing.Size(600, 250)
        Invoke(F, "ListSec_KeyDown", F.ListSec, New KeyEventArgs(Keys.Return))
        For Each K In {Keys.Down, Keys.Right}
            ' Two hundred presses in each direction is enough to reach the ends. The asserts check
            ' that the value stops at Maximum − LargeChange + 1, the highest value a WinForms
            ' scrollbar reaches by user scrolling.
            For I = 1 To 200 : Invoke(F, "Picture1_PreviewKeyDown", F.Picture1, New PreviewKeyDownEventArgs(K)) : Next
        Next
        Assert.True(F.HScroll1.Value > 0 And F.HScroll1.Value <= F.HScroll1.Maximum - F.HScroll1.LargeChange + 1)
        Assert.True(F.VScroll1.Value > 0 And F.VScroll1.Value <= F.VScroll1.Maximum - F.VScroll1.LargeChange + 1)
        ' A 40-wide preview fits the window, so the horizontal bar returns to 0.
        VelviZo.DisplayWidth = 40
        Invoke(F, "ListSec_KeyDown", F.ListSec, New KeyEventArgs(Keys.Return))
        Assert.Equal(0, F.HScroll1.Value)
        F.Close()
    End Sub

    <Fact>
    Public Sub EditorIsRefusedInTheTrialElseStartedAndWaitedFor()
        Dim Main As New VelviZo.FormMain
        VelviZo.UsableA = False
        ' With UsableA False, the editor menu only shows the "体験版" message.
        Assert.Contains(Answer(DialogResult.OK, Sub() Invoke(Main, "MenuToolPro_Click", Main, EventArgs.Empty)), Function(M) M.Contains("体験版"))
        VelviZo.UsableA = True                      ' behind the check
        ' SysPath is four levels above the test binaries, in bin, where DoriosG.exe is started
        ' from.
        VelviZo.SysPath = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "bin"))
        VelviZo.ProbPath = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Problem")
        ' The chapter name is cleared so that its reappearance shows the chapters were reloaded
        ' after the editor returned.
        VelviZo.Chapter(5).Name = ""
        Dim Killed As Boolean
        ' After 3 seconds the thread kills any mono process whose /proc cmdline names DoriosG.exe.
        ' Killed is set only there, so a true value means the menu call returned only after the
        ' kill.
        Dim Closer As New Threading.Thread(Sub()
                                               Threading.Thread.Sleep(3000)
                                               For Each P In Diagnostics.Process.GetProcesses()
                                                   If P.ProcessName.StartsWith("mono") AndAlso File.ReadAllText("/proc/" & P.Id & "/cmdline").Contains("DoriosG.exe") Then Killed = True : P.Kill()
                                               Next
                                           End Sub)
        Closer.Start()
        Invoke(Main, "MenuToolPro_Click", Main, EventArgs.Empty)
        Assert.True(Killed)                         ' returned only after the editor ended
        Assert.Equal("整数のかけ算", VelviZo.Chapter(5).Name)
        VelviZo.UsableA = False
    End Sub

    <Fact>
    Public Sub PasswordIsSetThenAsked()
        VelviZo.PassWord = "" : VelviZo.StudentNo = 0
        Dim S As New VelviZo.FormPassWordSet
        S.Show()
        S.txtPassWord.Text = "abc" : S.txtConfirm.Text = "abd"
        ' Differing entries show "一致しません" and leave PassWord empty. Matching entries set PassWord
        ' and OkF.
        Assert.Contains(Answer(DialogResult.OK, Sub() S.btnOK.PerformClick()), Function(M) M.Contains("一致しません"))
        Assert.Equal("", VelviZo.PassWord)
        S.txtConfirm.Text = "abc" : S.btnOK.PerformClick()
        Assert.Equal("abc", VelviZo.PassWord) : Assert.True(VelviZo.OkF)
        For Each Typed In {"abc", "abd"}
            Dim F As New VelviZo.FormPassWordIn
            F.Show()
            F.txtPassWord.Text = Typed
            Answer(DialogResult.OK, Sub() F.btnOK.PerformClick())
            ' Typing the stored "abc" sets OkF; "abd" clears it.
            Assert.Equal(Typed = "abc", VelviZo.OkF)
        Next
    End Sub

    <Fact>
    Public Sub TrialStaysAndRegistrationIsRefused()
        ' Root holds no licence data, so GetID leaves the program as the trial user.
        VelviZo.SysPath = Root
        Answer(DialogResult.OK, Sub() VelviZo.GetID())
        Assert.False(VelviZo.RightUserF) : Assert.False(VelviZo.UsableA) : Assert.False(VelviZo.UsableB)
        Assert.Equal("体験版ユーザー", VelviZo.UserName)
        Dim Seen As New List(Of String)
        Using T As New Timer With {.Interval = 50}
            AddHandler T.Tick, Sub()
                                   ' Every 50 ms, each modal form gets "X1" in every TextBox. Its
                                   ' caption and, where the form has one, its private msgbox_text
                                   ' field are recorded, and it is closed with OK.
                                   For Each F In Application.OpenForms.Cast(Of Form).Where(Function(X) X.Modal).ToList()
                                       For Each C In F.Controls.OfType(Of TextBox)() : C.Text = "X1" : Next
                                       Seen.Add(F.Text & ":" & F.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.GetValue(F))
                                       F.DialogResult = DialogResult.OK
                                   Next
                               End Sub
            T.Start()
            VelviZo.InputProduct()
        End Using
        Assert.Contains(Seen, Function(S) S.Contains("製品の登録はできませんでした"))
        Assert.False(VelviZo.RightUserF)
        ' A refused registration writes no DoriosE.ini.
        Assert.False(File.Exists(Path.Combine(Root, "DoriosE.ini")))
    End Sub

    <Fact>
    Public Sub VersionCheckTellsOnlyWhenNewer()
        Dim Latest As String = ""
        Dim L As New Net.HttpListener
        L.Prefixes.Add("http://127.0.0.1:8479/")
        L.Start()
        Threading.Tasks.Task.Run(Sub()
                                     While L.IsListening
                                         Try
                                             ' Each request is answered with Latest as an ASCII
                                             ' body. The Catch absorbs the exception GetContext
                                             ' throws when L.Stop ends the listener, and the loop
                                             ' then exits.
                                             Dim C = L.GetContext(), B = Text.Encoding.ASCII.GetBytes(Latest)
                                             C.Response.OutputStream.Write(B, 0, B.Length) : C.Response.Close()
                                         Catch
                                         End Try
                                     End While
                                 End Sub)
        ' The stored "Server" setting points VerUp at the local listener; Finally deletes it
        ' again.
        SaveSetting(VelviZo.ProjectSubFolder, "VerUp", "Server", "http://127.0.0.1:8479/")
        Try
            Latest = "999.0"
            Assert.Contains(Answer(DialogResult.OK, Sub() VelviZo.VerUp(True)), Function(S) S.Contains("新しい版 999.0"))
            Latest = "0.0"
            ' A newer version is reported. With True, a same-or-older version shows nothing; with
            ' False, it shows "最新です".
            Assert.Empty(Answer(DialogResult.OK, Sub() VelviZo.VerUp(True)))
            Assert.Contains(Answer(DialogResult.OK, Sub() VelviZo.VerUp(False)), Function(S) S.Contains("最新です"))
        Finally
            DeleteSetting(VelviZo.ProjectSubFolder, "VerUp", "Server")
            L.Stop()
        End Try
    End Sub
End Class
