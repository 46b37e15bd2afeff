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

    Private Shared Sub SetDate(ByVal parent As Control, ByVal strName As String, ByVal dtValue As Date)
        Ui.Find(Of DateTimePicker)(parent, strName).Value = dtValue
    End Sub

    <Fact>
    Public Sub MonthIsProcessedForTheTickedEmployees()
        Staff.Punch(db, "101", "2024-03-04 09:02", "2024-03-04 18:10", "2024-03-05 09:40", "2024-03-05 17:00")
        Staff.Punch(db, "102", "2024-03-04 09:00")
        Ui.Run(Sub()
                   Dim frm As Form = Staff.Host(New UserControl_Attendance("CALCULATE_DAYS", "Calculate Monthly Attendance"))
                   Staff.GridTable(frm, "dgv_Emp").Select("[Employee Code]='E101'")(0)("chk") = 1
                   SetDate(frm, "dtp_From", New Date(2024, 3, 1))
                   SetDate(frm, "dtp_To", New Date(2024, 3, 31))
                   Ui.Click(frm, "btn_Process")
                   frm.Close()
               End Sub)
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
        Dim seen As List(Of String) = Ui.Run(
            Sub()
                Dim frm As Form = Staff.Host(New UserControl_Attendance("PUNCH", "Attendance Log Details"))
                SetDate(frm, "dtp_From", New Date(2024, 3, 1))
                SetDate(frm, "dtp_To", New Date(2024, 3, 31))
                Staff.SelectRow(frm, "dgv_Emp", "Employee Code", "E101")
                SetDate(frm, "dtp_PunchTime", New Date(2024, 3, 6, 9, 15, 0))
                Ui.Click(frm, "btn_New")
                Assert.Equal(1, Count("select count(*) from Tran_DeviceAttRec where Card_Number='101' and Att_PunchRecDate='2024-03-06 09:15' and Punch_Tag='Manual' and Emp_id=1"))
                Ui.Click(frm, "btn_New")
                Assert.Equal(1, Count("select count(*) from Tran_DeviceAttRec"))

                Assert.Equal(1, Staff.GridTable(frm, "dgv_Punch").Rows.Count)
                Staff.SelectRow(frm, "dgv_Punch", "Card_Number", "101")
                SetDate(frm, "dtp_PunchTime", New Date(2024, 3, 6, 8, 55, 0))
                Ui.Click(frm, "btn_Modify")
                Assert.Equal(1, Count("select count(*) from Tran_DeviceAttRec where Card_Number='101' and Att_PunchRecDate='2024-03-06 08:55'"))
                Assert.Equal(1, Count("select count(*) from Tran_DeviceAttRec"))

                Staff.SelectRow(frm, "dgv_Punch", "Card_Number", "101")
                Staff.ClickNo(frm, "btn_Delete")
                Assert.Equal(1, Count("select count(*) from Tran_DeviceAttRec"))
                Ui.Click(frm, "btn_Delete")
                Assert.Equal(0, Count("select count(*) from Tran_DeviceAttRec"))
                frm.Close()
            End Sub, AddressOf Staff.Answering)
        Assert.Contains(seen, Function(s) s.Contains("already has a punch at 06/03/2024 09:15"))
    End Sub

    <Fact>
    Public Sub DateWisePunchesListEveryEmployeeOfTheDay()
        Staff.Punch(db, "101", "2024-03-04 09:02", "2024-03-05 09:00")
        Staff.Punch(db, "102", "2024-03-04 08:58")
        Ui.Run(Sub()
                   Dim frm As Form = Staff.Host(New UserControl_Attendance("PUNCH_DAILY", "Date Wise Attendance Log Details "))
                   SetDate(frm, "dtp_From", New Date(2024, 3, 4))
                   Ui.Click(frm, "btn_Show")
                   Assert.Equal(2, Staff.GridTable(frm, "dgv_Punch").Rows.Count)
                   Staff.SelectRow(frm, "dgv_Emp", "Employee Code", "E102")
                   SetDate(frm, "dtp_PunchTime", New Date(2024, 3, 4, 18, 5, 0))
                   Ui.Click(frm, "btn_New")
                   Dim dtDay As DataTable = Staff.GridTable(frm, "dgv_Punch")
                   Assert.Equal(3, dtDay.Rows.Count)
                   Assert.Equal(1, dtDay.Select("Card_Number='102' and Punch_Tag='Manual'").Length)
                   frm.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub LeaveAndOnDutyAreAssignedAndDeleted()
        db.Execute("insert into emp_common_master (id, name, tag_type) values (7, 'Casual Leave', 'LEAVETYPE')")
        Dim seen As List(Of String) = Ui.Run(
            Sub()
                Ui.Click(Ui.Open(New frmLevEntry("NEW", "Employee Leave Entry", "1", Nothing, "LEAVEFROM_EMP", New Date(2024, 3, 11), New Date(2024, 3, 12), "Asha", 0, "SQL")), "btn_Save")
                Assert.Equal(1, Count("select count(*) from emp_leave_entry where employee_id=1 and leave_id=7 and leave_from='2024-03-11' and leave_till='2024-03-12'"))

                Dim frm As Form = Ui.Open(New frmLevEntry("NEW", "Employee On Duty Entry", "1", Nothing, "ONDUTYFROM_EMP", New Date(2024, 3, 12), New Date(2024, 3, 13), "Asha", 0, "SQL"))
                Ui.Click(frm, "btn_Save")
                Assert.Equal(0, Count("select count(*) from emp_leave_entry where leave_id=1006"))
                SetDate(frm, "dtp_From", New Date(2024, 3, 13))
                Ui.Click(frm, "btn_Save")
                Assert.Equal(1, Count("select count(*) from emp_leave_entry where employee_id=1 and leave_id=1006 and leave_from='2024-03-13'"))

                frm = Ui.Open(New frmLevEntry("MODIFY", "Employee On Duty Entry", "1", Nothing, "LEAVE_DELETE", Nothing, Nothing, "Asha", 0, "SQL"))
                Dim dtLeave As DataTable = Staff.GridTable(frm, "dgv_Leave")
                Assert.Equal(1, dtLeave.Rows.Count)
                dtLeave.Rows(0)("chk") = 1
                Ui.Click(frm, "btn_Delete")
                frm.Close()
            End Sub)
        Assert.Contains(seen, Function(s) s.Contains("already has Casual Leave from 11/03/2024 to 12/03/2024"))
        Assert.Equal(0, Count("select count(*) from emp_leave_entry where leave_id=7"))
        Assert.Equal(1, Count("select count(*) from emp_leave_entry where leave_id=1006"))
    End Sub

    <Fact>
    Public Sub ShiftIsAssignedToTheChosenDays()
        db.Execute("insert into shift_master (id, name, shift_start, shift_end) values (2, 'Night', '1900-01-01 22:00', '1900-01-01 06:00')")
        db.Execute("insert into grp_master_assign (grp_id, shift_id) values (30, 1)")
        db.Execute("insert into grp_master_assign (grp_id, shift_id) values (30, 2)")
        db.Execute("insert into emp_shift_schedule (employee_id, month_date, shift_id, roster_id) values (1, '2024-03-05', 1, 4)")
        Ui.Run(Sub()
                   Dim frm As Form = Ui.Open(New frmManual_Shift(4, 30, "1", New Date(2024, 3, 5), New Date(2024, 3, 7), "SQL"))
                   Dim cbo As ComboBox = Ui.Find(Of ComboBox)(frm, "cbo_Shift")
                   Assert.Equal(3, cbo.Items.Count)
                   cbo.SelectedValue = 2
                   Ui.Click(frm, "btn_Save")
               End Sub)
        Assert.Equal(3, Count("select count(*) from emp_shift_schedule where employee_id=1 and shift_id=2 and roster_id=4 and month_date between '2024-03-05' and '2024-03-07'"))
        Assert.Equal(3, Count("select count(*) from emp_shift_schedule"))
    End Sub
End Class
