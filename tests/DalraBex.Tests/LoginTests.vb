Imports System.IO
Imports System.Net.Sockets
Imports DalraBex
Imports Xunit

''' <summary>
''' Behind the licence gate: the login screen as TimeMain shows it (connection globals set, frmLogin
''' opened directly), the home screen it puts into the main window and the terminal listener it starts.
''' </summary>
<Collection("Database")>
Public Class LoginTests

    Private ReadOnly db As Database

    Public Sub New(ByVal db As Database)
        Me.db = db
        db.Execute("delete from login_info")
        db.Execute("insert into login_info (id, login_name, user_password, login_type, permission_id) values (1, 'admin', '" & EncDec.EncryptData("admin@123") & "', 'admin', 1), (2, 'clerk', '" & EncDec.EncryptData("clerk#1") & "', 'user', 2)")
    End Sub

    ''' <summary>The main window's panel the home screen goes into.</summary>
    Private Shared ReadOnly Property MainPanel As Panel
        Get
            Return Ui.Find(Of Panel)(myStartupForm, "pnlMain")
        End Get
    End Property

    ''' <summary>Types the user and password into a new login screen and presses Login.</summary>
    Private Shared Sub LogIn(ByVal strUser As String, ByVal strPassword As String)
        Dim frm As frmLogin = Ui.Open(New frmLogin)
        Ui.Find(Of TextBox)(frm, "txtUserName").Text = strUser
        Ui.Find(Of TextBox)(frm, "txtPassword").Text = strPassword
        Ui.Click(frm, "btnOk")
        If Not frm.IsDisposed Then frm.Dispose()
    End Sub

    ''' <summary>
    ''' Posts to the thread it is made on. Mono's WinForms context posts to the first thread that ever
    ''' made one, which in this test process is an earlier test's window thread, not this one.
    ''' </summary>
    Private Class ThisThreadContext
        Inherits Threading.SynchronizationContext
        Private ReadOnly ctlPost As New Control
        Public Sub New()
            ctlPost.CreateControl()
        End Sub
        Public Overrides Sub Post(ByVal d As Threading.SendOrPostCallback, ByVal state As Object)
            ctlPost.BeginInvoke(d, state)
        End Sub
    End Class

    <Fact>
    Public Sub RightPasswordOpensTheHomeScreenAndTheTerminalListener()
        Dim strDevices As String = Path.Combine(Path.GetTempPath(), "dalrabex-login-devices")
        Dim strOldDevices As String = Environment.GetEnvironmentVariable("DALRABEX_DEVICES")
        Directory.CreateDirectory(Path.Combine(strDevices, "gate7"))
        File.WriteAllText(Path.Combine(strDevices, "gate7", "device.txt"), "machine=7" & vbLf)
        Environment.SetEnvironmentVariable("DALRABEX_DEVICES", strDevices)
        m_Variable.blnSqlServer = True
        m_Variable.intGlobalUserID = 0
        StopListener()
        Try
            Dim seen As List(Of String) = Ui.Run(
                Sub()
                    MainPanel.Controls.Clear()
                    WindowsFormsSynchronizationContext.AutoInstall = False
                    Threading.SynchronizationContext.SetSynchronizationContext(New ThisThreadContext)
                    ' A wrong password is refused and leaves nobody logged in.
                    LogIn("admin", "admin@124")
                    Assert.Equal(0, m_Variable.intGlobalUserID)
                    Assert.Empty(MainPanel.Controls)

                    LogIn("admin", "admin@123")
                    Assert.Equal(1, m_Variable.intGlobalUserID)
                    Assert.Equal("admin", m_Variable.strGlobalUsertype)
                    Assert.Equal("admin", m_Variable.strLoginUser_Name)
                    Assert.IsType(Of UserControl_Home)(MainPanel.Controls.Cast(Of Control).Single)
                    ' A terminal dials in on the listener the login started.
                    Using terminal As New TcpClient("127.0.0.1", 7005)
                        Dim hello() As Byte = Text.Encoding.ASCII.GetBytes("HELLO gate7" & vbLf)
                        terminal.GetStream.Write(hello, 0, hello.Length)
                        Dim dtEnd As Date = Date.Now.AddSeconds(10)
                        Do While TcpServerClient.GridClientView.Items.Count = 0 And Date.Now < dtEnd
                            Application.DoEvents()
                            Threading.Thread.Sleep(50)
                        Loop
                    End Using
                    Assert.Equal(New String() {"127.0.0.1|7"}, TcpServerClient.GridClientView.Items.Cast(Of ListViewItem).Select(Function(r) r.SubItems(1).Text & "|" & r.SubItems(3).Text).ToArray)

                    ' A user of the other type logs in the same way, with his own type, as after a new
                    ' start: the listener of the first login is stopped first.
                    StopListener()
                    LogIn("clerk", "clerk#1")
                    Assert.Equal(2, m_Variable.intGlobalUserID)
                    Assert.Equal("user", m_Variable.strGlobalUsertype)
                End Sub)
            Assert.Equal(New String() {"Login Fail: Invalid User or password!"}, seen.ToArray)
        Finally
            WindowsFormsSynchronizationContext.AutoInstall = True
            StopListener()
            Environment.SetEnvironmentVariable("DALRABEX_DEVICES", strOldDevices)
            Directory.Delete(strDevices, True)
        End Try
    End Sub

    ''' <summary>Stopping the terminal listener frees its port and closes the sockets of the terminals it holds.</summary>
    <Fact>
    Public Sub StoppingTheListenerFreesItsPortAndClosesTheTerminals()
        Dim mdl As Type = GetType(TimeMain).Assembly.GetType("DalraBex.MdlGeneral")
        StopListener()
        mdl.GetMethod("StartTcpServerClient").Invoke(Nothing, Nothing)
        Dim listener As New TcpListener(Net.IPAddress.Loopback, 0)
        listener.Start()
        Using terminal As New TcpClient("127.0.0.1", CType(listener.LocalEndpoint, Net.IPEndPoint).Port)
            CType(mdl.GetField("ServerClient").GetValue(Nothing), TcpServerClient).TcpList.Add(listener.AcceptTcpClient)
            listener.Stop()
            mdl.GetMethod("StopTcpServerClient").Invoke(Nothing, Nothing)
            terminal.ReceiveTimeout = 5000
            Assert.Equal(0, terminal.GetStream.Read(New Byte(0) {}, 0, 1))
        End Using
        listener = New TcpListener(Net.IPAddress.Any, 7005)
        listener.Start()
        listener.Stop()
        mdl.GetField("ServerClient").SetValue(Nothing, Nothing)
    End Sub

    <Fact>
    Public Sub TheFirstAdministratorLogsInToANewDatabase()
        Dim strTestDb As String = m_Variable.G_strDatabaseNm
        m_Variable.blnSqlServer = True
        m_Variable.intGlobalUserID = 0
        StopListener()
        Try
            m_Variable.G_strDatabaseNm = "master"
            ModGeneral.CheckSqlDatabaseConnection()
            Using dbs As New BCLWeldaRo.BCLCreateDatabase(m_Variable.G_ConString, "SQL")
                dbs.ExecuteQry("create database [" & strTestDb & "_New]", "SQL")
            End Using
            m_Variable.G_strDatabaseNm = strTestDb & "_New"
            ModGeneral.CheckSqlDatabaseConnection()
            ' Create Database also asks for the set-up wizard, which the first login opens.
            m_Variable.blnWizardOn = True
            Dim seen As List(Of String) = Ui.Run(Sub() LogIn("admin", "admin"))
            Assert.Equal(1, m_Variable.intGlobalUserID)
            Assert.Equal("admin", m_Variable.strGlobalUsertype)
            Assert.Contains(seen, Function(s) s.EndsWith("frmWizard"))
        Finally
            m_Variable.blnWizardOn = False
            StopListener()
            m_Variable.G_strDatabaseNm = strTestDb
            ModGeneral.CheckSqlDatabaseConnection()
        End Try
    End Sub

    <Fact>
    Public Sub AUserAddedOnTheUserListLogsIn()
        m_Variable.blnSqlServer = True
        m_Variable.intGlobalUserID = 1
        StopListener()
        Dim names As New List(Of String)
        Try
            Dim seen As List(Of String) = Ui.Run(
                Sub()
                    Dim list As New UserList
                    Staff.Host(list)
                    Dim menu As ContextMenuStrip = Ui.Find(Of DataGridView)(list, "dgUser").ContextMenuStrip
                    menu.Items("NewUser").PerformClick()
                    names.AddRange(Staff.GridTable(list, "dgUser").Rows.Cast(Of DataRow).Select(Function(r) r("login_name").ToString))
                    LogIn("meena", "gate#7")
                    Assert.Equal(3, m_Variable.intGlobalUserID)
                    Assert.Equal("user", m_Variable.strGlobalUsertype)

                    ' Edit User changes her password.
                    StopListener()
                    Staff.SelectRow(list, "dgUser", "login_name", "meena")
                    menu.Items("EditUser").PerformClick()
                    m_Variable.intGlobalUserID = 0
                    LogIn("meena", "gate#8")
                    Assert.Equal(3, m_Variable.intGlobalUserID)
                    list.FindForm.Close()
                End Sub,
                Function(f)
                    If Not TypeOf f Is frm_CommonMaster Then Return False
                    Dim txtName As TextBox = Ui.Find(Of TextBox)(f, "txt_Name")
                    If txtName.Text = "" Then
                        txtName.Text = "meena"
                        ' Without a password she is refused.
                        Ui.Click(f, "btn_Save")
                        Ui.Find(Of TextBox)(f, "txt_user_password").Text = "gate#7"
                        Ui.Find(Of TextBox)(f, "txt_login_type").Text = "user"
                        Ui.Find(Of TextBox)(f, "txt_user_emailid").Text = "meena@example.org"
                        Ui.Find(Of TextBox)(f, "txt_mobile_no").Text = "9845012345"
                    Else
                        Ui.Find(Of TextBox)(f, "txt_user_password").Text = "gate#8"
                    End If
                    Ui.Click(f, "btn_Save")
                    Return True
                End Function)
            Assert.Equal(New String() {"admin", "clerk", "meena"}, names.ToArray)
            Assert.Equal(New String() {"User Information: frm_CommonMaster", "Require!: Password is Required !", "Save: Login Name meena saved.", "User Information: frm_CommonMaster", "Save: Login Name meena saved."}, seen.ToArray)
            Dim dt As DataTable = db.Query("select user_emailid, mobile_no from login_info where login_name='meena'")
            Assert.Equal("meena@example.org|9845012345", dt.Rows(0)(0).ToString & "|" & dt.Rows(0)(1).ToString)
        Finally
            StopListener()
        End Try
    End Sub

End Class
