#If _MyType = "WindowsForms" Then
    Option Strict On
    Option Explicit On

    Namespace My

        Partial Friend Class MyApplication

        End Class
    End Namespace
#End If
