Partial Friend Class FormFinish
    Inherits System.Windows.Forms.Form

    '=== 終了証書：生徒・日付・得点 ===
    Private Sub FormFinish_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        With Student(StudentNo)
            ' Uses the module's GroupNo and StudentNo. FNSP drops the space Str puts before a
            ' non-negative score, and the date is today's date in yyyy年M月d日 form.
            Label1.Text = "終 了 証 書" & vbNewLine & vbNewLine _
                & GName(GroupNo) & " ID:" & .Number & vbNewLine _
                & .Name & " 殿" & vbNewLine & vbNewLine _
                & "あなたは与えられた問題をすべて終了しました。" & vbNewLine & vbNewLine _
                & "得点 " & FNSP(.Score) & " 点" & vbNewLine & vbNewLine _
                & Format(Today, "yyyy年M月d日")
        End With
    End Sub

    Private Sub btnOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub
End Class
