Imports BCLWeldaRo
''' <summary>
''' Team management, put in TimeMain's main panel: for the approver (a user) chosen, the employees
''' of the team are ticked; Save keeps the ticked ones as the approver's team (tbl_team), whose
''' punches are sent to the approver by mail and SMS. Under the key REPORTGROUPEMP it keeps the
''' employees of the report group chosen in the same way.
''' </summary>
Public Class UserControl_TeamManageMent
    Dim strFrmTag As String
    Dim strFrmHeader As String
    Dim strDbtype As String
    Dim Dt_Team As DataTable

    Public Sub New(ByVal strTag As String, ByVal strHeader As String)
        strFrmTag = strTag.Trim.ToUpper
        strFrmHeader = strHeader
        InitializeComponent()
    End Sub

    Private Sub UserControl_TeamManageMent_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Dock = DockStyle.Fill
            If blnSqlServer Then
                strDbtype = "SQL"
            ElseIf blnAccess Then
                strDbtype = "ACCESS"
            Else
                strDbtype = "ORACLE"
            End If
            lbl_Header.Text = strFrmHeader
            Dim blnGroup As Boolean = (strFrmTag = "REPORTGROUPEMP")
            If blnGroup Then lbl_Approver.Text = "Report Group"
            Using objMaster As New BCLCommonMaster(G_ConString, If(blnGroup, "REPORTGROUPCONFIG", "USER"), strDbtype, intGlobalUserID)
                cbo_Approver.DataSource = objMaster.GetMaster(0, strDbtype).Tables("Master_info")
            End Using
            cbo_Approver.DisplayMember = If(blnGroup, "name", "login_name")
            cbo_Approver.ValueMember = "id"
            Fill_Grid()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>The employees, ticked when they are in the chosen approver's team.</summary>
    Private Sub Fill_Grid()
        If cbo_Approver.SelectedValue Is Nothing OrElse Not IsNumeric(cbo_Approver.SelectedValue) Then Exit Sub
        Using objMaster As New BCLCommonMaster(G_ConString, strFrmTag, strDbtype, intGlobalUserID)
            Dt_Team = objMaster.Execute_StoredProcedure("", Date.Today, Date.Today, CInt(cbo_Approver.SelectedValue), strDbtype).Tables("Attendance_info")
        End Using
        dgv_Team.AutoGenerateColumns = False
        dgv_Team.DataSource = Dt_Team
        dgv_Team.CreateCheckBox("chk", "", 30, False, True, False, False)
        dgv_Team.CreateTextBox("employee_code", "Employee Code", 110)
        dgv_Team.CreateTextBox("employee_fname", "First Name", 150)
        dgv_Team.CreateTextBox("employee_lname", "Last Name", 150)
    End Sub

    Private Sub cbo_Approver_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_Approver.SelectedIndexChanged
        Try
            Fill_Grid()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save.Click
        Try
            If cbo_Approver.SelectedValue Is Nothing Then
                MessageBox.Show("Please select the approver.", GetCaption(Caption.Require), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            Dim intApprover As Integer = CInt(cbo_Approver.SelectedValue)
            Using objMaster As New BCLCommonMaster(G_ConString, strFrmTag, strDbtype, intGlobalUserID)
                objMaster.DeleteMaster(intApprover, Date.MinValue, 0, strDbtype)
                Dim dsTeam As DataSet = objMaster.GetNewMasterDS()
                For Each dr As DataRow In Dt_Team.Select("chk=1")
                    dsTeam.Tables("Master_info").Rows.Add(intApprover, dr("employee_id"))
                Next
                If dsTeam.Tables("Master_info").Rows.Count > 0 Then objMaster.AddMaster(dsTeam, strDbtype)
            End Using
            MessageBox.Show(ResultMessage(MessageBoxMessage.Save), GetCaption(Caption.Save), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Fill_Grid()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btn_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Exit.Click
        Me.Dispose()
    End Sub
End Class
