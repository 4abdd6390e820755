''' <summary>
''' Tests the SetFiles form's OK button by invoking its private btnOK_Click through reflection,
''' while AutoAnswer answers and records every message, which ClickOK returns in order. The success
''' case builds a source holding Dorios, Dorios/Problem and DoriosE.exe, and points XDG_DESKTOP_DIR
''' at a temp Desktop. It then checks the copied exe, the two paths stored under
''' "ZalvoLix"/"Dorios5", and a "ドリオス.lnk" in both places. The refusal case reads the first message
''' for a missing source, a source without Dorios, and a missing destination, which must not be
''' created.
''' </summary>
Public Class SetFilesTests
    Private ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "SetFilesTests" & Guid.NewGuid().ToString("N"))

    Private Function ClickOK(ByVal SourcePath As String, ByVal DesPath As String) As List(Of String)
        Dim F As New SetFiles.Form1
        F.txtFolderA.Text = SourcePath
        F.txtFolderB.Text = DesPath
        Using A As New AutoAnswer
            GetType(SetFiles.Form1).GetMethod("btnOK_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(F, {F, EventArgs.Empty})
            Return A.Seen
        End Using
    End Function

    <Fact>
    Public Sub OKCopiesDoriosMakesShortcutsAndStoresPaths()
        Dim SourcePath = Path.Combine(Root, "src"), DesPath = Path.Combine(Root, "dest")
        Directory.CreateDirectory(Path.Combine(SourcePath, "Dorios", "Problem"))
        File.WriteAllText(Path.Combine(SourcePath, "Dorios", "DoriosE.exe"), "")
        Directory.CreateDirectory(DesPath)
        Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", Path.Combine(Root, "Desktop"))
        Dim Seen = ClickOK(SourcePath, DesPath)
        Dim Dorios = Path.Combine(DesPath, "Dorios")
        Assert.Contains(Seen, Function(S) S.Contains("正常に終了"))
        Assert.True(File.Exists(Path.Combine(Dorios, "DoriosE.exe")))
        Assert.Equal(Dorios, GetSetting("ZalvoLix", "Dorios5", "BelvarenPath"))
        Assert.Equal(Path.Combine(Dorios, "Problem"), GetSetting("ZalvoLix", "Dorios5", "ProbPath"))
        Assert.Contains("TargetPath=" & Path.Combine(Dorios, "DoriosE.exe"), File.ReadAllText(Path.Combine(Dorios, "ドリオス.lnk")))
        Assert.True(File.Exists(Path.Combine(Root, "Desktop", "ドリオス.lnk")))
    End Sub

    <Fact>
    Public Sub MissingFoldersAreRefusedWithTheirMessage()
        Directory.CreateDirectory(Path.Combine(Root, "empty"))
        Assert.Contains("複写元フォルダー", ClickOK(Path.Combine(Root, "none"), Root)(0))
        Assert.Contains("Dorios フォルダーが存在しません", ClickOK(Path.Combine(Root, "empty"), Root)(0))
        Directory.CreateDirectory(Path.Combine(Root, "src2", "Dorios"))
        Assert.Contains("複写先フォルダー", ClickOK(Path.Combine(Root, "src2"), Path.Combine(Root, "none"))(0))
        Assert.False(Directory.Exists(Path.Combine(Root, "none")))
    End Sub
End Class
