Imports DalraBex
Imports Xunit

''' <summary>
''' The smaller report screens of the home menu and the Query Analyzer: each report they offer
''' opens for June 2024 and the employees ticked (Anil, Bina, Chetan), and they ask for an
''' employee when none is ticked.
''' </summary>
<Collection("Database")>
Public Class ReportCallerTests
    Private ReadOnly db As Database

    Public Sub New(ByVal db As Database)
        Me.db = db
        ReportStaff.Ensure(db)
    End Sub

    ''' <summary>Sets June 2024, ticks Anil, Bina and Chetan only (where the screen lists employees) and picks report intReport.</summary>
    Private Shared Sub June(ByVal frm As Form, ByVal intReport As Integer)
        If frm.Controls.Find("dtp_From", True).Length > 0 Then
            Ui.Find(Of DateTimePicker)(frm, "dtp_From").Value = ReportStaff.June
            Ui.Find(Of DateTimePicker)(frm, "dtp_Till").Value = ReportStaff.June.AddMonths(1).AddDays(-1)
        End If
        If frm.Controls.Find("dgv_EmpList", True).Length > 0 Then
            Callers.Tick(frm, "dgv_EmpList", "employee_id", 0)
            Callers.Tick(frm, "dgv_EmpList", "employee_id", 1, 2101, 2102, 2103)
        End If
        Ui.Find(Of ComboBox)(frm, "ddl_Report").SelectedIndex = intReport
    End Sub

    Private Shared Function Screen(ByVal strScreen As String) As Form
        Select Case strScreen
            Case "SALARY", "EMPMST", "ODLEAVE", "SHIFT" : Return New frm_ReportCaller(strScreen, strScreen, 0, "SQL")
            Case "LEAVE" : Return New frmLeaveReportCaller("LEAVE", "Employee Leave Report", 8, "SQL")
            Case "MASTER" : Return New frm_MasterReportCaller("MASTER", "Master Report", 11, "SQL")
            Case "GRAPH" : Return New frm_ReportCallerGraph("GraphReport", "Attendance Report With Graph", 23, "SQL")
            Case "EMP_STATUS" : Return New frm_ReportLeftJoin("EMP_STATUS", "Employee Information Report", 24, "SQL")
            Case "MEMO" : Return New frm_ReportCallerMemo("MEMO", "Memo Report", 0, "SQL")
            Case "SCHEDULER" : Return New frm_SchedulerRepCaller("DAILY", "Daily Attendance Report", 0, "SQL")
            Case Else : Return New frm_DeviceListCaller("DEVICE", "Device Report", 0, "SQL")
        End Select
    End Function

    <Theory>
    <InlineData("SALARY", 0, "rptPaySlip", "Basic21")>
    <InlineData("SALARY", 1, "rptSalary_Matrix", "Net Pay")>
    <InlineData("SALARY", 2, "rptSalary_Matrix", "R2101")>
    <InlineData("SALARY", 3, "rptSalary_Matrix", "R2101")>
    <InlineData("EMPMST", 0, "rptEmployee_Info", "Stores21")>
    <InlineData("ODLEAVE", 0, "rpt_LeaveReport", "Site visit")>
    <InlineData("ODLEAVE", 1, "rpt_LeaveReport", "R2101")>
    <InlineData("SHIFT", 0, "rpt_ShiftSchedule", "Day21")>
    <InlineData("LEAVE", 0, "rpt_LeaveReport", "Casual21")>
    <InlineData("LEAVE", 1, "rpt_LeaveReport", "Casual21")>
    <InlineData("LEAVE", 2, "rpt_LeaveReport", "Family")>
    <InlineData("LEAVE", 3, "rpt_LeaveReport", "Casual21")>
    <InlineData("LEAVE", 4, "rpt_LeaveReport", "Casual21")>
    <InlineData("LEAVE", 5, "rpt_LeaveRegister", "Casual21")>
    <InlineData("MASTER", 0, "rpt_MasterReportLandscape", "Report Works")>
    <InlineData("MASTER", 1, "rpt_MasterReport", "South")>
    <InlineData("MASTER", 2, "rpt_MasterReport", "Stores21")>
    <InlineData("MASTER", 6, "rpt_MasterReport", "Day21")>
    <InlineData("GRAPH", 0, "PerformanceGraph", "03/06/2024")>
    <InlineData("EMP_STATUS", 0, "rptLeftJoinEmp", "Chetan")>
    <InlineData("EMP_STATUS", 2, "rpt_Emp_Working_Left", "Bina")>
    <InlineData("EMP_STATUS", 4, "rpt_emp_image", "(image)")>
    <InlineData("EMP_STATUS", 8, "rpt_Count_Employee", "South")>
    <InlineData("MEMO", 0, "rpt_Memo", "You came late.")>
    <InlineData("MEMO", 2, "rpt_Memo", "R2101")>
    <InlineData("MEMO", 5, "rpt_memoCont", "R2101")>
    <InlineData("SCHEDULER", 0, "rptSchedulerReport", "R2101")>
    <InlineData("DEVICE", 0, "rpt_device", "21001")>
    <InlineData("DEVICE", 1, "rpt_device", "Gate21")>
    Public Sub EachReport_OpensForThePeriodAndEmployees(ByVal strScreen As String, ByVal intReport As Integer, ByVal strReport As String, ByVal strText As String)
        ' A table left by an earlier run of the employee list procedure must not stop this one.
        If strScreen = "EMPMST" Then db.Execute("create table EmpInfoFinal (sno int)")
        Dim res As ReportViewerTests.Shown = Callers.Generate(Screen(strScreen), Sub(frm)
                                                                                     June(frm, intReport)
                                                                                     If strScreen = "MEMO" Then Ui.Find(Of Control)(frm, "txt_ContinueDays").Text = "1"
                                                                                 End Sub)
        If strScreen = "EMPMST" Then db.Execute("drop table EmpInfoFinal")
        Assert.Empty(res.Messages)
        Assert.Equal(strReport, res.Report)
        Assert.Contains(strText, res.Text)
    End Sub

    <Theory>
    <InlineData("SALARY")>
    <InlineData("LEAVE")>
    <InlineData("GRAPH")>
    <InlineData("EMP_STATUS")>
    <InlineData("MEMO")>
    <InlineData("SCHEDULER")>
    Public Sub NobodyTicked_AsksForAnEmployee(ByVal strScreen As String)
        Dim res As ReportViewerTests.Shown = Callers.Generate(Screen(strScreen), Sub(frm)
                                                                                     June(frm, 0)
                                                                                     Callers.Check(frm, "chk_AllEmp", False)
                                                                                 End Sub)
        Assert.Equal({"Require: Please Select Employee..."}, res.Messages)
        Assert.Equal("", res.Report)
    End Sub

    ''' <summary>The log report lists the changes logged in the period and exports them.</summary>
    <Fact>
    Public Sub LogReport_ListsAndExportsTheLog()
        db.Execute("delete from tbl_log_detail")
        ModGeneral.Transaction_log(2101, "MODIFY", "admin", "frm_EmployeeMaster", "Success", "email changed", Nothing, Nothing, Nothing, "SQL")
        Dim strFile As String = IO.Path.Combine(IO.Path.GetTempPath, "log_" & Guid.NewGuid.ToString("N") & ".xlsx")
        Dim strGrid As String = ""
        Try
            Dim res As ReportViewerTests.Shown = Callers.Generate(New frm_logReport("LOG REPORT", "Log Report (Master/Transaction)", 25, "SQL"),
                Sub(frm)
                    Callers.Choose(frm, "ddl_Report", "MODIFY")
                    Ui.Click(frm, "btn_Generate")
                    strGrid = String.Join(",", Callers.Shown(frm, "dgv_Log", "form_name"))
                End Sub, strFile, 2, "btn_Export")
            Assert.Empty(res.Messages)
            Assert.Equal("frm_EmployeeMaster", strGrid)
            Assert.Contains("email changed", MonthlyReportTests.FileText(strFile))
        Finally
            If IO.File.Exists(strFile) Then IO.File.Delete(strFile)
        End Try
    End Sub

    ''' <summary>The custom report shows the fields of a saved template for the employees ticked.</summary>
    <Fact>
    Public Sub CustomReport_ShowsTheTemplatesFields()
        db.Execute("delete from report_template_dtl where ReportId=2121")
        db.Execute("delete from report_template where ReportId=2121")
        db.Execute("insert into report_template (ReportId, Name, ReqTag, ReportTitle, user_id, user_type) values (2121, 'Late21', 'EmpLateArr', 'Late Arrival', 1, 'Admin')")
        db.Execute("insert into report_template_dtl (ReportId, sno, SelCol, FieldName, DisplayCol, ColName) values (2121, 1, 1, 'Employee Code', 'Code', 'EmployeeCode'), (2121, 2, 1, 'Late Arrival', 'Late', 'shift_late_minute'), (2121, 3, 0, 'Department', 'Department', 'Department')")
        Dim strGrid As String = ""
        Dim res As ReportViewerTests.Shown = Callers.Generate(New frm_CustomReport_Caller("SQL"), Sub(frm) June(frm, 3),
            onOther:=Function(f)
                         If f.Controls.Find("dgv_Report", True).Length = 0 Then Return False
                         Dim grid As DataGridView = Ui.Find(Of DataGridView)(f, "dgv_Report")
                         strGrid = String.Join(",", grid.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText)) & ";" &
                             String.Join(";", grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join(",", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) Convert.ToString(c.Value)))))
                         f.Close()
                         Return True
                     End Function)
        Assert.Empty(res.Messages)
        Assert.Equal("Code,Late;R2101,15", strGrid)
    End Sub
End Class
