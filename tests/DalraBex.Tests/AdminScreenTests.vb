Imports BCLWeldaRo
Imports DalraBex
Imports Xunit

''' <summary>
''' The administration screens (users and their data scope, companies with their own databases),
''' each opened directly behind the licence gate and driven through its own buttons.
''' </summary>
<Collection("Database")>
Partial Public Class AdminScreenTests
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
                ' Saved with the user unticked, nothing is to be saved: the old scope stays.
                Dim dtUser As DataTable = CType(Ui.Find(Of DataGridView)(frm, "dgv_user").DataSource, DataTable)
                dtUser.Select("id=72")(0)("chk") = 0
                Ui.Click(frm, "btn_Save")
                Assert.Equal("COMPANY:74", Column("select tag + ':' + cast(master_id as varchar(9)) from user_app_permission where userid=72"))
                dtUser.Select("id=72")(0)("chk") = 1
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

    ''' <summary>
    ''' Answers the folder and file dialogs of Windows Forms (managed forms under Mono): the folder
    ''' strFolder (below the home folder, which Mono's folder dialog starts from) or the file strFile.
    ''' </summary>
    Private Shared Function PickPath(ByVal f As Form, ByVal strFolder As String, ByVal strFile As String) As Boolean
        Dim tree As TreeView = f.Controls.OfType(Of TreeView).FirstOrDefault
        If tree IsNot Nothing Then
            tree.GetType.GetProperty("SelectedPath").SetValue(tree, strFolder)
        ElseIf f.Controls.OfType(Of Button).Any(Function(b) b.Text = "Open") Then
            f.Controls.OfType(Of ComboBox).Where(Function(c) c.Left = f.Controls.OfType(Of ComboBox).Max(Function(x) x.Left)).OrderBy(Function(c) c.Top).First.Text = strFile
        Else
            Return False
        End If
        f.Controls.OfType(Of Button).First(Function(b) b.Text = "OK" Or b.Text = "Open").PerformClick()
        Return True
    End Function

    ''' <summary>
    ''' Runs body through Ui.Run with PickPath answering the dialogs. Mono's file dialog keeps the
    ''' names typed into it (for every later dialog of the run and in ~/.mono/mwf_config); the list
    ''' is put back as it was.
    ''' </summary>
    Private Shared Function RunPicking(ByVal body As Action, ByVal strFolder As String, ByVal strFile As String) As List(Of String)
        Dim config As Type = GetType(Form).Assembly.GetType("System.Windows.Forms.MWFConfig")
        Dim objNames As Object = config?.GetMethod("GetValue").Invoke(Nothing, {"FileDialog", "FileNames"})
        Try
            Return Ui.Run(body, Function(f) PickPath(f, strFolder, strFile))
        Finally
            If config IsNot Nothing Then
                If objNames Is Nothing Then
                    config.GetMethod("RemoveClassValue").Invoke(Nothing, {"FileDialog", "FileNames"})
                Else
                    config.GetMethod("SetValue").Invoke(Nothing, {"FileDialog", "FileNames", objNames})
                End If
                config.GetMethod("Flush").Invoke(Nothing, Nothing)
            End If
        End Try
    End Function

    <Fact>
    Public Sub WeekOffSheetIsCheckedRowByRowAndTheCorrectRowsImported()
        For Each strSql As String In {"delete from employees where employee_id in (791, 792)", "delete from shift_master where id=93", "delete from emp_shift_schedule where employee_id in (791, 792)",
                                      "insert into employees (employee_id, employee_code, employee_fname, gender) values (791, 'W791', 'Ravi', 'Male')",
                                      "insert into employees (employee_id, employee_code, employee_fname, gender) values (792, 'W792', 'Mala', 'Female')",
                                      "insert into shift_master (id, name, disp_name) values (93, 'General', 'General')"}
            db.Execute(strSql)
        Next
        ' Mono's folder dialog offers the folders below the home folder.
        Dim strFolder As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "dalrabex_weekoff_" & Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(strFolder)
        Dim strSheet As String = IO.Path.Combine(strFolder, "April.csv")
        Dim errors As DataTable = Nothing
        Try
            Dim seen As List(Of String) = RunPicking(
                Sub()
                    ' The screen writes and reads its dates as dd/MM/yyyy, the short dates of its users.
                    Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-GB")
                    Dim frm As frm_ImportWeekOff = Ui.Open(New frm_ImportWeekOff("SQL"))
                    Ui.Click(frm, "btn_Template_Down")
                    Dim strHeader As String = IO.File.ReadAllText(IO.Path.Combine(strFolder, "Import_RosterTemplate.csv"))
                    Assert.Equal("Emp Code,I-WO,II-WO,From Date,To Date,Shift,", strHeader)
                    IO.File.WriteAllLines(strSheet, {strHeader.TrimEnd(","c), "W791,Saturday,Sunday,01/04/2024,30/04/2024,General", "W792,,Sunday,01/04/2024,30/04/2024,General",
                                                     "W792,Sunday,,01/04/2024,30/04/2024,", "W792,Sunday,,15/04/2024,10/04/2024,General"})
                    ' Mono has no OLE DB, so Jet's text driver cannot read the sheet: the rows it would
                    ' give (a column a header name, dates as dates, blanks as nulls) are put where it
                    ' puts them, and Browse does the rest.
                    Dim lines() As String = IO.File.ReadAllLines(strSheet)
                    Dim dt As New DataTable
                    For Each strName As String In lines(0).Split(","c)
                        dt.Columns.Add(strName, If(strName.EndsWith("Date"), GetType(Date), GetType(String)))
                    Next
                    For Each strLine As String In lines.Skip(1)
                        dt.Rows.Add(strLine.Split(","c).Select(Function(v, i) If(v = "", DBNull.Value, If(dt.Columns(i).DataType Is GetType(Date), CObj(Date.ParseExact(v, "dd/MM/yyyy", Nothing)), v))).ToArray)
                    Next
                    Dim ds As New DataSet
                    ds.Tables.Add(dt)
                    GetType(frm_ImportWeekOff).GetField("Ds_Record", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(frm, ds)
                    Ui.Click(frm, "btnOperation")
                    Ui.Find(Of DateTimePicker)(frm, "dtpFrom").Value = New Date(2024, 4, 1)
                    Ui.Find(Of DateTimePicker)(frm, "dtpto_date").Value = New Date(2025, 3, 31)
                    Ui.Click(frm, "Btn_Upload")
                    errors = CType(Ui.Find(Of DataGridView)(frm, "dgvDup").DataSource, DataTable).Copy
                    Ui.Click(frm, "btn_Save")
                End Sub, strFolder, strSheet)
            Assert.Contains(seen, Function(m) m.Contains("Template has been downloaded"))
            Assert.Contains(seen, Function(m) m.Contains("Total 1 Correct Records"))
            Assert.Contains(seen, Function(m) m.Contains("Total 3 Duplicate/Invalid Records"))
            Assert.Contains(seen, Function(m) m.Contains("Total  1 Records Imported"))
        Finally
            IO.Directory.Delete(strFolder, True)
            ' Browse copies the sheet beside the program, with the Schema.ini for Jet.
            IO.File.Delete(IO.Path.Combine(Application.StartupPath, "April.csv"))
            IO.File.Delete(IO.Path.Combine(Application.StartupPath, "Schema.ini"))
        End Try
        Dim reasons() As String = errors.Rows.Cast(Of DataRow).Select(Function(r) r("Reason").ToString).ToArray
        Assert.Contains("I-WO cannot be blank", reasons(0))
        Assert.Contains("Shift cannot be blank", reasons(1))
        Assert.Contains("End Date should be greater than start date", reasons(2))
        ' W791's April: its Saturdays and Sundays off (shift 101), the other days on the general shift.
        Assert.Equal("93:22,101:8", Column("select cast(shift_id as varchar(9)) + ':' + cast(count(*) as varchar(9)) from emp_shift_schedule where employee_id=791 group by shift_id order by shift_id"))
        Assert.Equal("", Column("select shift_id from emp_shift_schedule where employee_id=792"))
    End Sub

    ''' <summary>
    ''' Makes the program's own database DalraBex_Att current (the backup, restore and migration
    ''' code names it), laying it out the program's way when missing; the test's database is made
    ''' current again afterwards.
    ''' </summary>
    Private Sub InMainDatabase(ByVal body As Action)
        Dim strTestDb As String = m_Variable.G_strDatabaseNm
        Try
            m_Variable.G_strDatabaseNm = "master"
            ModGeneral.CheckSqlDatabaseConnection()
            Using dbs As New BCLCreateDatabase(m_Variable.G_ConString, "SQL")
                If dbs.GetDatabaseName("SQL", "DalraBex_Att").Tables("Dbase").Select("name='DalraBex_Att'").Length = 0 Then dbs.ExecuteQry("create database [DalraBex_Att]", "SQL")
            End Using
            m_Variable.G_strDatabaseNm = "DalraBex_Att"
            ModGeneral.CheckSqlDatabaseConnection()
            body()
        Finally
            m_Variable.G_strDatabaseNm = strTestDb
            ModGeneral.CheckSqlDatabaseConnection()
        End Try
    End Sub

    <Fact>
    Public Sub MigrationTakesItsBackupAndStopsBeforeEmptyingSqlServerWhenAccessCannotBeRead()
        Dim strFolder As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "dalrabex_migrate_" & Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(strFolder)
        Dim strMdb As String = IO.Path.Combine(strFolder, "Old.mdb")
        IO.File.WriteAllBytes(strMdb, New Byte() {})
        Dim seen As List(Of String) = Nothing
        Try
            InMainDatabase(
                Sub()
                    db.Execute("delete from employees where employee_id=991")
                    db.Execute("insert into employees (employee_id, employee_code, employee_fname, gender) values (991, 'M991', 'Asha', 'Female')")
                    m_Variable.G_strAppMode = "Server"
                    seen = RunPicking(
                        Sub()
                            Dim frm As frmMigrateAccessToSql = Ui.Open(New frmMigrateAccessToSql("SQL"))
                            Ui.Click(frm, "btn_Browse")
                            Assert.Equal(strMdb, Ui.Find(Of Control)(frm, "txt_AccessDbPath").Text)
                            Ui.Click(frm, "btnImport")
                        End Sub, strFolder, strMdb)
                    ' Mono has no OLE DB: reading the Access tables ends the migration, SQL Server's data untouched.
                    Assert.Equal("DalraBex_Att", m_Variable.G_strDatabaseNm)
                    Assert.Equal("M991", Column("select employee_code from employees where employee_id=991"))
                End Sub)
            Assert.True(IO.File.Exists(IO.Path.Combine(strFolder, Date.Today.ToString("dd-MMM-yyyy"), "DalraBex_Att.bak")))
        Finally
            IO.Directory.Delete(strFolder, True)
        End Try
        Assert.Equal({"Confirm: Pls Note --> After migration existing SQL data will be replaced, Are you sure to proceed", "Confirm: Do you wish to take data backup"}, seen.Where(Function(m) m.StartsWith("Confirm:")).ToArray)
        Assert.Contains(seen, Function(m) m.Contains("OleDb is not implemented"))
        Assert.DoesNotContain(seen, Function(m) m.Contains("Data migrated successfully"))
    End Sub

    <Fact>
    Public Sub WizardGoesBackToThePageBeforeAsItWasSaved()
        db.Execute("delete from company_detail")
        db.Execute("delete from branch_master")
        m_Variable.blnWizardOn = True
        Dim pages As New List(Of String)
        Ui.Run(
            Sub()
                Dim wizard As frmWizard = Ui.Open(New frmWizard("SQL"))
                Dim tabs As TabControl = Ui.Find(Of TabControl)(wizard, "TabControlWizard")
                Dim page As Func(Of Form) = Function() tabs.TabPages(0).Controls(0).Controls.OfType(Of Form).Single
                SetText(page(), "txt_CompCode", "C01")
                SetText(page(), "txt_CompName", "Acme Works")
                SetText(page(), "txt_Address1", "1 Mill Road")
                Ui.Click(wizard, "btn_next")
                pages.Add(page().Name)
                Ui.Click(wizard, "btn_back")
                pages.Add(page().Name & ":" & Ui.Find(Of Control)(page(), "txt_CompName").Text & ":" & Ui.Find(Of Button)(wizard, "btn_back").Enabled)
                SetText(page(), "txt_CompName", "Acme Foundry")
                Ui.Click(wizard, "btn_next")
                pages.Add(page().Name)
                wizard.Close()
            End Sub)
        Assert.Equal({"frm_BranchMaster", "frm_Company:Acme Works:False", "frm_BranchMaster"}, pages.ToArray)
        Assert.Equal("Acme Foundry", Column("select company_nm from company_detail"))
        Assert.True(m_Variable.blnWizardOn)
        m_Variable.blnWizardOn = False
    End Sub
End Class
