Partial Public Class TimeMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Called at the start when no copy of the licence exists yet. No trial is made here: the
    ''' registration screen opens so the product can be activated, and False ends the start.
    ''' </summary>
    Private Function Save_DemoLic() As Boolean
        Dim frmRegistration As New frmRegistration("SQL")
        frmRegistration.ShowDialog()
        Return False
    End Function

End Class
