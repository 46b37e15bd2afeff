''' <summary>
''' The main window, the TimeMain that MyApplication.getTimeMain holds; the home screen and the
''' login put their panels into it.
''' </summary>
Public Module StartupForm

    Public ReadOnly Property myStartupForm As TimeMain
        Get
            Return MyApplication.getTimeMain()
        End Get
    End Property

End Module
