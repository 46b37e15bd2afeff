''' <summary>
''' The leave reports (caller 8): leave card, leave taken earlier in the year, leave detail, the
''' yearly and monthly matrices and the leave register, of one leave type or all, for the period
''' and the employees chosen.
''' </summary>
Public Class frmLeaveReportCaller
    Inherits System.Windows.Forms.Form

    Friend WithEvents Lbl_Header As New Label
    Friend WithEvents dtp_From As New DateTimePicker
    Friend WithEvents dtp_Till As New DateTimePicker
    Friend WithEvents ddl_Report As New ComboBox
    Friend WithEvents ddl_LeaveType As New ComboBox With {.Name = "ddl_LeaveType", .Text = "Leave Type", .DropDownStyle = ComboBoxStyle.DropDownList}
    Friend WithEvents dgv_EmpList As New CustomGridView.CustomGridView.CustomGridView
    Friend WithEvents chk_AllEmp As New CheckBox
    Friend WithEvents btn_Generate As New Button
    Friend WithEvents btn_Exit As New Button
    Dim strCallType, strHeaderName, strDbType As String
    Dim Caller As Integer
    Dim Dt_LeaveType As DataTable
    ''' <summary>The report keys of the ddl_Report entries, in their order.</summary>
    ReadOnly arrReport() As String = {"LEAVECARD", "PREVIOUSTAKEN", "DETAIL", "YEARLYMATRIX", "MATRIX", "LEAVEREGISTER"}

    Public Sub New(ByVal strCall As String, ByVal strHeaderNm As String, ByVal iCaller As Integer, Optional ByVal _strDbType As String = "SQL")
        strCallType = strCall
        strHeaderName = strHeaderNm
        Caller = iCaller
        strDbType = _strDbType
        Build_CallerLayout(Me, Lbl_Header, dtp_From, dtp_Till, ddl_Report, dgv_EmpList, chk_AllEmp, btn_Generate, btn_Exit, ddl_LeaveType)
    End Sub

    Private Sub frmLeaveReportCaller_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Lbl_Header.Text = strHeaderName
            Me.Text = strHeaderName
            ddl_Report.Items.AddRange(New Object() {"Leave Card", "Previous Taken", "Leave Detail", "Yearly Matrix", "Monthly Matrix", "Leave Register"})
            ddl_Report.SelectedIndex = 0
            ' "All" (id 0) before the leave types.
            Using objBclCommonMaster As New BCLWeldaRo.BCLCommonMaster(m_Variable.G_ConString, "LEAVEREP", strDbType, 1)
                Dt_LeaveType = objBclCommonMaster.GetMaster(Nothing, strDbType).Tables("Master_info")
            End Using
            ddl_LeaveType.Items.Add("All")
            For Each dr As DataRow In Dt_LeaveType.Rows
                ddl_LeaveType.Items.Add(dr("name").ToString)
            Next
            ddl_LeaveType.SelectedIndex = 0
            Fill_EmployeeGrid(dgv_EmpList, strDbType)
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub chk_AllEmp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_AllEmp.CheckedChanged
        If Me.Created Then Tick_AllEmployees(dgv_EmpList, chk_AllEmp.Checked)
    End Sub

    Private Sub btn_Generate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Generate.Click
        Try
            If Select_TickedEmployees(dgv_EmpList, strDbType) = 0 Then Exit Sub
            Dim dtFrom As Date = dtp_From.Value.Date, dtTo As Date = dtp_Till.Value.Date
            Dim strLeave As String = If(ddl_LeaveType.SelectedIndex > 0, Dt_LeaveType.Rows(ddl_LeaveType.SelectedIndex - 1)("id").ToString, "")
            ' The register reads the detail and the leave taken earlier from the tables named.
            Dim strTables As String = If(arrReport(ddl_Report.SelectedIndex) = "LEAVEREGISTER", strstaticTable & "," & strstaticTable, "")
            Dim rptGen As New frmReportsViewer(Caller, strstaticTable, dtFrom, dtTo, "", "", ddl_Report.Text, arrReport(ddl_Report.SelectedIndex), Period_Text(dtFrom, dtTo), strLeave, strTables, Nothing, "", strDbType, "")
            rptGen.ShowDialog()
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub btn_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Exit.Click
        Me.Close()
    End Sub

End Class
