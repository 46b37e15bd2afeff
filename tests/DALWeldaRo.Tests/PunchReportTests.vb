Imports BCLWeldaRo
Imports Xunit

''' <summary>
''' The punch reports through BCLDevice.GetReport_DataSet with the caller numbers and conditions of
''' frmReportsViewer: the employees chosen are in a table of their own (CraeteStaticBulk_EmpTable).
''' </summary>
<Collection("Database")>
Public Class PunchReportTests
    Private ReadOnly db As Database
    Private ReadOnly strSelected As String = "EMP_SELECTED_" & Guid.NewGuid.ToString("N").Substring(0, 10)
    Private Shared ReadOnly dtApril As New Date(2024, 4, 1)
    Private Shared ReadOnly dtMay As New Date(2024, 5, 1)

    ''' <summary>
    ''' Employee 801 (chosen) punches on 1 April at 09:20, 13:00 and 17:30 on device 81 and on 2 April
    ''' by hand at 09:10 on device 82, and is on duty on 3 April; 802 (not chosen) punches on 1 April;
    ''' card 8999 is no employee's.
    ''' </summary>
    Public Sub New(ByVal db As Database)
        Me.db = db
        If db.Query("select employee_id from employees where employee_id=801").Rows.Count = 0 Then
            db.Execute("insert into shift_master (id,name,shift_start,shift_end) values (801,'General','1900-01-01 09:00','1900-01-01 18:00')")
            db.Execute("insert into employees (employee_id,employee_code,employee_fname,employee_lname,gender,card_no,branch_id,shift_id,left_date) values (801,'801','Asha','Rao','F','8001',1,801,'1900-01-01'),(802,'802','Ben',null,'M','8002',1,801,null)")
            db.Execute("insert into emp_leave_entry (employee_id,leave_id,leave_from,leave_till,is_approved) values (801,1006,'2024-04-03','2024-04-03','A')")
            db.Execute("insert into Device_info (Dev_Id,Dev_Code,Dev_Name,Dev_Location) values (81,'81','Main Gate',1)")
            db.Execute("insert into Tran_DeviceAttRec (Emp_id,Card_Number,Att_PunchRecDate,Punch_RawDate,Dev_Id,Punch_Tag,Aprved_Tag,Dev_Direction,temperature,Punch_Img) values " &
                       "(801,'8001','2024-04-01 09:20','2024-04-01 09:20','81','Device','D','IN','36.5',0x0801)," &
                       "(801,'8001','2024-04-01 13:00','2024-04-01 13:00','81','Device','D','OUT',null,null)," &
                       "(801,'8001','2024-04-01 17:30','2024-04-01 17:30','81','Device','D','IN',null,null)," &
                       "(801,'8001','2024-04-02 09:10','2024-04-02 09:10','82','Manual','M','IN',null,null)," &
                       "(802,'8002','2024-04-01 09:00','2024-04-01 09:00','81','Device','D','IN',null,null)," &
                       "(0,'8999','2024-04-01 10:00','2024-04-01 10:00','81','Device','D','IN',null,0x0899)")
        End If
        db.Execute("create table " & strSelected & " (employee_id int) insert into " & strSelected & " (employee_id) values (801)")
    End Sub

    ''' <summary>frmReportsViewer caller 2: Condition1, the report (Condition4), Condition5, Condition6, temperature.</summary>
    Private Function Punch(ByVal strReport As String, ByVal dtFrom As Date, ByVal dtTo As Date, Optional ByVal strFrom As String = "", Optional ByVal strDevice As String = "", Optional ByVal strTemp As String = "") As DataTable
        Using dev As New BCLDevice(db.ConString(), 2, "SQL")
            Return dev.GetReport_DataSet(2, strSelected, dtFrom, dtTo, "0", strReport, strFrom, strDevice, strTemp, "SQL").Tables("Present_Absent")
        End Using
    End Function

    ''' <summary>frmPunchDownload's Attendance_Process_All for the chosen employees over April's first four days.</summary>
    Private Sub ProcessAttendance()
        Using cm As New BCLCommonMaster(db.ConString(), "ATTENDANCE_PROCESS_ALL", "SQL", 1)
            cm.Execute_StoredProcedure(strSelected, dtApril, dtApril.AddDays(3), 0, "SQL")
        End Using
    End Sub

    <Fact>
    Public Sub AttendanceReports_GiveTheProcessedDaysOfTheChosenEmployees()
        ProcessAttendance()
        Using dev As New BCLDevice(db.ConString(), 1, "SQL")
            ' Caller 1: present, on duty and absent days.
            Dim fnDays = Function(strKind As String, dtFrom As Date, dtTo As Date) dev.GetReport_DataSet(1, strSelected, dtFrom, dtTo, strKind, , , , , "SQL").Tables("Present_Absent").Rows.Cast(Of DataRow).Select(Function(r) CDate(r("Punch_Date")).Day).ToArray()
            Assert.Equal({1, 2}, fnDays("PRESENT", dtApril, dtApril.AddDays(3)))
            Assert.Equal({3}, fnDays("ONDUTY", dtApril, dtApril.AddDays(3)))
            Assert.Equal({4}, fnDays("ABSENT", dtApril, dtApril.AddDays(3)))
            Assert.Empty(fnDays("PRESENT", dtMay, dtMay.AddDays(1)))
            Dim dr As DataRow = dev.GetReport_DataSet(1, strSelected, dtApril, dtApril, "PRESENT", , , , , "SQL").Tables("Present_Absent").Rows(0)
            Assert.Equal("09:20", dr("in_time"))
            Assert.Equal("17:30", dr("out_time"))

            ' Caller 35: one cell a day, late 20 and early 30 minutes against the 09:00-18:00 shift.
            Dim dtMis As DataTable = dev.GetReport_DataSet(35, strSelected, dtApril, dtApril.AddDays(3), "", , , , , "SQL").Tables("Emp_Info_PaySlip")
            Assert.Equal(4, dtMis.Rows.Count)
            Assert.Equal(20, dtMis.Rows(0)("late_minute"))
            Assert.Equal(30, dtMis.Rows(0)("early_dep_minute"))
            Assert.Equal("08:10", dtMis.Rows(0)("Work_Hrs"))
            Assert.Equal(2, dtMis.Rows(0)("count_days"))
            Assert.Equal(0, dev.GetReport_DataSet(35, strSelected, dtMay, dtMay, "", , , , , "SQL").Tables("Emp_Info_PaySlip").Rows.Count)

            ' Caller 23: the chosen employees' statuses counted by day (the selection comes in Cond4).
            Dim dtGraph As DataTable = dev.GetReport_DataSet(23, "", dtApril, dtApril.AddDays(3), "", "0", "", strSelected, , "SQL").Tables("DAILYPERFORMANCEGRAPH")
            Assert.Equal({1, 1, 0, 0}, dtGraph.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("Present"))).ToArray())
            Assert.Equal(1, dtGraph.Rows(3)("Absent"))
            Assert.Equal(0, dev.GetReport_DataSet(23, "", dtMay, dtMay, "", "0", "", strSelected, , "SQL").Tables("DAILYPERFORMANCEGRAPH").Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub ImageReport_ChoosesTheEmployeesWithOrWithoutAPhoto()
        db.Execute("delete from emp_image where employee_id=801 insert into emp_image (employee_id,img_data) values (801,0x0808)")
        db.Execute("insert into " & strSelected & " (employee_id) values (802)")
        Using dev As New BCLDevice(db.ConString(), 25, "SQL")
            Dim fnCodes = Function(strKind As String) dev.GetReport_DataSet(25, strSelected, Nothing, Nothing, strKind, , , , , "SQL").Tables("Present_Absent").Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Employee Code"))).ToArray()
            Assert.Equal({"801"}, fnCodes("IMAGEDATA"))
            Assert.Equal({"802"}, fnCodes("WITHOUTIMAGE"))
            Assert.Equal({"801", "802"}, fnCodes("ALL"))
        End Using
    End Sub

    <Fact>
    Public Sub PunchListReports_ListEachPunchOfTheChosenEmployeesInThePeriod()
        For Each strReport As String In {"DETAIL", "GRPDETAIL", "PUNCH_IMAGE", "RAW_PUNCH", "DEVICE_PUNCH"}
            Dim dt As DataTable = Punch(strReport, dtApril, dtApril.AddDays(1))
            Assert.Equal(4, dt.Rows.Count)
            Assert.All(dt.Rows.Cast(Of DataRow), Sub(r) Assert.Equal("Asha Rao", r("Employee Name")))
            Assert.Equal(0, Punch(strReport, dtMay, dtMay.AddDays(30)).Rows.Count)
        Next
        Dim dtDetail As DataTable = Punch("DETAIL", dtApril, dtApril)
        Assert.Equal({"09:20", "13:00", "17:30"}, dtDetail.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("in_time"))).ToArray())
        Assert.Equal(3L, dtDetail.Rows(2)("Sr_NO"))
        Assert.Equal(New Byte() {8, 1}, Punch("PUNCH_IMAGE", dtApril, dtApril).Rows(0)("punch_img"))
        Assert.Equal("Main Gate", Punch("DEVICE_PUNCH", dtApril, dtApril).Rows(0)("Dev_Name"))

        ' Punch from, device and temperature unit of the caller.
        Assert.Equal("Manual", Punch("DETAIL", dtApril, dtApril.AddDays(1), "Manual").Rows.Cast(Of DataRow).Single()("punch_from"))
        Assert.Equal("82", Punch("DEVICE_PUNCH", dtApril, dtApril.AddDays(1), "ALL", "82").Rows.Cast(Of DataRow).Single()("Dev_Id"))
        Assert.Equal("97.7", Punch("DETAIL", dtApril, dtApril, , , "F").Rows(0)("temperature"))
        Assert.Equal("36.5", Punch("DETAIL", dtApril, dtApril, , , "C").Rows(0)("temperature"))

        ' Visitor mode: the cards of no employee, whoever is chosen.
        Dim dtVisitor As DataTable = Punch("PUNCH_IMAGE_VISTOR", dtApril, dtApril.AddDays(1))
        Assert.Equal("8999", dtVisitor.Rows.Cast(Of DataRow).Single()("Card No"))
        Assert.Equal(0, Punch("PUNCH_IMAGE_VISTOR", dtMay, dtMay).Rows.Count)
    End Sub

    <Fact>
    Public Sub PunchDayReports_GiveEachChosenEmployeesDaysInThePeriod()
        Dim dtSummary As DataTable = Punch("SUMMARY", dtApril, dtApril.AddDays(1))
        Assert.Equal(2, dtSummary.Rows.Count)
        Assert.Equal("09:20", dtSummary.Rows(0)("in_time"))
        Assert.Equal("17:30", dtSummary.Rows(0)("out_time"))
        Assert.Equal(3, Convert.ToInt32(dtSummary.Rows(0)("Sr_NO")))
        Assert.Equal("Manual", dtSummary.Rows(1)("punch_from"))

        Dim dtMatrix As DataTable = Punch("MATRIX", dtApril, dtApril.AddDays(1))
        Assert.Equal(2, dtMatrix.Rows.Count)
        Assert.Equal({"09:20", "13:00", "17:30"}, CStr(dtMatrix.Rows(0)("remarks")).Split(" "c).OrderBy(Function(s) s).ToArray())

        ' In and out paired in order, with the hours of each pair; a last punch alone stays open.
        Dim dtInOut As DataTable = Punch("IN_OUT", dtApril, dtApril.AddHours(23).AddMinutes(59))
        Assert.Equal(2, dtInOut.Rows.Count)
        Assert.Equal("13:00", dtInOut.Rows(0)("out_time"))
        Assert.Equal("03:40", dtInOut.Rows(0)("remarks"))
        Assert.Equal("", dtInOut.Rows(1)("out_time"))

        ' Three punches leave the employee in.
        Assert.Equal("IN", Punch("RSTATUS", dtApril, dtApril).Rows.Cast(Of DataRow).Single()("InOut"))

        For Each strReport As String In {"SUMMARY", "MATRIX", "GRPBYDATE", "IN_OUT", "IN_OUT_RAILWAY", "RSTATUS"}
            Assert.Equal(0, Punch(strReport, dtMay, dtMay.AddDays(30)).Rows.Count)
        Next
    End Sub

    <Fact>
    Public Sub DeviceReport_ListsTheDevicesPunchesOrTheirDailySpan()
        Using dev As New BCLDevice(db.ConString(), 36, "SQL")
            Dim dtList As DataTable = dev.GetReport_DataSet(36, "81", dtApril, dtApril, "", "Dev_1", , , , "SQL").Tables("Daily_Attendance")
            Assert.Equal(5, dtList.Rows.Count)
            Assert.Equal("Main Gate", dtList.Rows(0)("remarks"))
            Dim dtDay As DataTable = dev.GetReport_DataSet(36, "81", dtApril, dtApril, "", "Dev_2", , , , "SQL").Tables("Daily_Attendance")
            Dim drAsha As DataRow = dtDay.Select("card_number='8001'").Single()
            Assert.Equal(New Date(2024, 4, 1, 17, 30, 0), drAsha("out_time"))
            Assert.Equal("3", drAsha("tot_min"))
            Assert.Equal(0, dev.GetReport_DataSet(36, "81", dtMay, dtMay, "", "Dev_1", , , , "SQL").Tables("Daily_Attendance").Rows.Count)
        End Using
    End Sub
End Class
