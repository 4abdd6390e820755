''' <summary>
''' Sets up a learning folder: copies the Dorios folder from a source folder into a destination
''' folder, then stores two paths under the "ZalvoLix"/"Dorios5" settings. The two text boxes hold
''' the folders, and their browse buttons update them through GetFolder, which reports through the
''' shared OkF field whether the text should change. On OK, the form checks the source, its Dorios
''' subfolder and the destination. It then copies with the system progress dialogs, tries to make a
''' shortcut, saves and reads back both settings, and closes whatever the outcome. Closing ends the
''' whole program.
''' </summary>
Friend Class Form1
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Only GetFolder sets this, and the browse handlers read it right after. It is true only when
	''' the dialog returned OK with a path different from the one passed in.
	''' </summary>
	Private OkF As Boolean
	
	Private Sub Form1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		txtFolderA.Text = My.Application.Info.DirectoryPath
		txtFolderB.Text = "（学習者のパソコンからもアクセスできるフォルダーを指定してください。）"
		Call Form1_Resize(Me, New System.EventArgs()) 'Mono: Resize はフォントに合わせた拡大の途中で走るので、拡大後に並べ直す
		
	End Sub
	
	Private Sub Form1_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
		Dim W1 As Integer
		
		' テキストボックス、ボタンの横幅を調節
		W1 = Me.ClientRectangle.Width - txtFolderA.Left - btnFolderA.Width - 20
		txtFolderA.Width = W1
		txtFolderB.Width = W1
		btnFolderA.Left = txtFolderA.Left + W1 + 10
		btnFolderB.Left = btnFolderA.Left
		
	End Sub
	
	Private Sub Form1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
		End
	End Sub
	
	Private Sub btnOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnOK.Click
		Dim DesPath As String
        Dim DesDorios As String

        Dim SourcePath As String
		Dim SourceDorios As String
        Dim ProbPath As String
        Dim BelvarenPath As String
        Dim MsgStr As String

        SourcePath = txtFolderA.Text
		DesPath = txtFolderB.Text

		' 複写元フォルダーの存在を確認する
		If (My.Computer.FileSystem.DirectoryExists(SourcePath) = False) Then
			MsgBox("複写元フォルダー " & SourcePath & " が存在しません。" & vbCrLf & "複写元フォルダーを正しく設定してください。")
			txtFolderA.Select()
			Exit Sub
		End If
		' 複写元フォルダー内に  Dorios フォルダーが存在するか確認する
		SourceDorios = System.IO.Path.Combine(SourcePath, "Dorios")
		If (My.Computer.FileSystem.DirectoryExists(SourceDorios) = False) Then
			MsgBox("複写元フォルダー内に Dorios フォルダーが存在しません。" & vbCrLf & "複写元を正しく設定してください。")
			txtFolderA.Select()
			Exit Sub
		End If
		' 複写先フォルダーの存在をチェック
		If (My.Computer.FileSystem.DirectoryExists(DesPath) = False) Then
			MsgBox("複写先フォルダー " & DesPath & " が存在しません。" & vbCrLf & "複写先フォルダーを正しく設定してください。")
			txtFolderB.Select()
			Exit Sub
		End If
		' もし  Belvaren フォルダーと同じフォルダーがもう存在してもそのまま複写する
		DesDorios = System.IO.Path.Combine(DesPath, "Dorios")
        ' UICancelOption.ThrowException turns a user cancel in the shell dialogs into an
        ' OperationCanceledException, which is caught separately below so a cancel gets its own
        ' message.
        Try
            ' 複写する
            My.Computer.FileSystem.CopyDirectory(SourceDorios, DesDorios, Microsoft.VisualBasic.FileIO.UIOption.AllDialogs, Microsoft.VisualBasic.FileIO.UICancelOption.ThrowException)
            ' ショートカットを作る
            Try
                ' Any failure while making the shortcut is swallowed, so the settings are still
                ' saved after a successful copy.
                MakeShortcut(DesDorios)

            Catch ex As Exception
            End Try

            BelvarenPath = DesDorios
            ProbPath = System.IO.Path.Combine(DesDorios, "Problem")
            SaveSetting("ZalvoLix", "Dorios5", "BelvarenPath", BelvarenPath)
            SaveSetting("ZalvoLix", "Dorios5", "ProbPath", ProbPath)
            ' レジストリーの設定が完了したことを表示する
            Dim Str1, Str2 As String
            ' Reading both values back confirms they were stored. The success message appears only
            ' if both match; otherwise the form closes silently.
            Str1 = GetSetting("ZalvoLix", "Dorios5", "BelvarenPath")
            Str2 = GetSetting("ZalvoLix", "Dorios5", "ProbPath")
            If BelvarenPath = Str1 And ProbPath = Str2 Then
                MsgBox("ファイルのセットアップは正常に終了しました。")
            End If
		Catch ex As OperationCanceledException
			MsgBox("ファイルのセットアップはキャンセルされました。")
		Catch ex As Exception
			' Any other failure, whether in the copy or in the settings, shows its message before
			' the form closes.
			MsgStr = ex.Message & vbCrLf & "ファイルのセットアップを中止します。"
			MsgBox(MsgStr)
		End Try
		'終了する
		Call Me.Close()
	End Sub

    ''' <summary>
    ''' Makes a "ドリオス.lnk" shortcut inside the copied folder that targets DoriosE.exe there, with
    ''' that folder as working directory, then copies it to the desktop. If the folder already has
    ''' the shortcut, nothing is done, not even the desktop copy.
    ''' </summary>
    Private Sub MakeShortcut(ByVal Dfolder As String) ' ショートカットを作る
        Dim wShell As IWshRuntimeLibrary.WshShell
        Dim BelvarenN As String
        Dim BelvarenP As String
        Dim DesktopP As String

        BelvarenP = System.IO.Path.Combine(Dfolder, "DoriosE.exe")
        ' ドリオスのショートカットが 既に存在しているなら
        BelvarenN = System.IO.Path.Combine(Dfolder, "ドリオス.lnk")
        If (System.IO.File.Exists(BelvarenN) = True) Then
        Else
            ' The shell object is created by its ProgId, which finds the class of that name.
            wShell = CreateObject("WScript.Shell")

            Dim sc As IWshRuntimeLibrary.IWshShortcut = wShell.CreateShortcut(BelvarenN)
            sc.TargetPath = BelvarenP
            sc.WorkingDirectory = Dfolder

            sc.Save()
            ' デスクトップにコピー
            DesktopP = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory), "ドリオス.lnk")
            ' An existing desktop shortcut is kept unchanged, even if it points to another folder.
            If (System.IO.File.Exists(DesktopP) = True) Then
            Else
                My.Computer.FileSystem.CopyFile(BelvarenN, DesktopP)
            End If
        End If
    End Sub

	Private Sub btnCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCancel.Click
		Call Me.Close()
	End Sub
	
	Private Sub btnFolderA_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnFolderA.Click
		Dim NowF As String
		
		NowF = txtFolderA.Text
		Call GetFolder(NowF)
		If OkF Then
			txtFolderA.Text = NowF
		End If
		
	End Sub
	
	Private Sub btnFolderB_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnFolderB.Click
		Dim NowF As String
		
		NowF = txtFolderB.Text
		Call GetFolder(NowF)
		If OkF Then
			txtFolderB.Text = NowF
		End If
		
	End Sub
	
	''' <summary>
	''' Opens the dialog at FPath and writes the choice back through ByRef. For example, if FPath is
	''' "C:\A" and the user picks "C:\A" again, OkF is False and the caller's text stays.
	''' </summary>
	Public Sub GetFolder(ByRef FPath As String)
		Dim NowF As String
		
		NowF = FPath
		With FolderBrowserDialog1
			.SelectedPath = FPath
			If (.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
				' フォルダが選択された
				FPath = .SelectedPath
				If NowF = FPath Then
					OkF = False
				Else
					OkF = True
				End If
			Else
				' 何も選択されなかった
				OkF = False
			End If
		End With
		
	End Sub
End Class
