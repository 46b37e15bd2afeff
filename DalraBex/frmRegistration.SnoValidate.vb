Partial Public Class frmRegistration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The key expected for the serial digits strSerial of the licence category strCategory. No key
    ''' is made in this program: the empty result matches no key entered, so Verify refuses.
    ''' </summary>
    Private Function Sno_validate(ByVal strSerial As String, ByVal strCategory As String) As String
        Return ""
    End Function

End Class
