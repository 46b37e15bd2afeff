Imports System.IO
Imports DalraBex
Imports Xunit

''' <summary>The configuration, support and shell dialogs, each through its own buttons.</summary>
<Collection("Database")>
Public Class ShellDialogTests

    Private ReadOnly db As Database

    Public Sub New(ByVal db As Database)
        Me.db = db
    End Sub

    Private Function Rule(ByVal intId As Integer) As String
        Dim dt As DataTable = db.Query("select value from App_Config where id=" & intId)
        Return If(dt.Rows.Count = 0, Nothing, dt.Rows(0)(0).ToString)
    End Function

    <Fact>
    Public Sub AppSettingsAreSavedAndReadBack()
        db.Execute("delete from App_Config")
        db.Execute("insert into App_Config (id, value, value_data) values (14, 'YES', 'YES')")
        Dim lstEvents As New List(Of Object)
        Dim seen As List(Of String) = Ui.Run(
            Sub()
                For Each strScheduler As String In New String() {"YES", "NO"}
                    Using frm As New frmAppSettings("SQL")
                        AddHandler frm.MyEvent, Sub(v) lstEvents.Add(v)
                        Ui.Open(frm)
                        Dim grid As DataGridView = Ui.Find(Of DataGridView)(frm, "dgv_Rules")
                        Dim rows As List(Of DataGridViewRow) = grid.Rows.Cast(Of DataGridViewRow).ToList
                        ' The stored rule shows as stored; the rules not stored yet show NO.
                        Assert.Equal("YES", rows.Single(Function(r) CInt(r.Cells("id").Value) = 14).Cells("Value").Value)
                        Assert.Equal(If(strScheduler = "YES", "NO", "YES"), rows.Single(Function(r) CInt(r.Cells("id").Value) = 1).Cells("Value").Value)
                        rows.Single(Function(r) CInt(r.Cells("id").Value) = 1).Cells("Value").Value = strScheduler
                        Ui.Click(frm, "btn_Save")
                    End Using
                Next
            End Sub)
        Assert.Equal(New Object() {"YES", "NO"}, lstEvents.ToArray)
        Assert.Equal("NO", Rule(1))
        Assert.Equal("YES", Rule(14))
        Assert.Equal("NO", Rule(2))
        Assert.Equal("NO", db.Query("select value_data from App_Config where id=1").Rows(0)(0))
        Assert.All(seen, Sub(s) Assert.Equal("Update: Record updated successfully.", s))
    End Sub

    <Fact>
    Public Sub PopupSettingsDecideTheRegistrationHelp()
        Ui.Run(
            Sub()
                Using frm As frmPopSetup = Ui.Open(New frmPopSetup("SQL"))
                    Dim grid As DataGridView = Ui.Find(Of DataGridView)(frm, "dgv_Popup")
                    Assert.Equal("Registration help", grid.Rows(0).Cells("name").Value)
                    grid.Rows(0).Cells("applied").Value = False
                    Ui.Click(frm, "btn_Save")
                End Using
            End Sub)
        Assert.False(CBool(db.Query("select applied from popup_setup where id=1").Rows(0)(0)))
        ' The help switches the popup off itself when told not to show again.
        db.Execute("update popup_setup set applied=1 where id=1")
        Ui.Run(
            Sub()
                Using frm As frmRegHelp = Ui.Open(New frmRegHelp("SQL"))
                    Assert.StartsWith("To register DalraBex:", Ui.Find(Of Label)(frm, "lbl_Help").Text)
                    Ui.Find(Of CheckBox)(frm, "chk_DontShow").Checked = True
                    Ui.Click(frm, "btn_Ok")
                End Using
            End Sub)
        Assert.False(CBool(db.Query("select applied from popup_setup where id=1").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub AboutAndVideoHelpOpen()
        Dim strOldPath As String = m_Variable.G_AplPath
        m_Variable.G_AplPath = Path.Combine(Path.GetTempPath(), "DalraBexVideo_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Path.Combine(m_Variable.G_AplPath, "Video"))
        File.WriteAllText(Path.Combine(m_Variable.G_AplPath, "Video", "PRODUCTLIC.mp4"), "")
        Try
            Ui.Run(
                Sub()
                    Using frm As frmAbout = Ui.Open(New frmAbout)
                        Assert.StartsWith("About ", frm.Text)
                        Assert.StartsWith("Version ", Ui.Find(Of Label)(frm, "lbl_Version").Text)
                    End Using
                    Using frm As frmVideo = Ui.Open(New frmVideo("PRODUCTLIC"))
                        Assert.Equal("PRODUCTLIC.mp4", Ui.Find(Of Label)(frm, "lbl_Status").Text)
                        Assert.True(Ui.Find(Of Button)(frm, "btn_Play").Enabled)
                    End Using
                    ' A topic without its video is listed with a note in place of the video.
                    Using frm As frmVideo = Ui.Open(New frmVideo("DEVICE_BACKUP"))
                        Assert.Equal(New String() {"DEVICE_BACKUP", "PRODUCTLIC"}, Ui.Find(Of ListBox)(frm, "lst_Video").Items.Cast(Of String).OrderBy(Function(s) s).ToArray)
                        Assert.Equal("No video available for DEVICE_BACKUP.", Ui.Find(Of Label)(frm, "lbl_Status").Text)
                        Assert.False(Ui.Find(Of Button)(frm, "btn_Play").Enabled)
                    End Using
                End Sub)
        Finally
            Directory.Delete(m_Variable.G_AplPath, True)
            m_Variable.G_AplPath = strOldPath
        End Try
    End Sub

    <Fact>
    Public Sub DatabaseSettingsNeedAWorkingConnection()
        Dim strOld() As String = {m_Variable.G_AplPath, m_Variable.G_ConString, m_Variable.G_strDbPassword}
        m_Variable.G_AplPath = Path.Combine(Path.GetTempPath(), "DalraBexDb_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(m_Variable.G_AplPath)
        Try
            Dim seen As List(Of String) = Ui.Run(
                Sub()
                    Using frm As frmDdConfig = Ui.Open(New frmDdConfig(True))
                        ' Opened on the running application, it shows the settings in use.
                        Assert.Equal(m_Variable.G_strServerNm, Ui.Find(Of TextBox)(frm, "txt_Server").Text)
                        Ui.Find(Of TextBox)(frm, "txt_Password").Text = "wrong"
                        Ui.Click(frm, "btn_Save")
                        frm.Close()
                    End Using
                End Sub)
            Assert.Equal(New String() {"Database Configuration: Sorry could not connect to the database DalraBex_Att. Settings not saved."}, seen.ToArray)
            Assert.False(File.Exists(Path.Combine(m_Variable.G_AplPath, "start_up.ini")))
            ' Closed unsaved, the dialog leaves the connection in use as it was.
            Assert.Equal(strOld(1), m_Variable.G_ConString)
            Assert.Equal(strOld(2), m_Variable.G_strDbPassword)
        Finally
            Directory.Delete(m_Variable.G_AplPath, True)
            m_Variable.G_AplPath = strOld(0)
        End Try
    End Sub

    <Fact>
    Public Sub LicenceUpdateIsRefusedByTheLicenceServer()
        Dim strOld() As String = {m_Variable.G_AplPath, m_Variable.strWindowPath}
        m_Variable.G_AplPath = Path.Combine(Path.GetTempPath(), "DalraBexLic_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(m_Variable.G_AplPath)
        m_Variable.strWindowPath = Path.Combine(m_Variable.G_AplPath, "system.ini")
        Dim strLicence As String = "01/01/2024 10:00:00^12/31/2024 23:59:59^01/01/1900 00:00:00^STD^S12345678^KEY^Org^o@x^1^a^b^c^d^e^1^PC^OS^1^CPU^MAC^MB^HD^RAM^P^p@x^9^A^V^10^500^Server^SQL"
        Dim arrServer() As String = If(Environment.GetEnvironmentVariable("LICENCE_STANDIN_SERVER"), "127.0.0.1,14332").Split(","c)
        IOFunction.SaveEncriptFile(Path.Combine(m_Variable.G_AplPath, "Lic.ini"), strLicence)
        IOFunction.SaveEncriptFile(Path.Combine(m_Variable.G_AplPath, "LicServer.ini"), arrServer(0) & "^" & arrServer(1) & "^sa^secret")
        Try
            Ui.Run(
                Sub()
                    Using frm As frmUpdateLic = Ui.Open(New frmUpdateLic("SQL"))
                        Assert.Equal("S12345678", Ui.Find(Of TextBox)(frm, "txt_Serial").Text)
                        Ui.Click(frm, "btn_Update")
                        If My.Computer.Network.IsAvailable Then
                            Assert.StartsWith("The license server refused the update: Login failed", Ui.Find(Of Label)(frm, "lbl_Status").Text)
                        End If
                    End Using
                End Sub)
            Assert.Equal(strLicence, IOFunction.ReadDecriptFile(Path.Combine(m_Variable.G_AplPath, "Lic.ini")))
            Assert.False(File.Exists(m_Variable.strWindowPath))
        Finally
            Directory.Delete(m_Variable.G_AplPath, True)
            m_Variable.G_AplPath = strOld(0) : m_Variable.strWindowPath = strOld(1)
        End Try
    End Sub

End Class
