''' <summary>
''' Registration help, shown by frmRegistration while the registration-help popup (popup_setup id 1)
''' is applied and no serial is entered. "Do not show this again" switches that popup off.
''' </summary>
Public Class frmRegHelp

    Private ReadOnly strDatabaseType As String

    Public Sub New(ByVal strDbType As String)
        strDatabaseType = strDbType
        InitializeComponent()
    End Sub

    Private Sub frmRegHelp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lbl_Help.Text = "To register DalraBex:" & vbCrLf & vbCrLf &
            "1. Enter the Software Sr No and the Software Key that came with the product and press Verify." & vbCrLf &
            "2. Fill in the organisation and contact details marked *." & vbCrLf &
            "3. Choose the connection mode (Server on the computer that keeps the database, Client on the others) and press Activate." & vbCrLf & vbCrLf &
            "The computer must be connected to the internet. The Activation Code (Copy or Save) identifies this computer to the support team."
    End Sub

    Private Sub btn_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Ok.Click
        Try
            If chk_DontShow.Checked Then
                ExecuteCommand("update popup_setup set applied={0} where id={1}", G_ConString, strDatabaseType, False, 1)
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
        Me.Close()
    End Sub

End Class
