Imports DalraBex
Imports Xunit

''' <summary>
''' The attendance transactions as the user does them: processing a month, manual punches by
''' employee and by date, leave and on duty from the leave calendar, a shift by hand.
''' </summary>
<Collection("Database")>
Public Class AttendanceScreenTests
    Private ReadOnly db As Database

    Public Sub New(ByVal db As Database)
        Me.db = db
        Staff.Reset(db)
    End Sub

    Private Function Count(ByVal strSql As String) As Integer
        Return CInt(db.Query(strSql).Rows(0)(0))
    End Function

    <Fact>
    Public Sub MonthIsProcessedForTheTickedEmployees()
        Staff.Punch(db, "101", "2024-03-04 09:02", "2024-03-04 18:10", "2024-03-05 09:40", "2024-03-05 17:00")
        Staff.Punch(db, "102", "2024-03-04 09:00")
        Dim frm As Form = Screens.Open(New UserControl_Attendance("CALCULATE_DAYS", "Calculate Monthly Attendance"))
        Try
            Screens.GridTable(frm, "dgv_Emp").Select("[Employee Code]='E101'")(0)("chk") = 1
            Screens.Find(Of DateTimePicker)(frm, "dtp_From").Value = New Date(2024, 3, 1)
            Screens.Find(Of DateTimePicker)(frm, "dtp_To").Value = New Date(2024, 3, 31)
            Screens.Click(frm, "btn_Process")
        Finally
            frm.Dispose()
        End Try
        Assert.Equal(31, Count("select count(*) from emp_attendance_tra where emp_id=1"))
        Assert.Equal(0, Count("select count(*) from emp_attendance_tra where emp_id=2"))
        Dim dtDay As DataTable = db.Query("select day_status,tot_min,shift_late_minute from emp_attendance_tra where emp_id=1 and att_month='2024-03-05'")
        Assert.Equal("P", dtDay.Rows(0)("day_status"))
        Assert.Equal(440, CInt(dtDay.Rows(0)("tot_min")))
        Assert.Equal(40, CInt(dtDay.Rows(0)("shift_late_minute")))
        Dim dtTotal As DataTable = db.Query("select tot_present,tot_weeklyoff from emp_working_tra where employee_id=1")
        Assert.Equal(2, CInt(dtTotal.Rows(0)("tot_present")))
        Assert.Equal(5, CInt(dtTotal.Rows(0)("tot_weeklyoff")))
    End Sub

    <Fact>
    Public Sub ManualPunchesOfAnEmployeeAreAddedMovedAndDeleted()
        Dim frm As Form = Screens.Open(New UserControl_Attendance("PUNCH", "Attendance Log Details"))
        Try
            Screens.Find(Of DateTimePicker)(frm, "dtp_From").Value = New Date(2024, 3, 1)
            Screens.Find(Of DateTimePicker)(frm, "dtp_To").Value = New Date(2024, 3, 31)
            Screens.SelectRow(frm, "dgv_Emp", "Employee Code", "E101")
            Screens.Find(Of DateTimePicker)(frm, "dtp_PunchTime").Value = New Date(2024, 3, 6, 9, 15, 0)
            Screens.Click(frm, "btn_New")
            Assert.Equal(1, Count("select count(*) from Tran_DeviceAttRec where Card_Number='101' and Att_PunchRecDate='2024-03-06 09:15' and Punch_Tag='Manual' and Emp_id=1"))
            Screens.Click(frm, "btn_New")
            Assert.Contains("already has a punch", Screens.Messages(0))
            Assert.Equal(1, Count("select count(*) from Tran_DeviceAttRec"))

            Assert.Equal(1, Screens.GridTable(frm, "dgv_Punch").Rows.Count)
            Screens.SelectRow(frm, "dgv_Punch", "Card_Number", "101")
            Screens.Find(Of DateTimePicker)(frm, "dtp_PunchTime").Value = New Date(2024, 3, 6, 8, 55, 0)
            Screens.Click(frm, "btn_Modify")
            Assert.Equal(1, Count("select count(*) from Tran_DeviceAttRec where Card_Number='101' and Att_PunchRecDate='2024-03-06 08:55'"))
            Assert.Equal(1, Count("select count(*) from Tran_DeviceAttRec"))

            Screens.SelectRow(frm, "dgv_Punch", "Card_Number", "101")
            Screens.Click(frm, "btn_Delete", DialogResult.No)
            Assert.Equal(1, Count("select count(*) from Tran_DeviceAttRec"))
            Screens.Click(frm, "btn_Delete")
            Assert.Equal(0, Count("select count(*) from Tran_DeviceAttRec"))
        Finally
            frm.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub DateWisePunchesListEveryEmployeeOfTheDay()
        Staff.Punch(db, "101", "2024-03-04 09:02", "2024-03-05 09:00")
        Staff.Punch(db, "102", "2024-03-04 08:58")
        Dim frm As Form = Screens.Open(New UserControl_Attendance("PUNCH_DAILY", "Date Wise Attendance Log Details "))
        Try
            Screens.Find(Of DateTimePicker)(frm, "dtp_From").Value = New Date(2024, 3, 4)
            Screens.Click(frm, "btn_Show")
            Assert.Equal(2, Screens.GridTable(frm, "dgv_Punch").Rows.Count)
            Screens.SelectRow(frm, "dgv_Emp", "Employee Code", "E102")
            Screens.Find(Of DateTimePicker)(frm, "dtp_PunchTime").Value = New Date(2024, 3, 4, 18, 5, 0)
            Screens.Click(frm, "btn_New")
            Dim dtDay As DataTable = Screens.GridTable(frm, "dgv_Punch")
            Assert.Equal(3, dtDay.Rows.Count)
            Assert.Equal(1, dtDay.Select("Card_Number='102' and Punch_Tag='Manual'").Length)
        Finally
            frm.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub LeaveAndOnDutyAreAssignedAndDeleted()
        db.Execute("insert into emp_common_master (id, name, tag_type) values (7, 'Casual Leave', 'LEAVETYPE')")
        Dim frm As New frmLevEntry("NEW", "Employee Leave Entry", "1", Nothing, "LEAVEFROM_EMP", New Date(2024, 3, 11), New Date(2024, 3, 12), "Asha", 0, "SQL")
        Screens.Open(frm)
        Screens.Click(frm, "btn_Save")
        Assert.Equal(1, Count("select count(*) from emp_leave_entry where employee_id=1 and leave_id=7 and leave_from='2024-03-11' and leave_till='2024-03-12'"))

        frm = New frmLevEntry("NEW", "Employee On Duty Entry", "1", Nothing, "ONDUTYFROM_EMP", New Date(2024, 3, 12), New Date(2024, 3, 13), "Asha", 0, "SQL")
        Screens.Open(frm)
        Screens.Click(frm, "btn_Save")
        Assert.Contains("already has Casual Leave", Screens.Messages(0))
        Screens.Find(Of DateTimePicker)(frm, "dtp_From").Value = New Date(2024, 3, 13)
        Screens.Click(frm, "btn_Save")
        frm.Dispose()
        Assert.Equal(1, Count("select count(*) from emp_leave_entry where employee_id=1 and leave_id=1006 and leave_from='2024-03-13'"))

        frm = New frmLevEntry("MODIFY", "Employee On Duty Entry", "1", Nothing, "LEAVE_DELETE", Nothing, Nothing, "Asha", 0, "SQL")
        Screens.Open(frm)
        Dim dtLeave As DataTable = Screens.GridTable(frm, "dgv_Leave")
        Assert.Equal(1, dtLeave.Rows.Count)
        dtLeave.Rows(0)("chk") = 1
        Screens.Click(frm, "btn_Delete")
        frm.Dispose()
        Assert.Equal(0, Count("select count(*) from emp_leave_entry where leave_id=7"))
        Assert.Equal(1, Count("select count(*) from emp_leave_entry where leave_id=1006"))
    End Sub

    <Fact>
    Public Sub ShiftIsAssignedToTheChosenDays()
        db.Execute("insert into shift_master (id, name, shift_start, shift_end) values (2, 'Night', '1900-01-01 22:00', '1900-01-01 06:00')")
        db.Execute("insert into grp_master_assign (grp_id, shift_id) values (30, 1)")
        db.Execute("insert into grp_master_assign (grp_id, shift_id) values (30, 2)")
        db.Execute("insert into emp_shift_schedule (employee_id, month_date, shift_id, roster_id) values (1, '2024-03-05', 1, 4)")
        Dim frm As New frmManual_Shift(4, 30, "1", New Date(2024, 3, 5), New Date(2024, 3, 7), "SQL")
        Screens.Open(frm)
        Dim cbo As ComboBox = Screens.Find(Of ComboBox)(frm, "cbo_Shift")
        Assert.Equal(3, cbo.Items.Count)
        cbo.SelectedValue = 2
        Screens.Click(frm, "btn_Save")
        frm.Dispose()
        Assert.Equal(3, Count("select count(*) from emp_shift_schedule where employee_id=1 and shift_id=2 and roster_id=4 and month_date between '2024-03-05' and '2024-03-07'"))
        Assert.Equal(3, Count("select count(*) from emp_shift_schedule"))
    End Sub
End Class
