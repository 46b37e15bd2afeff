''' <summary>
''' The custom report: the fields of a report template saved on the custom report screen
''' (frm_CustomRepExcel), for the period and the employees chosen, shown in a grid (caller 37)
''' that can be exported to Excel.
''' </summary>
Public Class frm_CustomReport_Caller
    Inherits System.Windows.Forms.Form

    Friend WithEvents Lbl_Header As New Label
    Friend WithEvents dtp_From As New DateTimePicker
    Friend WithEvents dtp_Till As New DateTimePicker
    Friend WithEvents ddl_Report As New ComboBox
    Friend WithEvents ddl_Template As New ComboBox With {.Name = "ddl_Template", .Text = "Template", .DropDownStyle = ComboBoxStyle.DropDownList}
    Friend WithEvents dgv_EmpList As New CustomGridView.CustomGridView.CustomGridView
    Friend WithEvents chk_AllEmp As New CheckBox
    Friend WithEvents btn_Generate As New Button
    Friend WithEvents btn_Exit As New Button
    Friend WithEvents dgv_Report As New CustomGridView.CustomGridView.CustomGridView With {.Name = "dgv_Report", .ReadOnly = True, .AutoGenerateColumns = True, .AllowUserToAddRows = False, .Dock = DockStyle.Fill}
    Friend WithEvents frm_Result As Form
    Dim strDbType As String
    Dim Dt_Template As DataTable
    ReadOnly arrReqTag() As String = {"EmpDailyAtt", "EmpDetail", "EmpEarlyArr", "EmpLateArr", "EmpEarlyDep", "EmpLateDep", "EmpPresent", "EmpAbsent", "EmpOnDuty", "EmpWorkWOorHoliday", "EmpIorIIWorkStatus"}

    Public Sub New(Optional ByVal _strDbType As String = "SQL")
        strDbType = _strDbType
        Build_CallerLayout(Me, Lbl_Header, dtp_From, dtp_Till, ddl_Report, dgv_EmpList, chk_AllEmp, btn_Generate, btn_Exit, ddl_Template)
    End Sub

    Private Sub frm_CustomReport_Caller_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Lbl_Header.Text = "Custom Report"
            Me.Text = "Custom Report"
            ddl_Report.Items.AddRange(New Object() {"Daily Attendance Report", "Employee Information", "Early Arrival", "Late Arrival", "Early Departure", "Late Departure",
                                                    "Present", "Absent", "On Duty", "Working on WO/Holiday", "I Half/II Half Work Status"})
            ddl_Report.SelectedIndex = 0
            Fill_EmployeeGrid(dgv_EmpList, strDbType)
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>The templates saved for the report chosen (the user's own and the shared).</summary>
    Private Sub ddl_Report_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ddl_Report.SelectedIndexChanged
        Try
            Using objBCl As New BCLWeldaRo.BCLCommonMaster(m_Variable.G_ConString, "SELECT_TEMPLATE", strDbType, 1)
                Dt_Template = objBCl.GetMasterByName(arrReqTag(ddl_Report.SelectedIndex) & ",U", m_Variable.intGlobalUserID, strDbType).Tables("Master_info")
            End Using
            ddl_Template.Items.Clear()
            For Each dr As DataRow In Dt_Template.Rows
                ddl_Template.Items.Add(dr("Name").ToString)
            Next
            If ddl_Template.Items.Count > 0 Then ddl_Template.SelectedIndex = 0
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub chk_AllEmp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_AllEmp.CheckedChanged
        If Me.Created Then Tick_AllEmployees(dgv_EmpList, chk_AllEmp.Checked)
    End Sub

    Private Sub btn_Generate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Generate.Click
        Try
            If ddl_Template.SelectedIndex < 0 Then
                MessageBox.Show("Please Select Template...", "Require", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            If Select_TickedEmployees(dgv_EmpList, strDbType) = 0 Then Exit Sub
            ' The procedure takes the employees as XML rows <Emp><employee_id>.
            Dim dtEmp As New DataTable("Emp")
            dtEmp.Columns.Add("employee_id", GetType(String))
            For Each row As DataGridViewRow In dgv_EmpList.Rows
                If Convert.ToString(row.Cells("chk").Value) = "1" Then dtEmp.Rows.Add(row.Cells("employee_id").Value.ToString)
            Next
            Dim strXml As String
            Using sw As New IO.StringWriter
                dtEmp.WriteXml(sw)
                strXml = sw.ToString
            End Using
            ' The template's fields, as "[column] as [heading]".
            Dim dtFields As DataTable
            Using objBcl As New BCLWeldaRo.BCLCommonMaster(m_Variable.G_ConString, "SELTEMPLATE", strDbType, 1)
                dtFields = objBcl.Execute_StoredProcedure(Dt_Template.Rows(ddl_Template.SelectedIndex)("ReportId").ToString, Nothing, Nothing, 0, strDbType).Tables(0)
            End Using
            Dim strFields As String = String.Join(",", dtFields.Select("SelCol=1").Select(Function(dr) "[" & dr("ColName").ToString & "] as [" & If(dr("DisplayCol").ToString = "", dr("ColName").ToString, dr("DisplayCol").ToString) & "]"))
            Dim dsReport As DataSet
            Using objBcl As New BCLWeldaRo.BCLDevice(m_Variable.G_ConString, 37, strDbType)
                dsReport = objBcl.GetReport_DataSet(37, strXml, dtp_From.Value.Date, dtp_Till.Value.Date, "Date", "", "", arrReqTag(ddl_Report.SelectedIndex), strFields, strDbType)
            End Using
            If dsReport.Tables(0).Rows.Count = 0 Then
                MessageBox.Show("Sorry... No Record Found !", "Record not Found", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            ' The rows open in a window of their own, with an export to Excel.
            frm_Result = New Form With {.Text = ddl_Template.Text & " " & Period_Text(dtp_From.Value, dtp_Till.Value), .Size = New Size(900, 500), .StartPosition = FormStartPosition.CenterParent, .ShowInTaskbar = False}
            Dim btnExport As New Button With {.Name = "btn_Export", .Text = "E&xport to Excel", .Dock = DockStyle.Bottom, .Height = 30}
            AddHandler btnExport.Click, Sub() ExportData_FromGrid(dgv_Report, ddl_Template.Text, New Label, New ProgressBar, New Panel)
            frm_Result.Controls.Add(dgv_Report)
            frm_Result.Controls.Add(btnExport)
            dgv_Report.DataSource = dsReport.Tables(0)
            frm_Result.ShowDialog(Me)
            frm_Result.Controls.Remove(dgv_Report)
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub btn_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Exit.Click
        Me.Close()
    End Sub

End Class
