' Sets up the application framework: the constructor fixes startup behaviour, OnCreateMainForm
' names FormMain as the main form, and unhandled exceptions go to SystemError without ending the
' process.
Option Strict On
Option Explicit On


Namespace My
    
    Partial Friend Class MyApplication
        
        Private Declare Function SetProcessDPIAware Lib "user32.dll" () As Boolean
        
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            
        End Sub
        
        '-------------------------------
        '
        '   Exceptionの時の処理
        '
        '-------------------------------
        Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            'エラーレポーター
            SystemError(e.Exception)
            
            ' Setting this to False keeps the application running after the error has been
            ' reported, rather than letting the framework shut it down.
            e.ExitApplication = False
        End Sub
        
        '-------------------------------
        '
        '   Constructor
        '
        '-------------------------------
        Public Sub New()
            MyBase.New(Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            ' A second launch is handed to the instance already running instead of opening another
            ' window.
            Me.IsSingleInstance = True
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = True
            ' Closing the main form ends the application, even if other forms are still open.
            Me.ShutDownStyle = Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        '-------------------------------
        '
        '   ApplicationFrameWork:Override: to set the main form
        '
        '-------------------------------
        Protected Overrides Sub OnCreateMainForm()
            ' The framework calls this at startup, and this form's closing triggers the shutdown
            ' set above.
            Me.MainForm = My.Forms.FormMain
        End Sub
        
    End Class
    
End Namespace
