' Stand-in for the Windows Script Host's COM library (IWshRuntimeLibrary), which this machine lacks.
' It holds only the members SetFiles calls. CreateObject("WScript.Shell") finds WshShell by its ProgId;
' Save writes the shortcut as a small text file naming its target and working folder.
Namespace IWshRuntimeLibrary

    Public Interface IWshShortcut
        Property TargetPath As String
        Property WorkingDirectory As String
        Sub Save()
    End Interface

    <System.Runtime.InteropServices.ProgId("WScript.Shell")>
    Public Class WshShell
        Public Function CreateShortcut(ByVal PathLink As String) As IWshShortcut
            Return New WshShortcut(PathLink)
        End Function
    End Class

    Friend Class WshShortcut
        Implements IWshShortcut
        Private ReadOnly FullName As String
        Public Property TargetPath As String Implements IWshShortcut.TargetPath
        Public Property WorkingDirectory As String Implements IWshShortcut.WorkingDirectory

        Public Sub New(ByVal PathLink As String)
            FullName = PathLink
        End Sub

        Public Sub Save() Implements IWshShortcut.Save
            System.IO.File.WriteAllText(FullName, "[Shortcut]" & vbCrLf & "TargetPath=" & TargetPath & vbCrLf &
                                        "WorkingDirectory=" & WorkingDirectory & vbCrLf)
        End Sub
    End Class

End Namespace
