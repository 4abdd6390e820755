' Answers the message boxes and dialogs that the code under test opens, so a test runs unattended.
' Every tick it closes each open modal form with Answer and keeps its caption and message.
Public Class AutoAnswer
    Implements IDisposable
    Public Answer As DialogResult
    Public ReadOnly Seen As New List(Of String)
    Private WithEvents Clock As New Timer With {.Interval = 50}

    Public Sub New(Optional ByVal Answer As DialogResult = DialogResult.OK)
        Me.Answer = Answer
        Clock.Start()
    End Sub

    Private Sub Clock_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Clock.Tick
        For Each F As Form In Application.OpenForms.Cast(Of Form).ToList()
            If F.Modal Then
                Dim Msg = F.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Seen.Add(F.Text & ":" & If(Msg Is Nothing, "", Msg.GetValue(F)))
                F.DialogResult = Answer
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Clock.Dispose()
    End Sub
End Class
