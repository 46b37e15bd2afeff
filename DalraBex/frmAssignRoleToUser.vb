Imports BCLWeldaRo
''' <summary>
''' User rights: gives the role chosen (ROLE master) to the ticked users; a user's role
''' (login_info.permission_id) decides the controls UserAccess takes from him. The users who hold
''' the role are ticked when it is chosen.
''' </summary>
Public Class frmAssignRoleToUser
    Dim strDbType As String
    Dim Dt_Role As DataTable
    Dim Dt_User As DataTable
    Dim blnLoad As Boolean


    Public Sub New(ByVal strDbtype As String)
        Me.strDbType = strDbtype
        InitializeComponent()
    End Sub

    Private Sub frmAssignRoleToUser_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            blnLoad = True
            Using objMaster As New BCLCommonMaster(G_ConString, "ROLE", strDbType, intGlobalUserID)
                Dt_Role = objMaster.GetMaster(0, strDbType).Tables("Master_info")
            End Using
            ddl_Role.LoadingType = CustomComboBox.CaricamentoCombo.DataTable
            ddl_Role.SourceDataString = New String() {"name", "id"}
            ddl_Role.SourceDataTable = Dt_Role
            blnLoad = False
            If ddl_Role.Items.Count > 0 Then ddl_Role.SelectedIndex = 0
        Catch ex As Exception
            blnLoad = False
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>Every user but the administrator (user 1), ticked when he holds the role chosen.</summary>
    Private Sub Fill_User()
        Dim intRole As Integer = CInt(Val(ddl_Role.SelectedItem.Col2))
        Using objMaster As New BCLCommonMaster(G_ConString, "USER", strDbType, intGlobalUserID)
            Dt_User = objMaster.GetMaster(0, strDbType).Tables("Master_info").DefaultView.ToTable(False, "id", "login_name", "permission_id")
        End Using
        Dt_User.Columns.Add("chk", GetType(Integer))
        For Each dr As DataRow In Dt_User.Select("id=1")
            Dt_User.Rows.Remove(dr)
        Next
        For Each dr As DataRow In Dt_User.Rows
            dr("chk") = If(Val(dr("permission_id").ToString) = intRole, 1, 0)
        Next
        dgv_User.DataSource = Nothing
        dgv_User.AutoGenerateColumns = False
        dgv_User.DataSource = Dt_User
        dgv_User.CreateCheckBox("chk", "", 40, False, True, False, False)
        dgv_User.CreateTextBox("login_name", "User Name", 300, True, True)
        dgv_User.CreateTextBox("id", "id", 0, True, False)
        chk_All.Checked = False
    End Sub

    Private Sub ddl_Role_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ddl_Role.SelectedIndexChanged
        Try
            If blnLoad Or ddl_Role.SelectedItem Is Nothing Then Exit Sub
            Fill_User()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub chk_All_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_All.CheckedChanged
        If Dt_User Is Nothing Then Exit Sub
        For Each dr As DataRow In Dt_User.Rows
            dr("chk") = If(chk_All.Checked, 1, 0)
        Next
    End Sub

    ''' <summary>The ticked users get the role chosen; users unticked who held it keep no role.</summary>
    Private Sub btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save.Click
        Try
            dgv_User.EndEdit()
            If ddl_Role.SelectedItem Is Nothing Then
                MessageBox.Show("Role is Required !", "Require!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            Dim intRole As Integer = CInt(Val(ddl_Role.SelectedItem.Col2))
            If MessageBox.Show(ConfirmationMessage(MessageBoxMessage.Update), GetCaption(Caption.Update), MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then Exit Sub
            Using objMaster As New BCLCommonMaster(G_ConString, "USER", strDbType, intGlobalUserID)
                Dim objDataSet As DataSet = objMaster.GetNewMasterDS
                For Each dr As DataRow In Dt_User.Rows
                    Dim blnHeld As Boolean = (Val(dr("permission_id").ToString) = intRole)
                    If Val(dr("chk").ToString) = 1 Then
                        objDataSet.Tables("Master_info").Rows.Add(RoleRow(objDataSet, dr("id"), intRole))
                    ElseIf blnHeld Then
                        objDataSet.Tables("Master_info").Rows.Add(RoleRow(objDataSet, dr("id"), 0))
                    End If
                Next
                If objDataSet.Tables("Master_info").Rows.Count > 0 Then objMaster.UpdateMaster(objDataSet, strDbType)
            End Using
            MessageBox.Show(ResultMessage(MessageBoxMessage.Update), GetCaption(Caption.Update), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Fill_User()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Function RoleRow(ByVal ds As DataSet, ByVal objUserId As Object, ByVal intRole As Integer) As DataRow
        Dim dr As DataRow = ds.Tables("Master_info").NewRow
        dr("id") = objUserId
        dr("permission_id") = intRole
        Return dr
    End Function

    Private Sub btn_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Exit.Click
        Me.Close()
    End Sub
End Class
