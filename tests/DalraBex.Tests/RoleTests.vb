Imports DalraBex
Imports Xunit

''' <summary>User rights: a role given to the users ticked (frmAssignRoleToUser).</summary>
<Collection("Database")>
Public Class RoleTests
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
    Public Sub RoleIsGivenToTheTickedUsers()
        db.Execute("delete from emp_common_master where id=95")
        db.Execute("delete from login_info where id in (96, 97)")
        db.Execute("insert into emp_common_master (id, name, tag_type) values (95, 'Supervisor', 'ROLE')")
        db.Execute("insert into login_info (id, login_name, user_password) values (96, 'sunil', 'x')")
        db.Execute("insert into login_info (id, login_name, user_password) values (97, 'meena', 'x')")
        Ui.Run(Sub()
                   Dim frm As frmAssignRoleToUser = Ui.Open(New frmAssignRoleToUser("SQL"))
                   SetText(frm, "ddl_Role", "Supervisor")
                   CType(Ui.Find(Of DataGridView)(frm, "dgv_User").DataSource, DataTable).Select("id=97")(0)("chk") = 1
                   Ui.Click(frm, "btn_Save")
               End Sub)
        Assert.Equal("95", Scalar("select permission_id from login_info where id=97"))
        Assert.Equal("", Scalar("select permission_id from login_info where id=96"))
    End Sub

    <Fact>
    Public Sub RoleMasterKeepsTheRolesUserFromAHomeEntry()
        db.Execute("delete from emp_common_master where tag_type='ROLE'")
        db.Execute("delete from role_restriction")
        db.Execute("delete from login_info where id=98")
        db.Execute("insert into login_info (id, login_name, user_password) values (98, 'ravi', 'x')")
        Dim blnVisible As Boolean
        Ui.Run(Sub()
                   Dim frm As frm_CommonMaster = Ui.Open(New frm_CommonMaster("NEW", "Access Role", "Name", "ROLE"))
                   SetText(frm, "txt_Name", "Gatekeeper")
                   Dim clb As CheckedListBox = Ui.Find(Of CheckedListBox)(frm, "clb_Restriction")
                   clb.SetItemChecked(clb.Items.IndexOf("Home: Department"), True)
                   Ui.Click(frm, "btn_Save")
               End Sub)
        db.Execute("update login_info set permission_id=(select id from emp_common_master where name='Gatekeeper' and tag_type='ROLE') where id=98")
        Ui.Run(Sub()
                   m_Variable.intGlobalUserID = 98
                   Using host As New Form
                       Dim home As New UserControl_Home
                       host.Controls.Add(home)
                       host.Show()
                       Application.DoEvents()
                       blnVisible = Ui.Find(Of Button)(home, "btn_Department").Visible
                   End Using
               End Sub)
        m_Variable.intGlobalUserID = 1
        Assert.False(blnVisible)
    End Sub
End Class
