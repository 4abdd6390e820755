''' <summary>
''' Builds one block of text according to MenuNo and shows it when the form loads. The text is
''' either the group's Report.txt, the results of each selected student who has a result file, or
''' one student's results. Any other MenuNo shows empty text.
''' </summary>
Friend Class FormReport
    Inherits System.Windows.Forms.Form

    'MenuNo 1: グループのレポート, 2: 生徒データで選んだ生徒の学習履歴, 3: 学習状況で選んだ生徒 PP の学習履歴
    Public MenuNo As Integer

    Private Sub FormReport_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim A As String = ""
        Dim StartNo, EndNo, I As Integer

        LoadForm(Me, Nothing)
        Select Case MenuNo
            Case 1
                Me.Text = GName(GroupNo) & " のレポート"
                Try
                    srOpen(IO.Path.Combine(FnStudPath(), "Report.txt"))
                    Do Until srEndOfStream()
                        ' Lines are joined with vbNewLine, so the text keeps the file's line
                        ' breaks.
                        A += srReadLine() + vbNewLine
                    Loop
                Catch
                    ' A missing or unreadable report file shows this message instead of an error.
                    A = "レポートはありません。"
                End Try
                srClose()
            Case 2
                Me.Text = GName(GroupNo) & " の学習履歴"
                ' StartNo and EndNo receive the range of selected rows in the student grid.
                GetSelectRows(FormDataA(PStud).DataGridView1, StartNo, EndNo)
                For I = StartNo To EndNo
                    ' Students without a result file are skipped, without a heading.
                    If IO.File.Exists(IO.Path.Combine(FnStudPath(), FNStudResult(I))) Then
                        A += "■ " & Student(I).Number & " " & Student(I).Name & vbNewLine & LoadResult(I)
                    End If
                Next
            Case 3
                Me.Text = Student(PP).Number & " " & Student(PP).Name & " の学習履歴"
                A = LoadResult(PP)
        End Select
        txtReport.Text = A
        ' Puts the caret at the start with nothing selected, so the text does not appear
        ' highlighted.
        txtReport.Select(0, 0)
    End Sub

    Private Sub FormReport_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        SaveForm(Me, Nothing)
    End Sub
End Class
