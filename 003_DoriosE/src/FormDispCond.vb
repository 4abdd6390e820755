' An MDI child window that shows the current pass line, the hint, example, solution and postpone
' limits, and a fixed scoring table, all read from BelvarenER settings into TextBox1. The
' constructor attaches the form to FormMain and shows that parent. Load restores the saved layout,
' sets the font and fills the text. FormClosing saves the layout and clears BelvarenE.DispCondF
' only when the user closes the window. LoadF is set at the end of Load and reset in FormClosed,
' so FormClosing does nothing for an instance that never finished loading.
Partial Friend Class FormDispCond
    Inherits System.Windows.Forms.Form
    ''フォームのロードが終わったかどうかを示す
    Public LoadF As Boolean
    Public Sub New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' Attaching here, before the form is shown, makes it open as a child inside FormMain;
        ' FormMain is shown so the child has a visible container.
        Me.MdiParent = FormMain
        FormMain.Show()
    End Sub

    '=================================================
    'フォームのロード
    '*loadイベント>>
    Private Sub FormDispCond_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        'フォームの最小サイズを設定する
        Call LoadForm(Me, Nothing)

        'フォントを変更
        Call SetObject(TextBox1.Font)

        TextBox1.Text = DisplayCond()
        ' Puts the caret at the start of the filled text.
        TextBox1.SelectionStart = 0

        'ロードが終わった
        LoadF = True

    End Sub
    '*loadイベント<<
    '=================================================

    '=================================================
    'フォームの：終了ボタンを押したときの処理
    '*unloadイベント>>
    Private Sub FormDispCond_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If Not LoadF Then Exit Sub 'Mono は一度も表示されなかった子フォームにも FormClosing を送る
        ' Closes from other causes, such as the parent or the application shutting down, leave
        ' DispCondF unchanged.
        If eventArgs.CloseReason = CloseReason.UserClosing Then
            '閉じられると、フラグを降ろして、メニュー表示を修正(Form1)
            BelvarenE.DispCondF = False
        End If
        'Mono: FormClosed の前に MDI 親から外され、既定のフォントに合わせて縮められるので、ここで残す
        Call SaveForm(Me, Nothing)
    End Sub
    '*unloadイベント<<

    Private Sub FormDispCond_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Cleared so a later FormClosing on this instance is skipped until Load runs again.
        LoadF = False
    End Sub

    ''' <summary>
    ''' With RS=80, NP=3 and MAns=5 the first line becomes "合格ラインは、１回目の正答率が 80(%)以上で、かつ
    ''' 3回以下で正解した場合です。"; Str gives non-negative numbers a leading space.
    ''' </summary>
    Private Function DisplayCond() As String
        Dim S As String

        S = "合格ラインは、"
        If BelvarenER.RS > 0 Then
            S = S & "１回目の正答率が" & Str(BelvarenER.RS) & "(%)以上"
        End If

        ' The attempt-count condition only applies when NP is no greater than MAns; otherwise only
        ' the rate counts, or there is no pass judgment at all.
        If BelvarenER.NP <= BelvarenER.MAns Then
            If BelvarenER.RS > 0 Then
                S = S & "で、かつ"
            End If
            S = S & Str(BelvarenER.NP) & "回以下で正解した場合です。"
        Else
            If BelvarenER.RS > 0 Then
                S = S & "の場合です。"
            Else
                ' Assigns rather than appends, so the "合格ラインは、" prefix is dropped.
                S = "合否判定は行いません。"
            End If
        End If
        S = S & vbNewLine & DisplayCond1("ヒント", BelvarenER.MHint)
        S = S & vbNewLine & DisplayCond1("例題", BelvarenER.MExam)
        S = S & vbNewLine & DisplayCond1("解答", BelvarenER.MSol)
        S = S & vbNewLine & DisplayCond2("後回し", BelvarenER.MPass)

        S = S & vbNewLine & vbNewLine & "得点の計算"
        S = S & vbNewLine & "　１問正解　　　： +10点"
        S = S & vbNewLine & "　１問不正解　　： -10点"
        S = S & vbNewLine & "　１題合格　　　：+100点"
        S = S & vbNewLine & "　１題不合格　　：-100点"
        S = S & vbNewLine & "　１題後回し　　：-100点"
        S = S & vbNewLine & "　１回ヒント請求： -20点"
        S = S & vbNewLine & "　１回例題請求　：-100点"
        S = S & vbNewLine & "　１回解答請求　：-200点"

        DisplayCond = S

    End Function

    ''' <summary>
    ''' A positive VA is a limit, zero means not available and a negative value means unlimited;
    ''' MHint=3 gives "ヒントは 3回まで表示できます。".
    ''' </summary>
    Private Function DisplayCond1(ByRef V As String, ByRef VA As Integer) As String
        Dim S As String

        S = V & "は"
        Select Case VA
            Case Is > 0
                S = S & Str(VA) & "回まで表示できます。"
            Case 0
                S = S & "表示できません。"
            Case Else
                S = S & "何回でも表示できます。"
        End Select
        DisplayCond1 = S

    End Function

    ''' <summary>
    ''' Uses the same positive, zero and negative mapping as DisplayCond1, with wording that leaves
    ''' out display.
    ''' </summary>
    Private Function DisplayCond2(ByRef V As String, ByRef VA As Integer) As String
        Dim S As String

        S = V & "は"
        Select Case VA
            Case Is > 0
                S = S & Str(VA) & "回までできます。"
            Case 0
                S = S & "できません。"
            Case Else
                S = S & "何回でもできます。"
        End Select
        DisplayCond2 = S

    End Function

End Class
