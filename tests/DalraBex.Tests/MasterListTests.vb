Imports DalraBex
Imports Xunit

''' <summary>
''' The list screen of the masters (UserControlMain): a record changed through the master's own
''' form, kept while another record refers to it, deleted once free.
''' </summary>
<Collection("Database")>
Public Class MasterListTests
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

    ''' <summary>The list screen of a master, shown in a window as TimeMain shows it in its panel.</summary>
    Private Shared Function MasterList(ByVal strTag As String) As UserControlMain
        Dim host As New Form With {.Size = New Size(900, 600)}
        Dim uc As New UserControlMain(strTag, strTag)
        host.Controls.Add(uc)
        host.Show()
        Application.DoEvents()
        Return uc
    End Function

    ''' <summary>Makes the record of id the current row of a master list.</summary>
    Private Shared Sub Choose(ByVal uc As UserControlMain, ByVal strIdCol As String, ByVal intId As Integer)
        Dim dgv As DataGridView = Ui.Find(Of DataGridView)(uc, "dgv_Master")
        dgv.CurrentCell = dgv.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells(strIdCol).Value) = intId).Cells(strIdCol)
    End Sub


    <Fact>
    Public Sub MastersAreChangedFromTheirListAndKeptWhileInUse()
        For Each strSql As String In {"delete from employees where employee_id=880", "delete from company_detail where id=81", "delete from branch_master where id=82",
                                      "delete from category_master_tra where id=83", "delete from shift_master where id=84", "delete from emp_common_master where id in (85, 86)",
                                      "delete from grp_master_assign where grp_id=85",
                                      "insert into company_detail (id, code, company_nm, addressL1) values (81, 'C81', 'East Co', 'Dock Road')",
                                      "insert into branch_master (id, name) values (82, 'East')",
                                      "insert into category_master_tra (id, name, first_weekly_off) values (83, 'Drivers', 'Sunday')",
                                      "insert into shift_master (id, name, shift_start, shift_end) values (84, 'Late', '1900-01-01 14:00', '1900-01-01 22:00')",
                                      "insert into emp_common_master (id, name, tag_type) values (85, 'Fleet', 'SHIFTGROUP')",
                                      "insert into grp_master_assign (grp_id, shift_id, applicable_month) values (85, 84, '2024-01-01')",
                                      "insert into emp_common_master (id, name, tag_type) values (86, 'Transport', 'DEPARTMENT')",
                                      "insert into employees (employee_id, employee_code, employee_fname, gender, comp_id, branch_id, category_id, shift_id, shift_groupid, department_id) values (880, 'E880', 'Ravi', 'Male', 81, 82, 83, 84, 85, 86)"}
            db.Execute(strSql)
        Next
        Dim masters As String()() = {
            New String() {"COMPMST", "81", "txt_CompName", "East Company", "select company_nm from company_detail where id=81"},
            New String() {"BRANCH", "82", "txt_BranchName", "East Yard", "select name from branch_master where id=82"},
            New String() {"CATEGORY", "83", "txt_Name", "Drivers Group", "select distinct name from category_master_tra where id=83"},
            New String() {"SHIFTMASTER", "84", "txt_Name", "Late Shift", "select name from shift_master where id=84"},
            New String() {"SHIFTGROUP", "85", "txt_Name", "Fleet Group", "select name from emp_common_master where id=85"},
            New String() {"DEPARTMENT", "86", "txt_Name", "Transport Dept", "select name from emp_common_master where id=86"}}
        For Each m As String() In masters
            Dim seen As List(Of String) = Ui.Run(
                Sub()
                    Dim uc As UserControlMain = MasterList(m(0))
                    Choose(uc, "id", CInt(m(1)))
                    Ui.Click(uc, "btn_Modify")
                    Choose(uc, "id", CInt(m(1)))
                    Ui.Click(uc, "btn_Delete")
                    uc.FindForm.Close()
                End Sub,
                Function(f As Form)
                    If f.Name = "UserControlMain" OrElse f.Controls.Find(m(2), True).Length = 0 Then Return False
                    SetText(f, m(2), m(3))
                    Ui.Click(f, "btn_Save")
                    Return True
                End Function)
            Assert.Equal(m(3), Scalar(m(4)))
            Assert.Contains(seen, Function(s) s.Contains("in use"))
        Next
        db.Execute("delete from employees where employee_id=880")
        ' The shift group goes before the shift it holds.
        For Each m As String() In masters.OrderBy(Function(x) If(x(0) = "SHIFTMASTER", 1, 0))
            Ui.Run(Sub()
                       Dim uc As UserControlMain = MasterList(m(0))
                       Choose(uc, "id", CInt(m(1)))
                       Ui.Click(uc, "btn_Delete")
                       uc.FindForm.Close()
                   End Sub)
            Assert.Equal("", Scalar(m(4)))
        Next
    End Sub

    <Fact>
    Public Sub UsersAreShownByTheUserList()
        db.Execute("delete from login_info where id in (51, 52)")
        db.Execute("insert into login_info (id, login_name, user_password) values (51, 'gate', 'x')")
        db.Execute("insert into login_info (id, login_name, user_password) values (52, 'store', 'x')")
        Dim names As New List(Of String)
        Ui.Run(Sub()
                   Dim uc As UserControlMain = MasterList("USER")
                   Dim dgv As DataGridView = Ui.Find(Of DataGridView)(uc, "dgUser")
                   For Each row As DataGridViewRow In dgv.Rows
                       names.AddRange(row.Cells.Cast(Of DataGridViewCell).Select(Function(c) c.Value.ToString))
                   Next
                   Assert.False(Ui.Find(Of Button)(uc, "btn_New").Visible)
                   uc.FindForm.Close()
               End Sub)
        Assert.Contains("gate", names)
        Assert.Contains("store", names)
    End Sub
End Class
