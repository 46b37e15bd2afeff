Namespace My

    ' The start of DalraBex: TimeMain is the main form (the instance MyApplication.getTimeMain and
    ' myStartupForm hand out), frmSplash shows while it loads, and the program ends when it closes.
    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = True
            Me.ShutDownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.DalraBex.MyApplication.getTimeMain()
        End Sub

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateSplashScreen()
            Me.SplashScreen = Global.DalraBex.frmSplash
        End Sub

        ' Where TimeMain's Load ends the program (Me.Dispose, Application.Exit), Mono then goes on to
        ' show the closed window. Any other failure still ends the program.
        Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As Global.Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            If Not TypeOf e.Exception Is ObjectDisposedException Then Global.System.Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(e.Exception).Throw()
        End Sub
    End Class
End Namespace
