''' <summary>
''' Edits the learning conditions of the current group in a dialog. On load it restores the form
''' layout and loads the condition data. It copies seven numeric globals into V, shows them through
''' FNNP, sets each Yes/No radio pair from its flag, and fills the word boxes. When a numeric box
''' loses focus, its value is clamped into V using bounds chosen by the box's Tag. OK writes V, the
''' radios and the words back to the globals and saves them, while Cancel only closes. Closing
''' always saves the form layout.
''' </summary>
Friend Class FormCond
    Private Sub FormCond_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        LoadForm(Me, Nothing)
        Text = "学習条件　" + GName(GroupNo)

        LoadCondData()
        ' When LoadCondData leaves OkF False, the values now in memory are saved at once.
        If OkF = False Then
            SaveCondData()
        End If

        ' V holds working copies, so text-box edits change only V until OK; Cancel discards them.
        V(0) = RS : V(1) = NP : V(2) = MAns : V(3) = MHint : V(4) = MExam : V(5) = MSol : V(6) = MPass
        '                   |学習項目設定|
        txtSuccessP.Text = FNNP(V(0))
        '                   |数字項目設定|
        txtSuccessN.Text = FNNP(V(1))
        txtAnswerN.Text = FNNP(V(2))
        txtHintN.Text = FNNP(V(3))
        txtExampleN.Text = FNNP(V(4))
        txtSolutionN.Text = FNNP(V(5))
        txtAfterN.Text = FNNP(V(6))
        '                   |ＯＮ／ＯＦＦ項目設定|
        If RepeatF = True Then optRepeatYes.Checked = True Else optRepeatNo.Checked = True
        If PrintF = True Then optPrintYes.Checked = True Else optPrintNo.Checked = True
        If LowF = True Then optLowYes.Checked = True Else optLowNo.Checked = True
        If HelloF = True Then optHelloYes.Checked = True Else optHelloNo.Checked = True
        If SoundF = True Then optSoundYes.Checked = True Else optSoundNo.Checked = True
        If StoppedF = True Then optStopYes.Checked = True Else optStopNo.Checked = True
        '                   |自動実行項目設定|
        txtStartWord.Text = StartWord
        txtEndWord.Text = EndWord
        txtFirstWord.Text = FirstWord
        txtLastWord.Text = LastWord

    End Sub

    Private Sub FormCond_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim KeyCode As Integer = eventArgs.KeyCode

        If KeyCode = System.Windows.Forms.Keys.F1 Then
            System.Windows.Forms.Help.ShowHelp(Me, HelpFile, System.Windows.Forms.HelpNavigator.Topic, "学習条件.htm")
        End If
    End Sub

    Private Sub FormCond_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        SaveForm(Me, Nothing)

    End Sub

    ''' <summary>
    ''' Each index matches a numeric text box's Tag, and VL/VH give inclusive bounds: index 0 is
    ''' 0–100, indexes 1–2 are 1–999, and indexes 3–6 are -1–999, where -1 displays as empty.
    ''' </summary>
    Dim V(6) As Integer
    Dim VL() As Integer = {0, 1, 1, -1, -1, -1, -1}
    Dim VH() As Integer = {100, 999, 999, 999, 999, 999, 999}
    Private Sub Text1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAfterN.Leave, txtExampleN.Leave, txtSuccessN.Leave, txtSuccessP.Leave, txtAnswerN.Leave, txtHintN.Leave, txtSolutionN.Leave

        Dim T As System.Windows.Forms.TextBox
        Dim I As Integer    '対象項目No.

        T = eventSender
        ' A Tag outside 0–6 makes the array indexing throw.
        I = T.Tag
        Dim XV As Integer   '入力値
        Dim S As String = T.Text
        ' Empty text becomes -1, and Val reads only a leading number, so "12abc" gives 12 and
        ' "abc" gives 0.
        If S > "" Then
            XV = Val(S)
        Else
            XV = -1
        End If
        ' For index 1, empty input gives -1, below VL, so V becomes 1; for index 3, -1 is kept and
        ' shown blank; 5000 clamps to 999.
        If XV < VL(I) Then
            V(I) = VL(I)
        Else
            If XV > VH(I) Then
                V(I) = VH(I)
            Else
                V(I) = XV
            End If
        End If
        '                       |結果書き込み|
        T.Text = FNNP(V(I))

    End Sub

    Private Sub btnOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnOK.Click
        ' Taking focus fires Leave on a box still being edited, so its value is clamped into V
        ' before the copy.
        Me.ActiveControl = btnOK
        '                       |数字項目設定|
        RS = V(0) : NP = V(1) : MAns = V(2) : MHint = V(3) : MExam = V(4) : MSol = V(5) : MPass = V(6)
        '                    |ＯＮ／ＯＦＦ項目設定|
        RepeatF = optRepeatYes.Checked
        PrintF = optPrintYes.Checked
        LowF = optLowYes.Checked
        HelloF = optHelloYes.Checked
        SoundF = optSoundYes.Checked
        StoppedF = optStopYes.Checked
        '                    |自動実行項目設定|
        StartWord = txtStartWord.Text : EndWord = txtEndWord.Text : FirstWord = txtFirstWord.Text : LastWord = txtLastWord.Text

        SaveCondData()
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Function FNNP(ByRef A As Integer) As String
        '処理　　：数値の頭の－符号を除く（－１→空文字）
        '引数　　：A/Integer変換元数値
        '返り値　：変換後の文字列データ
        '呼び出し：txtXのLEAVE
        '　　　　　OK
        If A >= 0 Then
            ' Str prefixes non-negative numbers with a space, which Mid removes, so 42 gives "42".
            Return Mid(Str(A), 2)
        Else
            Return ""
        End If
    End Function

End Class
