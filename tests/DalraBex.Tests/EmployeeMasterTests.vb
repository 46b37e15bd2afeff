Imports DalraBex
Imports Xunit

''' <summary>
''' The employee master and the list screen that hosts it (UserControlMain "EMPMST"): an employee
''' added, changed with his qualifications, experience, earnings, leave opening and roster, and
''' deleted once nothing refers to him.
''' </summary>
<Collection("Database")>
Public Class EmployeeMasterTests
    Private ReadOnly db As Database

    Public Sub New(ByVal db As Database)
        Me.db = db
        m_Variable.blnSqlServer = True
        m_Variable.intGlobalUserID = 1
        For Each strTable As String In {"employees", "emp_qualification", "emp_experience", "emp_allowance_tra", "emp_leave_tra", "emp_leave_entry", "emp_shift_schedule", "roster_master", "login_info", "emp_attendance_tra"}
            db.Execute("delete from " & strTable)
        Next
        For Each strSql As String In {
            "delete from branch_master where id=71", "insert into branch_master (id, name, prefix, numeric_width, pad_char) values (71, 'Pune', 'PN', 4, '0')",
            "delete from category_master_tra where id=72", "insert into category_master_tra (id, name, first_weekly_off, second_weekly_off) values (72, 'Operators', 'Sunday', 'None')",
            "delete from emp_common_master where id between 73 and 79",
            "insert into emp_common_master (id, name, tag_type) values (73, 'Assembly', 'DEPARTMENT')",
            "insert into emp_common_master (id, name, tag_type) values (74, 'Fitter', 'DESIGNATION')",
            "insert into emp_common_master (id, name, tag_type) values (75, 'Line', 'SHIFTGROUP')",
            "insert into emp_common_master (id, name, disp_name, tag_type) values (76, 'Casual Leave', 'CL', 'LEAVETYPE')",
            "insert into emp_common_master (id, name, tag_type) values (77, 'Graduate', 'QUALIFICATION')",
            "insert into emp_common_master (id, name, tag_type) values (79, 'Basic', 'EARNING')",
            "delete from shift_master where id=78", "insert into shift_master (id, name, shift_start, shift_end) values (78, 'First', '1900-01-01 06:00', '1900-01-01 14:00')",
            "delete from grp_master_assign where grp_id=75", "insert into grp_master_assign (grp_id, shift_id, applicable_month) values (75, 78, '2000-01-01')"}
            db.Execute(strSql)
        Next
    End Sub

    Private Function Scalar(ByVal strSql As String) As String
        Dim dt As DataTable = db.Query(strSql)
        Return If(dt.Rows.Count = 0, "", dt.Rows(0)(0).ToString)
    End Function

    Private Shared Sub SetText(ByVal parent As Control, ByVal strName As String, ByVal strText As String)
        Ui.Find(Of Control)(parent, strName).Text = strText
    End Sub

    ''' <summary>The list screen of the employees, shown in a window as TimeMain shows it in its panel.</summary>
    Private Shared Function EmployeeList() As UserControlMain
        Dim host As New Form With {.Size = New Size(900, 600)}
        Dim uc As New UserControlMain("EMPMST", "Employee Information")
        host.Controls.Add(uc)
        host.Show()
        Application.DoEvents()
        Return uc
    End Function

    <Fact>
    Public Sub NewEmployeeGetsTheBranchCodeAndIsRefusedTwice()
        db.Execute("delete from country_state_city where id=81")
        db.Execute("insert into country_state_city (id, name, parent_id, tag_type) values (81, 'Nepal', 0, 'COUNTRY')")
        Dim seen As List(Of String) = Ui.Run(
            Sub()
                For Each strCard As String In {"501", "501"}
                    Dim frm As frm_EmployeeMaster = Ui.Open(New frm_EmployeeMaster("NEW", 0, Nothing, "", "SQL"))
                    SetText(frm, "ddl_Branch", "Pune")
                    SetText(frm, "txt_CardNo", strCard)
                    SetText(frm, "txt_EmpFName", "Asha")
                    SetText(frm, "ddl_Gender", "Female")
                    SetText(frm, "ddl_Department", "Assembly")
                    SetText(frm, "ddl_EmpGroup", "Operators")
                    SetText(frm, "ddl_ShiftGroup", "Line")
                    Ui.Find(Of CheckBox)(frm, "chk_AllTabs").Checked = True
                    SetText(frm, "txt_BankBranch", "Camp")
                    SetText(frm, "ddl_Country_Res", "Nepal")
                    Ui.Click(frm, "btn_Save")
                    If frm.Visible Then frm.Close()
                Next
            End Sub)
        Assert.Equal("1", Scalar("select count(*) from employees"))
        ' The code is the branch prefix and the employee id padded to the branch's width.
        Assert.Equal("PN0001|501|Asha|71|73|72|75|78", Scalar("select employee_code + '|' + card_no + '|' + employee_fname + '|' + cast(branch_id as varchar(9)) + '|' + cast(department_id as varchar(9)) + '|' + cast(category_id as varchar(9)) + '|' + cast(shift_groupid as varchar(9)) + '|' + cast(shift_id as varchar(9)) from employees"))
        Assert.Equal("81|Camp", Scalar("select cast(res_country_id as varchar(9)) + '|' + bank_branch_name from employees"))
        Assert.Contains(seen, Function(s) s.Contains("Duplicate"))
    End Sub

    Private Sub AddEmployee()
        db.Execute("insert into employees (employee_id, employee_code, card_no, employee_fname, gender, branch_id, department_id, category_id, shift_groupid, shift_id, is_active) values (1, 'PN0001', '501', 'Asha', 'Female', 71, 73, 72, 75, 78, 1)")
    End Sub

    ''' <summary>The cell texts of a calendar grid.</summary>
    Private Shared Function Cells(ByVal frm As Form, ByVal strGrid As String) As List(Of String)
        Return Ui.Find(Of DataGridView)(frm, strGrid).Rows.Cast(Of DataGridViewRow).SelectMany(Function(r) r.Cells.Cast(Of DataGridViewCell)).Select(Function(c) c.Value.ToString).ToList
    End Function

    <Fact>
    Public Sub EmployeeIsChangedWithQualificationExperienceEarningLeaveAndRoster()
        AddEmployee()
        Dim dtMonth As New Date(Date.Today.Year, Date.Today.Month, 1)
        db.Execute("insert into emp_leave_entry (employee_id, leave_id, leave_from, leave_till, is_approved) values (1, 76, '" & dtMonth.AddDays(2).ToString("yyyy-MM-dd") & "', '" & dtMonth.AddDays(3).ToString("yyyy-MM-dd") & "', 'Y')")
        db.Execute("insert into roster_master (id, name, category_id, shift_grp_id, start_date, end_date, first_weekly_off, second_weekly_off, on_days) values (5, 'Line Roster', 72, 75, '" & dtMonth.ToString("yyyy-MM-dd") & "', '" & dtMonth.AddMonths(1).AddDays(-1).ToString("yyyy-MM-dd") & "', 'Sunday', 'None', '7')")
        Dim leaveDays As List(Of String) = Nothing, shiftDays As List(Of String) = Nothing
        Dim decBalance As Decimal, intRosters As Integer
        Ui.Run(Sub()
                   Dim uc As UserControlMain = EmployeeList()
                   Ui.Click(uc, "btn_Modify")
                   uc.FindForm.Close()
               End Sub,
               Function(f As Form)
                   If f.Name <> "frm_EmployeeMaster" Then Return False
                   SetText(f, "txt_EmpLName", "Rao")
                   ' As a click does, the check box takes the focus before it shows every tab.
                   Dim chkAll As CheckBox = Ui.Find(Of CheckBox)(f, "chk_AllTabs")
                   chkAll.Select()
                   chkAll.Checked = True
                   Dim tabs As TabControl = Ui.Find(Of TabControl)(f, "tc_EmpDetails")
                   tabs.SelectTab("tb_QualificationNExperience")
                   Ui.Click(f, "btn_NewQ")
                   Dim dgvQ As DataGridView = Ui.Find(Of DataGridView)(f, "dgv_Qualification")
                   dgvQ.Rows(dgvQ.Rows.Count - 1).Cells("class_name").Value = "Graduate"
                   dgvQ.Rows(dgvQ.Rows.Count - 1).Cells("college_name").Value = "Pune University"
                   Ui.Click(f, "btn_SaveQ")
                   Ui.Click(f, "btn_NewE")
                   Dim dgvE As DataGridView = Ui.Find(Of DataGridView)(f, "dgv_Experience")
                   dgvE.Rows(dgvE.Rows.Count - 1).Cells("previous_company").Value = "Deccan Forge"
                   dgvE.Rows(dgvE.Rows.Count - 1).Cells("total_exp").Value = "3"
                   Ui.Click(f, "btn_SaveE")
                   tabs.SelectTab("tb_AlwDed")
                   Ui.Click(f, "btn_AlwModify")
                   CType(Ui.Find(Of DataGridView)(f, "dgv_Earning").DataSource, DataTable).Select("alw_id=79")(0)("rate") = 15000D
                   Ui.Click(f, "btn_AlwSave")
                   tabs.SelectTab("tb_Leave")
                   Ui.Click(f, "btn_ModifyLeave")
                   Dim dgvL As DataGridView = Ui.Find(Of DataGridView)(f, "dgv_LeaveDetail")
                   dgvL.CurrentCell = dgvL.Rows(0).Cells("opening")
                   dgvL.BeginEdit(True)
                   dgvL.EditingControl.Text = "12"
                   dgvL.EndEdit()
                   Ui.Click(f, "btn_SaveLeave")
                   decBalance = CDec(CType(dgvL.DataSource, DataTable).Select("leave_id=76")(0)("balance"))
                   leaveDays = Cells(f, "dgv_LeaveCalender")
                   tabs.SelectTab("Tb_Personal_Info")
                   ' Choosing the shift group again lists its shifts and the rosters of the group.
                   Dim ddlGroup As ComboBox = Ui.Find(Of ComboBox)(f, "ddl_ShiftGroup")
                   ddlGroup.SelectedIndex = -1
                   ddlGroup.Text = "Line"
                   SetText(f, "ddl_ShiftRoster", "Line Roster")
                   tabs.SelectTab("tb_Shift")
                   Ui.Click(f, "btn_Roster")
                   shiftDays = Cells(f, "dgv_ShiftCalender")
                   ' A month chosen in the picker, as with the < > buttons, lists that month's rosters.
                   Dim dtpShift As DateTimePicker = Ui.Find(Of DateTimePicker)(f, "dtp_ShiftMonth")
                   dtpShift.Value = dtpShift.Value.AddMonths(1)
                   dtpShift.Value = dtpShift.Value.AddMonths(-1)
                   intRosters = Ui.Find(Of ComboBox)(f, "ddl_ShiftScheduler").Items.Count
                   Ui.Click(f, "btn_Save")
                   Return True
               End Function)
        Assert.Equal("Rao", Scalar("select employee_lname from employees where employee_id=1"))
        Assert.Equal("", Scalar("select paygroup_id from employees where employee_id=1"))
        Assert.Equal("Graduate|Pune University", Scalar("select class_name + '|' + college_name from emp_qualification where employee_id=1"))
        Assert.Equal("Deccan Forge|3", Scalar("select previous_company + '|' + total_exp from emp_experience where employee_id=1"))
        Assert.Equal(15000D, CDec(Scalar("select rate from emp_allowance_tra where employee_id=1 and alw_nature='E' and alw_id=79")))
        ' Two days of the twelve opened are taken.
        Assert.Equal(12D, CDec(Scalar("select opening from emp_leave_tra where employee_id=1 and leave_id=76 and leave_year=" & dtMonth.Year)))
        Assert.Equal(10D, decBalance)
        Assert.Contains("3-CL", leaveDays)
        Assert.Equal(Date.DaysInMonth(dtMonth.Year, dtMonth.Month).ToString, Scalar("select count(*) from emp_shift_schedule where employee_id=1 and roster_id=5"))
        Assert.Contains(shiftDays, Function(d) d.EndsWith("-First"))
        Assert.Contains(shiftDays, Function(d) d.EndsWith("-WO"))
        Assert.Equal(1, intRosters)
    End Sub

    <Fact>
    Public Sub EmployeeInUseIsKeptAndDeletedOnceFree()
        AddEmployee()
        db.Execute("insert into emp_qualification (sno, employee_id, class_name) values (1, 1, 'Graduate')")
        db.Execute("insert into login_info (id, login_name, user_password, emp_id) values (91, 'asha', 'x', 1)")
        Dim seen As List(Of String) = Ui.Run(Sub() Ui.Click(EmployeeList(), "btn_Delete"))
        Assert.Contains(seen, Function(s) s.Contains("in use"))
        Assert.Equal("1", Scalar("select count(*) from employees"))
        db.Execute("delete from login_info")
        Ui.Run(Sub() Ui.Click(EmployeeList(), "btn_Delete"))
        Assert.Equal("0", Scalar("select count(*) from employees"))
        Assert.Equal("0", Scalar("select count(*) from emp_qualification"))
    End Sub

    <Fact>
    Public Sub LeaveIsEnteredOnTheEmployeesLeaveCalendar()
        AddEmployee()
        Dim dtMonth As New Date(Date.Today.Year, Date.Today.Month, 1)
        Dim leaveDays As List(Of String) = Nothing
        Dim tabs As New List(Of String)
        Ui.Run(Sub()
                   Dim host As New Form With {.Size = New Size(900, 600)}
                   Dim uc As New UserControlMain("LEAVE_ENTRY", "Employee Leave Information")
                   host.Controls.Add(uc)
                   host.Show()
                   Application.DoEvents()
                   Assert.False(Ui.Find(Of Button)(uc, "btn_New").Enabled)
                   Ui.Click(uc, "btn_Modify")
                   host.Close()
               End Sub,
               Function(f As Form)
                   If f.Name = "frm_EmployeeMaster" Then
                       tabs.AddRange(Ui.Find(Of TabControl)(f, "tc_EmpDetails").TabPages.Cast(Of TabPage).Select(Function(t) t.Name))
                       ' The 10th and 11th of the month, right-clicked: Assign Leave.
                       Dim dgv As DataGridView = Ui.Find(Of DataGridView)(f, "dgv_LeaveCalender")
                       dgv.ClearSelection()
                       For Each cell As DataGridViewCell In dgv.Rows.Cast(Of DataGridViewRow).SelectMany(Function(r) r.Cells.Cast(Of DataGridViewCell))
                           If cell.Value.ToString = "10" Or cell.Value.ToString = "11" Then cell.Selected = True
                       Next
                       CType(f.Controls.Find("dgv_LeaveCalender", True)(0).ContextMenuStrip.Items("AssignShiftToolStripMenuItem"), ToolStripMenuItem).PerformClick()
                       leaveDays = Cells(f, "dgv_LeaveCalender")
                       f.Close()
                       Return True
                   End If
                   If f.Name = "frmLevEntry" Then
                       Ui.Find(Of ComboBox)(f, "cbo_Leave").SelectedValue = 76
                       Ui.Click(f, "btn_Save")
                       Return True
                   End If
                   Return False
               End Function)
        ' Only the leave tab is shown.
        Assert.Equal(New String() {"tb_Leave"}, tabs.ToArray)
        Assert.Equal(dtMonth.AddDays(9).ToString("yyyy-MM-dd") & "|" & dtMonth.AddDays(10).ToString("yyyy-MM-dd"), Scalar("select convert(varchar(10), leave_from, 120) + '|' + convert(varchar(10), leave_till, 120) from emp_leave_entry where employee_id=1 and leave_id=76"))
        Assert.Contains("10-CL", leaveDays)
        Assert.Contains("11-CL", leaveDays)
    End Sub
End Class
