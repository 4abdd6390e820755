''' <summary>
''' Opens the main form's folder browser at FPath, returns the chosen folder through ByRef, and sets
''' BelvarenSub.OkF True only when a different folder is picked.
''' </summary>
Module Dialog

    Public Sub GetFolder(ByRef FPath As String)
        Dim OldPath As String = FPath
        With FormMain.FolderBrowserDialog1
            .SelectedPath = FPath
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                FPath = .SelectedPath
                ' Picking the starting folder again sets OkF False, the same as Cancel.
                If OldPath <> FPath Then
                    BelvarenSub.OkF = True
                Else
                    BelvarenSub.OkF = False
                End If
            Else
                BelvarenSub.OkF = False
            End If
        End With
    End Sub

End Module
