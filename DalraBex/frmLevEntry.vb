Imports BCLWeldaRo
''' <summary>
''' Leave and on duty of one employee, opened from the leave calendar of the employee master.
''' LEAVEFROM_EMP assigns a leave type to the chosen days, ONDUTYFROM_EMP marks them on duty
''' (leave 1006, which attendance processing counts as on duty); LEAVE_DELETE and OD_DELETE list
''' the employee's leaves or on duty entries and delete the ticked ones.
''' </summary>
Public Class frmLevEntry
    ''' <summary>The leave id of an on duty entry.</summary>
    Public Const OnDutyLeaveId As Integer = 1006
    Dim strMode As String
    Dim strHeader As String
    Dim intEmpId As Integer
    Dim strTag As String
    Dim dtFromDate As Date
    Dim dtToDate As Date
    Dim strEmpName As String
    Dim intLeaveGroup As Integer
    Dim strDbType As String
    Dim Dt_Leave As DataTable

    ''' <summary>
    ''' strMode NEW or MODIFY; strEmployeeId the employee; strFormTag LEAVEFROM_EMP, ONDUTYFROM_EMP,
    ''' LEAVE_DELETE or OD_DELETE; dtFrom and dtTo the days chosen on the calendar (new entries).
    ''' </summary>
    Public Sub New(ByVal strMode As String, ByVal strHeader As String, ByVal strEmployeeId As String, ByVal Dt_Selected As DataTable, ByVal strFormTag As String,
                   ByVal dtFrom As Date, ByVal dtTo As Date, ByVal strEmployeeName As String, ByVal intLeaveGrp As Integer, Optional ByVal strDatabaseType As String = "SQL")
        Me.strMode = strMode
        Me.strHeader = strHeader
        intEmpId = CInt(Val(strEmployeeId))
        strTag = strFormTag.Trim.ToUpper
        dtFromDate = dtFrom
        dtToDate = dtTo
        strEmpName = strEmployeeName
        intLeaveGroup = intLeaveGrp
        strDbType = strDatabaseType
        InitializeComponent()
    End Sub

    ''' <summary>True for the on duty tags.</summary>
    Private Function IsOnDuty() As Boolean
        Return strTag = "ONDUTYFROM_EMP" Or strTag = "OD_DELETE"
    End Function

    Private Sub frmLevEntry_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim blnDelete As Boolean = (strTag = "LEAVE_DELETE" Or strTag = "OD_DELETE")
            lbl_Header.Text = If(strTag = "LEAVE_DELETE", "Delete Employee Leave", If(strTag = "OD_DELETE", "Delete Employee On Duty", strHeader))
            Me.Text = lbl_Header.Text
            lbl_EmpName.Text = strEmpName
            lbl_Leave.Visible = Not IsOnDuty() And Not blnDelete
            cbo_Leave.Visible = lbl_Leave.Visible
            For Each ctl As Control In {lbl_From, dtp_From, lbl_To, dtp_To, lbl_Reason, txt_Reason, btn_Save}
                ctl.Visible = Not blnDelete
            Next
            btn_Delete.Visible = blnDelete
            If Not blnDelete Then
                dtp_From.Value = dtFromDate
                dtp_To.Value = dtToDate
            End If
            If lbl_Leave.Visible Then
                Using objMaster As New BCLCommonMaster(G_ConString, "LEAVETYPE", strDbType, intGlobalUserID)
                    cbo_Leave.DataSource = objMaster.GetMaster(0, strDbType).Tables("Master_info")
                End Using
                cbo_Leave.DisplayMember = "name"
                cbo_Leave.ValueMember = "id"
            End If
            Fill_Grid()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>The employee's leaves (or on duty entries), with a tick column.</summary>
    Private Sub Fill_Grid()
        Using objMaster As New BCLCommonMaster(G_ConString, "LEAVE_ENTRY", strDbType, intGlobalUserID)
            Dt_Leave = objMaster.GetMaster(intEmpId, strDbType).Tables("Master_info")
        End Using
        Dt_Leave.DefaultView.RowFilter = "leave_id" & If(IsOnDuty(), "=", "<>") & OnDutyLeaveId
        Dt_Leave = Dt_Leave.DefaultView.ToTable
        Dt_Leave.Columns.Add("chk", GetType(Integer)).DefaultValue = 0
        For Each dr As DataRow In Dt_Leave.Rows
            dr("chk") = 0
            If CInt(dr("leave_id")) = OnDutyLeaveId Then dr("leave_name") = "On Duty"
        Next
        dgv_Leave.AutoGenerateColumns = False
        dgv_Leave.DataSource = Dt_Leave
        dgv_Leave.CreateCheckBox("chk", "", 30, Not btn_Delete.Visible, btn_Delete.Visible, False, False)
        dgv_Leave.CreateTextBox("leave_name", If(IsOnDuty(), "Entry", "Leave"), 120)
        dgv_Leave.CreateDatePicker("leave_from", "From", 90, True, True, "dd/MM/yyyy")
        dgv_Leave.CreateDatePicker("leave_till", "To", 90, True, True, "dd/MM/yyyy")
        dgv_Leave.CreateTextBox("reason", "Reason", 150)
    End Sub

    ''' <summary>
    ''' Stores the entry for the days from-to, unless they lie over a leave or on duty entry the
    ''' employee already has.
    ''' </summary>
    Private Sub btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save.Click
        Try
            Dim dtFrom As Date = dtp_From.Value.Date
            Dim dtTo As Date = dtp_To.Value.Date
            If dtTo < dtFrom Then
                MessageBox.Show("To date should not be before from date.", GetCaption(Caption.Require), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            Dim intLeaveId As Integer = OnDutyLeaveId
            If Not IsOnDuty() Then
                If cbo_Leave.SelectedValue Is Nothing Then
                    MessageBox.Show("Please select the leave type.", GetCaption(Caption.Require), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                intLeaveId = CInt(cbo_Leave.SelectedValue)
            End If
            Using objMaster As New BCLCommonMaster(G_ConString, "LEAVE_ENTRY", strDbType, intGlobalUserID)
                For Each dr As DataRow In objMaster.GetMaster(intEmpId, strDbType).Tables("Master_info").Rows
                    If CDate(dr("leave_from")) <= dtTo And CDate(dr("leave_till")) >= dtFrom Then
                        MessageBox.Show("The employee already has " & dr("leave_name").ToString & " from " & CDate(dr("leave_from")).ToString("dd/MM/yyyy") & " to " & CDate(dr("leave_till")).ToString("dd/MM/yyyy") & ".", GetCaption(Caption.Save), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                Next
                Dim dsLeave As DataSet = objMaster.GetNewMasterDS()
                Dim drNew As DataRow = dsLeave.Tables("Master_info").NewRow
                drNew("employee_id") = intEmpId
                drNew("leave_id") = intLeaveId
                drNew("leave_from") = dtFrom
                drNew("leave_till") = dtTo
                drNew("is_approved") = "A"
                drNew("reason") = txt_Reason.Text.Trim
                dsLeave.Tables("Master_info").Rows.Add(drNew)
                objMaster.AddMaster(dsLeave, strDbType)
            End Using
            MessageBox.Show(ResultMessage(MessageBoxMessage.Save), GetCaption(Caption.Save), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btn_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Delete.Click
        Try
            Dim rows() As DataRow = Dt_Leave.Select("chk=1")
            If rows.Length = 0 Then
                MessageBox.Show("Please select the entries to delete.", GetCaption(Caption.Require), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            If MessageBox.Show(ConfirmationMessage(MessageBoxMessage.Delete), GetCaption(Caption.Delete), MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
            Using objMaster As New BCLCommonMaster(G_ConString, "LEAVE_ENTRY", strDbType, intGlobalUserID)
                For Each dr As DataRow In rows
                    objMaster.DeleteMaster(intEmpId, CDate(dr("leave_from")), CInt(dr("leave_id")), strDbType)
                Next
            End Using
            MessageBox.Show(ResultMessage(MessageBoxMessage.Delete), GetCaption(Caption.Delete), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Fill_Grid()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btn_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Exit.Click
        Me.Close()
    End Sub
End Class
