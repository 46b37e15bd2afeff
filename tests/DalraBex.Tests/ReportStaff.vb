Imports BCLWeldaRo
Imports DalraBex

''' <summary>
''' The staff the report tests read, laid in again when another test has cleared it: company 21
''' (Report Works) with branches North (21) and South (22); employees 2101 Anil (North, Stores21,
''' card 21001), 2102 Bina (South, Sales21, card 21002) and 2103 Chetan (North, Stores21, joined on
''' 10 June 2024), all Clerk21, grade G21, shift Day21 (09:00-18:00) of shift group Group21, Sundays
''' off. In the week of 3 June Anil is on time on the 3rd, 15 minutes late on the 4th, 40 minutes
''' early on the 5th, absent on the 6th and 95 minutes over on the 7th, on leave (Casual21, 10 days
''' a year) on the 8th and on duty on the 10th; Bina works the 3rd only. Anil earns Basic21 3000 less
''' PF21 200 and has a photo. Device 21 (Gate21), memo template 21. June is processed
''' (ATTENDANCE_PROCESS_ALL) for all three.
''' </summary>
Public Module ReportStaff
    Public ReadOnly June As New Date(2024, 6, 1)
    Public ReadOnly Week As New Date(2024, 6, 3)

    Public Sub Ensure(ByVal db As Database)
        m_Variable.intGlobalUserID = 1
        m_Variable.blnGlobalLicExpired = False
        If db.Query("select a.emp_id from emp_attendance_tra a, employees e, branch_master b, Device_info d, company_detail c, tbl_TemplateConfig t " &
                    "where a.emp_id=2101 and e.employee_id=2103 and b.id=22 and d.Dev_Id=21 and c.id=21 and t.id=21").Rows.Count > 0 Then Exit Sub
        For Each strSql As String In {"delete from employees where employee_id in (2101,2102,2103)", "delete from company_detail where id=21",
                                      "delete from branch_master where id in (21,22)", "delete from emp_common_master where id between 2130 and 2139",
                                      "delete from shift_master where id=2101", "delete from category_master_tra where id=2101",
                                      "delete from Tran_DeviceAttRec where Emp_id in (2101,2102)", "delete from emp_attendance_tra where emp_id in (2101,2102,2103)",
                                      "delete from emp_leave_entry where employee_id=2101", "delete from emp_leave_tra where employee_id=2101",
                                      "delete from emp_allowance_tra where employee_id=2101", "delete from emp_image where employee_id=2101",
                                      "delete from Device_info where Dev_Id=21", "delete from grp_master_assign where grp_id=2137", "delete from tbl_TemplateConfig where id=21"}
            db.Execute(strSql)
        Next
        If db.Query("select id from login_info where id=1").Rows.Count = 0 Then db.Execute("insert into login_info (id, login_name, user_password) values (1, 'admin', 'x')")
        db.Execute("insert into company_detail (id, code, company_nm, addressL1) values (21, 'C21', 'Report Works', 'Mill Road')")
        db.Execute("insert into branch_master (id, name) values (21, 'North'), (22, 'South')")
        db.Execute("insert into emp_common_master (id, name, tag_type) values (2130, 'Stores21', 'DEPARTMENT'), (2131, 'Sales21', 'DEPARTMENT'), (2132, 'Clerk21', 'DESIGNATION'), (2133, 'G21', 'GRADE'), (2134, 'Casual21', 'LEAVETYPE')")
        db.Execute("insert into shift_master (id, name, shift_start, shift_end, shift_minute, expected_minute) values (2101, 'Day21', '1900-01-01 09:00', '1900-01-01 18:00', 540, 540)")
        db.Execute("insert into category_master_tra (id, name, first_weekly_off) values (2101, 'Staff21', 'Sunday')")
        db.Execute("insert into employees (employee_id, employee_code, employee_fname, employee_lname, gender, comp_id, branch_id, department_id, designation_id, grade_id, category_id, card_no, shift_id, ot_alwd, join_date, email) values " &
                   "(2101, 'R2101', 'Anil', 'Das', 'Male', 21, 21, 2130, 2132, 2133, 2101, '21001', 2101, 'Yes', '2024-01-01', 'anil@example.org')," &
                   "(2102, 'R2102', 'Bina', 'Sen', 'Female', 21, 22, 2131, 2132, 2133, 2101, '21002', 2101, 'Yes', '2024-01-01', 'bina@example.org')," &
                   "(2103, 'R2103', 'Chetan', 'Roy', 'Male', 21, 21, 2130, 2132, 2133, 2101, '21003', 2101, 'Yes', '2024-06-10', 'chetan@example.org')")
        db.Execute("insert into emp_leave_tra (employee_id, leave_id, leave_year, opening, encash) values (2101, 2134, 2024, 10, 0)")
        db.Execute("insert into emp_leave_entry (employee_id, leave_id, leave_from, leave_till, is_approved, reason) values (2101, 2134, '2024-06-08', '2024-06-08', 'A', 'Family'), (2101, 1006, '2024-06-10', '2024-06-10', 'A', 'Site visit')")
        db.Execute("insert into emp_allowance_tra (employee_id, alw_id, alw_nature, rate) values (2101, 2135, 'E', 3000), (2101, 2136, 'D', 200)")
        db.Execute("insert into emp_common_master (id, name, tag_type) values (2135, 'Basic21', 'ALLOWANCE'), (2136, 'PF21', 'DEDUCTION')")
        db.Execute("insert into emp_common_master (id, name, tag_type) values (2137, 'Group21', 'SHIFTGROUP')")
        db.Execute("insert into grp_master_assign (grp_id, shift_id, applicable_month) values (2137, 2101, '2024-06-01')")
        db.Execute("update employees set shift_groupid=2137, left_date='1900-01-01' where employee_id in (2101, 2102, 2103)")
        db.Execute("insert into emp_image (employee_id, img_data) values (2101, 0x89504E47)")
        db.Execute("insert into Device_info (Dev_Id, Dev_Code, Dev_Name, Dev_Location) values (21, '21', 'Gate21', 21)")
        db.Execute("insert into tbl_TemplateConfig (id, Process_tag, mailheader, template_details) values (21, 'MEMO', 'Late Memo', 'You came late.')")
        db.Execute("insert into Tran_DeviceAttRec (Emp_id, Card_Number, Att_PunchRecDate, Punch_RawDate, Dev_Id, Punch_Tag) values " &
                   "(2101, '21001', '2024-06-03 09:00', '2024-06-03 09:00', '21', 'Device'), (2101, '21001', '2024-06-03 18:00', '2024-06-03 18:00', '21', 'Device')," &
                   "(2101, '21001', '2024-06-04 09:15', '2024-06-04 09:15', '21', 'Device'), (2101, '21001', '2024-06-04 18:00', '2024-06-04 18:00', '21', 'Device')," &
                   "(2101, '21001', '2024-06-05 09:00', '2024-06-05 09:00', '21', 'Device'), (2101, '21001', '2024-06-05 17:20', '2024-06-05 17:20', '21', 'Device')," &
                   "(2101, '21001', '2024-06-07 08:55', '2024-06-07 08:55', '21', 'Device'), (2101, '21001', '2024-06-07 19:30', '2024-06-07 19:30', '21', 'Device')," &
                   "(2102, '21002', '2024-06-03 09:00', '2024-06-03 09:00', '21', 'Device'), (2102, '21002', '2024-06-03 18:00', '2024-06-03 18:00', '21', 'Device')")
        Select_Employees(2101, 2102, 2103)
        Using cm As New BCLCommonMaster(m_Variable.G_ConString, "ATTENDANCE_PROCESS_ALL", "SQL", 1)
            cm.Execute_StoredProcedure(m_Variable.strstaticTable, June, June.AddMonths(1).AddDays(-1), 0, "SQL")
        End Using
    End Sub

    ''' <summary>Puts the employees in this session's selection table, as a report screen does.</summary>
    Public Sub Select_Employees(ByVal ParamArray ids() As Integer)
        Dim dt As New DataTable
        dt.Columns.Add("employee_id", GetType(String))
        For Each id As Integer In ids
            dt.Rows.Add(id.ToString)
        Next
        ModGeneral.CraeteStaticBulk_EmpTable(dt, "SQL")
    End Sub
End Module
