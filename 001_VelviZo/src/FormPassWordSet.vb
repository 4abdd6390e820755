''' <summary>
''' Sets a new password after the entry is typed twice. OK writes it to the administrator or the
''' selected student and sets OkF. Cancel or closing the form leaves OkF False and changes nothing.
''' </summary>
Friend Class FormPassWordSet
    Inherits System.Windows.Forms.Form

    'パスワードの設定。StudentNo = 0 は管理者の PassWord、それ以外は Student(StudentNo).PassWord
    '保存は呼び出し側（VelviZo は終了時の DoriosE.dat、DoriosE は生徒の記録）
    Private Sub FormPassWordSet_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        LoadForm(Me, Nothing)
        ' OkF stays False unless OK succeeds, so closing the window counts as cancelling.
        OkF = False
        If StudentNo > 0 Then Me.Text = Student(StudentNo).Name & " のパスワードの設定"
    End Sub

    Private Sub FormPassWordSet_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        SaveForm(Me, Nothing)
    End Sub

    Private Sub btnOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnOK.Click
        If txtPassWord.Text <> txtConfirm.Text Then
            MsgOkE("確認のパスワードが一致しません。")
            ' On a mismatch the form stays open for correction. Two empty boxes match, so an empty
            ' password is accepted.
            Exit Sub
        End If
        If StudentNo = 0 Then
            PassWord = txtPassWord.Text
        Else
            Student(StudentNo).PassWord = txtPassWord.Text
        End If
        ' OkF tells the caller to save, since this form does not store the password itself.
        OkF = True
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
