Imports BCLWeldaRo
Imports DalraBex
Imports Xunit

''' <summary>
''' The administration screens (users and their data scope, companies with their own databases),
''' each opened directly behind the licence gate and driven through its own buttons.
''' </summary>
<Collection("Database")>
Public Class AdminScreenTests
    Private ReadOnly db As Database

    Public Sub New(ByVal db As Database)
        Me.db = db
        m_Variable.blnSqlServer = True
        m_Variable.intGlobalUserID = 1
    End Sub

    Private Function Column(ByVal strSql As String) As String
        Return String.Join(",", db.Query(strSql).Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString))
    End Function

    <Fact>
    Public Sub UserIsDeletedFromTheListAndAUsersScopeIsReplaced()
        For Each strSql As String In {"delete from user_app_permission", "delete from login_info where id in (71, 72)", "delete from employees where employee_id in (771, 772)",
                                      "delete from company_detail where id in (73, 74)", "delete from branch_master where id=75", "delete from emp_common_master where id in (76, 77)", "delete from category_master_tra where id=78",
                                      "insert into login_info (id, login_name, user_password) values (71, 'clerk', 'x')", "insert into login_info (id, login_name, user_password) values (72, 'auditor', 'x')",
                                      "insert into company_detail (id, code, company_nm, addressL1) values (73, 'C73', 'North Co', 'x')", "insert into company_detail (id, code, company_nm, addressL1) values (74, 'C74', 'South Co', 'x')",
                                      "insert into branch_master (id, name) values (75, 'Plant')", "insert into emp_common_master (id, name, tag_type) values (76, 'Stores', 'DEPARTMENT')",
                                      "insert into emp_common_master (id, name, tag_type) values (77, 'Clerk', 'DESIGNATION')", "insert into category_master_tra (id, name) values (78, 'Office')",
                                      "insert into employees (employee_id, employee_code, employee_fname, gender, comp_id) values (771, 'N771', 'Ravi', 'Male', 73)",
                                      "insert into employees (employee_id, employee_code, employee_fname, gender, comp_id) values (772, 'S772', 'Mala', 'Female', 74)",
                                      "insert into user_app_permission (userid, master_id, tag) values (72, 74, 'COMPANY')"}
            db.Execute(strSql)
        Next
        Dim seen As List(Of String) = Ui.Run(
            Sub()
                Dim host As Form = Ui.Open(New Form)
                Dim list As New UserList
                host.Controls.Add(list)
                Application.DoEvents()
                Dim grid As DataGridView = Ui.Find(Of DataGridView)(list, "dgUser")
                grid.CurrentCell = grid.Rows.Cast(Of DataGridViewRow).Single(Function(r) r.Cells(0).Value.ToString = "71").Cells(1)
                grid.ContextMenuStrip.Items("DeleteUser").PerformClick()
                Assert.DoesNotContain(grid.Rows.Cast(Of DataGridViewRow), Function(r) r.Cells(0).Value.ToString = "71")
                host.Close()

                ' The auditor, limited to South Co, is moved to North Co and its staff.
                Dim frm As frm_UserPemission = Ui.Open(New frm_UserPemission("USERPERMISSION", "MODIFY", "User Pemission Information", 72, Nothing, "SQL"))
                Dim dtCompany As DataTable = CType(Ui.Find(Of DataGridView)(frm, "dgv_Company").DataSource, DataTable)
                Assert.Equal(1, CInt(dtCompany.Select("id=74")(0)("chk")))
                dtCompany.Select("id=74")(0)("chk") = 0
                dtCompany.Select("id=73")(0)("chk") = 1
                For Each pair As String() In {New String() {"dgv_Branch", "75"}, New String() {"dgv_Department", "76"}, New String() {"dgv_Designation", "77"}, New String() {"dgv_Category", "78"}}
                    CType(Ui.Find(Of DataGridView)(frm, pair(0)).DataSource, DataTable).Select("id=" & pair(1))(0)("chk") = 1
                Next
                Ui.Click(frm, "btn_Save")
            End Sub)
        Assert.Contains(seen, Function(s) s.Contains("Delete Successful"))
        Assert.Equal("72", Column("select id from login_info where id in (71, 72)"))
        Assert.Contains(seen, Function(s) s.Contains("User Permission Updated Successfully"))
        Assert.Equal("BRANCH:75,CATEGORY:78,COMPANY:73,DEPARTMENT:76,DESIGNATION:77", Column("select tag + ':' + cast(master_id as varchar(9)) from user_app_permission where userid=72 order by tag"))
        ' The auditor's lists now hold North Co's staff only.
        Using master As New BCLCommonMaster(m_Variable.G_ConString, "SELECT_COMPANY", "SQL", 72)
            Assert.Equal("North Co", String.Join(",", master.GetMaster(0, "SQL").Tables("Master_info").Rows.Cast(Of DataRow).Where(Function(r) CInt(r("id")) >= 73 And CInt(r("id")) <= 74).Select(Function(r) r("company_nm").ToString)))
        End Using
    End Sub

    Private Shared Sub SetText(ByVal parent As Control, ByVal strName As String, ByVal strText As String)
        Ui.Find(Of Control)(parent, strName).Text = strText
    End Sub

    <Fact>
    Public Sub CompaniesGetTheirOwnDatabasesAndAreChangedAndDeleted()
        Dim strTestDb As String = m_Variable.G_strDatabaseNm
        For Each row As DataRow In db.Query("select name from sys.databases where name like 'WeldaRo%'").Rows
            db.Execute("drop database [" & row(0).ToString & "]")
        Next
        Dim codes As New List(Of String)
        Dim seen As List(Of String)
        Try
            seen = Ui.Run(
                Sub()
                    Dim frm As frmCompList = Ui.Open(New frmCompList)
                    For Each strName As String In {"Acme Works", "Bright Mills"}
                        Ui.Click(frm, "btn_New")
                        codes.Add(Ui.Find(Of Control)(frm, "txt_CompCode").Text)
                        SetText(frm, "txt_CompName", strName)
                        SetText(frm, "txt_Address1", "1 Mill Road")
                        SetText(frm, "txt_Phone", "5550100")
                        SetText(frm, "txt_Email", "office@example.com")
                        SetText(frm, "txt_Password", "s3cret")
                        SetText(frm, "txt_CofirmPassword", "s3cret")
                        Ui.Click(frm, "btn_Save")
                    Next
                    Dim grid As DataGridView = Ui.Find(Of DataGridView)(frm, "dgvComList")
                    Assert.Equal("Acme Works,Bright Mills", String.Join(",", grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("company_nm").Value.ToString)))
                    ' The first company is renamed, the second deleted with its database.
                    grid.CurrentCell = grid.Rows(0).Cells("company_nm")
                    Ui.Click(frm, "btn_Modify")
                    SetText(frm, "txt_CompName", "Acme Foundry")
                    Ui.Click(frm, "btn_Save")
                    Assert.Equal("Acme Foundry,Bright Mills", String.Join(",", grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("company_nm").Value.ToString)))
                    grid.CurrentCell = grid.Rows(1).Cells("company_nm")
                    Ui.Click(frm, "btn_Delete")
                    Assert.Equal("Acme Foundry", String.Join(",", grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("company_nm").Value.ToString)))
                End Sub)
        Finally
            m_Variable.G_strDatabaseNm = strTestDb
            ModGeneral.CheckSqlDatabaseConnection()
        End Try
        Assert.Equal(New String() {"WeldaRo00001", "WeldaRo00002"}, codes.ToArray)
        Assert.Equal("WeldaRo00001", Column("select name from sys.databases where name like 'WeldaRo%'"))
        ' The new company's administrator logs in with the password given.
        Dim csb As New SqlClient.SqlConnectionStringBuilder(m_Variable.G_ConString) With {.InitialCatalog = "WeldaRo00001"}
        Using user As New BCLUser(csb.ConnectionString, "SQL")
            Dim intUserId As Integer
            Dim strType As String = ""
            Assert.Equal(-1, user.CanLogIn("Administrator", EncDec.EncryptData("s3cret"), intUserId, "SQL", strType))
        End Using
    End Sub
End Class
