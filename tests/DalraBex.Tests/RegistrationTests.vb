Imports System.IO
Imports DalraBex
Imports Xunit

''' <summary>The registration screen the licence gate opens: it registers nothing without the vendor.</summary>
<Collection("Database")>
Public Class RegistrationTests

    Private ReadOnly db As Database

    Public Sub New(ByVal db As Database)
        Me.db = db
    End Sub

    <Fact>
    Public Sub NoSerialAndKeyPassAndNothingIsActivated()
        Dim strOld() As String = {m_Variable.G_AplPath, m_Variable.strWindowPath}
        m_Variable.G_AplPath = Path.Combine(Path.GetTempPath(), "DalraBexReg_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(m_Variable.G_AplPath)
        m_Variable.strWindowPath = Path.Combine(m_Variable.G_AplPath, "system.ini")
        m_Variable.blnSqlServer = True
        Dim arrServer() As String = If(Environment.GetEnvironmentVariable("LICENCE_STANDIN_SERVER"), "127.0.0.1,14332").Split(","c)
        IOFunction.SaveEncriptFile(Path.Combine(m_Variable.G_AplPath, "LicServer.ini"), arrServer(0) & "^" & arrServer(1) & "^sa^secret")
        db.Execute("update popup_setup set applied=0 where id=1")
        Dim blnActEnabled As Boolean = True
        Dim strSystemId As String = Nothing
        Try
            Dim seen As List(Of String) = Ui.Run(
                Sub()
                    Using frm As frmRegistration = Ui.Open(New frmRegistration("SQL"))
                        strSystemId = Ui.Find(Of TextBox)(frm, "txt_SystemId").Text
                        Ui.Click(frm, "btn_SaveKey")
                        Ui.Find(Of TextBox)(frm, "txtSerial").Text = "S12345678"
                        Ui.Find(Of MaskedTextBox)(frm, "txtKey").Text = "ABCD-EFGH-IJKL-MNOP"
                        Ui.Click(frm, "btnVerify")
                        blnActEnabled = Ui.Find(Of Button)(frm, "btnAct").Enabled
                    End Using
                End Sub)
            ' The entered key is not the serial's: the screen refuses before it asks the licence server.
            Assert.Equal("Please enter valid serial & Key: Invalid License Activity. Please try again...!", seen.Last)
            Assert.False(blnActEnabled)
            Assert.NotEqual("", strSystemId)
            Assert.Equal(strSystemId, File.ReadAllText(Path.Combine(m_Variable.G_AplPath, "SystemId.ini")).Trim)
            Assert.False(File.Exists(Path.Combine(m_Variable.G_AplPath, "Lic.ini")))
            Assert.False(File.Exists(m_Variable.strWindowPath))
        Finally
            Directory.Delete(m_Variable.G_AplPath, True)
            m_Variable.G_AplPath = strOld(0) : m_Variable.strWindowPath = strOld(1)
        End Try
    End Sub

End Class
