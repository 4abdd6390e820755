''' <summary>
''' Checks the startup password. Load clears the shared OkF, and OK sets it only when the typed text
''' equals PassWord. Both buttons close the form, so the caller reads OkF afterwards.
''' </summary>
Friend Class FormPassWordIn
    Inherits System.Windows.Forms.Form

    '起動時のパスワードの入力。正しい時だけ OkF を立てる（閉じても OkF = False）
    Private Sub FormPassWordIn_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        LoadForm(Me, Nothing)
        OkF = False
    End Sub

    Private Sub FormPassWordIn_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        SaveForm(Me, Nothing)
    End Sub

    Private Sub btnOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnOK.Click
        If txtPassWord.Text = PassWord Then
            OkF = True
        Else
            MsgOkE("パスワードが違います。")
        End If
        ' The form closes on a wrong password as well, so another try means opening it again.
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
