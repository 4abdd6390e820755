''' <summary>
''' Holds the registration state shared by the program and queries two network services. GetID fills
''' the state through GetUserID and then copies UsableA into UsableB, so UsableB is only meaningful
''' after GetID runs. InputProduct and InputRemoveNo prompt for their fields, stop on empty input
''' and send a form-encoded POST through AskLicense, whose server address comes from the saved
''' settings. VerUp downloads a version string and compares it with the running version, and
''' StartVerUp runs it quietly when the startup setting allows.
''' </summary>
Module BelvarenLicense
    'ユーザー・製品の登録（VelviZo と DoriosE で共用）
    Public UserName As String = ""          'ユーザー名
    Public ProductNo As String = ""         '製品番号
    Public RightUserF As Boolean            '登録済みのユーザー
    Public UsableA As Boolean               '全機能を使用できる（問題の指定・編集）
    Public UsableB As Boolean               '全ての節の問題を見られる
    Public SchoolF As Boolean               '学校版
    Public LimitDate As String = ""         '体験版の使用期限

    Public Sub GetID() 'ユーザーの確認（DoriosE.ini はプログラムのフォルダー）
        BelvarenPath = SysPath
        GetUserID()
        UsableB = UsableA
    End Sub

    Public Sub InputProduct() '製品の登録
        Dim Name As String = InputBox("ユーザー名を入力してください。", "製品の登録")
        ' InputBox returns "" both on Cancel and on empty input, so either one ends without
        ' sending a request.
        If Name = "" Then Exit Sub
        Dim No As String = InputBox("製品番号を入力してください。", "製品の登録")
        If No = "" Then Exit Sub
        '可否は認証サーバーが決める。この版は答えを伝えるだけで、体験版のまま続ける
        MsgOkE("製品の登録はできませんでした。" & vbNewLine &
               AskLicense("Regist", "UserName=" & Uri.EscapeDataString(Name) & "&ProductNo=" & Uri.EscapeDataString(No)))
    End Sub

    Public Sub InputRemoveNo() '製品の取消
        Dim No As String = InputBox("取消番号を入力してください。", "製品の取消")
        If No = "" Then Exit Sub
        MsgOkE("製品の取消はできませんでした。" & vbNewLine &
               AskLicense("Remove", "ProductNo=" & Uri.EscapeDataString(ProductNo) & "&RemoveNo=" & Uri.EscapeDataString(No)))
    End Sub

    Private Function AskLicense(ByVal Job As String, ByVal Data As String) As String '認証サーバーへ問い合わせ
        Try
            Dim WC As New System.Net.WebClient
            WC.Encoding = System.Text.Encoding.UTF8
            WC.Headers.Add("Content-Type", "application/x-www-form-urlencoded")
            ' Fields are URL-escaped so an "&" or "=" in a name cannot split them. Job is appended
            ' to the saved base address. Any failure comes back as message text rather than an
            ' exception.
            Return WC.UploadString(GetSetting(ProjectSubFolder, "License", "Server", "http://127.0.0.1:8461/") & Job, Data)
        Catch ex As Exception
            Return "認証サーバーに接続できません。" & vbNewLine & ex.Message
        End Try
    End Function

    Public Sub DisplayVersion() 'バージョン情報
        MsgOkI(AppName & vbNewLine &
               "バージョン " & My.Application.Info.Version.ToString & vbNewLine &
               "製品ID " & ProductID & vbNewLine &
               "ユーザー " & UserName)
    End Sub

    Public Sub VerUp(ByVal QuietF As Boolean) '最新版の確認（QuietF: 新しい版がある時だけ知らせる）
        Dim Ver As Version = My.Application.Info.Version
        Dim NewVer As Version
        Try
            Dim WC As New System.Net.WebClient
            ' Trim drops a trailing newline that the Version constructor would reject. A malformed
            ' string fails into the same Catch as a network error.
            NewVer = New Version(WC.DownloadString(GetSetting(ProjectSubFolder, "VerUp", "Server", "http://127.0.0.1:8462/") & "Version.txt").Trim())
        Catch ex As Exception
            If Not QuietF Then MsgOkE("最新版を確認できませんでした。" & vbNewLine & ex.Message)
            Exit Sub
        End Try
        ' Versions compare part by part as numbers, so 1.10 is newer than 1.9.
        If NewVer > Ver Then
            MsgOkI("新しい版 " & NewVer.ToString & " があります（お使いの版は " & Ver.ToString & "）。" & vbNewLine &
                   "ホームページから入手してください。")
        ElseIf Not QuietF Then
            MsgOkI("お使いの版 " & Ver.ToString & " は最新です。")
        End If
    End Sub

    Public Sub StartVerUp() '起動時の最新版の確認（メニューの「起動時に最新版を確認」の設定）
        ' The setting is stored as text and defaults to "True", so the quiet check runs until the
        ' user turns it off.
        If CBool(GetSetting(ProjectSubFolder, "VerUp", "StartVerUpF", True.ToString)) Then VerUp(True)
    End Sub
End Module
