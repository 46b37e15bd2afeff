''' <summary>
''' The employee reports: joined or left in the period (caller 24), working or left lists (26),
''' with or without their photo (25) and the head count by company, branch, department or
''' designation (27), for the employees chosen.
''' </summary>
Public Class frm_ReportLeftJoin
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
    ''' <summary>The caller number and condition of the ddl_Report entries, in their order.</summary>
    ReadOnly arrCaller() As Integer = {24, 24, 26, 26, 25, 25, 25, 27, 27, 27, 27}
    ReadOnly arrKind() As String = {"JOIN_DATE", "LEFT_DATE", "WORKING", "LEFT", "IMAGEDATA", "WITHOUTIMAGE", "ALL", "COMPANY", "BRANCH", "DEPARTMENT", "DESIGNATION"}

    Public Sub New(ByVal strCall As String, ByVal strHeaderNm As String, ByVal iCaller As Integer, Optional ByVal _strDbType As String = "SQL")
        strCallType = strCall
        strHeaderName = strHeaderNm
        Caller = iCaller
        strDbType = _strDbType
        Build_CallerLayout(Me, Lbl_Header, dtp_From, dtp_Till, ddl_Report, dgv_EmpList, chk_AllEmp, btn_Generate, btn_Exit)
    End Sub

    Private Sub frm_ReportLeftJoin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Lbl_Header.Text = strHeaderName
            Me.Text = strHeaderName
            ddl_Report.Items.AddRange(New Object() {"Employees Joined", "Employees Left", "Working Employees", "Left Employees", "Employees with Photo", "Employees without Photo",
                                                    "All Employees with Photo", "Employee Count by Company", "Employee Count by Branch", "Employee Count by Department", "Employee Count by Designation"})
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
            If Select_TickedEmployees(dgv_EmpList, strDbType) = 0 Then Exit Sub
            Dim dtFrom As Date = dtp_From.Value.Date, dtTo As Date = dtp_Till.Value.Date
            Dim rptGen As New frmReportsViewer(arrCaller(ddl_Report.SelectedIndex), strstaticTable, dtFrom, dtTo, "", "", ddl_Report.Text, arrKind(ddl_Report.SelectedIndex), Period_Text(dtFrom, dtTo), "", "", Nothing, "", strDbType, "")
            rptGen.ShowDialog()
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub btn_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Exit.Click
        Me.Close()
    End Sub

End Class
