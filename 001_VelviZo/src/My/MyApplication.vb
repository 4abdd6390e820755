' Routes any unhandled exception from the application framework to VBAll.SystemError instead of
' letting it end the program.
Namespace My

    Partial Friend Class MyApplication

        Private Declare Function SetProcessDPIAware Lib "user32.dll" () As Boolean

        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
        End Sub

        Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            Global.VelviZo.VBAll.SystemError(e.Exception)
            ' Setting ExitApplication to False keeps the application running after the error is
            ' reported, rather than letting the framework shut it down.
            e.ExitApplication = False
        End Sub

    End Class

End Namespace
