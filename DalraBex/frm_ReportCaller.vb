''' <summary>
''' The salary (pay slip, salary summary and matrices), employee information, on-duty and shift
''' schedule reports (strCall SALARY, EMPMST, ODLEAVE, SHIFT): the period, the report and the
''' employees, then frmReportsViewer with caller 4, 5, 7, 9 or 10.
''' </summary>
Public Class frm_ReportCaller
    Inherits System.Windows.Forms.Form

    Friend WithEvents Lbl_Header As New Label
    Friend WithEvents dtp_From As New DateTimePicker
    Friend WithEvents dtp_Till As New DateTimePicker
    Friend WithEvents ddl_Report As New ComboBox
    Friend WithEvents clb_Fields As New CheckedListBox With {.Name = "clb_Fields", .Text = "Fields", .CheckOnClick = True}
    Friend WithEvents dgv_EmpList As New CustomGridView.CustomGridView.CustomGridView
    Friend WithEvents chk_AllEmp As New CheckBox
    Friend WithEvents btn_Generate As New Button
    Friend WithEvents btn_Exit As New Button
    Dim strCallType, strHeaderName, strDbType As String
    Dim Caller As Integer

    Public Sub New(ByVal strCall As String, ByVal strHeaderNm As String, ByVal iCaller As Integer, Optional ByVal _strDbType As String = "SQL")
        strCallType = strCall.ToUpper
        strHeaderName = strHeaderNm
        Caller = iCaller
        strDbType = _strDbType
        If strCallType = "EMPMST" Then
            Build_CallerLayout(Me, Lbl_Header, Nothing, Nothing, ddl_Report, dgv_EmpList, chk_AllEmp, btn_Generate, btn_Exit, clb_Fields)
        Else
            Build_CallerLayout(Me, Lbl_Header, dtp_From, dtp_Till, ddl_Report, dgv_EmpList, chk_AllEmp, btn_Generate, btn_Exit)
        End If
    End Sub

    Private Sub frm_ReportCaller_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Lbl_Header.Text = strHeaderName
            Me.Text = strHeaderName
            Select Case strCallType
                Case "SALARY"
                    ' A month: the pay slip and salary reports read the month of From.
                    ddl_Report.Items.AddRange(New Object() {"Pay Slip", "Salary Summary", "Salary Paid Matrix", "Salary Rate Matrix"})
                    dtp_Till.Enabled = False
                Case "EMPMST"
                    ddl_Report.Items.Add("Employee Information")
                    For Each strField As String In {"Employee Name", "Father Name", "Branch", "Department", "Designation", "Category", "Grade", "Card No", "Birth Date",
                                                     "Joining Date", "EMP Gender", "Employment Type", "Mobile No", "Email ID", "Shift Name"}
                        clb_Fields.Items.Add(strField, strField = "Employee Name" Or strField = "Department" Or strField = "Designation")
                    Next
                Case "ODLEAVE"
                    ddl_Report.Items.AddRange(New Object() {"On Duty Detail", "On Duty Summary"})
                Case Else
                    ddl_Report.Items.Add("Employee Shift Schedule")
            End Select
            ddl_Report.SelectedIndex = 0
            Fill_EmployeeGrid(dgv_EmpList, strDbType)
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub chk_AllEmp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_AllEmp.CheckedChanged
        If Me.Created Then Tick_AllEmployees(dgv_EmpList, chk_AllEmp.Checked)
    End Sub

    Private Sub dtp_From_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtp_From.ValueChanged
        ' The salary reports are of a month: Till follows From to its month's end.
        If strCallType = "SALARY" Then dtp_Till.Value = Custom_Date(New Date(dtp_From.Value.Year, dtp_From.Value.Month, 1), "M", "F")
    End Sub

    Private Sub btn_Generate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Generate.Click
        Try
            If Select_TickedEmployees(dgv_EmpList, strDbType) = 0 Then Exit Sub
            Dim dtFrom As Date = dtp_From.Value.Date, dtTo As Date = dtp_Till.Value.Date
            If strCallType = "SALARY" Then dtFrom = New Date(dtFrom.Year, dtFrom.Month, 1)
            Dim strTitle As String = ddl_Report.Text
            Dim rptGen As frmReportsViewer
            Select Case strCallType
                Case "SALARY"
                    If ddl_Report.SelectedIndex = 0 Then
                        rptGen = New frmReportsViewer(4, strstaticTable, dtFrom, dtTo, "", "", strTitle, "For the Month of  : " & dtFrom.ToString("MMMM/yyyy"), "", "", "", Nothing, "", strDbType, "")
                    Else
                        Dim arrKind() As String = {"", "SUMMARY", "PAIDMATRIX", "RATEMATRIX"}
                        rptGen = New frmReportsViewer(5, strstaticTable, dtFrom, dtTo, "", "", strTitle, arrKind(ddl_Report.SelectedIndex), "For the Month of  : " & dtFrom.ToString("MMMM/yyyy"), "", "", Nothing, "", strDbType, "")
                    End If
                Case "EMPMST"
                    ' The list procedure is made by the program; it lays out the fields ticked.
                    If clb_Fields.CheckedItems.Count = 0 Then
                        MessageBox.Show("Please Select Fields...", "Require", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                    frm_ReportCallerMonthly.SP_EmployeeInfo()
                    ' The list procedure takes the employees as their ids separated by commas.
                    strstaticTable = String.Join(",", dgv_EmpList.Rows.Cast(Of DataGridViewRow).Where(Function(r) Convert.ToString(r.Cells("chk").Value) = "1").Select(Function(r) r.Cells("employee_id").Value.ToString))
                    Dim strFields As String = String.Join(",", clb_Fields.CheckedItems.Cast(Of String).Select(Function(f) "[" & f & "]"))
                    rptGen = New frmReportsViewer(7, strstaticTable, Nothing, Nothing, "", "", strTitle, "", strFields, "", "", Nothing, "", strDbType, "")
                Case "ODLEAVE"
                    rptGen = New frmReportsViewer(9, strstaticTable, dtFrom, dtTo, "", "", strTitle, If(ddl_Report.SelectedIndex = 0, "OD_DETAIL", "YEARLYMATRIX"), Period_Text(dtFrom, dtTo), "", "", Nothing, "", strDbType, "")
                Case Else
                    rptGen = New frmReportsViewer(10, strstaticTable, dtFrom, dtTo, "", "", strTitle, Period_Text(dtFrom, dtTo), strHeaderName, "", "", Nothing, "", strDbType, "")
            End Select
            rptGen.ShowDialog()
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub btn_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Exit.Click
        Me.Close()
    End Sub

End Class
