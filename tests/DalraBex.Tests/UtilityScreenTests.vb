Imports DalraBex
Imports Xunit

''' <summary>
''' The utility screens: bulk update of employees, team management, deleting a period's
''' transactions, the punch record export and the Oracle connection settings.
''' </summary>
<Collection("Database")>
Public Class UtilityScreenTests
    Private ReadOnly db As Database

    Public Sub New(ByVal db As Database)
        Me.db = db
        Staff.Reset(db)
    End Sub

    Private Function Count(ByVal strSql As String) As Integer
        Return CInt(db.Query(strSql).Rows(0)(0))
    End Function

    <Fact>
    Public Sub BulkUpdateSetsTheFieldOfTheTickedEmployees()
        db.Execute("insert into emp_common_master (id, name, tag_type) values (3, 'Stores', 'DEPARTMENT')")
        db.Execute("insert into emp_common_master (id, name, tag_type) values (4, 'Sales', 'DEPARTMENT')")
        db.Execute("update employees set department_id=4")
        Dim seen As List(Of String) = Ui.Run(
            Sub()
                Dim frm As Form = Ui.Open(New frm_BulkUpdateEmp("BULKUPDATE", "Bulk Update Employee's Information", "SQL"))
                Ui.Find(Of ComboBox)(frm, "cbo_Field").SelectedItem = "Department"
                Ui.Find(Of ComboBox)(frm, "cbo_Value").SelectedValue = 3
                Ui.Click(frm, "btn_Update")
                Staff.GridTable(frm, "dgv_Emp").Select("[Employee Code]='E102'")(0)("chk") = 1
                Staff.ClickNo(frm, "btn_Update")
                Assert.Equal(0, Count("select count(*) from employees where department_id=3"))
                Ui.Click(frm, "btn_Update")
                frm.Close()
            End Sub, AddressOf Staff.Answering)
        Assert.Contains(seen, Function(s) s.EndsWith("Please select at least one employee."))
        Assert.Equal(3, CInt(db.Query("select department_id from employees where employee_id=2").Rows(0)(0)))
        Assert.Equal(4, CInt(db.Query("select department_id from employees where employee_id=1").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub TeamOfAnApproverIsKept()
        db.Execute("insert into login_info (id, login_name, user_password) values (2, 'manager', 'x')")
        db.Execute("insert into tbl_team (App_id, emp_id) values (2, 1)")
        Ui.Run(Sub()
                   Dim frm As Form = Staff.Host(New UserControl_TeamManageMent("TEAM", "Team Management Information"))
                   Ui.Find(Of ComboBox)(frm, "cbo_Approver").SelectedValue = 2
                   Dim dtTeam As DataTable = Staff.GridTable(frm, "dgv_Team")
                   Assert.Equal(1, CInt(dtTeam.Select("employee_id=1")(0)("chk")))
                   Assert.Equal(0, CInt(dtTeam.Select("employee_id=2")(0)("chk")))
                   dtTeam.Select("employee_id=1")(0)("chk") = 0
                   dtTeam.Select("employee_id=2")(0)("chk") = 1
                   Ui.Click(frm, "btn_Save")
                   frm.Close()
               End Sub)
        Dim dtRows As DataTable = db.Query("select App_id, emp_id from tbl_team")
        Assert.Equal(1, dtRows.Rows.Count)
        Assert.Equal(2, CInt(dtRows.Rows(0)("App_id")))
        Assert.Equal(2, CInt(dtRows.Rows(0)("emp_id")))
    End Sub

    <Fact>
    Public Sub TransactionsOfThePeriodAreDeleted()
        Staff.Punch(db, "101", "2024-03-03 09:00", "2024-03-04 09:00", "2024-03-05 23:59", "2024-03-06 00:00")
        db.Execute("insert into emp_attendance_tra (att_month, emp_id, day_status) values ('2024-03-04', 1, 'P')")
        db.Execute("insert into emp_attendance_tra (att_month, emp_id, day_status) values ('2024-03-06', 1, 'P')")
        db.Execute("insert into emp_working_tra (employee_id, month_date, tot_present) values (1, '2024-03-04', 1)")
        db.Execute("insert into emp_working_tra (employee_id, month_date, tot_present) values (1, '2024-03-06', 1)")
        Ui.Run(Sub()
                   Dim frm As Form = Ui.Open(New frmDeleteAllTran)
                   Ui.Find(Of DateTimePicker)(frm, "dtp_From").Value = New Date(2024, 3, 4)
                   Ui.Find(Of DateTimePicker)(frm, "dtp_To").Value = New Date(2024, 3, 5)
                   Staff.ClickNo(frm, "btn_Delete")
                   Assert.Equal(4, Count("select count(*) from Tran_DeviceAttRec"))
                   Ui.Click(frm, "btn_Delete")
                   frm.Close()
               End Sub, AddressOf Staff.Answering)
        Assert.Equal(2, Count("select count(*) from Tran_DeviceAttRec where Att_PunchRecDate in ('2024-03-03 09:00', '2024-03-06 00:00')"))
        Assert.Equal(2, Count("select count(*) from Tran_DeviceAttRec"))
        Assert.Equal(1, Count("select count(*) from emp_attendance_tra where att_month='2024-03-06'"))
        Assert.Equal(1, Count("select count(*) from emp_attendance_tra"))
        Assert.Equal(1, Count("select count(*) from emp_working_tra where month_date='2024-03-06'"))
        Assert.Equal(1, Count("select count(*) from emp_working_tra"))
    End Sub

    <Fact>
    Public Sub PunchRecordShowsEachDaysFirstAndLastPunchAndIsExported()
        Staff.Punch(db, "101", "2024-03-04 09:02", "2024-03-04 13:00", "2024-03-04 18:10", "2024-03-05 09:00")
        Staff.Punch(db, "102", "2024-03-04 08:58")
        Dim strPath As String = IO.Path.Combine(IO.Path.GetTempPath(), "dalrabex-punch-record.csv")
        Ui.Run(Sub()
                   Dim frm As frm_Espalier_DailyInOut = Ui.Open(New frm_Espalier_DailyInOut("ESPALIER", "Employee's Punch Record", "SQL"))
                   Ui.Find(Of DateTimePicker)(frm, "dtp_From").Value = New Date(2024, 3, 4)
                   Ui.Find(Of DateTimePicker)(frm, "dtp_To").Value = New Date(2024, 3, 5)
                   Staff.GridTable(frm, "dgv_Emp").Select("[Employee Code]='E101'")(0)("chk") = 1
                   Ui.Click(frm, "btn_Show")
                   Dim dtInOut As DataTable = Staff.GridTable(frm, "dgv_InOut")
                   Assert.Equal(2, dtInOut.Rows.Count)
                   Assert.Equal(New Date(2024, 3, 4, 18, 10, 0), CDate(dtInOut.Rows(0)("out_time")))
                   Assert.Equal(3, CInt(dtInOut.Rows(0)("punches")))
                   frm.Export_Record(strPath)
                   frm.Close()
               End Sub)
        Assert.Equal({"Employee Code,First Name,Last Name,Card No,Date,In,Out,Punches", "E101,Asha,Rao,101,04/03/2024,09:02,18:10,3", "E101,Asha,Rao,101,05/03/2024,09:00,,1"}, IO.File.ReadAllLines(strPath))
    End Sub

    <Fact>
    Public Sub MultipleInOutReportOpensOnTheTickedEmployeesPunches()
        Staff.Punch(db, "101", "2024-03-04 09:02", "2024-03-04 13:00")
        Dim seen As List(Of String) = Ui.Run(
            Sub()
                Dim frm As Form = Ui.Open(New frm_MultiInOut("DAILY", "Punch Report", 2, "SQL"))
                Ui.Find(Of DateTimePicker)(frm, "dtp_From").Value = New Date(2024, 3, 4)
                Ui.Find(Of DateTimePicker)(frm, "dtp_To").Value = New Date(2024, 3, 4)
                Staff.GridTable(frm, "dgv_Emp").Select("[Employee Code]='E101'")(0)("chk") = 1
                Ui.Click(frm, "btn_Show")
                frm.Close()
            End Sub)
        ' The viewer found the punches and took the in-out layout (its caption "Report").
        Assert.Equal({"Report: frmReportsViewer"}, seen)
    End Sub

    <Fact>
    Public Sub OracleSettingsAreKeptEncrypted()
        m_Variable.G_AplPath = IO.Path.Combine(IO.Path.GetTempPath(), "dalrabex-oracle")
        IO.Directory.CreateDirectory(m_Variable.G_AplPath)
        Dim strFile As String = IO.Path.Combine(m_Variable.G_AplPath, "Oraclestart_up.ini")
        IO.File.Delete(strFile)
        Dim seen As List(Of String) = Ui.Run(
            Sub()
                Dim frm As Form = Ui.Open(New frmOracleConfig)
                For Each pair As String() In {({"txt_Server", "hr-db"}), ({"txt_User", "punch"}), ({"txt_Password", "s3cret"}), ({"txt_Port", "1521"}), ({"txt_Service", "HRPROD"})}
                    Ui.Find(Of TextBox)(frm, pair(0)).Text = pair(1)
                Next
                Ui.Click(frm, "btn_Save")
                Assert.False(IO.File.Exists(strFile))
                Ui.Find(Of TextBox)(frm, "txt_Table").Text = "ERP_PUNCH"
                Ui.Click(frm, "btn_Save")
                frm = Ui.Open(New frmOracleConfig)
                Assert.Equal("HRPROD", Ui.Find(Of TextBox)(frm, "txt_Service").Text)
                frm.Close()
            End Sub)
        Assert.Contains(seen, Function(s) s.EndsWith("Please fill in every field."))
        Assert.DoesNotContain("s3cret", IO.File.ReadAllText(strFile))
        Assert.Equal("hr-db^punch^s3cret^1521^HRPROD^ERP_PUNCH", IOFunction.ReadDecriptFile(strFile))
    End Sub
End Class
