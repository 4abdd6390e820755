' VelviZo's jobs through its own forms and modules: students, conditions, reports, learning view,
' password, licence and version check.
Public Class VelviZoTests
    Private ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "VelviZoTests" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        VelviZo.StudPath = Root
        VelviZo.GroupNo = 1
        VelviZo.GName(1) = "1組"
        VelviZo.ScreenFontName = "ＭＳ ゴシック" : VelviZo.ScreenFontSize = 11
        Directory.CreateDirectory(VelviZo.FnStudPath())
    End Sub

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
        VelviZo.StartWord = "" : VelviZo.PrintF = False
        VelviZo.LoadCondData()
        Assert.Equal("おはよう", VelviZo.StartWord) : Assert.True(VelviZo.PrintF)
    End Sub

    <Fact>
    Public Sub ReportAndHistoryAreShownAndReportDeleted()
        Dim Report = Path.Combine(VelviZo.FnStudPath(), "Report.txt")
        VelviZo.swOpen(Report, True) : VelviZo.swWriteLine("■ 101 生徒1 からの報告") : VelviZo.swClose()
        File.WriteAllText(Path.Combine(VelviZo.FnStudPath(), VelviZo.FNStudResult(1)), "0" & vbCrLf & "問題 x+1" & vbCrLf & "1" & vbCrLf & vbCrLf & "x+1=2" & vbCrLf & "2" & vbCrLf & "2" & vbCrLf)
        SetStudent(1, 0) : VelviZo.PP = 1
        For Each M In {1, 3}
            Dim R As New VelviZo.FormReport With {.MenuNo = M}
            R.Show()
            Assert.Contains(If(M = 1, "からの報告", "Answer:2"), R.txtReport.Text)
            R.Close()
        Next
        Dim Main As New VelviZo.FormMain
        Dim Item As New ToolStripMenuItem With {.Tag = 2}
        Answer(DialogResult.Yes, Sub() GetType(VelviZo.FormMain).GetMethod("MenuAnalyze_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Main, {Item, EventArgs.Empty}))
        Assert.False(File.Exists(Report))
    End Sub

    <Fact>
    Public Sub ViewSortsByScoreDescending()
        VelviZo.NStud = 3
        For Each P In {(1, 5), (2, 9), (3, 7)}
            SetStudent(P.Item1, P.Item2) : VelviZo.SaveStudPNo(P.Item1)
        Next
        VelviZo.NSort = 1 : VelviZo.SortItem(1) = 10 : VelviZo.SortDownF(1) = True : VelviZo.ViewInterval = 10
        Dim F As New VelviZo.FormView
        F.Show()
        Assert.Equal({"102", "103", "101"}, F.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(R) CStr(R.Cells(0).Value)).ToArray())
        F.Close()
    End Sub

    <Fact>
    Public Sub PasswordIsSetThenAsked()
        VelviZo.PassWord = "" : VelviZo.StudentNo = 0
        Dim S As New VelviZo.FormPassWordSet
        S.Show()
        S.txtPassWord.Text = "abc" : S.txtConfirm.Text = "abd"
        Assert.Contains(Answer(DialogResult.OK, Sub() S.btnOK.PerformClick()), Function(M) M.Contains("一致しません"))
        Assert.Equal("", VelviZo.PassWord)
        S.txtConfirm.Text = "abc" : S.btnOK.PerformClick()
        Assert.Equal("abc", VelviZo.PassWord) : Assert.True(VelviZo.OkF)
        For Each Typed In {"abc", "abd"}
            Dim F As New VelviZo.FormPassWordIn
            F.Show()
            F.txtPassWord.Text = Typed
            Answer(DialogResult.OK, Sub() F.btnOK.PerformClick())
            Assert.Equal(Typed = "abc", VelviZo.OkF)
        Next
    End Sub

    <Fact>
    Public Sub TrialStaysAndRegistrationIsRefused()
        VelviZo.SysPath = Root
        Answer(DialogResult.OK, Sub() VelviZo.GetID())
        Assert.False(VelviZo.RightUserF) : Assert.False(VelviZo.UsableA) : Assert.False(VelviZo.UsableB)
        Assert.Equal("体験版ユーザー", VelviZo.UserName)
        Dim Seen As New List(Of String)
        Using T As New Timer With {.Interval = 50}
            AddHandler T.Tick, Sub()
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
                                             Dim C = L.GetContext(), B = Text.Encoding.ASCII.GetBytes(Latest)
                                             C.Response.OutputStream.Write(B, 0, B.Length) : C.Response.Close()
                                         Catch
                                         End Try
                                     End While
                                 End Sub)
        SaveSetting(VelviZo.ProjectSubFolder, "VerUp", "Server", "http://127.0.0.1:8479/")
        Try
            Latest = "999.0"
            Assert.Contains(Answer(DialogResult.OK, Sub() VelviZo.VerUp(True)), Function(S) S.Contains("新しい版 999.0"))
            Latest = "0.0"
            Assert.Empty(Answer(DialogResult.OK, Sub() VelviZo.VerUp(True)))
            Assert.Contains(Answer(DialogResult.OK, Sub() VelviZo.VerUp(False)), Function(S) S.Contains("最新です"))
        Finally
            DeleteSetting(VelviZo.ProjectSubFolder, "VerUp", "Server")
            L.Stop()
        End Try
    End Sub
End Class
