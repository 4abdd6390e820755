Partial Friend Class FormQuestion
    Inherits System.Windows.Forms.Form

    '=== 質問をレポートに書く (VelviZo のレポートの表示で読む) ===
    Private Sub btnOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnOK.Click
        Dim W As String
        ' Empty text saves nothing and leaves the form open.
        If TextBox1.Text = "" Then Exit Sub
        ' Builds a header line with AppName, then group, ID, name, date and time, then the
        ' question, each line ending in CrLf.
        W = "■『" & AppName & "』から質問" & vbCrLf & _
            GName(GroupNo) & " ID:" & Student(StudentNo).Number & " " & _
            Student(StudentNo).Name & " " & DateString & " " & TimeString & vbCrLf & _
            TextBox1.Text & vbCrLf
        Call SaveReport(W)
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
