Imports DalraBex
Imports Xunit

''' <summary>
''' User rights: the controls a user's role may not use are disabled on a screen, hidden on the
''' home menu, and stop the creation of master records.
''' </summary>
<Collection("Database")>
Public Class UserAccessTests
    Private ReadOnly db As Database

    Public Sub New(ByVal db As Database)
        Me.db = db
        db.Execute("delete from login_info")
        db.Execute("delete from role_restriction")
        db.Execute("insert into login_info (id, login_name, user_password, permission_id) values (2, 'clerk', 'x', 5)")
        db.Execute("insert into login_info (id, login_name, user_password, permission_id) values (3, 'manager', 'x', 6)")
        db.Execute("insert into role_restriction (role_id, form_tag, control_name) values (5, '17', 'btn_New')")
        db.Execute("insert into role_restriction (role_id, form_tag, control_name) values (5, 'HOME', 'btnBackup')")
        db.Execute("insert into role_restriction (role_id, form_tag, control_name) values (6, '17', 'btn_Delete')")
    End Sub

    Private Function Screen() As Panel
        Dim pnl As New Panel
        Dim pnlButtons As New Panel
        For Each strName As String In {"btn_New", "btn_Modify", "btn_Delete", "btnBackup"}
            pnlButtons.Controls.Add(New Button With {.Name = strName})
        Next
        pnl.Controls.Add(pnlButtons)
        Return pnl
    End Function

    Private Function Enabled(ByVal pnl As Panel) As String
        Return String.Join(",", pnl.Controls(0).Controls.Cast(Of Control).Where(Function(c) c.Enabled).Select(Function(c) c.Name))
    End Function

    <Fact>
    Public Sub ScreenDisablesWhatTheRoleMayNotUse()
        Dim pnl As Panel = Screen()
        Dim ua As New UserAccess(17, 2, "SQL")
        ua.ApplyRestriction(pnl)
        Assert.Equal("btn_Modify,btn_Delete,btnBackup", Enabled(pnl))

        pnl = Screen()
        ua = New UserAccess(17, 3, "SQL")
        ua.ApplyRestriction(pnl)
        Assert.Equal("btn_New,btn_Modify,btnBackup", Enabled(pnl))

        pnl = Screen()
        ua = New UserAccess(9, 2, "SQL")
        ua.ApplyRestriction(pnl)
        Assert.Equal("btn_New,btn_Modify,btn_Delete,btnBackup", Enabled(pnl))
    End Sub

    <Fact>
    Public Sub HomeMenuHidesAndMasterCreationFollowsTheRole()
        Dim pnl As Panel = Screen()
        Dim ua As New UserAccess(2, "SQL")
        ua.CreateMenu(pnl)
        Assert.False(pnl.Controls(0).Controls("btnBackup").Visible)
        Assert.True(pnl.Controls(0).Controls("btn_New").Visible)

        ua.Check_Master_Restriction(17, 2)
        Assert.True(m_Variable.blnMasterCreationDisable)
        ua.Check_Master_Restriction(17, 3)
        Assert.False(m_Variable.blnMasterCreationDisable)
    End Sub

End Class
