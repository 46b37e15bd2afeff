Namespace My

    'The start of the program: FrmMain is the main form, and the program ends when it closes.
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
            Me.MainForm = Global.ObveFen.FrmMain
        End Sub

        'The first start ends in FrmMain's Load (Application.Exit once the Database Configuration is
        'written); Mono then goes on to show the closed window. Any other failure still ends the program.
        Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As Global.Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            If Not TypeOf e.Exception Is ObjectDisposedException Then Global.System.Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(e.Exception).Throw()
        End Sub
    End Class
End Namespace
