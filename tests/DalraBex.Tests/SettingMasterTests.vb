Imports BCLWeldaRo
Imports DalraBex
Imports Xunit

''' <summary>
''' The masters of the home menu's message center, leave approval, report templates and report
''' scheduler, each opened on the list screen (UserControlMain) with its key as the home menu opens
''' it, and changed through the form the list opens; what they keep is read back by the parts that
''' use it.
''' </summary>
<Collection("Database")>
Public Class SettingMasterTests
    Private ReadOnly db As Database

    Public Sub New(ByVal db As Database)
        Me.db = db
        Staff.Reset(db)
    End Sub

    Private Function Scalar(ByVal strSql As String) As String
        Dim dt As DataTable = db.Query(strSql)
        Return If(dt.Rows.Count = 0, "", dt.Rows(0)(0).ToString)
    End Function

    Private Shared Sub SetText(ByVal parent As Control, ByVal strName As String, ByVal strText As String)
        Ui.Find(Of Control)(parent, strName).Text = strText
    End Sub

    Private Shared Function MasterList(ByVal strKey As String) As UserControlMain
        Return CType(Staff.Host(New UserControlMain(strKey, strKey)).Controls(0), UserControlMain)
    End Function

    ''' <summary>
    ''' Opens the list of strKey, makes the row whose strColumn is value the current one (none when
    ''' value is Nothing) and presses strButton; the master form it opens is filled by fill and saved.
    ''' Returns the windows seen.
    ''' </summary>
    Private Shared Function Press(ByVal strKey As String, ByVal strButton As String, ByVal strColumn As String, ByVal value As Object, Optional ByVal fill As Action(Of Form) = Nothing) As List(Of String)
        Return Ui.Run(
            Sub()
                Dim uc As UserControlMain = MasterList(strKey)
                If value IsNot Nothing Then Staff.SelectRow(uc, "dgv_Master", strColumn, value)
                Ui.Click(uc, strButton)
                uc.FindForm.Close()
            End Sub,
            Function(f As Form)
                If fill Is Nothing OrElse TypeOf f IsNot frm_CommonMaster Then Return False
                fill(f)
                Ui.Click(f, "btn_Save")
                ' A record refused stays on its form.
                If f.Visible Then f.Close()
                Return True
            End Function)
    End Function

    <Fact>
    Public Sub SmsGatewayMailAccountAndTextsReachThePunchService()
        For Each strSql As String In {"delete from tbl_sms_api", "delete from tbl_smsapi_tran", "delete from Emailsetup",
                                      "insert into App_Config (id, value) values (2, 'yes')", "insert into App_Config (id, value) values (3, 'YES')"}
            db.Execute(strSql)
        Next
        Press("SMSAPI", "btn_New", Nothing, Nothing,
              Sub(f)
                  SetText(f, "txt_Name", "Local gateway")
                  SetText(f, "txt_api", "http://127.0.0.1/send?to=TO&text=MSG")
                  SetText(f, "txt_recipient_field", "TO")
                  SetText(f, "txt_message_field", "MSG")
              End Sub)
        Press("SMSAPI", "btn_Modify", "name", "Local gateway",
              Sub(f)
                  Assert.Equal("TO", Ui.Find(Of TextBox)(f, "txt_recipient_field").Text)
                  SetText(f, "txt_api", "http://127.0.0.1/sms?no=NO&msg=MSG")
                  SetText(f, "txt_recipient_field", "NO")
              End Sub)
        Press("EMAILCONFIQ", "btn_New", Nothing, Nothing,
              Sub(f)
                  SetText(f, "txt_Name", "alerts@example.org")
                  SetText(f, "txt_sender", "SMTP")
                  SetText(f, "txt_password", "secret")
                  SetText(f, "txt_smtp_server", "mail.example.org")
                  SetText(f, "txt_smtp_port", "587")
                  SetText(f, "txt_is_default", "YES")
              End Sub)
        ' The four texts are there to be changed, not added or removed.
        Dim seen As List(Of String) = Press("TEMPLATE", "btn_Modify", "id", 13, Sub(f) SetText(f, "txt_mailheader", "<<Employee Name>> punched at <<Punch Time>>"))
        Assert.Contains(seen, Function(s) s.Contains("SMS on Punch saved"))

        Dim v As New Autodown.mVariable With {.G_ConString = m_Variable.G_ConString, .strDbtype = "SQL"}
        v.get_sms_config(v.G_ConString)
        Assert.True(v.blnSmsOpt)
        Assert.Equal("http://127.0.0.1/sms?no=NO&msg=MSG", v.strWebApi)
        Assert.Equal({"Message:MSG", "Recipient:NO"}, v.Ds_ApiDtl.Tables(0).Rows.Cast(Of DataRow).Select(Function(r) r("tag").ToString & ":" & r("field_name").ToString).OrderBy(Function(s) s).ToArray)
        Assert.Equal("<<Employee Name>> punched at <<Punch Time>>", v.strSMSTemplate)
        Assert.True(v.blnEmailOpt)
        Assert.Equal({"mail.example.org", "alerts@example.org", "secret", "587", "SMTP"}, {v.strEmailHost, v.strEmailUser, v.strEmailPwd, v.strEmailPort, v.strSender})

        Press("SMSAPI", "btn_Delete", "name", "Local gateway")
        Assert.Equal("0", Scalar("select count(*) from tbl_smsapi_tran"))
        v = New Autodown.mVariable With {.G_ConString = m_Variable.G_ConString, .strDbtype = "SQL"}
        v.get_sms_config(v.G_ConString)
        Assert.False(v.blnSmsOpt)
    End Sub

    <Fact>
    Public Sub MemoTemplateIsWrittenIntoTheMemoReport()
        db.Execute("delete from tbl_TemplateConfig where Process_tag='MEMO'")
        db.Execute("insert into emp_attendance_tra (att_month, emp_id, shift_late_minute, early_dep_minute, day_status) values ('2024-03-04', 1, 15, 0, 'P')")
        Press("TEMPLATE_MST", "btn_New", Nothing, Nothing,
              Sub(f)
                  SetText(f, "txt_Name", "Late Memo")
                  SetText(f, "txt_template_details", "You came late.")
              End Sub)
        Dim seen As List(Of String) = Press("TEMPLATE_MST", "btn_New", Nothing, Nothing, Sub(f) SetText(f, "txt_Name", "Late Memo"))
        Assert.Contains(seen, Function(s) s.Contains("already exists"))
        Press("TEMPLATE_MST", "btn_Modify", "mailheader", "Late Memo", Sub(f) SetText(f, "txt_template_details", "You came late twice."))
        Dim strId As String = Scalar("select id from tbl_TemplateConfig where Process_tag='MEMO'")

        Dim dtEmp As New DataTable
        dtEmp.Columns.Add("employee_id", GetType(String))
        dtEmp.Rows.Add("1")
        ModGeneral.CraeteStaticBulk_EmpTable(dtEmp, "SQL")
        Dim dtMemo As DataTable = db.Query("exec Sp_memo '" & m_Variable.strstaticTable & "', " & strId & ", '2024-03-01', '2024-03-31', 12")
        Assert.Equal("You came late twice.", dtMemo.Rows.Cast(Of DataRow).Single()("template_details"))

        Press("TEMPLATE_MST", "btn_Delete", "mailheader", "Late Memo")
        Assert.Equal("", Scalar("select id from tbl_TemplateConfig where Process_tag='MEMO'"))
        Assert.Equal("4", Scalar("select count(*) from tbl_TemplateConfig where id between 13 and 16"))
    End Sub

    <Fact>
    Public Sub ReportTemplateIsRenamedForTheCustomReportAndDeleted()
        For Each strSql As String In {"delete from report_template", "delete from report_template_dtl",
                                      "insert into report_template (ReportId, Name, ReqTag, ReportTitle, user_id) values (41, 'Mine', 'EmpDetail', 'Staff', 1)",
                                      "insert into report_template (ReportId, Name, ReqTag, ReportTitle, user_id) values (42, 'Other', 'EmpDetail', 'Staff', 1)",
                                      "insert into report_template (ReportId, Name, ReqTag, ReportTitle, user_id) values (43, 'Mine', 'EmpDetail', 'Staff', 2)",
                                      "insert into report_template_dtl (ReportId, sno, SelCol, FieldName) values (41, 1, 1, 'Employee Code')"}
            db.Execute(strSql)
        Next
        ' Another user's template of the same name is no duplicate; one's own is.
        Dim seen As List(Of String) = Press("REPORTTEMPLATE", "btn_Modify", "ReportId", 43, Sub(f) SetText(f, "txt_ReportTitle", "Staff of user 2"))
        Assert.Contains(seen, Function(s) s.Contains("saved"))
        seen = Press("REPORTTEMPLATE", "btn_Modify", "ReportId", 41, Sub(f) SetText(f, "txt_Name", "Other"))
        Assert.Contains(seen, Function(s) s.Contains("already exists"))
        Press("REPORTTEMPLATE", "btn_Modify", "ReportId", 41, Sub(f) SetText(f, "txt_Name", "Monthly"))
        Using objMaster As New BCLCommonMaster(m_Variable.G_ConString, "SELECT_TEMPLATE", "SQL", 1)
            Assert.Equal({"Monthly", "Other"}, objMaster.GetMasterByName("EmpDetail,U", 1, "SQL").Tables("Master_info").Rows.Cast(Of DataRow).Select(Function(r) r("Name").ToString).ToArray)
        End Using
        Assert.Equal("Staff of user 2", Scalar("select ReportTitle from report_template where ReportId=43"))

        Press("REPORTTEMPLATE", "btn_Delete", "ReportId", 41)
        Assert.Equal("0", Scalar("select count(*) from report_template_dtl"))
        Assert.Equal("2", Scalar("select count(*) from report_template"))
        Ui.Run(Sub()
                   Dim uc As UserControlMain = MasterList("REPORTTEMPLATE")
                   Assert.False(Ui.Find(Of Button)(uc, "btn_New").Enabled)
                   uc.FindForm.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub RejectedLeaveIsNotCountedAsLeave()
        db.Execute("insert into emp_common_master (id, name, tag_type) values (5, 'Casual', 'LEAVETYPE')")
        db.Execute("insert into emp_leave_entry (employee_id, leave_id, leave_from, leave_till, is_approved) values (1, 5, '2024-03-04', '2024-03-04', 'A')")
        db.Execute("insert into emp_leave_entry (employee_id, leave_id, leave_from, leave_till, is_approved) values (2, 5, '2024-03-04', '2024-03-04', 'A')")
        Press("LEAVE_APPROVAL", "btn_Modify", "employee_code", "E101",
              Sub(f)
                  Assert.True(Ui.Find(Of TextBox)(f, "txt_Name").ReadOnly)
                  SetText(f, "txt_is_approved", "R")
              End Sub)
        Assert.Equal("R", Scalar("select is_approved from emp_leave_entry where employee_id=1"))
        Assert.Equal("A", Scalar("select is_approved from emp_leave_entry where employee_id=2"))

        Dim dtEmp As New DataTable
        dtEmp.Columns.Add("employee_id", GetType(String))
        dtEmp.Rows.Add("1")
        dtEmp.Rows.Add("2")
        ModGeneral.CraeteStaticBulk_EmpTable(dtEmp, "SQL")
        Using objMaster As New BCLCommonMaster(m_Variable.G_ConString, "ATTENDANCE_PROCESS_ALL", "SQL", 1)
            objMaster.Execute_StoredProcedure(m_Variable.strstaticTable, New Date(2024, 3, 4), New Date(2024, 3, 4), 0, "SQL")
        End Using
        Assert.Equal("A", Scalar("select day_status from emp_attendance_tra where emp_id=1 and att_month='2024-03-04'"))
        Assert.Equal("L", Scalar("select day_status from emp_attendance_tra where emp_id=2 and att_month='2024-03-04'"))
    End Sub

    <Fact>
    Public Sub ApproverTeamAndReportGroupEmployeesAreTicked()
        db.Execute("delete from rep_group_emp")
        db.Execute("insert into login_info (id, login_name, user_password) values (2, 'manager', 'x')")
        db.Execute("insert into emp_common_master (id, name, tag_type) values (30, 'Morning mail', 'REPORTGROUPCONFIG')")
        For Each k As String() In {New String() {"APPROVER", "2", "1"}, New String() {"REPORTGROUPEMP", "30", "2"}}
            Ui.Run(Sub()
                       Dim uc As UserControlMain = MasterList(k(0))
                       Ui.Find(Of ComboBox)(uc, "cbo_Approver").SelectedValue = CInt(k(1))
                       Staff.GridTable(uc, "dgv_Team").Select("employee_id=" & k(2))(0)("chk") = 1
                       Ui.Click(uc, "btn_Save")
                       uc.FindForm.Close()
                   End Sub)
        Next
        Assert.Equal("2:1", Scalar("select cast(App_id as varchar(5)) + ':' + cast(emp_id as varchar(5)) from tbl_team"))
        Assert.Equal("30:2", Scalar("select cast(grp_id as varchar(5)) + ':' + cast(emp_id as varchar(5)) from rep_group_emp"))
    End Sub

    <Fact>
    Public Sub SchedulerMastersAreKeptWhileAReportGroupIsUsed()
        db.Execute("delete from rep_config_tra")
        db.Execute("delete from rep_group_emp")
        For Each strKey As String In {"SCHEDULER", "REPORTGROUPCONFIG"}
            Press(strKey, "btn_New", Nothing, Nothing, Sub(f) SetText(f, "txt_Name", strKey & " one"))
            Press(strKey, "btn_Modify", "name", strKey & " one", Sub(f) SetText(f, "txt_Name", strKey & " two"))
            Assert.Equal("1", Scalar("select count(*) from emp_common_master where tag_type='" & strKey & "' and name='" & strKey & " two'"))
        Next
        Press("REPORTCONFIGTRA", "btn_New", Nothing, Nothing,
              Sub(f)
                  SetText(f, "txt_Name", "Daily attendance")
                  SetText(f, "ddl_Parent", "REPORTGROUPCONFIG two")
              End Sub)
        Dim strGroup As String = Scalar("select id from emp_common_master where tag_type='REPORTGROUPCONFIG'")
        Assert.Equal(strGroup, Scalar("select grp_id from rep_config_tra where name='Daily attendance'"))

        Dim seen As List(Of String) = Press("REPORTGROUPCONFIG", "btn_Delete", "name", "REPORTGROUPCONFIG two")
        Assert.Contains(seen, Function(s) s.Contains("in use"))
        Press("REPORTCONFIGTRA", "btn_Delete", "name", "Daily attendance")
        Press("REPORTGROUPCONFIG", "btn_Delete", "name", "REPORTGROUPCONFIG two")
        Press("SCHEDULER", "btn_Delete", "name", "SCHEDULER two")
        Assert.Equal("0", Scalar("select count(*) from emp_common_master where tag_type in ('SCHEDULER', 'REPORTGROUPCONFIG')"))
        Assert.Equal("0", Scalar("select count(*) from rep_config_tra"))
    End Sub
End Class
