''' <summary>
''' The memo reports: a memo a day late or early (caller 12), those days without the memo (13),
''' their count (14), and for late runs of the days given a memo a run (15), its days (16) and the
''' runs (17), with the memo template chosen, for the period and the employees chosen.
''' </summary>
Public Class frm_ReportCallerMemo
    Inherits System.Windows.Forms.Form

    Friend WithEvents Lbl_Header As New Label
    Friend WithEvents dtp_From As New DateTimePicker
    Friend WithEvents dtp_Till As New DateTimePicker
    Friend WithEvents ddl_Report As New ComboBox
    Friend WithEvents ddl_Template As New ComboBox With {.Name = "ddl_Template", .Text = "Memo Template", .DropDownStyle = ComboBoxStyle.DropDownList}
    Friend WithEvents txt_ContinueDays As New TextBox With {.Name = "txt_ContinueDays", .Text = "Continue Days"}
    Friend WithEvents dgv_EmpList As New CustomGridView.CustomGridView.CustomGridView
    Friend WithEvents chk_AllEmp As New CheckBox
    Friend WithEvents btn_Generate As New Button
    Friend WithEvents btn_Exit As New Button
    Dim strCallType, strHeaderName, strDbType As String
    Dim Caller As Integer
    Dim Dt_Template As DataTable

    Public Sub New(ByVal strCall As String, ByVal strHeaderNm As String, ByVal iCaller As Integer, Optional ByVal _strDbType As String = "SQL")
        strCallType = strCall
        strHeaderName = strHeaderNm
        Caller = iCaller
        strDbType = _strDbType
        Build_CallerLayout(Me, Lbl_Header, dtp_From, dtp_Till, ddl_Report, dgv_EmpList, chk_AllEmp, btn_Generate, btn_Exit, ddl_Template, txt_ContinueDays)
    End Sub

    Private Sub frm_ReportCallerMemo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Lbl_Header.Text = strHeaderName
            Me.Text = strHeaderName
            ddl_Report.Items.AddRange(New Object() {"Memo", "Late/Early Days", "Memo Summary", "Continuous Late Memo", "Continuous Late Days", "Continuous Late Summary"})
            ddl_Report.SelectedIndex = 0
            txt_ContinueDays.Text = "3"
            Using objBclCommonMaster As New BCLWeldaRo.BCLCommonMaster(m_Variable.G_ConString, "TEMPLATE_MST", strDbType, 1)
                Dt_Template = objBclCommonMaster.GetMaster(0, strDbType).Tables("Master_info")
            End Using
            For Each dr As DataRow In Dt_Template.Rows
                ddl_Template.Items.Add(dr("mailheader").ToString)
            Next
            If ddl_Template.Items.Count > 0 Then ddl_Template.SelectedIndex = 0
            Fill_EmployeeGrid(dgv_EmpList, strDbType)
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub ddl_Report_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ddl_Report.SelectedIndexChanged
        ' The continuous reports take the number of days in a row.
        txt_ContinueDays.Enabled = ddl_Report.SelectedIndex >= 3
    End Sub

    Private Sub chk_AllEmp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_AllEmp.CheckedChanged
        If Me.Created Then Tick_AllEmployees(dgv_EmpList, chk_AllEmp.Checked)
    End Sub

    Private Sub btn_Generate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Generate.Click
        Try
            If ddl_Template.SelectedIndex < 0 Then
                MessageBox.Show("Please Select Memo Template...", "Require", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            If Select_TickedEmployees(dgv_EmpList, strDbType) = 0 Then Exit Sub
            Dim dtFrom As Date = dtp_From.Value.Date, dtTo As Date = dtp_Till.Value.Date
            Dim strTemplate As String = Dt_Template.Rows(ddl_Template.SelectedIndex)("id").ToString
            Dim rptGen As New frmReportsViewer(12 + ddl_Report.SelectedIndex, strstaticTable, dtFrom, dtTo, "", "", ddl_Report.Text, strTemplate, ddl_Template.Text, Period_Text(dtFrom, dtTo),
                                               CInt(Val(txt_ContinueDays.Text)).ToString, Nothing, "", strDbType, "")
            rptGen.ShowDialog()
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub btn_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Exit.Click
        Me.Close()
    End Sub

End Class
