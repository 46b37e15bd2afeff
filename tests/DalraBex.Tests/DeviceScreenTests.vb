Imports System.IO
Imports DalraBex
Imports Xunit

''' <summary>
''' The device screens driven through their own buttons against simulated terminals (the device
''' folders of stubs/Terminals under $DALRABEX_DEVICES); what they stored is read back from the
''' database and what they changed from the terminals' files.
''' </summary>
<Collection("Database")>
Public Class DeviceScreenTests
    Private ReadOnly db As Database
    Private Shared ReadOnly Root As String = Path.Combine(Path.GetTempPath, "dalrabex_devices_" & Process.GetCurrentProcess.Id)

    Public Sub New(ByVal db As Database)
        Me.db = db
        If Directory.Exists(Root) Then Directory.Delete(Root, True)
        Directory.CreateDirectory(Root)
        Environment.SetEnvironmentVariable("DALRABEX_DEVICES", Root)
        m_Variable.blnSqlServer = True
        m_Variable.blnAccess = False
        m_Variable.blnOracle = False
        m_Variable.intGlobalUserID = 1
        ' The program starts its terminal server at start-up; the FK connects look it up.
        If Type.GetType("DalraBex.MdlGeneral, DalraBex").GetField("ServerClient").GetValue(Nothing) Is Nothing Then
            Type.GetType("DalraBex.MdlGeneral, DalraBex").GetMethod("StartTcpServerClient").Invoke(Nothing, Nothing)
        End If
        For Each strTable As String In {"Device_info", "Tran_DeviceAttRec", "employees", "branch_master", "company_detail", "category_master_tra", "emp_attendance_tra",
                                        "Mst_DevBackup", "tbl_FaceBackup", "devlog_deleted", "tbl_fkdevice_status"}
            db.Execute("delete from " & strTable)
        Next
        db.Execute("delete from shift_master where id=1")
        db.Execute("insert into company_detail (id, code, company_nm, addressL1) values (1, 'C1', 'Weld Works', 'Main Road')")
        db.Execute("insert into branch_master (id, name) values (1, 'Head Office')")
        db.Execute("insert into category_master_tra (id, name, first_weekly_off) values (1, 'Staff', 'Sunday')")
        db.Execute("insert into shift_master (id, name, shift_start, shift_end, shift_minute) values (1, 'General', '1900-01-01 09:00', '1900-01-01 18:00', 540)")
        For Each intCard As Integer In {101, 102}
            db.Execute("insert into employees (employee_id, employee_code, employee_fname, employee_lname, gender, comp_id, branch_id, category_id, shift_id, card_no, join_date) values (" &
                       (intCard - 100) & ", 'E" & intCard & "', 'Emp', '" & intCard & "', 'Female', 1, 1, 1, 1, '" & intCard & "', '2020-01-01')")
        Next
    End Sub

    ''' <summary>
    ''' A terminal folder named strName and its Device_info row (code intCode, port 5000 + code):
    ''' brand strBrand, model strProduct, serial strSerial; glog lines "card time verify inout".
    ''' </summary>
    Private Function Terminal(ByVal intCode As Integer, ByVal strBrand As String, ByVal strProduct As String, ByVal strSerial As String, ByVal ParamArray strLogs() As String) As String
        Dim strDir As String = Path.Combine(Root, "t" & intCode)
        Directory.CreateDirectory(strDir)
        File.WriteAllText(Path.Combine(strDir, "device.txt"), "machine=" & intCode & vbLf & "ip=127.0.0.1" & vbLf & "port=" & (5000 + intCode) & vbLf & "serial=" & strSerial & vbLf & "product=" & strProduct & vbLf)
        File.WriteAllText(Path.Combine(strDir, "users.txt"), "101" & vbTab & "Emp 101" & vbTab & "0" & vbTab & "1" & vbTab & vbTab & vbLf & "102" & vbTab & "Emp 102" & vbTab & "0" & vbTab & "1" & vbTab & vbTab & vbLf)
        File.WriteAllText(Path.Combine(strDir, "glog.txt"), String.Join("", strLogs.Select(Function(s) s.Replace(" | ", vbTab) & vbTab & vbLf)))
        db.Execute("insert into Device_info (Dev_Id, Dev_Code, Dev_Name, Dev_SortName, Dev_Location, Dev_Direction, Dev_ConType, Dev_Type, Dev_Ip, Dev_PortNum, Dev_BaudRate, Dev_Pwd, Dev_ComPort, Dev_WorkingStat, Product, UniqueId, dev_sno) values (" &
                   intCode & ", '" & intCode & "', 'Gate " & intCode & "', 'G" & intCode & "', 1, 'IN', 'NETWORK', '" & strBrand & "', '127.0.0.1', " & (5000 + intCode) & ", 0, 0, 0, 'ONLINE', '" & strProduct & "', '', '" & strSerial & "')")
        Return strDir
    End Function

    Private Function Scalar(ByVal strSql As String) As String
        Dim dt As DataTable = db.Query(strSql)
        Return If(dt.Rows.Count = 0, "", dt.Rows(0)(0).ToString)
    End Function

    ''' <summary>Ticks the rows of grid strName whose Dev_Code is in strCodes.</summary>
    Private Shared Sub Tick(ByVal frm As Form, ByVal strName As String, ByVal ParamArray strCodes() As String)
        Dim grid As DataGridView = Ui.Find(Of DataGridView)(frm, strName)
        For Each row As DataGridViewRow In grid.Rows
            If strCodes.Contains(CType(row.DataBoundItem, DataRowView)("Dev_Code").ToString) Then row.Cells("chk").Value = 1
        Next
    End Sub

    <Theory>
    <InlineData("Standard", "S-B100")>
    <InlineData("Face With Temperature", "S-B6CB")>
    <InlineData("Standard", "S-B8CB")>
    <InlineData("Face and Finger", "S-FBD4K")>
    <InlineData("Face", "S-FB5K")>
    <InlineData("Standard", "S-B7C")>
    Public Sub NewPunchesAreDownloadedSavedAndProcessed(ByVal strBrand As String, ByVal strProduct As String)
        Dim strDir As String = Terminal(1, strBrand, strProduct, "SN1",
                                        "101 | 2024-03-05 09:01:00 | 1 | 0 | ", "102 | 2024-03-05 09:05:00 | 1 | 0 | ", "101 | 2024-03-05 18:02:00 | 1 | 1 | ")
        Dim seen As List(Of String) = Ui.Run(
            Sub()
                Dim frm As frmPunchDownload = Ui.Open(New frmPunchDownload("SQL"))
                Ui.Find(Of CheckBox)(frm, "cbxNew").Checked = True
                Tick(frm, "dgvDev", "1")
                Ui.Click(frm, "btnDownload")
                frm.Close()
            End Sub)
        Assert.Equal("3", Scalar("select count(*) from Tran_DeviceAttRec"))
        Assert.Equal("2", Scalar("select count(*) from Tran_DeviceAttRec where Emp_id=1"))
        Assert.Contains(seen, Function(s) s.Contains("3 Employee Punch Updated"))
        ' Processed: employee 1 was in from 09:01 to 18:02.
        Assert.Equal("2024-03-05 18:02", CDate(Scalar("select out_time from emp_attendance_tra where emp_id=1 and att_month='2024-03-05'")).ToString("yyyy-MM-dd HH:mm"))
    End Sub

    <Theory>
    <InlineData("Standard", "S-B100")>
    <InlineData("Face With Temperature", "S-B6CB")>
    <InlineData("Standard", "S-B8CB")>
    <InlineData("Face and Finger", "S-FBD4K")>
    <InlineData("Face", "S-FB5K")>
    <InlineData("Standard", "S-B7C")>
    <InlineData("Face", "S-F1K")>
    Public Sub PunchesOfTheChosenDaysAreDownloaded(ByVal strBrand As String, ByVal strProduct As String)
        Terminal(1, strBrand, strProduct, "SN1", "101 | 2024-02-28 09:00:00 | 1 | 0 | ", "101 | 2024-03-05 09:01:00 | 1 | 0 | ", "102 | 2024-03-06 09:05:00 | 3 | 0 | ", "102 | 2024-03-09 09:00:00 | 1 | 0 | ")
        Dim seen As List(Of String) = Ui.Run(
            Sub()
                Dim frm As frmPunchDownload = Ui.Open(New frmPunchDownload("SQL"))
                Ui.Find(Of DateTimePicker)(frm, "dtpFrom").Value = New Date(2024, 3, 5)
                Ui.Find(Of DateTimePicker)(frm, "dtpTo").Value = New Date(2024, 3, 6)
                Tick(frm, "dgvDev", "1")
                Ui.Click(frm, "btnDownload")
                frm.Close()
            End Sub)
        Assert.Equal("2024-03-05 09:01|2024-03-06 09:05", String.Join("|", db.Query("select Att_PunchRecDate from Tran_DeviceAttRec order by Att_PunchRecDate").Rows.Cast(Of DataRow).Select(Function(r) CDate(r(0)).ToString("yyyy-MM-dd HH:mm"))))
        Assert.Contains(seen, Function(s) s.Contains("Do you want to save attendance punch"))
    End Sub

End Class
