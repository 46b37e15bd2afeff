Imports System.IO
Imports DalraBex
Imports Xunit

''' <summary>
''' The integration screens that hand punches on: the FTP settings, the manual upload to an FTP or
''' SFTP server (FileServers, on loopback) and the push into a customer's Oracle table (the Oracle
''' client stand-in hands it to a database of the SQL Server stand-in), each opened directly
''' behind the licence gate.
''' </summary>
<Collection("Database")>
Public Class UploadTests
    Implements IClassFixture(Of FileServers), IDisposable
    Private ReadOnly db As Database
    Private ReadOnly servers As FileServers
    Private ReadOnly strAplPath As String = Path.Combine(Path.GetTempPath(), "dalrabex_upload_" & Guid.NewGuid.ToString("N"))

    Public Sub New(ByVal db As Database, ByVal servers As FileServers)
        Me.db = db
        Me.servers = servers
        Directory.CreateDirectory(strAplPath)
        strOldAplPath = m_Variable.G_AplPath
        strOldSerialNo = m_Variable.strSerialNo
        m_Variable.G_AplPath = strAplPath
        m_Variable.blnSqlServer = True
        For Each strSql As String In {"delete from Tran_DeviceAttRec", "delete from employees where employee_id in (881, 882)", "delete from ERPstatus", "delete from tbl_FtpConfig",
                                      "insert into employees (employee_id, employee_code, employee_fname, gender, card_no) values (881, 'E881', 'Ravi', 'Male', '881')",
                                      "insert into employees (employee_id, employee_code, employee_fname, gender, card_no) values (882, 'E882', 'Mala', 'Female', '882')",
                                      "insert into Tran_DeviceAttRec (Card_Number, Att_PunchRecDate, Dev_Id) values ('881', '2024-03-04 09:02:00', '3')",
                                      "insert into Tran_DeviceAttRec (Card_Number, Att_PunchRecDate, Dev_Id) values ('882', '2024-03-05 18:10:00', '4')",
                                      "insert into Tran_DeviceAttRec (Card_Number, Att_PunchRecDate, Dev_Id) values ('881', '2024-03-09 09:00:00', '3')"}
            db.Execute(strSql)
        Next
    End Sub

    Private ReadOnly strOldAplPath As String, strOldSerialNo As String

    Public Sub Dispose() Implements IDisposable.Dispose
        m_Variable.G_AplPath = strOldAplPath
        m_Variable.strSerialNo = strOldSerialNo
        Directory.Delete(strAplPath, True)
    End Sub

    Private Shared Sub SetText(ByVal parent As Control, ByVal strName As String, ByVal strText As String)
        Ui.Find(Of Control)(parent, strName).Text = strText
    End Sub

    ''' <summary>Picks the period 4 to 5 March 2024 on the upload screen, gets its punches and uploads them.</summary>
    Private Shared Sub Upload()
        Dim frm As frmFTPMannual = Ui.Open(New frmFTPMannual)
        Ui.Find(Of DateTimePicker)(frm, "dtp_From").Value = New Date(2024, 3, 4)
        Ui.Find(Of DateTimePicker)(frm, "dt_to").Value = New Date(2024, 3, 5)
        Ui.Click(frm, "btn_GetData")
        Assert.Equal(2, CType(Ui.Find(Of DataGridView)(frm, "dgv_Data").DataSource, DataTable).Rows.Count)
        Ui.Click(frm, "btn_Save")
    End Sub

    <Fact>
    Public Sub FtpSettingsAreKeptAndThePeriodsPunchesUploadedByFtp()
        m_Variable.strSerialNo = "F41757007"
        Dim seen As List(Of String) = Ui.Run(
            Sub()
                Dim frm As frmFtpSetting = Ui.Open(New frmFtpSetting)
                SetText(frm, "txtServerIP", "127.0.0.1:" & servers.FtpPort)
                SetText(frm, "txtUsername", FileServers.User)
                SetText(frm, "txtPassword", FileServers.Password)
                SetText(frm, "txtEmail_ID", "hr at example.com")
                SetText(frm, "txtFileprefix", "ACME")
                Ui.Click(frm, "btn_Save")
                Assert.False(File.Exists(Path.Combine(strAplPath, "FTPstart_up.ini")))
                SetText(frm, "txtEmail_ID", "hr@example.com")
                Ui.Click(frm, "btn_Save")
                Dim frmAgain As frmFtpSetting = Ui.Open(New frmFtpSetting)
                Assert.Equal({"127.0.0.1:" & servers.FtpPort, FileServers.User, FileServers.Password, "hr@example.com", "ACME"},
                             {"txtServerIP", "txtUsername", "txtPassword", "txtEmail_ID", "txtFileprefix"}.Select(Function(s) Ui.Find(Of Control)(frmAgain, s).Text).ToArray)
                frmAgain.Close()
                Upload()
            End Sub)
        Assert.Contains(seen, Function(s) s.Contains("Please enter a valid email id"))
        Assert.Contains(seen, Function(s) s.Contains("FTP Settings Save Successfully"))
        Assert.Contains(seen, Function(s) s.Contains("Uploaded on FTP Server"))
        Assert.Equal("127.0.0.1:" & servers.FtpPort & "|" & FileServers.User, db.Query("select server_ip + '|' + user_name from tbl_FtpConfig").Rows(0)(0).ToString)
        ' This installation's file: no header, every column, named Punch and the time.
        Dim strFile As String = Directory.GetFiles(servers.FtpFolder, "Punch*.CSV").Single
        Dim lines() As String = File.ReadAllLines(strFile)
        Assert.Equal(2, lines.Length)
        Assert.StartsWith("881,", lines(0))
        Assert.EndsWith(",3,", lines(0))
        Assert.StartsWith("882,", lines(1))
        Assert.Equal(File.ReadAllText(Path.Combine(strAplPath, "PunchFile", Path.GetFileName(strFile))), File.ReadAllText(strFile))
        ' The period uploaded is logged.
        Assert.Equal("2024-03-04 00:00:00|2024-03-05 23:59:59", db.Query("select convert(varchar(19), from_date, 120) + '|' + convert(varchar(19), till_date, 120) from ERPstatus").Rows(0)(0).ToString)
    End Sub

    <Fact>
    Public Sub PunchesAreUploadedBySftpWithAHeaderForThatInstallation()
        m_Variable.strSerialNo = "F81759374"
        Assert.True(IOFunction.SaveEncriptFile(Path.Combine(strAplPath, "FTPstart_up.ini"), String.Join("^", "127.0.0.1", FileServers.User, FileServers.Password, "hr@example.com", "DD") & "^"))
        Dim seen As List(Of String) = Ui.Run(AddressOf Upload)
        Assert.Contains(seen, Function(s) s.Contains("Uploaded on SFTP Server"))
        Dim strFile As String = Directory.GetFiles(Path.Combine(servers.SftpFolder, "uploads_direct_dialogue"), "DD*.CSV").Single
        Dim lines() As String = File.ReadAllLines(strFile)
        Assert.Equal("Card_Number,Punch_Date,Device_Id,", lines(0))
        Assert.Equal(3, lines.Length)
        Assert.Equal(0, db.Query("select * from ERPstatus").Rows.Count)
    End Sub

    <Fact>
    Public Sub PunchesArePushedDayByDayIntoTheCustomersOracleTable()
        m_Variable.strSerialNo = "S21455573"
        ' The customer's HR schema: a database of the SQL Server stand-in, reached as an Oracle service.
        Dim csb As New SqlClient.SqlConnectionStringBuilder(m_Variable.G_ConString)
        Dim strService As String = "ERP_HR_" & DateTime.Now.ToString("HHmmssfff")
        Dim strMaster As String = New SqlClient.SqlConnectionStringBuilder(csb.ConnectionString) With {.InitialCatalog = "master"}.ConnectionString
        Using cn As New SqlClient.SqlConnection(strMaster)
            cn.Open()
            Call New SqlClient.SqlCommand("create database [" & strService & "]", cn).ExecuteNonQuery()
            cn.ChangeDatabase(strService)
            Call New SqlClient.SqlCommand("create table HR_PUNCH (employee_code nvarchar(50), punch_date datetime, in_time datetime, dev_in nvarchar(50), out_time datetime, dev_out nvarchar(50), push_time datetime)", cn).ExecuteNonQuery()
        End Using
        Dim strHost() As String = csb.DataSource.Split(","c)
        Assert.True(IOFunction.SaveEncriptFile(Path.Combine(strAplPath, "Oraclestart_up.ini"), String.Join("^", strHost(0), csb.UserID, csb.Password, strHost(1), strService, "HR_PUNCH")))
        Dim seen As List(Of String) = Ui.Run(
            Sub()
                Dim frm As frmERPMannual = Ui.Open(New frmERPMannual)
                Ui.Find(Of DateTimePicker)(frm, "dtp_From").Value = New Date(2024, 3, 4)
                Ui.Find(Of DateTimePicker)(frm, "dt_to").Value = New Date(2024, 3, 5)
                Ui.Click(frm, "btn_Apply")
                Assert.Equal(2, CType(Ui.Find(Of DataGridView)(frm, "dgv_Data").DataSource, DataTable).Rows.Count)
                Ui.Click(frm, "btn_Save")
            End Sub)
        Assert.Contains(seen, Function(s) s.Contains("Data Successfully Saved"))
        Using cn As New SqlClient.SqlConnection(New SqlClient.SqlConnectionStringBuilder(csb.ConnectionString) With {.InitialCatalog = strService}.ConnectionString)
            Dim dt As New DataTable
            Call New SqlClient.SqlDataAdapter("select employee_code + '|' + convert(varchar(16), in_time, 120) + '|' + dev_in from HR_PUNCH where push_time is not null order by punch_date", cn).Fill(dt)
            Assert.Equal({"E881|2024-03-04 09:02|3", "E882|2024-03-05 18:10|4"}, dt.Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString).ToArray)
        End Using
    End Sub
End Class
