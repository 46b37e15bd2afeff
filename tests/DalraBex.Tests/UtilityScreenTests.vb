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
        Dim frm As New frm_BulkUpdateEmp("BULKUPDATE", "Bulk Update Employee's Information", "SQL")
        Screens.Open(frm)
        Try
            Screens.Find(Of ComboBox)(frm, "cbo_Field").SelectedItem = "Department"
            Screens.Find(Of ComboBox)(frm, "cbo_Value").SelectedValue = 3
            Screens.Click(frm, "btn_Update")
            Assert.Equal("Please select at least one employee.", Screens.Messages(0))
            Screens.GridTable(frm, "dgv_Emp").Select("[Employee Code]='E102'")(0)("chk") = 1
            Screens.Click(frm, "btn_Update", DialogResult.No)
            Assert.Equal(0, Count("select count(*) from employees where department_id=3"))
            Screens.Click(frm, "btn_Update")
        Finally
            frm.Dispose()
        End Try
        Assert.Equal(3, CInt(db.Query("select department_id from employees where employee_id=2").Rows(0)(0)))
        Assert.Equal(4, CInt(db.Query("select department_id from employees where employee_id=1").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub TeamOfAnApproverIsKept()
        db.Execute("insert into login_info (id, login_name, user_password) values (2, 'manager', 'x')")
        db.Execute("insert into tbl_team (App_id, emp_id) values (2, 1)")
        Dim frm As Form = Screens.Open(New UserControl_TeamManageMent("TEAM", "Team Management Information"))
        Try
            Screens.Find(Of ComboBox)(frm, "cbo_Approver").SelectedValue = 2
            Dim dtTeam As DataTable = Screens.GridTable(frm, "dgv_Team")
            Assert.Equal(1, CInt(dtTeam.Select("employee_id=1")(0)("chk")))
            Assert.Equal(0, CInt(dtTeam.Select("employee_id=2")(0)("chk")))
            dtTeam.Select("employee_id=1")(0)("chk") = 0
            dtTeam.Select("employee_id=2")(0)("chk") = 1
            Screens.Click(frm, "btn_Save")
        Finally
            frm.Dispose()
        End Try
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
        Dim frm As New frmDeleteAllTran
        Screens.Open(frm)
        Screens.Find(Of DateTimePicker)(frm, "dtp_From").Value = New Date(2024, 3, 4)
        Screens.Find(Of DateTimePicker)(frm, "dtp_To").Value = New Date(2024, 3, 5)
        Screens.Click(frm, "btn_Delete", DialogResult.No)
        Assert.Equal(4, Count("select count(*) from Tran_DeviceAttRec"))
        Screens.Click(frm, "btn_Delete")
        frm.Dispose()
        Assert.Equal(2, Count("select count(*) from Tran_DeviceAttRec where Att_PunchRecDate in ('2024-03-03 09:00', '2024-03-06 00:00')"))
        Assert.Equal(2, Count("select count(*) from Tran_DeviceAttRec"))
        Assert.Equal(1, Count("select count(*) from emp_attendance_tra where att_month='2024-03-06'"))
        Assert.Equal(1, Count("select count(*) from emp_attendance_tra"))
    End Sub

    <Fact>
    Public Sub PunchRecordShowsEachDaysFirstAndLastPunchAndIsExported()
        Staff.Punch(db, "101", "2024-03-04 09:02", "2024-03-04 13:00", "2024-03-04 18:10", "2024-03-05 09:00")
        Staff.Punch(db, "102", "2024-03-04 08:58")
        Dim frm As New frm_Espalier_DailyInOut("ESPALIER", "Employee's Punch Record", "SQL")
        Screens.Open(frm)
        Dim strPath As String = IO.Path.Combine(IO.Path.GetTempPath(), "dalrabex-punch-record.csv")
        Try
            Screens.Find(Of DateTimePicker)(frm, "dtp_From").Value = New Date(2024, 3, 4)
            Screens.Find(Of DateTimePicker)(frm, "dtp_To").Value = New Date(2024, 3, 5)
            Screens.GridTable(frm, "dgv_Emp").Select("[Employee Code]='E101'")(0)("chk") = 1
            Screens.Click(frm, "btn_Show")
            Dim dtInOut As DataTable = Screens.GridTable(frm, "dgv_InOut")
            Assert.Equal(2, dtInOut.Rows.Count)
            Assert.Equal(New Date(2024, 3, 4, 18, 10, 0), CDate(dtInOut.Rows(0)("out_time")))
            Assert.Equal(3, CInt(dtInOut.Rows(0)("punches")))
            frm.Export_Record(strPath)
        Finally
            frm.Dispose()
        End Try
        Assert.Equal({"Employee Code,First Name,Last Name,Card No,Date,In,Out,Punches", "E101,Asha,Rao,101,04/03/2024,09:02,18:10,3", "E101,Asha,Rao,101,05/03/2024,09:00,,1"}, IO.File.ReadAllLines(strPath))
    End Sub

    <Fact>
    Public Sub OracleSettingsAreKeptEncrypted()
        m_Variable.G_AplPath = IO.Path.Combine(IO.Path.GetTempPath(), "dalrabex-oracle")
        IO.Directory.CreateDirectory(m_Variable.G_AplPath)
        IO.File.Delete(IO.Path.Combine(m_Variable.G_AplPath, "Oraclestart_up.ini"))
        Dim frm As New frmOracleConfig
        Screens.Open(frm)
        For Each pair As String() In {({"txt_Server", "hr-db"}), ({"txt_User", "punch"}), ({"txt_Password", "s3cret"}), ({"txt_Port", "1521"}), ({"txt_Service", "HRPROD"})}
            Screens.Find(Of TextBox)(frm, pair(0)).Text = pair(1)
        Next
        Screens.Click(frm, "btn_Save")
        Assert.Equal("Please fill in every field.", Screens.Messages(0))
        Screens.Find(Of TextBox)(frm, "txt_Table").Text = "ERP_PUNCH"
        Screens.Click(frm, "btn_Save")
        frm.Dispose()
        Dim strFile As String = IO.Path.Combine(m_Variable.G_AplPath, "Oraclestart_up.ini")
        Assert.DoesNotContain("s3cret", IO.File.ReadAllText(strFile))
        Assert.Equal("hr-db^punch^s3cret^1521^HRPROD^ERP_PUNCH", IOFunction.ReadDecriptFile(strFile))
        frm = New frmOracleConfig
        Screens.Open(frm)
        Assert.Equal("HRPROD", Screens.Find(Of TextBox)(frm, "txt_Service").Text)
        frm.Dispose()
    End Sub
End Class
