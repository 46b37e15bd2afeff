Imports System.IO
Imports System.Globalization

''' <summary>
''' Update License: after a renewal, takes the licence's new valid-until date from the licence
''' server (LicServer.ini "server^port^user^password", database Product_Lic, the serial's
''' registration in TraRegDtl) and writes it into the three copies TimeMain.Admin_Load compares:
''' Lic.ini, the system-folder copy and company_rules id 1. A copy without Lic.ini is not registered
''' and has nothing to update (Product License registers it).
''' </summary>
Public Class frmUpdateLic

    Private ReadOnly strDatabaseType As String
    Private strLic() As String

    Public Sub New(ByVal strDbType As String)
        strDatabaseType = strDbType
        InitializeComponent()
    End Sub

    Private Sub frmUpdateLic_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If File.Exists(G_AplPath & "\Lic.ini") Then
            strLic = IOFunction.ReadDecriptFile(G_AplPath & "\Lic.ini").Split("^"c)
            If strLic.Length >= 30 Then
                txt_Serial.Text = strLic(4)
                txt_ValidTill.Text = strLic(1)
                Exit Sub
            End If
        End If
        lbl_Status.Text = "This copy is not registered. Register it through Product License."
        btn_Update.Enabled = False
    End Sub

    Private Sub btn_Update_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Update.Click
        If Not IsConnectedToInternet() Then
            MessageBox.Show("You must be connected to the internet to update the license.", "Internet connection not detected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If Not File.Exists(G_AplPath & "\LicServer.ini") Then
            MessageBox.Show("sorry could not register with the License server", "configure file is missing", MessageBoxButtons.OK)
            Exit Sub
        End If
        Try
            Dim arrLicServerInfo() As String = IOFunction.ReadDecriptFile(G_AplPath & "\LicServer.ini").Split("^"c)
            strConString = "Server=" & arrLicServerInfo(0) & "," & arrLicServerInfo(1) & ";Database=Product_Lic;User Id=" & arrLicServerInfo(2) & ";Password=" & arrLicServerInfo(3) & ";"
            Dim dtReg As DataTable = GetTable("select ValidDt from TraRegDtl where SerialNo={0}", strConString, "SQL", strLic(4))
            If dtReg.Rows.Count = 0 Then
                lbl_Status.Text = "The license server holds no registration of this serial."
                Exit Sub
            End If
            Dim dtValid As Date = CDate(dtReg.Rows(0)("ValidDt"))
            Dim strValidStatus As String = IIf(dtValid.Date < Date.Now.Date, "I", "V")
            Dim strConMode As String = If(strLic.Length = 30, "Server", strLic(30))
            strLic(1) = dtValid.ToString("MM/dd/yyyy HH:mm:ss", CultureInfo.InvariantCulture)
            strLic(27) = strValidStatus
            Dim strValid As String = strLic(26) & "^" & strLic(1) & "^" & strValidStatus & "^" & strLic(28) & "^" & strLic(29) & "^" & strLic(4) & "^" & strConMode
            If strConMode = "Server" Then
                ExecuteCommand("update company_rules set " & IIf(strDatabaseType.ToUpper = "ACCESS", "value_data", "value") & "={0} where id=1", G_ConString, strDatabaseType, EncDec.EncryptData(strValid))
            End If
            If IOFunction.SaveEncriptFile(strWindowPath, strValid) = False Or IOFunction.SaveEncriptFile(G_AplPath & "\Lic.ini", String.Join("^", strLic)) = False Then
                MessageBox.Show("Sorry...! License not updated..Please Contact system administrator!", "Try again", MessageBoxButtons.OK)
                Exit Sub
            End If
            txt_ValidTill.Text = strLic(1)
            lbl_Status.Text = "License updated. Please restart the application."
        Catch ex As Exception
            lbl_Status.Text = "The license server refused the update: " & ex.Message
        End Try
    End Sub

    Private Sub btn_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Exit.Click
        Me.Close()
    End Sub

End Class
