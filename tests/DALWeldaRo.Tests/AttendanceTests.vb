Imports BCLWeldaRo
Imports Xunit

''' <summary>Attendance processing, employee selections, imports and queries of BCLCommonMaster.</summary>
<Collection("Database")>
Public Class AttendanceTests
    Private ReadOnly db As Database

    Public Sub New(ByVal db As Database)
        Me.db = db
    End Sub

    ''' <summary>The selection table of the employees given, as CraeteStaticBulk_EmpTable makes it.</summary>
    Private Sub SelectEmployees(ByVal strTable As String, ByVal ParamArray ids() As Integer)
        db.Execute("if exists (select * from sysobjects where name='" & strTable & "') drop table " & strTable)
        db.Execute("create table " & strTable & " (employee_id int)")
        For Each intId As Integer In ids
            db.Execute("insert into " & strTable & " (employee_id) values (" & intId & ")")
        Next
    End Sub

    <Fact>
    Public Sub Period_IsProcessedIntoDaysWithShiftLateEarlyOvertimeAndStatus()
        db.Execute("insert into shift_master (id,name,shift_start,shift_end,shift_minute) values (9601,'G9','19000101 09:00','19000101 18:00',540)")
        db.Execute("insert into shift_master (id,name,shift_start,shift_end,shift_minute,expected_minute) values (9602,'N9','19000101 22:00','19000101 06:00',480,480)")
        db.Execute("insert into category_master_tra (id,name,first_weekly_off) values (9601,'Att group','Sunday')")
        db.Execute("insert into holiday_master (id,name,holiday_date,grp_id) values (9601,'Festival','20240309',9601)")
        For Each e As Object() In {New Object() {9601, "9601", 9601, "Yes"}, New Object() {9602, "9602", 9602, "Yes"}, New Object() {9603, "9603", 9601, "No"}, New Object() {9604, "9604", 9601, "Yes"}}
            db.Execute("insert into employees (employee_id,employee_code,employee_fname,gender,branch_id,card_no,shift_id,category_id,holiday_group,ot_alwd,join_date,left_date) values (" &
                       e(0) & ",'A" & e(0) & "','Att','M',1,'" & e(1) & "'," & e(2) & ",9601,9601,'" & e(3) & "','20240101','19000101')")
        Next
        db.Execute("insert into emp_shift_schedule (employee_id,month_date,shift_id) values (9604,'20240304',9602)")
        db.Execute("insert into emp_leave_entry (employee_id,leave_id,leave_from,leave_till,is_approved) values (9601,1006,'20240311','20240311','A')")
        db.Execute("insert into emp_leave_entry (employee_id,leave_id,leave_from,leave_till,is_approved) values (9601,2001,'20240312','20240312','A')")

        ' The download's punches, saved through the ATTENDANCE key; saving them again adds none.
        Dim punches As DataTable = BackupAndPunchTests.PunchTable("96",
            New Object() {9601, "2024-03-04 09:00", "9601"}, New Object() {9601, "2024-03-04 18:00", "9601"},
            New Object() {9601, "2024-03-05 09:20", "9601"}, New Object() {9601, "2024-03-05 13:00", "9601"}, New Object() {9601, "2024-03-05 18:00", "9601"},
            New Object() {9601, "2024-03-06 09:00", "9601"}, New Object() {9601, "2024-03-06 17:30", "9601"},
            New Object() {9601, "2024-03-07 09:00", "9601"}, New Object() {9601, "2024-03-07 19:30", "9601"},
            New Object() {9601, "2024-03-09 10:00", "9601"}, New Object() {9601, "2024-03-09 12:00", "9601"},
            New Object() {9601, "2024-03-13 09:05", "9601"},
            New Object() {9602, "2024-03-04 21:55", "9602"}, New Object() {9602, "2024-03-05 06:05", "9602"},
            New Object() {9603, "2024-03-04 09:00", "9603"}, New Object() {9603, "2024-03-04 19:00", "9603"},
            New Object() {9604, "2024-03-04 22:00", "9604"}, New Object() {9604, "2024-03-05 06:00", "9604"})
        Using att As New BCLCommonMaster(db.ConString(), "ATTENDANCE", "SQL", 1)
            Assert.Equal(18, att.InsertFromTableReturn(punches, "SQL").Tables("Attendance_info").Rows.Count)
            Assert.Equal(0, att.InsertFromTableReturn(punches, "SQL").Tables("Attendance_info").Rows.Count)
        End Using

        SelectEmployees("EMP_SELECTED_ATT96", 9601, 9602, 9604)
        Dim dt As DataTable
        Using proc As New BCLCommonMaster(db.ConString(), "ATTENDANCE_PROCESS_ALL", "SQL", 1)
            dt = proc.Execute_StoredProcedure("EMP_SELECTED_ATT96", #3/4/2024#, #3/13/2024#, 0, "SQL").Tables("Attendance_info")
        End Using
        Dim day = Function(intEmp As Integer, dtDay As Date) dt.AsEnumerable.Single(Function(r) CInt(r("emp_id")) = intEmp And CDate(r("att_month")) = dtDay)
        Dim check = Sub(r As DataRow, strStatus As String, intTot As Integer, intLate As Integer, intEarly As Integer, intOt As Integer)
                        Assert.Equal(strStatus, r("day_status"))
                        Assert.Equal({intTot, intLate, intEarly, intOt}, {CInt(r("tot_min")), CInt(r("shift_late_minute")), CInt(r("early_dep_minute")), CInt(r("ot_minute"))})
                    End Sub
        check(day(9601, #3/4/2024#), "P", 540, 0, 0, 0)
        check(day(9601, #3/5/2024#), "P", 520, 20, 0, 0)
        Assert.Equal(#3/5/2024 9:20:00 AM#, day(9601, #3/5/2024#)("in_time"))
        check(day(9601, #3/6/2024#), "P", 510, 0, 30, 0)
        check(day(9601, #3/7/2024#), "P", 630, 0, 0, 90)
        check(day(9601, #3/8/2024#), "A", 0, 0, 0, 0)
        check(day(9601, #3/9/2024#), "H", 120, 0, 0, 120)
        check(day(9601, #3/10/2024#), "WO", 0, 0, 0, 0)
        Assert.Equal("On Duty", day(9601, #3/11/2024#)("work_status"))
        Assert.Equal(2001, CInt(day(9601, #3/12/2024#)("work_id")))
        Assert.Equal("L", day(9601, #3/12/2024#)("day_status"))
        Assert.Equal("Miss Punch", day(9601, #3/13/2024#)("remarks"))
        Assert.Equal("P", day(9601, #3/13/2024#)("day_status"))
        ' The night shift's punches fall on the day it starts.
        check(day(9602, #3/4/2024#), "P", 490, 0, 0, 10)
        Assert.Equal("A", day(9602, #3/5/2024#)("day_status"))
        ' A night set on a day-shift day: its out-punch does not count for the next day.
        check(day(9604, #3/4/2024#), "P", 480, 0, 0, 0)
        Assert.Equal("A", day(9604, #3/5/2024#)("day_status"))
        ' Only the selected employees are processed.
        Assert.Equal(30, dt.Rows.Count)
        Assert.Equal(0, db.Query("select * from emp_attendance_tra where emp_id=9603").Rows.Count)

        Dim totals As DataRow = db.Query("select * from emp_working_tra where employee_id=9601 and month_date='20240304'").Rows(0)
        Assert.Equal({5D, 1D, 1D, 1D, 1D, 1D, 9D}, {"tot_present", "tot_absent", "tot_leave", "tot_holiday", "tot_weeklyoff", "total_od", "tot_att_days"}.Select(Function(c) CDec(totals(c))).ToArray)

        ' Processing again replaces the rows; an employee without overtime gets none.
        SelectEmployees("EMP_SELECTED_ATT96", 9603)
        Using proc As New BCLCommonMaster(db.ConString(), "ATTENDANCE_PROCESS_ALL", "SQL", 1)
            dt = proc.Execute_StoredProcedure("EMP_SELECTED_ATT96", #3/4/2024#, #3/4/2024#, 0, "SQL").Tables("Attendance_info")
        End Using
        check(day(9603, #3/4/2024#), "P", 600, 0, 0, 0)
        Assert.Equal(10, db.Query("select * from emp_attendance_tra where emp_id=9601").Rows.Count)
    End Sub

    <Fact>
    Public Sub EmployeeSelectionTables_AreDroppedAtStartAndOtherTablesKept()
        SelectEmployees("EMP_SELECTED_RANDOM_A1", 1)
        SelectEmployees("EMP_SELECTED_RANDOM_B2", 2)
        SelectEmployees("EMP_KEPT_97", 3)
        Using m As New BCLCommonMaster(db.ConString(), "DROP_EMP_SELECTED", "SQL", 1)
            Assert.True(m.DML_Punch("", "01/01/1900", "01/01/1900", "SQL", 0))
        End Using
        Assert.Equal(0, db.Query("select name from sysobjects where xtype='U' and name like 'EMP_SELECTED_%'").Rows.Count)
        Assert.Equal(1, db.Query("select * from EMP_KEPT_97").Rows.Count)
    End Sub

    <Fact>
    Public Sub WeekOffSheet_IsCheckedForRepeatsAndImportedIntoTheSchedule()
        db.Execute("insert into shift_master (id,name,shift_start,shift_end) values (9701,'General97','19000101 09:00','19000101 17:00')")
        db.Execute("insert into employees (employee_id,employee_code,employee_fname,gender,branch_id) values (9701,'W9701','Week','M',1)")
        db.Execute("if exists (select * from INFORMATION_SCHEMA.TABLES where TABLE_NAME = 'tmpImport') drop table tmpImport;CREATE TABLE [dbo].[tmpImport]([Emp_Code] [nvarchar](30) NULL,[I_WO] [nvarchar](50) NULL,[II_WO] [nvarchar](50) NULL,[From_Date] [datetime] NULL,[To_Date] [datetime] NULL,[Shift] [nvarchar](50) NULL,[ID] int null) ON [PRIMARY]")
        db.Execute("insert into tmpImport values ('W9701','Saturday','Sunday','20240401','20240407','General97',1)")
        db.Execute("insert into tmpImport values ('W9701','Sunday','','20240401','20240402','General97',2)")
        Using chk As New BCLCommonMaster(db.ConString(), "CHECK_SHIFT_ASSIGNED", "SQL", 1)
            Assert.True(chk.IsAlreadyMasterName("W9701", 1, 0, "SQL", #4/1/2024#))
            db.Execute("delete from tmpImport where ID=2")
            Assert.False(chk.IsAlreadyMasterName("W9701", 1, 0, "SQL", #4/1/2024#))
        End Using
        Using list As New BCLCommonMaster(db.ConString(), "IMPORT_WEEKOFF", "SQL", 1)
            Assert.Equal("W9701", list.GetMaster(0, "SQL").Tables("master_info").Rows.Cast(Of DataRow).Single()("Emp_Code"))
        End Using
        Using imp As New BCLCommonMaster(db.ConString(), "IMPORT_WEEK_OFF", "SQL", 1)
            Assert.Equal("", imp.Validate_Deletion(0, "SQL", "IMPORT_WEEK_OFF"))
            Dim days As DataTable = db.Query("select shift_id from emp_shift_schedule where employee_id=9701 order by month_date")
            Assert.Equal({9701, 9701, 9701, 9701, 9701, 101, 101}, days.AsEnumerable.Select(Function(r) CInt(r(0))).ToArray)

            db.Execute("insert into tmpImport values ('NOBODY','Sunday','','20240401','20240402','General97',3)")
            Assert.Contains("NOBODY", imp.Validate_Deletion(0, "SQL", "IMPORT_WEEK_OFF"))
        End Using
    End Sub

    <Fact>
    Public Sub ReportTemplate_IsSavedRefusedTwiceReadModifiedAndDeleted()
        Dim xml As New DataTable("Template")
        For Each c As String In {"SelCol", "FieldName", "DisplayName", "ColName", "GroupBy", "SortBy"}
            xml.Columns.Add(c)
        Next
        xml.Rows.Add("1", "Employee Code", "Emp Code", "EmployeeCode", "1", "True")
        xml.Rows.Add("0", "Department", "Department", "Department", "1", "True")
        Dim sw As New IO.StringWriter
        xml.WriteXml(sw)
        Dim intId As Integer
        Using t As New BCLCommonMaster(db.ConString(), "TEMPLATE", "SQL", 1)
            intId = t.Execute_StoredProcedureWithTable(sw.ToString, "EmpDetail", "SQL", 0, 1, "admin", "My fields", "Staff list")
            Assert.True(intId > 0)
            Assert.Equal(0, t.Execute_StoredProcedureWithTable(sw.ToString, "EmpDetail", "SQL", 0, 1, "admin", "My fields", "Staff list"))
        End Using
        Using s As New BCLCommonMaster(db.ConString(), "SELECT_TEMPLATE", "SQL", 1)
            Assert.Equal(intId, CInt(s.GetMasterByName("EmpDetail,U", 1, "SQL").Tables("Master_info").Select("Name='My fields'").Single()("ReportId")))
            Assert.Equal(0, s.GetMasterByName("EmpDetail,U", 2, "SQL").Tables("Master_info").Rows.Count)
        End Using
        Using sel As New BCLCommonMaster(db.ConString(), "SELTEMPLATE", "SQL", 1)
            Dim fields As DataTable = sel.Execute_StoredProcedure(CStr(intId), Nothing, Nothing, 0, "SQL").Tables(0)
            Assert.Equal({"1|Employee Code|Emp Code|EmployeeCode|Staff list", "0|Department|Department|Department|Staff list"},
                         fields.AsEnumerable.Select(Function(r) String.Join("|", r("SelCol"), r("FieldName"), r("DisplayCol"), r("ColName"), r("ReportTitle"))).ToArray)
        End Using
        Using t As New BCLCommonMaster(db.ConString(), "TEMPLATE", "SQL", 1)
            xml.Rows.RemoveAt(1)
            sw = New IO.StringWriter
            xml.WriteXml(sw)
            Assert.Equal(intId, t.Execute_StoredProcedureWithTable(sw.ToString, "EmpDetail", "SQL", intId, 1, "admin", "My fields", "Staff"))
        End Using
        Assert.Equal(1, db.Query("select * from report_template_dtl where ReportId=" & intId).Rows.Count)
        Using d As New BCLCommonMaster(db.ConString(), "DELTEMPLATE", "SQL", 1)
            Assert.True(d.DeleteMaster(intId, Nothing, 0, "SQL"))
        End Using
        Assert.Equal(0, db.Query("select * from report_template where ReportId=" & intId).Rows.Count)
    End Sub

    <Fact>
    Public Sub QueryAnalyzer_ReturnsTheRowsOrTheError()
        Using m As New BCLCommonMaster(db.ConString(), "", "SQL", 1)
            Dim strError As String = Nothing
            Dim dt As New DataTable
            m.ExecuteQuery("select name from branch_master where id=1", strError, dt, "SQL")
            Assert.Equal("Head Office", dt.Rows(0)("name"))
            Assert.Equal("", strError)

            Assert.True(m.Execute_DML_Qry("update branch_master set remarks='main' where id=1", "SQL"))
            Assert.Equal("main", db.Query("select remarks from branch_master where id=1").Rows(0)(0))

            Dim dtBad As New DataTable
            Assert.ThrowsAny(Of Exception)(Sub() m.ExecuteQuery("select * from no_such_table", strError, dtBad, "SQL"))
            Assert.Contains("no_such_table", strError)
        End Using
    End Sub

    <Fact>
    Public Sub MastersAndProcessing_WorkInOracleMode()
        Dim intId As Integer
        Using m As New BCLCommonMaster(db.OracleConString(), "DEPARTMENT", "ORACLE", 1)
            intId = m.GetMaxMasterID("ORACLE")
            Assert.True(m.AddMaster(CommonMasterTests.NewRows(m, {"id", intId, "name", "Oracle Dept"}), "ORACLE"))
            Assert.True(m.IsAlreadyMasterName("Oracle Dept", 0, 0, "ORACLE"))
            Assert.Contains(m.GetMaster(0, "ORACLE").Tables("Master_info").AsEnumerable, Function(r) CInt(r("id")) = intId)
        End Using
        db.Execute("insert into employees (employee_id,employee_code,employee_fname,gender,branch_id,card_no) values (9801,'O9801','Ora','M',1,'9801')")
        db.Execute("insert into Tran_DeviceAttRec (Card_Number,Att_PunchRecDate,Dev_Id) values ('9801','20240502 08:00','98')")
        db.Execute("insert into Tran_DeviceAttRec (Card_Number,Att_PunchRecDate,Dev_Id) values ('9801','20240502 16:30','98')")
        SelectEmployees("EMP_SELECTED_ORA98", 9801)
        Using proc As New BCLCommonMaster(db.OracleConString(), "ATTENDANCE_PROCESS_ALL", "ORACLE", 1)
            Dim row As DataRow = proc.Execute_StoredProcedure("EMP_SELECTED_ORA98", #5/2/2024#, #5/2/2024#, 0, "ORACLE").Tables("Attendance_info").Rows(0)
            Assert.Equal("P", row("day_status"))
            Assert.Equal(510, CInt(row("tot_min")))
        End Using
    End Sub

    ''' <summary>The customers' export keys over two processed days of one employee.</summary>
    <Theory>
    <InlineData("ATTAMC", "T", 0, 2, "Emp_Id,row_num", "Status=Present")>
    <InlineData("DAILY_ATT_IDS", "T", 0, 2, "card_no", "in_time=09:10")>
    <InlineData("DAILY_ATT_LORVALIN", "T", 0, 2, "Employee Code", "Late (Min)=10")>
    <InlineData("DAILY_ATT_MELMEVO", "T", 0, 2, "Branch", "Work Hrs=07:50")>
    <InlineData("PRILAREX_PRINT", "T", 0, 2, "Designation", "Out Time=17:00")>
    <InlineData("ZALVAVIO_ENG", "T", 0, 2, "OT (Min)", "Early (Min)=0")>
    <InlineData("IIRM", "XML", 0, 2, "Emp_Id,row_num,PunchDate", "PunchDate=03/06/2024")>
    <InlineData("Monthly_Kenya_Bat", "T", 0, 2, "employee_code", "work_hrs=07:50")>
    <InlineData("SELVETOR_CUS", "T", 0, 2, "Card No", "In Time=09:10")>
    <InlineData("SELVETOR_CUS_1", "T", 0, 2, "Employee_id,row_num", "Status=Present")>
    <InlineData("SELVETOR_CUS_2", "T", 0, 1, "Employee_Code,employee_name,employee_id", "employee_name=Cus Tomer")>
    <InlineData("SELVETOR_CUS_SPD", "T", 0, 2, "Shift", "Shift=C99")>
    <InlineData("SELVETOR_CUS_1_WITHBREAKTIMEEXCEL", "T", 0, 2, "row_num,status_seq,emp_id,Emp_code,Card_number,employee_name", "Break (Min)=30")>
    <InlineData("SELVETOR_CUS_1_WITHBREAKTIME1", "T", 0, 2, "row_num,status_seq,emp_id,Emp_code,Card_number,employee_name", "status_seq=1")>
    <InlineData("SELVETOR_CUS_2_WITHBREAKTIMEEXCEL", "T", 0, 1, "Emp_code", "Present=2")>
    <InlineData("SELVETOR_CUS_2_WITHBREAKTIME1", "T", 0, 1, "Emp_code", "Work Hrs=07:50")>
    <InlineData("EMP_OT_WORK_HRS", "T", 0, 1, "Employee_id,row_num", "Present Days=2")>
    <InlineData("EMP_WRK_DATA", "T", 600, 1, "Emp Code,Card No,Emp Name,Shift Hrs,Work Hrs", "Shift Hrs=16:00")>
    <InlineData("EMP_WRK_DATA", "T", 300, 0, "", "")>
    <InlineData("FENRIVO", "MISS_PUNCH~T", 0, 1, "row_num,emp_id,OrderDate", "Date=04/06/2024")>
    Public Sub CustomerExport_ReturnsTheProcessedDaysOfTheSelectedEmployees(ByVal strKey As String, ByVal strEmployees As String, ByVal intParam As Integer, ByVal intRows As Integer, ByVal strColumns As String, ByVal strCheck As String)
        If db.Query("select * from employees where employee_id=9901").Rows.Count = 0 Then
            db.Execute("insert into shift_master (id,name,shift_start,shift_end) values (9901,'C99','19000101 09:00','19000101 17:00')")
            db.Execute("insert into employees (employee_id,employee_code,employee_fname,employee_lname,gender,branch_id,card_no,shift_id,left_date) values (9901,'C9901','Cus','Tomer','F',1,'9901',9901,'19000101')")
            For Each strTime As String In {"20240603 09:10", "20240603 12:00", "20240603 12:30", "20240603 17:00", "20240604 09:00"}
                db.Execute("insert into Tran_DeviceAttRec (Card_Number,Att_PunchRecDate,Dev_Id) values ('9901','" & strTime & "','99')")
            Next
            SelectEmployees("EMP_SELECTED_CUS99", 9901)
            Using proc As New BCLCommonMaster(db.ConString(), "ATTENDANCE_PROCESS_ALL", "SQL", 1)
                proc.Execute_StoredProcedure("EMP_SELECTED_CUS99", #6/3/2024#, #6/4/2024#, 0, "SQL")
            End Using
        End If
        SelectEmployees("EMP_SELECTED_CUS99", 9901)
        Dim strParam As String = strEmployees.Replace("T", "EMP_SELECTED_CUS99")
        If strEmployees = "XML" Then strParam = "<DocumentElement><Emp><employee_id>9901</employee_id></Emp></DocumentElement>"
        Dim dt As DataTable
        Using m As New BCLCommonMaster(db.ConString(), strKey, "SQL", 1)
            dt = m.Execute_StoredProcedure(strParam, #6/3/2024#, #6/4/2024#, intParam, "SQL").Tables("Attendance_info")
        End Using
        Assert.Equal(intRows, dt.Rows.Count)
        For Each strColumn As String In strColumns.Split({","c}, StringSplitOptions.RemoveEmptyEntries)
            Assert.True(dt.Columns.Contains(strColumn), strColumn)
        Next
        If strCheck <> "" Then Assert.Equal(strCheck.Split("="c)(1), dt.Rows(0)(strCheck.Split("="c)(0)).ToString)
    End Sub

    <Fact>
    Public Sub ErpPunches_AreReadForThePeriodAndPushedToTheErpTable()
        db.Execute("insert into employees (employee_id,employee_code,employee_fname,gender,branch_id,card_no) values (9902,'R9902','Erp','M',1,'9902')")
        For Each strTime As String In {"20240701 08:55", "20240701 17:05", "20240702 09:00"}
            db.Execute("insert into Tran_DeviceAttRec (Card_Number,Att_PunchRecDate,Dev_Id) values ('9902','" & strTime & "','E1')")
        Next
        SelectEmployees("EMP_SELECTED_ERP99", 9902)
        Dim dt As DataTable
        Using sail As New BCLCommonMaster(db.ConString(), "SAIL", "SQL", 1)
            Dim row As DataRow = sail.GetERPDataFromSQL(#7/1/2024#, #7/1/2024 11:59:59 PM#, "SQL", "EMP_SELECTED_ERP99").Tables("Master_info").Rows.Cast(Of DataRow).Single
            Assert.Equal({"R9902", "E1", "E1"}, {row("employee_code").ToString, row("dev_in").ToString, row("dev_out").ToString})
            Assert.Equal(#7/1/2024 5:05:00 PM#, row("out_time"))
        End Using
        Using gar As New BCLCommonMaster(db.ConString(), "GARTETRO", "SQL", 1)
            dt = gar.GetERPDataFromSQL(#7/1/2024#, #7/2/2024 11:59:59 PM#, "SQL", "EMP_SELECTED_ERP99").Tables("Master_info")
        End Using
        Assert.Equal(3, dt.Rows.Count)
        ' The customer's ERP table, reached through the Oracle client.
        db.Execute("create table ERP_PUNCH_99 (Card_Number nvarchar(50), Punch_Date datetime, Device_Id nvarchar(50))")
        Using erp As New BCLCommonMaster(db.ConString(), "", "SQL", 1)
            Assert.True(erp.BulkInsert_ERP_ORACLE(dt, "ERP_PUNCH_99", "", db.OracleConString()))
        End Using
        Assert.Equal(3, db.Query("select * from ERP_PUNCH_99 where Card_Number='9902'").Rows.Count)
    End Sub
End Class
