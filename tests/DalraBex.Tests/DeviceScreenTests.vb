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
    Implements IDisposable
    Private ReadOnly db As Database
    Private Shared ReadOnly MdlGeneral As Type = Type.GetType("DalraBex.MdlGeneral, DalraBex")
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
        ' The program starts its terminal server at login; the FK connects look it up.
        MdlGeneral.GetMethod("StartTcpServerClient").Invoke(Nothing, Nothing)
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

    ''' <summary>The terminal server is stopped and its port closed, for the next test that starts one.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        StopListener()
    End Sub

    ''' <summary>
    ''' A terminal folder (t + code) and its Device_info row (code intCode, port 5000 + code):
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
    <InlineData("Face", "S-F1K")>
    Public Sub NewPunchesAreDownloadedSavedAndProcessed(ByVal strBrand As String, ByVal strProduct As String)
        Dim strDir As String = Terminal(1, strBrand, strProduct, "SN1",
                                        "101 | 2024-03-05 09:01:00 | 1 | 0 | ", "102 | 2024-03-05 09:05:00 | 1 | 0 | ", "101 | 2024-03-05 18:02:00 | 1 | 1 | ")
        ' A network terminal keeps no serial settings.
        db.Execute("update Device_info set Dev_ComPort=null, Dev_BaudRate=null")
        Dim seen As List(Of String) = DownloadNew()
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

    <Theory>
    <InlineData("Standard", "S-B8CB")>
    <InlineData("Face and Finger", "S-FBD4K")>
    <InlineData("Standard", "S-B7C")>
    <InlineData("Standard", "S-B100")>
    <InlineData("Face With Temperature", "S-B6CB")>
    <InlineData("Face", "S-FB5K")>
    <InlineData("Face", "S-F1K")>
    Public Sub PunchesBeforeALateStartDayAreDownloaded(ByVal strBrand As String, ByVal strProduct As String)
        ' The pay period starts on the 31st; April has 30 days.
        db.Execute("update category_master_tra set att_start_date='2024-01-31' where id=1")
        Terminal(1, strBrand, strProduct, "SN1", "101 | 2024-03-05 09:01:00 | 1 | 0 | ", "102 | 2024-04-05 09:05:00 | 1 | 0 | ")
        DownloadNew()
        Assert.Equal("2", Scalar("select count(*) from Tran_DeviceAttRec"))
    End Sub

    <Theory>
    <InlineData("Picture", "S-B500")>
    <InlineData("Picture", "Picture")>
    <InlineData("Cloud", "S-B6CB")>
    <InlineData("Face With Temperature", "S-B6CB")>
    Public Sub PicturePunchesKeepTheirStatusAndOutliveAMissingPhoto(ByVal strBrand As String, ByVal strProduct As String)
        ' Verify words 153 (card, overtime) with status 0 and 151 with status 3; the 09:05 punch's
        ' photo is gone from the terminal, the 12:00 punch's is there.
        Dim strDir As String = Terminal(1, strBrand, strProduct, "SN1", "101 | 2024-03-05 09:01:00 | 153 | 0 | ", "102 | 2024-03-05 09:05:00 | 1 | 0 | gone.jpg",
                                        "102 | 2024-03-05 12:00:00 | 1 | 1 | face.jpg", "101 | 2024-03-05 18:02:00 | 151 | 3 | ")
        File.WriteAllBytes(Path.Combine(strDir, "face.jpg"), {&HFF, &HD8, &HFF, &HE0, 7})
        If strBrand = "Cloud" Then ' a cloud terminal is reached by its cloud id
            File.AppendAllText(Path.Combine(strDir, "device.txt"), "uniqueid=CL1" & vbLf)
            db.Execute("update Device_info set UniqueId='CL1' where Dev_Id=1")
        End If
        Dim seen As List(Of String) = DownloadNew()
        Assert.Equal("101 Duty On Card_OT|102 Duty On Fp|102 Duty Off Fp|101 Overtime Off Fp_OT",
                     String.Join("|", db.Query("select Card_Number, att_status, Dev_Verify from Tran_DeviceAttRec order by Att_PunchRecDate").Rows.Cast(Of DataRow).Select(Function(r) r(0) & " " & r(1) & " " & r(2))))
        Dim photo As Byte() = CType(db.Query("select Punch_Img from Tran_DeviceAttRec where Att_PunchRecDate='2024-03-05 12:00'").Rows(0)(0), Byte())
        Assert.Equal(New Byte() {&HFF, &HD8, &HFF, &HE0, 7}, photo.Take(5).ToArray)
        Assert.Contains(seen, Function(s) s.Contains("4 Employee Punch Updated"))
    End Sub

    ''' <summary>Downloads the new punches of terminal 1; returns the messages shown.</summary>
    Private Function DownloadNew() As List(Of String)
        Return Ui.Run(Sub()
                          Dim frm As frmPunchDownload = Ui.Open(New frmPunchDownload("SQL"))
                          Ui.Find(Of CheckBox)(frm, "cbxNew").Checked = True
                          Tick(frm, "dgvDev", "1")
                          Ui.Click(frm, "btnDownload")
                          frm.Close()
                      End Sub)
    End Function

    Private Sub ThreePunches()
        Terminal(1, "Standard", "S-B100", "SN1", "101 | 2024-03-05 09:01:00 | 1 | 0 | ", "102 | 2024-03-06 09:05:00 | 3 | 0 | ", "101 | 2024-03-06 18:00:00 | 1 | 1 | ")
    End Sub

    ''' <summary>Downloads the punches of 5-6 March from terminal 1, answering No to saving them.</summary>
    Private Function DownloadUnsaved() As frmPunchDownload
        Dim frm As frmPunchDownload = Ui.Open(New frmPunchDownload("SQL"))
        Ui.Find(Of DateTimePicker)(frm, "dtpFrom").Value = New Date(2024, 3, 5)
        Ui.Find(Of DateTimePicker)(frm, "dtpTo").Value = New Date(2024, 3, 6)
        Tick(frm, "dgvDev", "1")
        Ui.Click(frm, "btnDownload")
        Return frm
    End Function

    Private Shared Function SaveNo(ByVal f As Form) As Boolean
        If f.Text <> "Please confirm" Then Return False
        Ui.Answer(f, "No")
        Return True
    End Function

    <Fact>
    Public Sub DownloadedPunchesAreSavedLaterOnce()
        ThreePunches()
        Ui.Run(Sub()
                   Dim frm As frmPunchDownload = DownloadUnsaved()
                   Assert.Equal("0", Scalar("select count(*) from Tran_DeviceAttRec"))
                   Ui.Click(frm, "btnSave")
                   Assert.False(Ui.Find(Of Button)(frm, "btnSave").Enabled)
                   frm.Close()
               End Sub, AddressOf SaveNo)
        Assert.Equal("3", Scalar("select count(*) from Tran_DeviceAttRec"))
        ' The terminal still holds the punches: downloaded and saved again, none is stored twice.
        Ui.Run(Sub() DownloadUnsaved().Close())
        Assert.Equal("3", Scalar("select count(*) from Tran_DeviceAttRec"))
    End Sub

    <Fact>
    Public Sub PunchDownloadSearchBoxesFilterTheirGrids()
        Ui.Run(Sub()
                   ThreePunches()
                   Terminal(2, "Standard", "S-B100", "SN2")
                   Dim frm As frmPunchDownload = DownloadUnsaved()
                   Dim dgvDev As DataGridView = Ui.Find(Of DataGridView)(frm, "dgvDev")
                   dgvDev.CurrentCell = dgvDev.Rows(0).Cells("Dev_Name")
                   Ui.Find(Of TextBox)(frm, "txt_Search").Text = "Gate 2"
                   Assert.Equal(1, dgvDev.RowCount)
                   Ui.Click(frm, "Button1")
                   Assert.Equal(2, dgvDev.RowCount)
                   Dim dgvData As DataGridView = Ui.Find(Of DataGridView)(frm, "dgvData")
                   dgvData.CurrentCell = dgvData.Rows(0).Cells("Employee_Name")
                   Ui.Find(Of TextBox)(frm, "txt_Search1").Text = "Emp 102"
                   Assert.Equal(1, dgvData.RowCount)
                   Ui.Click(frm, "btn_Clear")
                   Assert.Equal("", Ui.Find(Of TextBox)(frm, "txt_Search1").Text)
                   Assert.Equal(3, dgvData.RowCount)
                   frm.Close()
               End Sub, AddressOf SaveNo)
    End Sub

    ''' <summary>Opens the device controller on the only device and connects to it.</summary>
    Private Shared Function DevAdmin() As frmDevAdmin
        Dim frm As frmDevAdmin = Ui.Open(New frmDevAdmin("SQL"))
        Ui.Click(frm, "btnConnect")
        Return frm
    End Function

    <Theory>
    <InlineData("Standard", "S-B100", True)>
    <InlineData("Standard", "S-B8CB", True)>
    <InlineData("Face and Finger", "S-FBD4K", True)>
    <InlineData("Standard", "S-B7C", True)>
    <InlineData("Face", "S-FB5K", False)>
    Public Sub DeviceConnectsAndTellsItsCounts(ByVal strBrand As String, ByVal strProduct As String, ByVal blnInfo As Boolean)
        Terminal(1, strBrand, strProduct, "SN1", "101 | 2024-03-05 09:01:00 | 1 | 0 | ")
        Terminal(2, "Face", "S-F1k", "SN2")
        Dim strUsers As String = "", strSerial As String = ""
        Dim seen As List(Of String) = Ui.Run(
            Sub()
                Dim frm As frmDevAdmin = DevAdmin()
                Assert.Equal("Device connected successfully", Ui.Find(Of Label)(frm, "lblMessage").Text)
                Assert.True(Ui.Find(Of Button)(frm, "btnGetDevInfo").Enabled)
                Ui.Click(frm, "btnGetDevInfo")
                Assert.Empty(Application.OpenForms.OfType(Of MyProgress))
                strUsers = Ui.Find(Of Label)(frm, "lblUserCnt").Text
                strSerial = Ui.Find(Of TextBox)(frm, "txt_DevSno").Text.TrimEnd(Chr(0))
                ' After a disconnect, a model this screen has no connect for is not shown as connected.
                Ui.Click(frm, "btnConnect")
                Ui.Find(Of ComboBox)(frm, "cboDeviceName").SelectedIndex = 1
                Ui.Click(frm, "btnConnect")
                Assert.Equal("Sorry could not connect to device...!", Ui.Find(Of Label)(frm, "lblMessage").Text)
                frm.Close()
            End Sub)
        If blnInfo Then
            Assert.Equal("2", strUsers)
            Assert.Equal("SN1", strSerial)
        Else
            Assert.Contains(seen, Function(s) s.Contains("Operation Fail"))
        End If
    End Sub

    ''' <summary>The value of strKey in the terminal's device.txt ("" when absent).</summary>
    Private Shared Function DeviceKey(ByVal strDir As String, ByVal strKey As String) As String
        Dim strLine As String = File.ReadAllLines(Path.Combine(strDir, "device.txt")).FirstOrDefault(Function(l) l.StartsWith(strKey & "="))
        Return If(strLine Is Nothing, "", strLine.Substring(strKey.Length + 1))
    End Function

    <Theory>
    <InlineData("Standard", "S-B100")>
    <InlineData("Face With Temperature", "S-B6CB")>
    <InlineData("Standard", "S-B8CB")>
    <InlineData("Face and Finger", "S-FBD4K")>
    <InlineData("Standard", "S-B7C")>
    Public Sub DeviceTimeIsReadAndSetToThePcClock(ByVal strBrand As String, ByVal strProduct As String)
        Dim strDir As String = Terminal(1, strBrand, strProduct, "SN1")
        File.AppendAllText(Path.Combine(strDir, "device.txt"), "clock=7200" & vbLf)
        Dim strRead As String = ""
        Dim seen As List(Of String) = Ui.Run(
            Sub()
                Dim frm As frmDevAdmin = DevAdmin()
                Ui.Click(frm, "btnGetDevTime")
                strRead = Ui.Find(Of Label)(frm, "lblCurrentTime").Text
                Ui.Click(frm, "btnUpdateDevTime")
                frm.Close()
            End Sub)
        Assert.Contains(" " & Date.Now.AddHours(2).ToString("HH") & ":", strRead)
        Assert.InRange(CInt(DeviceKey(strDir, "clock")), -5, 5)
        Assert.DoesNotContain(seen, Function(s) s.Contains("Fail") Or s.Contains("could not"))
    End Sub

    <Theory>
    <InlineData("Standard", "S-B100")>
    <InlineData("Face With Temperature", "S-B6CB")>
    Public Sub CompanyNameIsWrittenToTheDeviceAndReadBack(ByVal strBrand As String, ByVal strProduct As String)
        Dim strDir As String = Terminal(1, strBrand, strProduct, "SN1")
        Dim strShown As String = ""
        Ui.Run(Sub()
                   Dim frm As frmDevAdmin = DevAdmin()
                   Ui.Find(Of TextBox)(frm, "txtComp").Text = "Weld Works"
                   Ui.Click(frm, "btnSetCompany")
                   Ui.Find(Of TextBox)(frm, "txtCompDisp").Text = ""
                   Ui.Click(frm, "btnGetCompany")
                   strShown = Ui.Find(Of TextBox)(frm, "txtCompDisp").Text
                   frm.Close()
               End Sub)
        Assert.Equal("Weld Works", DeviceKey(strDir, "company"))
        Assert.Equal("Weld Works", strShown)
    End Sub

    <Fact>
    Public Sub CompanyNameNotReachingTheDeviceIsToldAndTheScreenFreed()
        Dim strFace As String = Terminal(1, "Face", "S-FB5K", "SN1")
        Dim strCloud As String = Terminal(2, "Cloud", "S-B6CB", "SN2")
        File.AppendAllText(Path.Combine(strCloud, "device.txt"), "uniqueid=CLOUD2" & vbLf)
        db.Execute("update Device_info set UniqueId='CLOUD2' where Dev_Id=2")
        Dim blnFreed As Boolean
        Dim seen As List(Of String) = Ui.Run(
            Sub()
                Dim frm As frmDevAdmin = DevAdmin()
                Ui.Find(Of TextBox)(frm, "txtComp").Text = "Weld Works"
                Ui.Click(frm, "btnSetCompany")
                Ui.Click(frm, "btnGetCompany")
                ' The cloud terminal answers the connect and is gone when its name is read.
                Ui.Click(frm, "btnConnect")
                Ui.Find(Of ComboBox)(frm, "cboDeviceName").SelectedIndex = 1
                Ui.Click(frm, "btnConnect")
                File.WriteAllText(Path.Combine(strCloud, "device.txt"), "machine=2" & vbLf)
                Ui.Click(frm, "btnGetCompany")
                blnFreed = Ui.Find(Of Button)(frm, "btnGetCompany").Enabled
                frm.Close()
            End Sub)
        Assert.Equal("", DeviceKey(strFace, "company"))
        Assert.Contains(seen, Function(s) s.Contains("could not set organisation name"))
        Assert.Contains(seen, Function(s) s.Contains("Operation Fail"))
        Assert.True(blnFreed)
    End Sub

    <Theory>
    <InlineData("Standard", "S-B100", True)>
    <InlineData("Face With Temperature", "S-B6CB", True)>
    <InlineData("Standard", "S-B8CB", False)>
    <InlineData("Face and Finger", "S-FBD4K", True)>
    <InlineData("Standard", "S-B7C", False)>
    Public Sub AttendanceLogIsEmptiedAndTheDeletionRecorded(ByVal strBrand As String, ByVal strProduct As String, ByVal blnRecorded As Boolean)
        Dim strDir As String = Terminal(1, strBrand, strProduct, "SN1", "101 | 2024-03-05 09:01:00 | 1 | 0 | ", "102 | 2024-03-05 09:05:00 | 1 | 0 | ")
        Dim seen As List(Of String) = Ui.Run(Sub()
                          Dim frm As frmDevAdmin = DevAdmin()
                          Ui.Click(frm, "btn_ClearLog")
                          frm.Close()
                      End Sub)
        Assert.Contains(seen, Function(s) s.Contains("log deleted successfully"))
        Assert.Equal("", File.ReadAllText(Path.Combine(strDir, "glog.txt")).Trim)
        If blnRecorded Then Assert.Equal("1|2|SN1", Scalar("select dev_id from devlog_deleted") & "|" & Scalar("select rec_count from devlog_deleted") & "|" & Scalar("select dev_sno from devlog_deleted"))
    End Sub

    <Theory>
    <InlineData("Standard", "S-B100")>
    <InlineData("Face With Temperature", "S-B6CB")>
    <InlineData("Standard", "S-B8CB")>
    <InlineData("Face and Finger", "S-FBD4K")>
    <InlineData("Standard", "S-B7C")>
    Public Sub DeviceIsEmptiedOfUsersAndFingerprints(ByVal strBrand As String, ByVal strProduct As String)
        Dim strDir As String = Terminal(1, strBrand, strProduct, "SN1")
        File.WriteAllText(Path.Combine(strDir, "templates.txt"), "101" & vbTab & "0" & vbTab & "0A0B0C" & vbLf & "102" & vbTab & "1" & vbTab & "0D0E" & vbLf)
        Ui.Run(Sub()
                   Dim frm As frmDevAdmin = DevAdmin()
                   Ui.Click(frm, "btnEmptyUser")
                   frm.Close()
               End Sub)
        Assert.Equal("", File.ReadAllText(Path.Combine(strDir, "templates.txt")).Trim)
        Ui.Run(Sub()
                   Dim frm As frmDevAdmin = DevAdmin()
                   Ui.Click(frm, "btnClearPunch")
                   frm.Close()
               End Sub)
        Assert.Equal("", File.ReadAllText(Path.Combine(strDir, "users.txt")).Trim)
    End Sub

    ''' <summary>Enrols users 101 and 102 with one record each under index intIndex (bytes 1 to 8, 9 to 16).</summary>
    Private Shared Sub Enrol(ByVal strDir As String, ByVal intIndex As Integer)
        File.WriteAllText(Path.Combine(strDir, "templates.txt"), "101" & vbTab & intIndex & vbTab & "0102030405060708" & vbLf & "102" & vbTab & intIndex & vbTab & "090A0B0C0D0E0F10" & vbLf)
    End Sub

    <Fact>
    Public Sub FingerprintsAndFacesOfManyTerminalsAreBackedUp()
        Dim families()() As String = {New String() {"Standard", "S-B100", "0"}, New String() {"Standard", "S-B8CB", "0"}, New String() {"Standard", "S-B7C", "0"},
                                      New String() {"Face", "S-FB5K", "0"}, New String() {"Face", "S-F1K", "12"}}
        For intCode As Integer = 1 To families.Length
            Enrol(Terminal(intCode, families(intCode - 1)(0), families(intCode - 1)(1), "SN" & intCode), CInt(families(intCode - 1)(2)))
        Next
        Dim strStatus As String = ""
        Ui.Run(Sub()
                   Dim frm As frmBackUpFingre = Ui.Open(New frmBackUpFingre("SQL"))
                   Tick(frm, "dgvDev", "1", "2", "3", "4", "5")
                   Ui.Click(frm, "cmdBackUp")
                   strStatus = Ui.Find(Of Label)(frm, "lblStatus").Text
                   frm.Close()
               End Sub)
        Assert.Equal("Backup Successfully taken", strStatus)
        For intCode As Integer = 1 To 4
            Assert.Equal("1", Scalar("select count(*) from Mst_DevBackup where Device_Id='" & intCode & "' and Enroll_No='102' and Finger_No=0"))
        Next
        Assert.Equal("1", Scalar("select count(*) from tbl_FaceBackup where Dev_Id='5' and Card_No='102'"))
    End Sub

    ''' <summary>Raises a click on the content of grid strName's cell (column 0, the row of Dev_Code strCode).</summary>
    Private Shared Sub ClickCheck(ByVal frm As Form, ByVal strName As String, ByVal strCode As String)
        Dim grid As DataGridView = Ui.Find(Of DataGridView)(frm, strName)
        Dim row As DataGridViewRow = grid.Rows.Cast(Of DataGridViewRow).First(Function(r) CType(r.DataBoundItem, DataRowView)("Dev_Code").ToString = strCode)
        row.Cells("chk").Value = 1
        GetType(DataGridView).GetMethod("OnCellContentClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, {New DataGridViewCellEventArgs(row.Cells("chk").ColumnIndex, row.Index)})
    End Sub

    ''' <summary>The records of templates.txt, sorted, as "enroll index hex".</summary>
    Private Shared Function Templates(ByVal strDir As String) As String
        Dim strFile As String = Path.Combine(strDir, "templates.txt")
        If Not File.Exists(strFile) Then Return ""
        Return String.Join("|", File.ReadAllLines(strFile).Where(Function(l) l.Trim.Length > 0).Select(Function(l) l.ToUpper).OrderBy(Function(l) l))
    End Function

    <Theory>
    <InlineData("Standard", "S-B100", "0")>
    <InlineData("Face With Temperature", "S-B6CB", "0")>
    <InlineData("Standard", "S-B8CB", "0")>
    <InlineData("Standard", "S-B7C", "0")>
    <InlineData("Face and Finger", "S-FBD4K", "0")>
    <InlineData("Face", "S-FB5K", "0")>
    <InlineData("Face", "S-F1K", "12")>
    Public Sub BackupIsRestoredToAnotherTerminal(ByVal strBrand As String, ByVal strProduct As String, ByVal strIndex As String)
        Dim strFrom As String = Terminal(1, strBrand, strProduct, "SN1")
        Enrol(strFrom, CInt(strIndex))
        ' User 101 is an administrator with a card and a password.
        File.WriteAllText(Path.Combine(strFrom, "users.txt"), "101" & vbTab & "Emp 101" & vbTab & "1" & vbTab & "1" & vbTab & "3391022" & vbTab & "1234" & vbLf & "102" & vbTab & "Emp 102" & vbTab & "0" & vbTab & "1" & vbTab & vbTab & vbLf)
        Dim strTo As String = Terminal(2, strBrand, strProduct, "SN2")
        File.WriteAllText(Path.Combine(strTo, "users.txt"), "")
        BackUp(1)
        RestoreAll(1, 2)
        Assert.Equal(Templates(strFrom), Templates(strTo))
        Assert.Contains("102", File.ReadAllText(Path.Combine(strTo, "users.txt")))
        Assert.Equal("1|3391022|1234", UserField(strTo, "101", 2) & "|" & UserField(strTo, "101", 4) & "|" & UserField(strTo, "101", 5))
    End Sub

    ''' <summary>Backs up terminal intFrom on the fingerprint backup screen.</summary>
    Private Shared Sub BackUp(ByVal intFrom As Integer)
        Ui.Run(Sub()
                   Dim frm As frmBackUpFingre = Ui.Open(New frmBackUpFingre("SQL"))
                   Tick(frm, "dgvDev", intFrom.ToString)
                   Ui.Click(frm, "cmdBackUp")
                   frm.Close()
               End Sub)
    End Sub

    ''' <summary>
    ''' Restores every employee of terminal intFrom's backup to terminal intTo and returns the
    ''' windows seen; check, when given, looks at the screen before it is closed.
    ''' </summary>
    Private Shared Function RestoreAll(ByVal intFrom As Integer, ByVal intTo As Integer, Optional ByVal check As Action(Of Form) = Nothing) As List(Of String)
        Return Ui.Run(Sub()
                          Dim frm As frm_BackupRestorePunch = Ui.Open(New frm_BackupRestorePunch("SQL"))
                          Ui.Click(frm, "btnLoadData")
                          ClickCheck(frm, "dgv_Device", intFrom.ToString)
                          Ui.Find(Of CheckBox)(frm, "chk_AllEmp").Checked = True
                          Tick(frm, "dgv_ToDevice", intTo.ToString)
                          Ui.Click(frm, "btn_Save")
                          If check IsNot Nothing Then check(frm)
                          frm.Close()
                      End Sub)
    End Function

    ''' <summary>The rows of the backup screen's failed grid, as card_no:Finger_No joined by "|".</summary>
    Private Shared Function FailedRows(ByVal frm As Form) As String
        Return String.Join("|", Ui.Find(Of DataGridView)(frm, "dgv_backup_failed").Rows.Cast(Of DataGridViewRow).Select(Function(r) CType(r.DataBoundItem, DataRowView)("card_no").ToString & ":" & CType(r.DataBoundItem, DataRowView)("Finger_No").ToString))
    End Function

    ''' <summary>
    ''' A face terminal is sent every backup row it can take; a row that cannot be sent (a blank
    ''' enroll number, a finger without its template text) is listed as failed, with no success
    ''' message.
    ''' </summary>
    <Fact>
    Public Sub FaceTerminalRestoreListsTheRowsItCannotSend()
        Dim strFrom As String = Terminal(1, "Face", "S-FB5K", "SN1")
        Enrol(strFrom, 0)
        Dim strTo As String = Terminal(2, "Face", "S-FB5K", "SN2")
        File.WriteAllText(Path.Combine(strTo, "users.txt"), "")
        BackUp(1)
        db.Execute("insert into Mst_DevBackup (Device_Id, Enroll_No, Finger_No, Privilige, Password, FP_Data, Face_Data, Backup_Date) values ('1', '', 0, 0, 0, 0, 'AQID', '2024-03-05'), ('1', '101', 5, 0, 0, 0, null, '2024-03-05')")
        Dim strFailed As String = ""
        Dim seen As List(Of String) = RestoreAll(1, 2, Sub(frm) strFailed = FailedRows(frm))
        Assert.Equal(Templates(strFrom), Templates(strTo))
        Assert.Equal("101|102", String.Join("|", File.ReadAllLines(Path.Combine(strTo, "users.txt")).Select(Function(l) l.Split(CChar(vbTab))(0)).OrderBy(Function(x) x)))
        Assert.Equal(":0|101:5", strFailed)
        Assert.DoesNotContain(seen, Function(s) s.Contains("Successfully"))
    End Sub

    Private Shared Function AllControls(ByVal ctl As Control) As IEnumerable(Of Control)
        Return ctl.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    ''' <summary>Answers an input box with strText.</summary>
    Private Shared Function InputWith(ByVal strText As String) As Func(Of Form, Boolean)
        Return Function(f)
                   Dim txt As TextBox = AllControls(f).OfType(Of TextBox).FirstOrDefault
                   If txt Is Nothing Then Return False
                   txt.Text = strText
                   Ui.Answer(f, "OK")
                   Return True
               End Function
    End Function

    <Fact>
    Public Sub ManyTerminalsGetTheCompanyNameAndThePcTime()
        Dim strDirs() As String = {Terminal(1, "Standard", "S-B100", "SN1"), Terminal(2, "Face With Temperature", "S-B6CB", "SN2"),
                                   Terminal(3, "Standard", "S-B8CB", "SN3"), Terminal(4, "Standard", "S-B7C", "SN4")}
        For Each strDir As String In strDirs
            File.AppendAllText(Path.Combine(strDir, "device.txt"), "clock=3600" & vbLf)
        Next
        Ui.Run(Sub()
                   Dim frm As frmBackUpFingre = Ui.Open(New frmBackUpFingre("SQL"))
                   Tick(frm, "dgvDev", "1", "2", "3", "4")
                   Ui.Click(frm, "btnSetCompanyName")
                   Ui.Click(frm, "btnSetDeviceTime")
                   frm.Close()
               End Sub, InputWith("Weld Works"))
        ' The H-series terminal (4) keeps no company name.
        Assert.Equal("Weld Works|Weld Works|Weld Works|", String.Join("|", strDirs.Select(Function(d) DeviceKey(d, "company"))))
        For Each strDir As String In strDirs
            Assert.InRange(CInt(DeviceKey(strDir, "clock")), -5, 5)
        Next
    End Sub

    <Fact>
    Public Sub DeviceSerialsAreReadIntoTheDeviceList()
        Terminal(1, "Standard", "S-B100", "SN1")
        Terminal(2, "Face With Temperature", "S-B6CB", "SN2")
        db.Execute("update Device_info set dev_sno=''")
        Ui.Run(Sub()
                   Dim frm As frmBackUpFingre = Ui.Open(New frmBackUpFingre("SQL"))
                   Tick(frm, "dgvDev", "1", "2")
                   Ui.Click(frm, "btn_UpdateSNO")
                   frm.Close()
               End Sub)
        Assert.Equal("SN1|SN2", Scalar("select dev_sno from Device_info where Dev_Code='1'") & "|" & Scalar("select dev_sno from Device_info where Dev_Code='2'"))
    End Sub

    <Fact>
    Public Sub AttendanceLogsOfManyTerminalsAreEmptied()
        Dim strDirs() As String = {Terminal(1, "Standard", "S-B100", "SN1", "101 | 2024-03-05 09:01:00 | 1 | 0 | "), Terminal(2, "Face With Temperature", "S-B6CB", "SN2", "101 | 2024-03-05 09:01:00 | 1 | 0 | "),
                                   Terminal(3, "Standard", "S-B8CB", "SN3", "101 | 2024-03-05 09:01:00 | 1 | 0 | "), Terminal(4, "Standard", "S-B7C", "SN4", "101 | 2024-03-05 09:01:00 | 1 | 0 | ")}
        Ui.Run(Sub()
                   Dim frm As frmBackUpFingre = Ui.Open(New frmBackUpFingre("SQL"))
                   Tick(frm, "dgvDev", "1", "2", "3", "4")
                   Ui.Click(frm, "btn_ClearLog")
                   frm.Close()
               End Sub)
        For Each strDir As String In strDirs
            Assert.Equal("", File.ReadAllText(Path.Combine(strDir, "glog.txt")).Trim)
        Next
        ' The FK terminal (3) is emptied without an audit row.
        Assert.Equal("1,2,4", String.Join(",", db.Query("select dev_code from devlog_deleted where rec_count=1 order by dev_code").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString)))
    End Sub

    ''' <summary>
    ''' Connects the device controller, clicks strButton and, in the frmEmpUpDown it opens, ticks
    ''' every listed user (or the cards in strCards) and clicks its operation button.
    ''' </summary>
    Private Shared Function EmpUpDown(ByVal strButton As String, ByVal prepare As Action(Of Form), ByVal ParamArray strCards() As String) As List(Of String)
        Return Ui.Run(Sub()
                          Dim frm As frmDevAdmin = DevAdmin()
                          Ui.Click(frm, strButton)
                          frm.Close()
                      End Sub, Operate(prepare, strCards))
    End Function

    ''' <summary>Runs the operation of the frmEmpUpDown that opens, on the users of strCards (all when none).</summary>
    Private Shared Function Operate(ByVal prepare As Action(Of Form), ByVal strCards() As String) As Func(Of Form, Boolean)
        Return Function(f)
                   If Not TypeOf f Is frmEmpUpDown Then Return False
                   f.BeginInvoke(Sub()
                                     Try
                                         If prepare IsNot Nothing Then prepare(f)
                                         For Each row As DataGridViewRow In Ui.Find(Of DataGridView)(f, "dgvDisp").Rows
                                             Dim rowView As DataRowView = CType(row.DataBoundItem, DataRowView)
                                             Dim strCard As String = rowView(rowView.DataView.Table.Columns.Cast(Of DataColumn).First(Function(c) {"ENROLL_NO", "EMP_CARD", "CARDNO"}.Contains(c.ColumnName.ToUpper)).ColumnName).ToString
                                             If strCards.Length = 0 OrElse strCards.Contains(strCard) Then row.Cells("Sel").Value = True
                                         Next
                                         ' No DoEvents after it: the dialog may end itself (Dispose) in the click.
                                         Ui.Find(Of Button)(f, "btnOperation").PerformClick()
                                     Finally
                                         If Not f.IsDisposed Then f.Close()
                                     End Try
                                 End Sub)
                   Return True
               End Function
    End Function

    <Theory>
    <InlineData("Standard", "S-B100")>
    <InlineData("Standard", "S-B8CB")>
    Public Sub BackupAfterTheDeviceInfoListsEveryEnrolment(ByVal strBrand As String, ByVal strProduct As String)
        Enrol(Terminal(1, strBrand, strProduct, "SN1"), 0)
        Dim intRows As Integer = -1
        Ui.Run(Sub()
                   Dim frm As frmDevAdmin = DevAdmin()
                   Ui.Click(frm, "btnGetDevInfo")
                   Ui.Click(frm, "btnDownloadEmp")
                   frm.Close()
               End Sub, Function(f)
                            If Not TypeOf f Is frmEmpUpDown Then Return False
                            f.BeginInvoke(Sub()
                                              intRows = Ui.Find(Of DataGridView)(f, "dgvDisp").Rows.Count
                                              f.Close()
                                          End Sub)
                            Return True
                        End Function)
        Assert.Equal(2, intRows)
    End Sub

    <Theory>
    <InlineData("Standard", "S-B100", "0")>
    <InlineData("Face With Temperature", "S-B6CB", "0")>
    <InlineData("Standard", "S-B8CB", "0")>
    <InlineData("Standard", "S-B7C", "0")>
    Public Sub DeviceFingerprintsAreBackedUpDeletedAndRestored(ByVal strBrand As String, ByVal strProduct As String, ByVal strIndex As String)
        Dim strDir As String = Terminal(1, strBrand, strProduct, "SN1")
        Enrol(strDir, CInt(strIndex))
        Dim strEnrolled As String = Templates(strDir)
        Dim seen As List(Of String) = EmpUpDown("btnDownloadEmp", Nothing)
        Assert.Contains(seen, Function(s) s.Contains("BackUp Successfully taken"))
        Assert.Equal("2", Scalar("select count(*) from Mst_DevBackup where Device_Id='1' and Finger_No=" & strIndex))
        seen = EmpUpDown("btnDelEmp", Nothing, "102")
        Assert.Equal("101" & vbTab & strIndex & vbTab & "0102030405060708", Templates(strDir))
        seen = EmpUpDown("btnUploadEmp", Nothing)
        Assert.Contains(seen, Function(s) s.Contains("Restore Successfully"))
        Assert.Equal(strEnrolled, Templates(strDir))
    End Sub

    ''' <summary>
    ''' A photo the S-BC70 terminal no longer holds (-6) stops no fingerprint ticked after it from
    ''' being deleted.
    ''' </summary>
    <Fact>
    Public Sub FingerprintsAfterAMissingPhotoAreDeleted()
        Dim strDir As String = Terminal(1, "Face With Temperature", "S-BC70", "SN1")
        Dim strTemplates As String = Path.Combine(strDir, "templates.txt")
        File.WriteAllText(strTemplates, "101" & vbTab & "50" & vbTab & "0102030405060708" & vbLf & "102" & vbTab & "0" & vbTab & "090A0B0C0D0E0F10" & vbLf)
        EmpUpDown("btnDelEmp", Sub(f) File.WriteAllText(strTemplates, "102" & vbTab & "0" & vbTab & "090A0B0C0D0E0F10" & vbLf))
        Assert.Equal("", Templates(strDir))
    End Sub

    ''' <summary>An S-FB5K terminal's backup screen opens empty and asks for a ticked employee.</summary>
    <Fact>
    Public Sub FaceTerminalBackupScreenOpensAndAsksForAnEmployee()
        Terminal(1, "Face", "S-FB5K", "SN1")
        Dim seen As List(Of String) = Ui.Run(Sub() Call New frmEmpUpDown("1", "NETWORK", "127.0.0.1", 5001, 0, 0, 0, "ONLINE", "Face", "S-FB5K", "BACKUP", "", "SQL").ShowDialog(), Operate(Nothing, {}))
        Assert.Equal(New String() {"frmEmpUpDown: frmEmpUpDown", "Require: Please Select Employee..."}, seen.ToArray)
    End Sub

    ''' <summary>
    ''' Each template row stands on its own: the two fingers of an H-series user are backed up as two
    ''' rows, and a backup row without its data (a finger on an SBXPC terminal, a photo on an
    ''' FP_CLOCK one, a face on an S-BC70 one, a finger on an S-B6CB one) is listed as failed and
    ''' sends no other row's template in its place nor stops the rows after it.
    ''' </summary>
    <Fact>
    Public Sub EachTemplateRowIsBackedUpAndRestoredOnItsOwn()
        Dim strDir As String = Terminal(1, "Standard", "S-B7C", "SN1")
        File.WriteAllText(Path.Combine(strDir, "templates.txt"), "101" & vbTab & "0" & vbTab & "0102030405060708" & vbLf & "101" & vbTab & "2" & vbTab & "1112131415161718" & vbLf)
        Assert.Contains(EmpUpDown("btnDownloadEmp", Nothing), Function(s) s.Contains("BackUp Successfully taken"))
        Dim dtFingers As DataTable = db.Query("select Finger_No, FP_Data from Mst_DevBackup where Device_Id='1' and Enroll_No='101' order by Finger_No")
        Assert.Equal("0:1|2:17", String.Join("|", dtFingers.Rows.Cast(Of DataRow).Select(Function(r) r("Finger_No").ToString & ":" & CType(r("FP_Data"), Byte())(0))))
        ' Terminals 2 to 3, 4 to 5, 6 to 7 and 8 to 9.
        For Each strFamily() As String In {New String() {"Standard", "S-B100", "1", "2"}, New String() {"Face and Finger", "S-FBD4K", "50", "4"},
                                           New String() {"Standard", "S-BC70", "12", "6"}, New String() {"Face With Temperature", "S-B6CB", "1", "8"}}
            db.Execute("delete from Device_info")
            db.Execute("delete from Mst_DevBackup")
            Dim intFrom As Integer = CInt(strFamily(3))
            Dim strFrom As String = Terminal(intFrom, strFamily(0), strFamily(1), "SN" & intFrom)
            Enrol(strFrom, 0)
            Dim strTo As String = Terminal(intFrom + 1, strFamily(0), strFamily(1), "SN" & (intFrom + 1))
            File.WriteAllText(Path.Combine(strTo, "users.txt"), "")
            BackUp(intFrom)
            ' User 101 has one more record in the backup, without its data.
            db.Execute("insert into Mst_DevBackup (Device_Id, Enroll_No, Finger_No, Privilige, Password, FP_Data, Backup_Date) values ('" & intFrom & "', '101', " & strFamily(2) & ", 0, 0, null, '" & Date.Today.ToString("yyyy-MM-dd") & "')")
            Dim strFailed As String = ""
            RestoreAll(intFrom, intFrom + 1, Sub(frm) strFailed = FailedRows(frm))
            Assert.Equal(Templates(strFrom), Templates(strTo))
            Assert.Equal("101:" & strFamily(2), strFailed)
        Next
    End Sub

    ''' <summary>Field intField of user strEnroll in the terminal's users.txt.</summary>
    Private Shared Function UserField(ByVal strDir As String, ByVal strEnroll As String, ByVal intField As Integer) As String
        Dim f() As String = File.ReadAllLines(Path.Combine(strDir, "users.txt")).Select(Function(l) l.Split(CChar(vbTab))).First(Function(x) x(0) = strEnroll)
        Return If(f.Length > intField, f(intField), "")
    End Function

    <Theory>
    <InlineData("Standard", "S-B100")>
    <InlineData("Face With Temperature", "S-B6CB")>
    <InlineData("Standard", "S-B8CB")>
    <InlineData("Standard", "S-B7C")>
    Public Sub EmployeeNamesAreUploadedToTheDevice(ByVal strBrand As String, ByVal strProduct As String)
        Dim strDir As String = Terminal(1, strBrand, strProduct, "SN1")
        File.WriteAllText(Path.Combine(strDir, "users.txt"), "101" & vbTab & "" & vbTab & "0" & vbTab & "1" & vbTab & vbTab & vbLf & "102" & vbTab & "" & vbTab & "0" & vbTab & "1" & vbTab & vbTab & vbLf)
        Dim seen As List(Of String) = EmpUpDown("btnUploadName", Nothing, "102")
        Assert.Equal("|Emp 102", UserField(strDir, "101", 1) & "|" & UserField(strDir, "102", 1))
    End Sub

    <Theory>
    <InlineData("Standard", "S-B100")>
    <InlineData("Face With Temperature", "S-B6CB")>
    <InlineData("Standard", "S-B8CB")>
    <InlineData("Standard", "S-B10CB")>
    Public Sub DeviceAdministratorIsSetAndRemoved(ByVal strBrand As String, ByVal strProduct As String)
        Dim strDir As String = Terminal(1, strBrand, strProduct, "SN1")
        Enrol(strDir, 0)
        EmpUpDown("btnPermission", Sub(f) Ui.Find(Of CheckBox)(f, "cbAdmin").Checked = True, "101")
        Assert.NotEqual("0", UserField(strDir, "101", 2))
        Assert.Equal("0", UserField(strDir, "102", 2))
        EmpUpDown("btnPermission", Sub(f) Ui.Find(Of CheckBox)(f, "cbAdmin").Checked = False, "101")
        Assert.Equal("0", UserField(strDir, "101", 2))
    End Sub

    <Theory>
    <InlineData("Standard", "S-B100")>
    <InlineData("Face With Temperature", "S-B6CB")>
    Public Sub AccessDatesAreSetForTheTickedUsers(ByVal strBrand As String, ByVal strProduct As String)
        Dim strDir As String = Terminal(1, strBrand, strProduct, "SN1")
        Enrol(strDir, 0)
        ' The device controller's Set Employee Duration button is hidden; it opens the dialog so.
        Ui.Run(Sub() Call New frmEmpUpDown("1", "NETWORK", "127.0.0.1", 5001, 0, 0, 0, "ONLINE", strBrand, strProduct, "SET_DURATION", "", "SQL").ShowDialog(),
               Operate(Sub(f)
                           Ui.Find(Of DateTimePicker)(f, "dtpFrom").Value = New Date(2024, 4, 1)
                           Ui.Find(Of DateTimePicker)(f, "dtpTo").Value = New Date(2024, 4, 30)
                       End Sub, {"102"}))
        Assert.Equal("|2024-04-01..2024-04-30", UserField(strDir, "101", 6) & "|" & UserField(strDir, "102", 6))
    End Sub

    ''' <summary>
    ''' A restore is reported done only when it was sent and nothing was refused: not when no terminal
    ''' answers (SBXPC on a port without one, F7 with no FK terminal open) or the model takes no
    ''' restore here (S-FB5K). A cloud F7 terminal gets the ticked users only.
    ''' </summary>
    <Fact>
    Public Sub RestoreIsReportedDoneOnlyWhenSentAndSendsTheTickedUsers()
        Dim strDir As String = Terminal(1, "Standard", "S-B8CB", "SN1")
        Enrol(strDir, 0)
        BackUp(1)
        File.WriteAllText(Path.Combine(strDir, "templates.txt"), "")
        Dim Restore = Function(strBrand As String, strProduct As String, strUniqueId As String, intPort As Integer, strCards() As String) _
            Ui.Run(Sub() Call New frmEmpUpDown("1", "NETWORK", "127.0.0.1", intPort, 0, 0, 0, "ONLINE", strBrand, strProduct, "RESTORE", strUniqueId, "SQL").ShowDialog(), Operate(Nothing, strCards))
        FK_DisConnect(1)
        Assert.Contains(Restore("Cloud", "F7", "CL1", 5001, {}), Function(s) s.Contains("Not Restore"))
        Assert.Contains(Restore("Standard", "S-B100", "", 5009, {}), Function(s) s.Contains("Not Restore"))
        Assert.Contains(Restore("Face", "S-FB5K", "", 5001, {}), Function(s) s.Contains("Not Restore"))
        FK_ConnectNet(1, "127.0.0.1", 5001, 5000, 0, 0, lngLicNo)
        Assert.Contains(Restore("Cloud", "F7", "CL1", 5001, {"102"}), Function(s) s.Contains("Fingerprint Restore Successfully"))
        FK_DisConnect(1)
        Assert.Equal("102" & vbTab & "0" & vbTab & "090A0B0C0D0E0F10", Templates(strDir))
    End Sub

    ''' <summary>Ticks the employees of grid dgv_Employee whose card_no is in strCards.</summary>
    Private Shared Sub TickEmployees(ByVal frm As Form, ByVal ParamArray strCards() As String)
        For Each row As DataGridViewRow In Ui.Find(Of DataGridView)(frm, "dgv_Employee").Rows
            Dim rowView As DataRowView = CType(row.DataBoundItem, DataRowView)
            If strCards.Contains(rowView(If(rowView.Row.Table.Columns.Contains("card_no"), "card_no", "Card_No")).ToString) Then row.Cells("chk").Value = 1
        Next
    End Sub

    <Fact>
    Public Sub NamesAndAdministratorsAreSetOnManyTerminals()
        Dim strDirs() As String = {Terminal(1, "Standard", "S-B100", "SN1"), Terminal(2, "Standard", "S-B8CB", "SN2"), Terminal(3, "Face With Temperature", "S-B6CB", "SN3"), Terminal(4, "Face", "S-F1K", "SN4")}
        For Each strDir As String In strDirs
            File.WriteAllText(Path.Combine(strDir, "users.txt"), "101" & vbTab & "" & vbTab & "0" & vbTab & "1" & vbTab & vbTab & vbLf & "102" & vbTab & "" & vbTab & "0" & vbTab & "1" & vbTab & vbTab & vbLf)
            Enrol(strDir, 0)
        Next
        Ui.Run(Sub()
                   Dim frm As frm_BackupRestorePunch = Ui.Open(New frm_BackupRestorePunch("SQL"))
                   For Each strOption As String In {"rdSetEmployeeName", "rdAdmin"}
                       Ui.Find(Of RadioButton)(frm, strOption).Checked = True
                       Ui.Click(frm, "btnLoadData")
                       TickEmployees(frm, "102")
                       Tick(frm, "dgv_ToDevice", "1", "2", "3", "4")
                       Ui.Click(frm, "btn_Save")
                   Next
                   frm.Close()
               End Sub)
        Assert.Equal("Emp 102|Emp 102|Emp 102|Emp 102", String.Join("|", strDirs.Select(Function(d) UserField(d, "102", 1))))
        ' The Hanvon terminal (4) takes no administrator from here.
        Assert.Equal("0|0|0|0", String.Join("|", strDirs.Select(Function(d) UserField(d, "101", 2))))
        Assert.Equal("1|1|1|0", String.Join("|", strDirs.Select(Function(d) If(UserField(d, "102", 2) = "0", "0", "1"))))
        ' The administrators of one terminal are listed and removed.
        Ui.Run(Sub()
                   Dim frm As frm_BackupRestorePunch = Ui.Open(New frm_BackupRestorePunch("SQL"))
                   Ui.Find(Of RadioButton)(frm, "rdDeleteDeviceAdmin").PerformClick()
                   Tick(frm, "dgv_ToDevice", "1")
                   Ui.Click(frm, "btnLoadData")
                   TickEmployees(frm, "102")
                   Ui.Click(frm, "btn_Save")
                   frm.Close()
               End Sub)
        Assert.Equal("0|1", UserField(strDirs(0), "102", 2) & "|" & If(UserField(strDirs(1), "102", 2) = "0", "0", "1"))
        ' The same with the device list narrowed to terminal 2 by its search box.
        Ui.Run(Sub()
                   Dim frm As frm_BackupRestorePunch = Ui.Open(New frm_BackupRestorePunch("SQL"))
                   Ui.Find(Of RadioButton)(frm, "rdDeleteDeviceAdmin").PerformClick()
                   Tick(frm, "dgv_ToDevice", "2")
                   Dim grid As DataGridView = Ui.Find(Of DataGridView)(frm, "dgv_ToDevice")
                   grid.CurrentCell = grid.Rows(0).Cells("Dev_Name")
                   Ui.Find(Of TextBox)(frm, "txt_restoredev").Text = "Gate 2"
                   Ui.Click(frm, "btnLoadData")
                   TickEmployees(frm, "102")
                   Ui.Click(frm, "btn_Save")
                   frm.Close()
               End Sub)
        Assert.Equal("0", UserField(strDirs(1), "102", 2))
    End Sub

    <Fact>
    Public Sub RestoreScreenSearchBoxesFilterTheirGrids()
        Enrol(Terminal(1, "Standard", "S-B100", "SN1"), 0)
        Terminal(2, "Standard", "S-B100", "SN2")
        db.Execute("insert into Mst_DevBackup (Device_Id, Enroll_No, Finger_No, Privilige, Password, FP_Data, Backup_Date) values ('1', '101', 0, 0, 0, 0x0102, '2024-03-05'), ('1', '102', 0, 0, 0, 0x0304, '2024-03-05')")
        Ui.Run(Sub()
                   Dim frm As frm_BackupRestorePunch = Ui.Open(New frm_BackupRestorePunch("SQL"))
                   Ui.Click(frm, "btnLoadData")
                   For Each pair As String() In {New String() {"dgv_Device", "txt_backupdev", "btn_ClearBakDev"}, New String() {"dgv_ToDevice", "txt_restoredev", "btn_ClearResDev"}}
                       Dim grid As DataGridView = Ui.Find(Of DataGridView)(frm, pair(0))
                       grid.CurrentCell = grid.Rows(0).Cells("Dev_Name")
                       Ui.Find(Of TextBox)(frm, pair(1)).Text = "Gate 2"
                       Assert.Equal(1, grid.RowCount)
                       Ui.Click(frm, pair(2))
                       Assert.Equal(2, grid.RowCount)
                   Next
                   ClickCheck(frm, "dgv_Device", "1")
                   Dim dgvEmployee As DataGridView = Ui.Find(Of DataGridView)(frm, "dgv_Employee")
                   Assert.Equal(2, dgvEmployee.RowCount)
                   dgvEmployee.CurrentCell = dgvEmployee.Rows(0).Cells("card_no")
                   Ui.Find(Of TextBox)(frm, "txt_Search").Text = "102"
                   Assert.Equal(1, dgvEmployee.RowCount)
                   Ui.Click(frm, "txt_clearEmp")
                   Assert.Equal(2, dgvEmployee.RowCount)
                   frm.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub StandAloneTerminalsExcelLogIsImportedOnce()
        Terminal(1, "Standard", "S-B100", "SN1")
        Dim seen As List(Of String) = Ui.Run(
            Sub()
                Dim frm As frmStandAlon = Ui.Open(New frmStandAlon("SQL"))
                ' Browse reads the log workbook through OLE DB (ReadXexcel), which Mono does not have;
                ' the rows it would read are put into the form's punch table here, as Fill_Record does.
                Dim flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
                GetType(frmStandAlon).GetMethod("Create_AttData", flags).Invoke(frm, Nothing)
                Dim dtPunch As DataTable = CType(GetType(frmStandAlon).GetField("Ds_GridRec", flags).GetValue(frm), DataSet).Tables("Emp_Punch")
                For Each strPunch As String In {"101 2024-03-05 09:01", "102 2024-03-05 09:05", "101 2024-03-05 18:00", "101 2024-03-09 09:00"}
                    dtPunch.Rows.Add(dtPunch.Rows.Count + 1, New Date(2024, 3, 1), "1", strPunch.Substring(0, 3), CDate(strPunch.Substring(4)))
                Next
                Ui.Find(Of DataGridView)(frm, "dgvData").DataSource = dtPunch
                Ui.Find(Of DateTimePicker)(frm, "dtpFrom").Value = New Date(2024, 3, 5)
                Ui.Find(Of DateTimePicker)(frm, "dtpTo").Value = New Date(2024, 3, 6)
                Ui.Find(Of Button)(frm, "btnImport").Enabled = True
                Ui.Click(frm, "btnImport")
                ' The same log imported again adds nothing.
                Ui.Click(frm, "btnImport")
                frm.Close()
            End Sub)
        Assert.Equal("2024-03-05 09:01 101|2024-03-05 09:05 102|2024-03-05 18:00 101",
                     String.Join("|", db.Query("select Att_PunchRecDate, Card_Number from Tran_DeviceAttRec order by Att_PunchRecDate").Rows.Cast(Of DataRow).Select(Function(r) CDate(r(0)).ToString("yyyy-MM-dd HH:mm") & " " & r(1).ToString)))
        Assert.Equal("Excel", Scalar("select distinct Punch_Tag from Tran_DeviceAttRec"))
    End Sub

End Class
