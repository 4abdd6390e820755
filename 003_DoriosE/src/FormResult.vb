Partial Friend Class FormResult
    Inherits System.Windows.Forms.Form

    '=== 学習履歴：生徒の結果ファイル ===
    Private Sub FormResult_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Restores the bounds saved under the form's Name, and SaveForm stores them again on close
        ' while the window is in the normal state.
        Call LoadForm(Me, Nothing)
        TextBox1.Text = LoadResult(StudentNo)
        ' Puts the caret at the top of the history.
        TextBox1.SelectionStart = 0
    End Sub

    Private Sub FormResult_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Call SaveForm(Me, Nothing)
    End Sub
End Class
