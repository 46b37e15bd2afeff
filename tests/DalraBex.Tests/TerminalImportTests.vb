Imports DalraBex
Imports Xunit

''' <summary>
''' The screens that talk to a terminal, on a simulated one (a device folder, see
''' stubs/Terminals/README.md): employees imported from its users, and the automatic download of
''' its new punches on the timer set in the application rules.
''' </summary>
<Collection("Database")>
Public Class TerminalImportTests
    Implements IDisposable
    Private ReadOnly db As Database
    Private ReadOnly strOldDevices As String = Environment.GetEnvironmentVariable("DALRABEX_DEVICES")
    Private ReadOnly strDevices As String = IO.Path.Combine(IO.Path.GetTempPath(), "dalrabex-screen-devices")
    Private ReadOnly strGate As String

    Public Sub New(ByVal db As Database)
        Me.db = db
        Staff.Reset(db)
        strGate = IO.Path.Combine(strDevices, "gate")
        If IO.Directory.Exists(strDevices) Then IO.Directory.Delete(strDevices, True)
        IO.Directory.CreateDirectory(strGate)
        IO.File.WriteAllLines(IO.Path.Combine(strGate, "device.txt"), {"machine=1", "ip=127.0.0.1", "port=5005"})
        Environment.SetEnvironmentVariable("DALRABEX_DEVICES", strDevices)
        db.Execute("insert into Device_info (Dev_Id, Dev_Code, Dev_Name, Dev_Location, Dev_Type, Product, Dev_ConType, Dev_Ip, Dev_PortNum, Dev_Pwd, Dev_ComPort, Dev_BaudRate) " &
                   "values (1, '1', 'Gate', 1, 'Standard', 'S-B3', 'NETWORK', '127.0.0.1', 5005, 0, 0, 0)")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.SetEnvironmentVariable("DALRABEX_DEVICES", strOldDevices)
    End Sub

    Private Function Count(ByVal strSql As String) As Integer
        Return CInt(db.Query(strSql).Rows(0)(0))
    End Function

    <Fact>
    Public Sub EmployeesAreImportedFromTheUsersOfATerminal()
        Dim t As Char = ControlChars.Tab
        IO.File.WriteAllLines(IO.Path.Combine(strGate, "users.txt"), {"101" & t & "Asha" & t & "0" & t & "1" & t & "3391022" & t, "301" & t & "Kiran" & t & "1" & t & "1" & t & t, "302" & t & "Mohan" & t & "0" & t & "1" & t & t & "1234"})
        IO.File.WriteAllLines(IO.Path.Combine(strGate, "templates.txt"), {"301" & t & "0" & t & "00AA", "301" & t & "1" & t & "00BB"})
        Ui.Run(Sub()
                   Dim frm As Form = Ui.Open(New frmEmpFrmDevice("SQL"))
                   Ui.Click(frm, "btn_Get")
                   Dim dtUser As DataTable = Staff.GridTable(frm, "dgv_User")
                   Assert.Equal({"101 Exists", "301 New", "302 New"}, dtUser.Rows.Cast(Of DataRow).Select(Function(r) r("Enroll No").ToString & " " & r("Status").ToString).OrderBy(Function(s) s).ToArray)
                   Dim drKiran As DataRow = dtUser.Select("[Enroll No]='301'")(0)
                   drKiran("Employee Name") = "Kiran Das"
                   drKiran("chk") = 1
                   Ui.Click(frm, "btn_Save")
                   frm.Close()
               End Sub)
        Dim dtEmp As DataTable = db.Query("select * from employees where card_no='301'")
        Assert.Equal(1, dtEmp.Rows.Count)
        Assert.Equal("301", dtEmp.Rows(0)("employee_code"))
        Assert.Equal("Kiran Das", dtEmp.Rows(0)("employee_fname"))
        Assert.Equal("ADMIN", dtEmp.Rows(0)("dev_admin"))
        Assert.Equal(1, CInt(dtEmp.Rows(0)("branch_id")))
        Assert.Equal(0, Count("select count(*) from employees where card_no='302'"))
    End Sub

    <Fact>
    Public Sub NewPunchesAreDownloadedOnTheTimerOfTheRules()
        Ui.Run(Sub()
                   Dim frmConfig As Form = Ui.Open(New frmAutoDownConfig("SQL"))
                   Ui.Find(Of CheckBox)(frmConfig, "chk_AutoDown").Checked = True
                   Ui.Find(Of NumericUpDown)(frmConfig, "num_Interval").Value = 5
                   Ui.Click(frmConfig, "btn_Save")
               End Sub)
        Assert.Equal("YES", db.Query("select value from App_Config where id=14").Rows(0)(0))
        Assert.Equal("5", db.Query("select value from App_Config where id=15").Rows(0)(0))

        ' A download every 0.01 minutes (600 ms) for the try.
        db.Execute("update App_Config set value='0.01' where id=15")
        Dim t As Char = ControlChars.Tab
        Dim strLog As String = IO.Path.Combine(strGate, "glog.txt")
        IO.File.WriteAllLines(strLog, {"101" & t & "2024-03-04 09:01:00" & t & "1" & t & "0" & t})
        Ui.Run(Sub()
                   Dim frm As Form = Ui.Open(New frmAutoDown("SQL"))
                   Assert.Equal(1, Count("select count(*) from Tran_DeviceAttRec where Card_Number='101' and Att_PunchRecDate='2024-03-04 09:01' and Dev_Id='1' and Emp_id=1"))
                   IO.File.AppendAllLines(strLog, {"102" & t & "2024-03-04 09:03:00" & t & "3" & t & "0" & t, "999" & t & "2024-03-04 09:04:00" & t & "1" & t & "0" & t})
                   Dim dtEnd As Date = Date.Now.AddSeconds(10)
                   Do While Count("select count(*) from Tran_DeviceAttRec") < 2 And Date.Now < dtEnd
                       Application.DoEvents()
                       Threading.Thread.Sleep(50)
                   Loop
                   Assert.Equal(1, Count("select count(*) from Tran_DeviceAttRec where Card_Number='102' and Dev_Verify='Card'"))
                   Assert.Equal(2, Count("select count(*) from Tran_DeviceAttRec"))
                   Assert.Contains(Ui.Find(Of ListBox)(frm, "lst_Log").Items.Cast(Of String), Function(s) s.EndsWith("Gate: 2 new punch(es), 1 stored") Or s.EndsWith("Gate: 1 new punch(es), 1 stored"))
                   frm.Close()
               End Sub)
    End Sub
End Class
