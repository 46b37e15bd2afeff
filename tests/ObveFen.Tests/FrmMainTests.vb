Imports System.IO
Imports System.Net.Sockets
Imports ObveFen
Imports Xunit

''' <summary>One test a job of the tray program, each through FrmMain as the program runs it.</summary>
<Collection("ObveFen")>
Public Class FrmMainTests
    Private ReadOnly S As Setup

    Public Sub New(ByVal fixture As Setup)
        S = fixture
    End Sub

    <Fact>
    Public Sub StartGoesToTheTrayAndMonitoringOpensThenClosesTheListener()
        Setup.OnUiThread(Sub()
                             Using frm As New FrmMain
                                 frm.Show()
                                 Assert.False(frm.Visible)
                                 Assert.True(Setup.Part(Of NotifyIcon)(frm, "NotifyIcon1").Visible)
                                 Assert.True(Setup.Listening(7005))
                                 Setup.Raise(frm, "cmdStopMonitoring_Click")
                                 Assert.False(Setup.Listening(7005))
                                 Assert.True(Setup.Part(Of Button)(frm, "cmdStartMonitoring").Enabled)
                             End Using
                         End Sub)
    End Sub

    <Fact>
    Public Sub TerminalDialingInIsRegisteredAndReadOverItsOwnConnection()
        S.Execute("delete from Tran_DeviceAttRec")
        Dim grid As String() = Nothing
        Using terminal As New TcpClient
            ' The terminal dials in once the listener is up, while Start's poll waits.
            Dim dial = Task.Run(Sub()
                                    Dim until As DateTime = DateTime.Now.AddSeconds(15)
                                    Do Until Setup.Listening(7005) OrElse DateTime.Now > until
                                        Threading.Thread.Sleep(50)
                                    Loop
                                    terminal.Connect("127.0.0.1", 7005)
                                    Dim hello = Text.Encoding.ASCII.GetBytes("HELLO door4" & vbLf)
                                    terminal.GetStream().Write(hello, 0, hello.Length)
                                End Sub)
            Setup.OnUiThread(Sub()
                                 Using frm As New FrmMain
                                     Setup.Raise(frm, "cmdStartMonitoring_Click")
                                     grid = TcpServerClient.GridClientView.Items.Cast(Of ListViewItem).Select(Function(r) r.SubItems(1).Text & "|" & r.SubItems(3).Text).ToArray()
                                     Setup.Raise(frm, "cmdStopMonitoring_Click")
                                 End Using
                             End Sub)
        End Using
        Assert.Equal({"127.0.0.1|4"}, grid)
        Assert.Equal({"4|1004|" & S.Today & " 11:00:00"}, S.Rows("select Dev_Id, Card_Number, convert(varchar(19), Att_PunchRecDate, 120) from Tran_DeviceAttRec where Dev_Id = '4'"))
    End Sub

    <Fact>
    Public Sub StartPollsEveryTerminalAndStoresTodaysLogsOnce()
        S.Execute("delete from Tran_DeviceAttRec")
        S.Terminals()
        Dim lastPunch As String = Nothing
        Setup.OnUiThread(Sub()
                             Using frm As New FrmMain
                                 Setup.Raise(frm, "cmdStartMonitoring_Click")
                                 lastPunch = Setup.Part(Of Label)(frm, "lblLastPunchDtls").Text
                                 Setup.Raise(frm, "cmdStopMonitoring_Click")
                             End Using
                         End Sub)
        ' A second poll finds no new logs on the terminals and stores nothing again.
        Setup.OnUiThread(Sub()
                             Using frm As New FrmMain
                                 Setup.Raise(frm, "cmdStartMonitoring_Click")
                                 Setup.Raise(frm, "cmdStopMonitoring_Click")
                             End Using
                         End Sub)
        Assert.Equal({"1|1001|" & S.Today & " 08:07:09|Fp", "2|1002|" & S.Today & " 09:00:00|Card", "3|1003|" & S.Today & " 10:00:00|Password"},
                     S.Rows("select Dev_Id, Card_Number, convert(varchar(19), Att_PunchRecDate, 120), Dev_Verify from Tran_DeviceAttRec order by Dev_Id"))
        Assert.Contains("Card No : 1003", lastPunch)
    End Sub

    <Fact>
    Public Sub RealTimeLogsAreStoredAnsweredAndShown()
        S.Execute("delete from Tran_DeviceAttRec")
        Dim log As String = "{""log_id"":""7"",""user_id"":""1001"",""fk_device_id"":""1"",""verify_mode"":""1"",""io_mode"":""0"",""io_time"":""" & S.Today.Replace("-", "") & "120000"""
        Dim photo As New MemoryStream
        Call New Bitmap(2, 2).Save(photo, Imaging.ImageFormat.Jpeg)
        Dim image As String = BitConverter.ToString(photo.ToArray()).Replace("-", "")
        Dim answers As New List(Of String)
        Dim shown As Image = Nothing
        Setup.OnUiThread(Sub()
                             Using frm As New FrmMain, terminal As New TcpClient("127.0.0.1", S.RtPort)
                                 Dim writer As New StreamWriter(terminal.GetStream()) With {.AutoFlush = True, .NewLine = vbLf}
                                 Dim reader As New StreamReader(terminal.GetStream())
                                 writer.WriteLine("TEXT" & vbTab & log & "}" & vbTab & image)
                                 Dim answer = Task.Run(Function() reader.ReadLine())
                                 Assert.True(Setup.PumpUntil(Function() answer.IsCompleted))
                                 answers.Add(answer.Result)
                                 writer.WriteLine("GLOG" & vbTab & "1" & vbTab & "1001" & vbTab & "3" & vbTab & "0" & vbTab & S.Today & " 13:00:00")
                                 writer.WriteLine("DOOR" & vbTab & log.Replace("""7""", """8""").Replace("120000", "140000") & ",""emergency"":""no""}" & vbTab & image)
                                 answer = Task.Run(Function() reader.ReadLine())
                                 Assert.True(Setup.PumpUntil(Function() answer.IsCompleted))
                                 answers.Add(answer.Result)
                                 shown = Setup.Part(Of PictureBox)(frm, "AxAxImage1").Image
                             End Using
                         End Sub)
        Assert.Equal({"{""log_id"":""7"",""result"":""OK""}", "{""log_id"": ""8"",""result"": ""OK"",""mode"": ""nothing""}"}, answers)
        Assert.NotNull(shown)
        Assert.Equal({"1001|" & S.Today & " 12:00:00|1|0", "1001|" & S.Today & " 13:00:00|Card|NA", "1001|" & S.Today & " 14:00:00|1|0"},
                     S.Rows("select Card_Number, convert(varchar(19), Att_PunchRecDate, 120), Dev_Verify, att_status from Tran_DeviceAttRec order by Att_PunchRecDate"))
        ' The text and the door logs keep the photo they came with.
        Dim photos As New DataTable
        Call New SqlClient.SqlDataAdapter("select Punch_Img from Tran_DeviceAttRec where Dev_Verify = '1' order by Att_PunchRecDate", S.ConString()).Fill(photos)
        Assert.Equal({photo.ToArray(), photo.ToArray()}, photos.Rows.Cast(Of DataRow).Select(Function(r) CType(r(0), Byte())))
    End Sub

    <Fact>
    Public Sub MoreShowsTheDevicesAndThePunchesOfTheChosenDevicesAndDates()
        S.Execute("delete from Tran_DeviceAttRec;" &
                  "insert into Tran_DeviceAttRec (Card_Number, Att_PunchRecDate, Att_PunchDownDate, Dev_Id) values " &
                  "('1001','" & S.Today & " 08:00:00',getdate(),'1'), ('1002','" & S.Today & " 09:00:00',getdate(),'2'), " &
                  "('1001','2020-01-01 08:00:00',getdate(),'1'), ('1001','" & S.Today & " 10:00:00',getdate(),'9')")
        Dim devices As Integer = -1
        Dim punches As String() = Nothing
        Dim oraclePunches As String() = Nothing
        ' In Oracle mode the report reads through the connection that the device grid reads through.
        Dim dbType = GetType(FrmMain).Assembly.GetType("ObveFen.mVariable").GetProperty("strDbtype")
        Dim shown = Function(details As Form) CType(Setup.Part(Of DataGridView)(details, "dgvPunch").DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) r("AdmissionNo").ToString() & "|" & r("stu_name").ToString() & "|" & r("Dev_Name").ToString()).ToArray()
        Setup.OnUiThread(Sub()
                             Using frm As New FrmMain, look As New Timer With {.Interval = 100}
                                 AddHandler look.Tick, Sub()
                                                           Dim details = Application.OpenForms.OfType(Of frmPunchDetails)().FirstOrDefault()
                                                           If details Is Nothing Then Return
                                                           look.Stop()
                                                           devices = CType(Setup.Part(Of DataGridView)(details, "dgvDev").DataSource, DataTable).Rows.Count
                                                           punches = shown(details)
                                                           dbType.SetValue(Nothing, "ORACLE")
                                                           Try
                                                               Setup.Raise(details, "btnRefresh_Click")
                                                           Finally
                                                               dbType.SetValue(Nothing, "SQL")
                                                           End Try
                                                           oraclePunches = shown(details)
                                                           details.Close()
                                                       End Sub
                                 look.Start()
                                 Setup.Raise(frm, "btnPunchDetails_Click")
                             End Using
                         End Sub)
        Assert.Equal(4, devices)
        Assert.Equal({"E001|Asha Rao|Gate", "NA|NA NA|Store"}, punches)
        Assert.Equal(punches, oraclePunches)
    End Sub

    <Fact>
    Public Sub MinimiseGoesToTheTrayTheIconRestoresAndExitEndsTheProgram()
        Setup.OnUiThread(Sub()
                             Dim frm As New FrmMain
                             frm.Show()
                             Dim icon = Setup.Part(Of NotifyIcon)(frm, "NotifyIcon1")
                             Setup.Raise(frm, "btnMinimise_Click")
                             Assert.False(frm.Visible)
                             Assert.True(icon.Visible)
                             Setup.Raise(frm, "NotifyIcon1_MouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
                             Assert.True(frm.Visible)
                             Assert.Equal(FormWindowState.Normal, frm.WindowState)
                             Assert.False(icon.Visible)
                             ' Restored while monitoring, the form (activated, as Windows does on a
                             ' restore) reads the terminals once more and returns; a further read
                             ' stops monitoring here, or it would go on.
                             Dim devices = GetType(FrmMain).GetField("Ds_Device", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                             Dim reads As New List(Of Object) From {devices.GetValue(frm)}
                             Using watch As New Timer With {.Interval = 200}
                                 AddHandler watch.Tick, Sub()
                                                            If reads.Contains(devices.GetValue(frm)) Then Return
                                                            reads.Add(devices.GetValue(frm))
                                                            If reads.Count > 2 Then Setup.Raise(frm, "cmdStopMonitoring_Click")
                                                        End Sub
                                 watch.Start()
                                 Setup.Raise(frm, "FrmMain_Activated")
                             End Using
                             Assert.Equal(2, reads.Count)
                             Setup.Raise(frm, "cmdStopMonitoring_Click")
                             ' Exit asks first; the answer is Yes.
                             Using answer As New Timer With {.Interval = 100}
                                 AddHandler answer.Tick, Sub()
                                                             For Each yes In Application.OpenForms.Cast(Of Form).SelectMany(Function(f) f.Controls.OfType(Of Button)).Where(Function(b) b.Text.Replace("&", "") = "Yes").ToList()
                                                                 answer.Stop()
                                                                 yes.PerformClick()
                                                             Next
                                                         End Sub
                                 answer.Start()
                                 Setup.Raise(frm, "btnExit_Click")
                             End Using
                             Assert.True(frm.IsDisposed)
                         End Sub)
    End Sub
End Class
