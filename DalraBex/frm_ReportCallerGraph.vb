''' <summary>
''' The attendance report with graph (caller 23): for each day of the period, how many of the
''' employees chosen were present, absent, on leave, on duty or off.
''' </summary>
Public Class frm_ReportCallerGraph
    Inherits System.Windows.Forms.Form

    Friend WithEvents Lbl_Header As New Label
    Friend WithEvents dtp_From As New DateTimePicker
    Friend WithEvents dtp_Till As New DateTimePicker
    Friend WithEvents ddl_Report As New ComboBox
    Friend WithEvents dgv_EmpList As New CustomGridView.CustomGridView.CustomGridView
    Friend WithEvents chk_AllEmp As New CheckBox
    Friend WithEvents btn_Generate As New Button
    Friend WithEvents btn_Exit As New Button
    Dim strCallType, strHeaderName, strDbType As String
    Dim Caller As Integer

    Public Sub New(ByVal strCall As String, ByVal strHeaderNm As String, ByVal iCaller As Integer, Optional ByVal _strDbType As String = "SQL")
        strCallType = strCall
        strHeaderName = strHeaderNm
        Caller = iCaller
        strDbType = _strDbType
        Build_CallerLayout(Me, Lbl_Header, dtp_From, dtp_Till, ddl_Report, dgv_EmpList, chk_AllEmp, btn_Generate, btn_Exit)
    End Sub

    Private Sub frm_ReportCallerGraph_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Lbl_Header.Text = strHeaderName
            Me.Text = strHeaderName
            ddl_Report.Items.Add(strHeaderName)
            ddl_Report.SelectedIndex = 0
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
            Dim intEmployees As Integer = Select_TickedEmployees(dgv_EmpList, strDbType)
            If intEmployees = 0 Then Exit Sub
            Dim dtFrom As Date = dtp_From.Value.Date, dtTo As Date = dtp_Till.Value.Date
            ' The graph's heading lines: the employees counted, and the period's first and last day.
            Dim strDetail As String = "Employees : " & intEmployees & "~From : " & dtFrom.ToString("dd/MM/yyyy") & "~Till : " & dtTo.ToString("dd/MM/yyyy")
            Dim rptGen As New frmReportsViewer(Caller, strstaticTable, dtFrom, dtTo, "", "", ddl_Report.Text, "0", Period_Text(dtFrom, dtTo), strstaticTable, strDetail, Nothing, "", strDbType, "")
            rptGen.ShowDialog()
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub btn_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Exit.Click
        Me.Close()
    End Sub

End Class
