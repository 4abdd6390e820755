Partial Friend Class FormInputNo
    Inherits System.Windows.Forms.Form
    ''生徒が決まったかどうか
    Dim InputF As Boolean

    '=== グループの一覧 ===
    Private Sub FormInputNo_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim I As Integer
        ComboGroup.Items.Clear()
        For I = 1 To NGroup
            ComboGroup.Items.Add(GName(I))
        Next
        ' With no groups nothing is selected, and GroupNo later becomes 0 from the index -1.
        If NGroup > 0 Then ComboGroup.SelectedIndex = 0
    End Sub

    '=== グループ・番号・パスワードで生徒を決める ===
    Private Sub btnOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnOK.Click
        Dim I As Integer
        ' SelectedIndex counts from 0 while group numbers count from 1.
        GroupNo = ComboGroup.SelectedIndex + 1
        LoadCondData()
        LoadStudName()
        ' The search stops here when OkF is False after the two loads.
        If OkF = False Then Exit Sub
        StudentNo = 0
        ' The first student whose Number equals the trimmed entry is chosen.
        For I = 1 To NStud
            If Student(I).Number = Trim(TextNo.Text) Then
                StudentNo = I
                Exit For
            End If
        Next
        If StudentNo = 0 Then
            MsgOkE("この番号は登録されていません。")
            Exit Sub
        End If
        LoadStudPNo(StudentNo)
        ' パスワードは設定されているときだけ確かめる
        If Student(StudentNo).PassWord > "" And Student(StudentNo).PassWord <> TextPass.Text Then
            MsgOkE("パスワードが違います。")
            ' Resetting StudentNo keeps the result at "no student" while the form stays open for
            ' another try.
            StudentNo = 0
            Exit Sub
        End If
        ' InputF is set before Close, so the FormClosed handler does not end the program.
        InputF = True
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    '生徒が決まらなければドリオスを終了する
    Private Sub FormInputNo_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' End stops the whole process on Cancel, on the close box, or on any close without a
        ' chosen student.
        If Not InputF Then End
    End Sub
End Class
