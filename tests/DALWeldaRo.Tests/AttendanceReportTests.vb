Imports BCLWeldaRo
Imports Xunit

''' <summary>
''' The daily, monthly, leave, salary and employee reports through BCLDevice.GetReport_DataSet with
''' the caller numbers and conditions of frmReportsViewer, over June 2024 processed by
''' ATTENDANCE_PROCESS_ALL for the employees chosen (a table of their own, as CraeteStaticBulk_EmpTable
''' makes it).
''' </summary>
<Collection("Database")>
Public Class AttendanceReportTests
    Private ReadOnly db As Database
    Private ReadOnly strSelected As String = "EMP_SELECTED_" & Guid.NewGuid.ToString("N").Substring(0, 10)
    Private Shared ReadOnly dtJune As New Date(2024, 6, 1)
    Private Shared ReadOnly dtWeek As New Date(2024, 6, 3)

    ''' <summary>
    ''' Employee 1301 (shift 09:00-18:00, Sundays off) in the week of 3 June: on time on the 3rd, 15
    ''' minutes late on the 4th, 40 minutes early on the 5th, absent on the 6th, 95 minutes overtime
    ''' on the 7th, on leave on the 8th, off on Sunday the 9th; absent the rest of June. Leave type
    ''' 1310 opens the year with 10 days, 2 taken in May. Pay: basic 3000, PF 200. 1303 joined on
    ''' 10 June, 1304 left on 20 June.
    ''' </summary>
    Public Sub New(ByVal db As Database)
        Me.db = db
        If db.Query("select employee_id from employees where employee_id=1301").Rows.Count = 0 Then
            db.Execute("insert into shift_master (id,name,shift_start,shift_end,shift_minute,expected_minute) values (1301,'Day13','1900-01-01 09:00','1900-01-01 18:00',540,540)")
            db.Execute("insert into category_master_tra (id,name,first_weekly_off) values (1301,'Staff13','Sunday')")
            db.Execute("insert into emp_common_master (id,name,tag_type) values (1310,'Casual13','LEAVETYPE'),(1320,'Basic13','ALLOWANCE'),(1321,'PF13','DEDUCTION'),(1330,'Stores13','DEPARTMENT')")
            db.Execute("insert into employees (employee_id,employee_code,employee_fname,gender,branch_id,department_id,category_id,card_no,shift_id,ot_alwd,join_date,left_date) values " &
                       "(1301,'1301','Uma','F',1,1330,1301,'13001',1301,'Yes','2024-01-01',null),(1303,'1303','Ravi','M',1,1330,1301,'13003',1301,'Yes','2024-06-10',null)," &
                       "(1304,'1304','Sita','F',1,1330,1301,'13004',1301,'Yes','2023-01-01','2024-06-20')")
            db.Execute("insert into Tran_DeviceAttRec (Emp_id,Card_Number,Att_PunchRecDate,Dev_Id,Punch_Tag) values " &
                       "(1301,'13001','2024-06-03 09:00','13','Device'),(1301,'13001','2024-06-03 18:00','13','Device')," &
                       "(1301,'13001','2024-06-04 09:15','13','Device'),(1301,'13001','2024-06-04 18:00','13','Device')," &
                       "(1301,'13001','2024-06-05 09:00','13','Device'),(1301,'13001','2024-06-05 17:20','13','Device')," &
                       "(1301,'13001','2024-06-07 08:55','13','Device'),(1301,'13001','2024-06-07 19:30','13','Device')")
            db.Execute("insert into emp_leave_entry (employee_id,leave_id,leave_from,leave_till,is_approved) values (1301,1310,'2024-05-20','2024-05-21','A'),(1301,1310,'2024-06-08','2024-06-08','A')")
            db.Execute("insert into emp_leave_tra (employee_id,leave_id,leave_year,opening,encash) values (1301,1310,2024,10,0)")
            db.Execute("insert into emp_allowance_tra (employee_id,alw_id,alw_nature,rate) values (1301,1320,'E',3000),(1301,1321,'D',200)")
        End If
        db.Execute("create table " & strSelected & " (employee_id int) insert into " & strSelected & " (employee_id) values (1301)")
        Using cm As New BCLCommonMaster(db.ConString(), "ATTENDANCE_PROCESS_ALL", "SQL", 1)
            cm.Execute_StoredProcedure(strSelected, dtJune, dtJune.AddMonths(1).AddDays(-1), 0, "SQL")
        End Using
    End Sub

    Private Function Report(ByVal intCaller As Integer, ByVal dtFrom As Date, ByVal dtTo As Date, Optional ByVal Cond1 As String = "", Optional ByVal Cond2 As String = "",
                            Optional ByVal Cond3 As String = "", Optional ByVal Cond4 As String = "", Optional ByVal Cond5 As String = "") As DataSet
        Using dev As New BCLDevice(db.ConString(), intCaller, "SQL")
            Return dev.GetReport_DataSet(intCaller, strSelected, dtFrom, dtTo, Cond1, Cond2, Cond3, Cond4, Cond5, "SQL")
        End Using
    End Function

    <Fact>
    Public Sub DailyAttendance_GivesEachDaysStatusAndMinutes()
        ' Caller 3: Condition4, Condition5, Condition6, the report (Condition3), temperature.
        Dim dt As DataTable = Report(3, dtWeek, dtWeek.AddDays(6), "A", "", "", "DETAIL").Tables("Daily_Attendance")
        Assert.Equal({"P", "P", "P", "A", "P", "L", "WO"}, dt.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("day_status"))).ToArray())
        Dim minutes = Function(strCol As String) dt.Rows.Cast(Of DataRow).Take(5).Select(Function(r) CInt(r(strCol))).ToArray()
        Assert.Equal({540, 525, 500, 0, 635}, minutes("tot_min"))
        Assert.Equal({0, 15, 0, 0, 0}, minutes("shift_late_minute"))
        Assert.Equal({0, 0, 40, 0, 0}, minutes("early_dep_minute"))
        Assert.Equal({0, 0, 0, 0, 95}, minutes("ot_minute"))
        Assert.Equal("10:35", dt.Rows(4)("tot_hrs"))

        ' A report of one kind keeps its days only.
        Assert.Equal(New Date(2024, 6, 4), Report(3, dtWeek, dtWeek.AddDays(6), "A", "", "", "LATE_ARR").Tables("Daily_Attendance").Rows.Cast(Of DataRow).Single()("att_month"))
        Dim dtHalf As DataTable = Report(3, dtWeek, dtWeek.AddDays(6), "A", "", "", "HALFDAY").Tables("Daily_Attendance")
        Assert.Equal({"P", "P", "P", "A", "P", "L", "WO"}, dtHalf.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("I_Half"))).ToArray())

        ' The custom field report (caller 37) gets the employees as XML and shows the fields chosen.
        Dim dtXml As New DataTable("Emp")
        dtXml.Columns.Add("employee_id", GetType(String))
        dtXml.Rows.Add("1301")
        Dim sw As New IO.StringWriter
        dtXml.WriteXml(sw)
        Using dev As New BCLDevice(db.ConString(), 37, "SQL")
            Dim dtCustom As DataTable = dev.GetReport_DataSet(37, sw.ToString, dtWeek, dtWeek.AddDays(6), "Code", "", "", "EmpEarlyDep", "[EmployeeName] as [Name],[early_dep_minute] as [Early Departure]", "SQL").Tables(0)
            Assert.Equal({"Name", "Early Departure"}, dtCustom.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName).ToArray())
            Assert.Equal(40, CInt(dtCustom.Rows.Cast(Of DataRow).Single()("Early Departure")))
        End Using
    End Sub

    <Fact>
    Public Sub MonthlyRegisters_TotalTheMonthsDays()
        ' Caller 6: Condition2 is the register, one row an employee, day and field.
        Dim dt As DataTable = Report(6, dtJune, dtJune.AddMonths(1).AddDays(-1), "SUMMARY").Tables("Salary_Report")
        Assert.Equal(30, dt.Rows.Count)
        Dim dr As DataRow = dt.Rows(3)
        Assert.Equal({4, 20, 1, 5, 0, 95}, {"tot_present", "tot_absent", "tot_leave", "tot_weeklyoff", "tot_holiday", "tot_ot"}.Select(Function(c) CInt(dr(c))).ToArray())
        Assert.Equal("P", dr("Field_Value"))

        Dim dtLate As DataTable = Report(6, dtWeek, dtWeek.AddDays(6), "LATE_ARR").Tables("Salary_Report")
        Assert.Equal("15", dtLate.Rows(1)("Field_Value"))
        Assert.True(IsDBNull(dtLate.Rows(0)("Field_Value")))

        ' The summaries: percentages of the days, the hours lost late and early, the overtime days.
        Dim drPer As DataRow = Report(6, dtWeek, dtWeek.AddDays(6), "E").Tables("Dt_Percentage").Rows(0)
        Assert.Equal(57.14D, CDec(drPer("presnt_per")))
        Dim drLoss As DataRow = Report(6, dtWeek, dtWeek.AddDays(6), "TOTAL_LOSS").Tables("Dt_Late_Overstay").Rows(0)
        Assert.Equal(0.92D, CDec(drLoss("total_loss")))
        Dim dtOt As DataTable = Report(21, dtWeek, dtWeek.AddDays(6), "", "OVERTIME").Tables("Salary_Report")
        Assert.Equal(95, CInt(dtOt.Rows.Cast(Of DataRow).Single()("tot_ot")))
    End Sub

    <Fact>
    Public Sub LeaveRegisters_CountTakenAndBalance()
        ' Caller 8: Condition2 the register, Condition4 the leave type (empty for all).
        Dim drCard As DataRow = Report(8, dtJune, dtJune.AddMonths(1).AddDays(-1), "LEAVECARD").Tables("Emp_Leave").Rows.Cast(Of DataRow).Single()
        Assert.Equal({10D, 1D, 2D, 7D}, {"opening", "taken", "Previous Taken", "balance"}.Select(Function(c) CDec(drCard(c))).ToArray())
        Assert.Equal("Casual13", drCard("leave_type"))

        ' The register reads the detail and the earlier leave from the two tables Condition5 names.
        Dim ds As DataSet = Report(8, dtJune, dtJune.AddMonths(1).AddDays(-1), "LEAVEREGISTER", "", strSelected & "," & strSelected)
        Assert.Equal("08/06/2024", ds.Tables("Emp_Leave_Detail").Rows.Cast(Of DataRow).Single()("FromDate"))
        Assert.Equal(2, CInt(ds.Tables("Emp_Leave").Rows.Cast(Of DataRow).Single()("Previous Taken")))
        Assert.Equal(0, Report(8, dtJune, dtJune.AddMonths(1).AddDays(-1), "LEAVECARD", "1399").Tables("Emp_Leave").Rows.Count)
    End Sub

    <Fact>
    Public Sub PaySlip_ReturnsItsFourTables()
        ' Ten days attended of thirty: basic 3000 pays 1000, less PF 200.
        Dim ds As DataSet = Report(4, dtJune, dtJune)
        Dim drSlip As DataRow = ds.Tables("Emp_info_PaySlip").Rows.Cast(Of DataRow).Single()
        Assert.Equal(800D, CDec(drSlip("paid")))
        Assert.Equal(10D, CDec(drSlip("days")))
        Assert.Equal(7, ds.Tables("Emp_att_summary").Select("employee_id=1301").Length)
        Assert.Equal(1000D, CDec(ds.Tables("Emp_Earning").Select("employee_id=1301").Single()("paid")))
        Assert.Equal("PF13", ds.Tables("Emp_Deduction").Select("employee_id=1301").Single()("alw_name"))
    End Sub

    <Fact>
    Public Sub EmployeeLists_FilterByJoinedAndLeftDates()
        db.Execute("insert into " & strSelected & " (employee_id) values (1303),(1304)")
        Dim codes = Function(intCaller As Integer, strKind As String, dtFrom As Date) Report(intCaller, dtFrom, dtFrom.AddMonths(1).AddDays(-1), strKind).Tables("Emp_Info_PaySlip").Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Employee_Code"))).ToArray()
        ' Caller 24 (Condition2 JOIN_DATE / LEFT_DATE) and caller 26 (LEFT, else working).
        Assert.Equal({"1303"}, codes(24, "JOIN_DATE", dtJune))
        Assert.Equal({"1304"}, codes(24, "LEFT_DATE", dtJune))
        Assert.Empty(codes(24, "JOIN_DATE", dtJune.AddMonths(1)))
        Assert.Equal({"1304"}, codes(26, "LEFT", dtJune.AddMonths(1)))
        Assert.Equal({"1301", "1303"}, codes(26, "WORKING", dtJune.AddMonths(1)))
    End Sub
End Class
