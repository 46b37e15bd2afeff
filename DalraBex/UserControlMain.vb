Imports BCLWeldaRo
''' <summary>
''' The list screen of a master that TimeMain puts in its main panel: the records of the master
''' named by the tag (EMPMST, DEVICE, COMPMST, BRANCH, CATEGORY, SHIFTMASTER, SHIFTGROUP,
''' ROSTERMASTER, USERPERMISSION, DEPARTMENT, ...), with New, Modify and View opening the master's
''' own form on a record and Delete removing it when nothing refers to it.
''' </summary>
Public Class UserControlMain
    Dim strFrmTag As String
    Dim strFrmHeader As String
    Dim strDbtype As String
    Dim strFieldNm As String
    Dim Dt_Master As DataTable
    Dim Dt_Search As DataTable

    Public Sub New(ByVal strTag As String, ByVal strHeader As String)
        strFrmTag = strTag.Trim.ToUpper
        strFrmHeader = strHeader
        InitializeComponent()
    End Sub

    Private Sub UserControlMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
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
            If strFrmTag = "USER" Or strFrmTag = "APPROVER" Or strFrmTag = "REPORTGROUPEMP" Then
                ' The logins are kept by a list of their own (UserList), the approvers' teams and the
                ' employees of a report group by the team screen, shown in place of the grid.
                dgv_Master.Visible = False
                For Each btn As Button In {btn_New, btn_Modify, btn_View, btn_Delete, btn_Refresh}
                    btn.Visible = False
                Next
                Dim ucList As UserControl
                If strFrmTag = "USER" Then ucList = New UserList Else ucList = New UserControl_TeamManageMent(strFrmTag, strFrmHeader)
                Controls.Add(ucList)
                ucList.BringToFront()
                Exit Sub
            End If
            ' Devices are only added and changed here; leave and on duty are entered on an employee's
            ' leave calendar (the employee master in ASSIGN mode) and approved here (LEAVE_APPROVAL);
            ' the Email/SMS templates are the four the punch service reads; report templates are
            ' made on the custom report.
            If strFrmTag = "DEVICE" Then btn_Delete.Enabled = False
            If IsLeaveEntry() Or strFrmTag = "LEAVE_APPROVAL" Or strFrmTag = "TEMPLATE" Then
                btn_New.Enabled = False
                btn_Delete.Enabled = False
            End If
            If strFrmTag = "REPORTTEMPLATE" Then btn_New.Enabled = False
            Fill_Grid()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Function IsLeaveEntry() As Boolean
        Return strFrmTag = "LEAVE_ENTRY" Or strFrmTag = "ONDUTY_ENTRY"
    End Function

    ''' <summary>The column holding a record's id.</summary>
    Private Function IdColumn() As String
        Select Case strFrmTag
            Case "EMPMST", "LEAVE_ENTRY", "ONDUTY_ENTRY" : Return "employee_id"
            Case "DEVICE" : Return "Dev_Id"
            Case Else : Return frm_CommonMaster.IdColumn(strFrmTag)
        End Select
    End Function

    ''' <summary>The column holding a record's name.</summary>
    Private Function NameColumn() As String
        Select Case strFrmTag
            Case "EMPMST", "LEAVE_ENTRY", "ONDUTY_ENTRY" : Return "employee_code"
            Case "DEVICE" : Return "Dev_Name"
            Case "COMPMST" : Return "company_nm"
            Case "USERPERMISSION" : Return "login_name"
            Case Else : Return frm_CommonMaster.Fields(strFrmTag)(0).Split("|"c)(0)
        End Select
    End Function

    ''' <summary>The key of the master's records (user permissions are listed by user, leave by employee).</summary>
    Private Function ListKey() As String
        If strFrmTag = "USERPERMISSION" Then Return "USER"
        If IsLeaveEntry() Then Return "EMPMST"
        Return strFrmTag
    End Function

    Public Sub Fill_Grid()
        Try
            If strFrmTag = "DEVICE" Then
                Using objDevice As New BCLDevice(G_ConString, 0, strDbtype)
                    Dt_Master = objDevice.GetDevice(strDbtype).Tables(0)
                End Using
            Else
                Using objMaster As New BCLCommonMaster(G_ConString, ListKey, strDbtype, intGlobalUserID)
                    Dt_Master = objMaster.GetMaster(0, strDbtype).Tables("Master_info")
                End Using
            End If
            dgv_Master.DataSource = Nothing
            dgv_Master.AutoGenerateColumns = True
            dgv_Master.DataSource = Dt_Master
            For Each col As DataGridViewColumn In dgv_Master.Columns
                ' Keys, tags, pictures and passwords are not shown.
                Dim strCol As String = col.Name.ToLower
                If strCol = "tag_type" Or strCol.Contains("password") Or strCol.Contains("logo") Or col.ValueType Is GetType(Byte()) Then col.Visible = False
            Next
            Dt_Search = Dt_Master.Copy
            txt_Search.Text = ""
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>The record of the current row as a one-row table, or Nothing when no row is chosen.</summary>
    Private Function SelectedRecord() As DataTable
        If dgv_Master.CurrentRow Is Nothing Then
            MessageBox.Show("Please select a record.", "Require", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return Nothing
        End If
        Dim drv As DataRowView = CType(dgv_Master.CurrentRow.DataBoundItem, DataRowView)
        Dim dt As DataTable = Dt_Master.Clone
        dt.ImportRow(drv.Row)
        Return dt
    End Function

    ''' <summary>Opens the master's own form on the chosen record (none for NEW) and lists again after it closes.</summary>
    Private Sub OpenMaster(ByVal strMode As String)
        Dim dtSelected As DataTable = Nothing
        Dim intId As Integer
        Dim strName As String = ""
        If strMode <> "NEW" Then
            dtSelected = SelectedRecord()
            If dtSelected Is Nothing Then Exit Sub
            intId = CInt(dtSelected.Rows(0)(IdColumn))
            strName = dtSelected.Rows(0)(NameColumn).ToString
        End If
        Dim frm As Form
        Select Case strFrmTag
            Case "EMPMST"
                frm = New frm_EmployeeMaster(strMode, intId, dtSelected, strName, strDbtype)
            Case "LEAVE_ENTRY", "ONDUTY_ENTRY"
                frm = New frm_EmployeeMaster(If(strMode = "VIEW", "VIEW", "ASSIGN"), intId, dtSelected, strName, strDbtype)
            Case "USERPERMISSION"
                frm = New frm_UserPemission(strFrmTag, strMode, strFrmHeader, intId, dtSelected, strDbtype)
            Case "DEVICE"
                frm = New frmDevice(strMode, intId, Dt_Master, strDbtype)
            Case "COMPMST"
                frm = New frm_Company(strMode, strFrmHeader, intId, Dt_Master, strName, strDbtype)
            Case "BRANCH"
                frm = New frm_BranchMaster(strMode, strFrmHeader, intId, Dt_Master, strName, strDbtype)
            Case "CATEGORY"
                frm = New frm_CategoryMaster(strMode, strFrmHeader, intId, Dt_Master, strName, strDbtype)
            Case "SHIFTMASTER"
                frm = New frmShift_Master(strMode, Dt_Master, intId, strDbtype)
            Case "SHIFTGROUP"
                frm = New frmGroup_Assignment(strMode, Dt_Master, intId, strFrmHeader, strDbtype)
            Case "ROSTERMASTER"
                frm = New frm_RosterAssign(strDbtype, If(strMode = "NEW", 0, intId))
            Case Else
                frm = New frm_CommonMaster(strMode, strFrmHeader, "Name", strFrmTag, intId, Dt_Master, "", strDbtype)
        End Select
        frm.ShowInTaskbar = False
        frm.ShowDialog()
        frm.Dispose()
        Fill_Grid()
    End Sub

    Private Sub btn_New_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_New.Click
        Try
            OpenMaster("NEW")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btn_Modify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Modify.Click
        Try
            OpenMaster("MODIFY")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btn_View_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_View.Click
        Try
            OpenMaster("VIEW")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the chosen record after the user confirms, unless another record refers to it (the
    ''' master's Validate_Deletion tells which).
    ''' </summary>
    Private Sub btn_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Delete.Click
        Try
            Dim dtSelected As DataTable = SelectedRecord()
            If dtSelected Is Nothing Then Exit Sub
            Dim intId As Integer = CInt(dtSelected.Rows(0)(IdColumn))
            Dim strName As String = dtSelected.Rows(0)(NameColumn).ToString
            If MessageBox.Show(ConfirmationMessage(MessageBoxMessage.Delete) & " (" & strName & ")", GetCaption(Caption.Delete), MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
            Dim blnDeleted As Boolean
            If strFrmTag = "USERPERMISSION" Then
                Using objMaster As New BCLCommonMaster(G_ConString, strFrmTag, strDbtype, intGlobalUserID)
                    blnDeleted = objMaster.DeleteMaster(intId.ToString, Date.MinValue, 0, strDbtype)
                End Using
            Else
                Dim strInUse As String
                Using objMaster As New BCLCommonMaster(G_ConString, strFrmTag, strDbtype, intGlobalUserID)
                    strInUse = objMaster.Validate_Deletion(intId, strDbtype, "")
                End Using
                If strInUse <> "" Then
                    MessageBox.Show(strInUse, "Cannot Delete " & strName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                If strFrmTag = "EMPMST" Then
                    Using frmEmp As New frm_EmployeeMaster("VIEW", intId, dtSelected, strName, strDbtype)
                        blnDeleted = frmEmp.DeleteCompany(intId)
                    End Using
                Else
                    Using objMaster As New BCLCommonMaster(G_ConString, strFrmTag, strDbtype, intGlobalUserID)
                        blnDeleted = objMaster.DeleteMaster(intId, Date.MinValue, 0, strDbtype)
                    End Using
                End If
            End If
            If blnDeleted Then
                MessageBox.Show(ResultMessage(MessageBoxMessage.Delete), GetCaption(Caption.Delete), MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            Fill_Grid()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btn_Refresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Refresh.Click
        Fill_Grid()
    End Sub

    Private Sub btn_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Exit.Click
        Me.Dispose()
    End Sub

    Private Sub dgv_Master_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_Master.CellEnter
        strFieldNm = dgv_Master.Columns(e.ColumnIndex).Name
        lbl_Search.Text = "Search " & dgv_Master.Columns(e.ColumnIndex).HeaderText
    End Sub

    Private Sub dgv_Master_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dgv_Master.KeyPress
        Data_Grid_KeyPress(txt_Search, e.KeyChar)
    End Sub

    Private Sub dgv_Master_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_Master.CellDoubleClick
        If e.RowIndex >= 0 And btn_Modify.Enabled Then btn_Modify.PerformClick()
    End Sub

    Private Sub txt_Search_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Search.TextChanged
        Try
            Search_Master_TextChanged(Dt_Master, dgv_Master, strFieldNm, txt_Search, Dt_Search)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
