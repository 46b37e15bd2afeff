Imports DalraBex
Imports Xunit

''' <summary>
''' The master screens, each opened directly (behind the licence gate) and driven through its own
''' buttons; what they stored is read back from the database.
''' </summary>
<Collection("Database")>
Public Class MasterScreenTests
    Private ReadOnly db As Database

    Public Sub New(ByVal db As Database)
        Me.db = db
        m_Variable.blnSqlServer = True
        m_Variable.intGlobalUserID = 1
    End Sub

    Private Function Scalar(ByVal strSql As String) As String
        Dim dt As DataTable = db.Query(strSql)
        Return If(dt.Rows.Count = 0, "", dt.Rows(0)(0).ToString)
    End Function

    Private Shared Sub SetText(ByVal parent As Control, ByVal strName As String, ByVal strText As String)
        Ui.Find(Of Control)(parent, strName).Text = strText
    End Sub

    <Fact>
    Public Sub NameMasterIsAddedRefusedTwiceAndChanged()
        db.Execute("delete from emp_common_master where tag_type='RELIGION'")
        Dim seen As List(Of String) = Ui.Run(
            Sub()
                ' The employee master opens it with the name typed there.
                Ui.Click(Ui.Open(New frm_CommonMaster("NEW", "Religion Master (New)", "Name", "RELIGION", 0, Nothing, "Parsi", "SQL")), "btn_Save")
                Dim frmTwice As frm_CommonMaster = Ui.Open(New frm_CommonMaster("NEW", "Religion Master (New)", "Name", "RELIGION", 0, Nothing, "parsi ", "SQL"))
                Ui.Click(frmTwice, "btn_Save")
                frmTwice.Close()
            End Sub)
        Assert.Equal("1", Scalar("select count(*) from emp_common_master where tag_type='RELIGION'"))
        Assert.Contains(seen, Function(s) s.Contains("already exists"))
        Dim intId As Integer = CInt(Scalar("select id from emp_common_master where tag_type='RELIGION'"))
        Dim dtList As DataTable = db.Query("select * from emp_common_master where tag_type='RELIGION'")
        Ui.Run(Sub()
                   Dim frm As frm_CommonMaster = Ui.Open(New frm_CommonMaster("MODIFY", "Religion Information", "Name", "RELIGION", intId, dtList, "", "SQL"))
                   Assert.Equal("Parsi", Ui.Find(Of TextBox)(frm, "txt_Name").Text)
                   SetText(frm, "txt_Name", "Zoroastrian")
                   Ui.Click(frm, "btn_Save")
               End Sub)
        Assert.Equal("Zoroastrian", Scalar("select name from emp_common_master where id=" & intId))
    End Sub

    <Fact>
    Public Sub DeviceIsAddedWithinTheLicenceAndChanged()
        db.Execute("delete from Device_info")
        db.Execute("delete from tbl_fkdevice_status")
        db.Execute("delete from branch_master where id=7")
        db.Execute("insert into branch_master (id, name) values (7, 'Depot')")
        m_Variable.intValid_Machine = 1
        Dim seen As List(Of String) = Ui.Run(
            Sub()
                For Each strCode As String In {"11", "12"}
                    Dim frm As frmDevice = Ui.Open(New frmDevice("NEW", 0, Nothing, "SQL"))
                    SetText(frm, "txt_DevCode", strCode)
                    SetText(frm, "txt_DevName", "Gate " & strCode)
                    SetText(frm, "txt_IP", "127.0.0." & strCode)
                    Ui.Click(frm, "btnSave")
                    If frm.Visible Then frm.Close()
                Next
            End Sub)
        ' The licence allows one machine: the second is refused.
        Assert.Equal("1", Scalar("select count(*) from Device_info"))
        Assert.Contains(seen, Function(s) s.Contains("licence allows 1"))
        Assert.Equal("Depot", Scalar("select b.name from Device_info a inner join branch_master b on a.Dev_Location=b.id"))

        m_Variable.intValid_Machine = 5
        db.Execute("insert into Device_info (Dev_Id, Dev_Code, Dev_Name, Dev_Location, Dev_ConType, Dev_Ip, Dev_PortNum) values (9, '19', 'Canteen', 7, 'NETWORK', '127.0.0.19', 5005)")
        Dim dtList As DataTable = db.Query("select * from Device_info")
        Dim intId As Integer = CInt(Scalar("select Dev_Id from Device_info where Dev_Code='11'"))
        seen = Ui.Run(
            Sub()
                Dim frm As frmDevice = Ui.Open(New frmDevice("MODIFY", intId, dtList, "SQL"))
                ' Another device's name is refused, a new one kept.
                SetText(frm, "txt_DevName", "Canteen")
                Ui.Click(frm, "btnSave")
                SetText(frm, "txt_DevName", "Main Gate")
                SetText(frm, "txt_DevCode", "21")
                Ui.Click(frm, "btnSave")
            End Sub)
        Assert.Contains(seen, Function(s) s.Contains("Device Name"))
        Assert.Equal("21|Main Gate", Scalar("select Dev_Code + '|' + Dev_Name from Device_info where Dev_Id=" & intId))
        Assert.Equal("21", Scalar("select device_id from tbl_fkdevice_status"))
    End Sub

    <Fact>
    Public Sub WizardSavesItsPagesInOrder()
        For Each strTable As String In {"company_detail", "branch_master", "category_master_tra", "grp_master_assign", "Device_info", "tbl_fkdevice_status"}
            db.Execute("delete from " & strTable)
        Next
        db.Execute("delete from emp_common_master where id in (1, 2, 3) or tag_type='SHIFTGROUP'")
        db.Execute("delete from shift_master where id not in (101, 102)")
        m_Variable.intValid_Machine = 5
        m_Variable.blnWizardOn = True
        Dim pages As New List(Of String)
        Ui.Run(Sub()
                   Dim wizard As frmWizard = Ui.Open(New frmWizard("SQL"))
                   Dim tabs As TabControl = Ui.Find(Of TabControl)(wizard, "TabControlWizard")
                   Dim fill As New Dictionary(Of String, String()) From {
                       {"frm_Company", {"txt_CompCode", "C01", "txt_CompName", "Acme Works", "txt_Address1", "1 Mill Road"}},
                       {"frm_BranchMaster", {"txt_BranchName", "Head Office", "txt_Prefix", "HO"}},
                       {"frm_CommonMaster", {"txt_Name", ""}},
                       {"frmShift_Master", {"txt_Name", "General"}},
                       {"frmGroup_Assignment", {"txt_Name", "Day Group"}},
                       {"frm_CategoryMaster", {"txt_Name", "Staff"}},
                       {"frmDevice", {"txt_DevCode", "1", "txt_DevName", "Reception", "txt_IP", "127.0.0.1"}}}
                   Do While Not wizard.IsDisposed
                       Dim page As Form = tabs.TabPages(0).Controls(0).Controls.OfType(Of Form).Single
                       pages.Add(page.Name & ":" & tabs.TabPages(0).Name)
                       Dim values() As String = fill(page.Name)
                       For i As Integer = 0 To values.Length - 1 Step 2
                           SetText(page, values(i), If(values(i + 1) = "", "Name " & pages.Count.ToString, values(i + 1)))
                       Next
                       If page.Name = "frmGroup_Assignment" Then
                           Dim dgv As DataGridView = Ui.Find(Of DataGridView)(page, "dgv_Shift")
                           CType(dgv.DataSource, DataTable).Rows(0)("chk") = 1
                       End If
                       Ui.Click(wizard, "btn_next")
                       If pages.Count > 12 Then Exit Do
                   Loop
               End Sub)
        Assert.Equal(9, pages.Count)
        Assert.Equal("frm_Company", pages(0).Split(":"c)(0))
        Assert.Equal("frmDevice", pages(8).Split(":"c)(0))
        Assert.False(m_Variable.blnWizardOn)
        Assert.Equal("Acme Works", Scalar("select company_nm from company_detail where id=1"))
        Assert.Equal("HO", Scalar("select prefix from branch_master where id=1"))
        Assert.Equal("DEPARTMENT,DESIGNATION,GRADE", String.Join(",", db.Query("select tag_type from emp_common_master where id in (1,2,3) order by id").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString)))
        Assert.Equal("General", Scalar("select b.name from grp_master_assign a inner join shift_master b on a.shift_id=b.id inner join emp_common_master c on c.id=a.grp_id where c.name='Day Group'"))
        Assert.Equal("Staff", Scalar("select distinct name from category_master_tra where id=1"))
        Assert.Equal("Reception", Scalar("select Dev_Name from Device_info where Dev_Id=1"))
    End Sub

    <Fact>
    Public Sub RosterIsSavedAndLaidOverTheTickedEmployees()
        db.Execute("delete from roster_master")
        db.Execute("delete from emp_shift_schedule")
        db.Execute("delete from employees where employee_id in (801, 802)")
        db.Execute("delete from category_master_tra where id=41")
        db.Execute("delete from emp_common_master where id=42")
        db.Execute("delete from grp_master_assign where grp_id=42")
        db.Execute("delete from shift_master where id=43")
        db.Execute("insert into category_master_tra (id, name) values (41, 'Workers')")
        db.Execute("insert into shift_master (id, name) values (43, 'Morning')")
        db.Execute("insert into emp_common_master (id, name, tag_type) values (42, 'Plant', 'SHIFTGROUP')")
        db.Execute("insert into grp_master_assign (grp_id, shift_id) values (42, 43)")
        db.Execute("insert into employees (employee_id, employee_code, employee_fname, gender, category_id, card_no) values (801, 'W801', 'Ravi', 'Male', 41, '801')")
        db.Execute("insert into employees (employee_id, employee_code, employee_fname, gender, category_id, card_no) values (802, 'W802', 'Mala', 'Female', 41, '802')")
        Ui.Run(Sub()
                   Dim frm As frm_RosterAssign = Ui.Open(New frm_RosterAssign("SQL"))
                   SetText(frm, "txt_Name", "March Plant")
                   SetText(frm, "ddl_EmpGroup", "Workers")
                   SetText(frm, "ddl_ShiftGroup", "Plant")
                   Ui.Find(Of DateTimePicker)(frm, "dtp_Start").Value = New Date(2024, 3, 1)
                   Ui.Find(Of DateTimePicker)(frm, "dtp_End").Value = New Date(2024, 3, 31)
                   Ui.Click(frm, "btn_Save")
                   Dim dt As DataTable = CType(Ui.Find(Of DataGridView)(frm, "dgv_Employee").DataSource, DataTable)
                   Assert.Equal(2, dt.Rows.Count)
                   dt.Select("employee_id=802")(0)("chk") = 1
                   Ui.Click(frm, "btn_Apply")
               End Sub)
        Dim strRoster As String = Scalar("select id from roster_master where name='March Plant'")
        Assert.Equal("41|42", Scalar("select cast(category_id as varchar(9)) + '|' + cast(shift_grp_id as varchar(9)) from roster_master"))
        ' March 2024 has five Sundays, its weekly off (shift 101); the other days get the morning shift.
        Assert.Equal("5", Scalar("select count(*) from emp_shift_schedule where employee_id=802 and shift_id=101"))
        Assert.Equal("26", Scalar("select count(*) from emp_shift_schedule where employee_id=802 and shift_id=43"))
        Assert.Equal("0", Scalar("select count(*) from emp_shift_schedule where employee_id=801"))
        Assert.Equal(strRoster, Scalar("select shift_roasterid from employees where employee_id=802"))
        ' Modify on the roster list opens the chosen roster, and saving changes it.
        Dim strShown As String = Nothing
        Ui.Run(Sub()
                   Dim uc As Control = Staff.Host(New UserControlMain("ROSTERMASTER", "Shift Roster")).Controls(0)
                   Ui.Click(uc, "btn_Modify")
                   uc.FindForm.Close()
               End Sub,
               Function(f As Form)
                   If TypeOf f IsNot frm_RosterAssign Then Return False
                   strShown = Ui.Find(Of Control)(f, "txt_Name").Text
                   SetText(f, "txt_Name", "March Line")
                   Ui.Click(f, "btn_Save")
                   f.Close()
                   Return True
               End Function)
        Assert.Equal("March Plant", strShown)
        Assert.Equal("1|March Line", Scalar("select cast(count(*) as varchar(9)) + '|' + max(name) from roster_master"))
    End Sub

    <Fact>
    Public Sub UserPermissionsAreSavedForTheTickedUser()
        db.Execute("delete from user_app_permission")
        db.Execute("delete from login_info where id=61")
        db.Execute("insert into login_info (id, login_name, user_password) values (61, 'auditor', 'x')")
        For Each strSql As String In {"delete from company_detail where id=62", "delete from branch_master where id=62", "delete from emp_common_master where id in (63, 64)", "delete from category_master_tra where id=65",
                                      "insert into company_detail (id, code, company_nm, addressL1) values (62, 'C62', 'North Co', 'x')", "insert into branch_master (id, name) values (62, 'North')",
                                      "insert into emp_common_master (id, name, tag_type) values (63, 'Stores', 'DEPARTMENT')", "insert into emp_common_master (id, name, tag_type) values (64, 'Clerk', 'DESIGNATION')",
                                      "insert into category_master_tra (id, name) values (65, 'Office')"}
            db.Execute(strSql)
        Next
        Ui.Run(Sub()
                   Dim frm As frm_UserPemission = Ui.Open(New frm_UserPemission("USERPERMISSION", "NEW", "User Pemission Information", 0, Nothing, "SQL"))
                   For Each pair As String() In {New String() {"dgv_user", "61"}, New String() {"dgv_Company", "62"}, New String() {"dgv_Branch", "62"}, New String() {"dgv_Department", "63"}, New String() {"dgv_Designation", "64"}, New String() {"dgv_Category", "65"}}
                       Dim dt As DataTable = CType(Ui.Find(Of DataGridView)(frm, pair(0)).DataSource, DataTable)
                       dt.Select("id=" & pair(1))(0)("chk") = 1
                   Next
                   Ui.Click(frm, "btn_Save")
               End Sub)
        Assert.Equal("BRANCH:62,CATEGORY:65,COMPANY:62,DEPARTMENT:63,DESIGNATION:64",
                     String.Join(",", db.Query("select tag + ':' + cast(master_id as varchar(9)) from user_app_permission where userid=61 order by tag").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString)))
    End Sub

    <Fact>
    Public Sub StateAndHolidayAreFiledUnderTheirParent()
        db.Execute("delete from country_state_city")
        db.Execute("delete from holiday_master")
        db.Execute("delete from emp_common_master where id=66")
        db.Execute("insert into country_state_city (id, name, parent_id, tag_type) values (1, 'India', 0, 'COUNTRY')")
        db.Execute("insert into emp_common_master (id, name, tag_type) values (66, 'Plant Holidays', 'HOLIDAYGROUP')")
        Dim seen As List(Of String) = Ui.Run(
            Sub()
                Dim frmState As frm_CommonMaster = Ui.Open(New frm_CommonMaster("NEW", "State Master", "Name", "STATE", 0, Nothing, "Goa", "SQL"))
                ' A state is refused until its country is chosen.
                Ui.Click(frmState, "btn_Save")
                SetText(frmState, "ddl_Parent", "India")
                Ui.Click(frmState, "btn_Save")
                Dim frmHoliday As frm_CommonMaster = Ui.Open(New frm_CommonMaster("NEW", "Holiday Master", "Holiday", "HOLIDAYMST", 0, Nothing, "Republic Day", "SQL"))
                SetText(frmHoliday, "ddl_Parent", "Plant Holidays")
                Ui.Find(Of DateTimePicker)(frmHoliday, "dtp_Date").Value = New Date(2024, 1, 26)
                Ui.Click(frmHoliday, "btn_Save")
            End Sub)
        Assert.Contains(seen, Function(s) s.Contains("Country is Required"))
        Assert.Equal("1|STATE", Scalar("select cast(parent_id as varchar(9)) + '|' + tag_type from country_state_city where name='Goa'"))
        Assert.Equal("66|2024-01-26", Scalar("select cast(grp_id as varchar(9)) + '|' + convert(varchar(10), holiday_date, 120) from holiday_master where name='Republic Day'"))
    End Sub
End Class
