Imports DalraBex
Imports Xunit

''' <summary>
''' frm_ReportCaller_Daily: each daily report for the employees ticked over the week of 3 June
''' 2024, the message when nobody is ticked, the recalculation, and the filters.
''' </summary>
<Collection("Database")>
Public Class DailyReportTests
    Private ReadOnly db As Database

    Public Sub New(ByVal db As Database)
        Me.db = db
        ReportStaff.Ensure(db)
    End Sub

    Private Shared Function Daily() As frm_ReportCaller_Daily
        Return New frm_ReportCaller_Daily("DAILY", "Daily Attendance Report", 0, "SQL")
    End Function

    ''' <summary>Ticks Anil, Bina and Chetan only, and sets the week of 3 June (Period Wise).</summary>
    Private Shared Sub Week(ByVal frm As Form)
        Callers.ShowPageOf(Ui.Find(Of Control)(frm, "dgv_EmpList"))
        Callers.Tick(frm, "dgv_EmpList", "employee_id", 0)
        Callers.Tick(frm, "dgv_EmpList", "employee_id", 1, 2101, 2102, 2103)
        Callers.Choose(frm, "ddl_FilterBy", "Period Wise")
        Ui.Find(Of DateTimePicker)(frm, "dtp_From").Value = ReportStaff.Week
        Ui.Find(Of DateTimePicker)(frm, "dtp_Till").Value = ReportStaff.Week.AddDays(7)
    End Sub

    <Theory>
    <InlineData("rbtn_DlyAtt_Summary", "rpt_DailyAttendance", "R2102")>
    <InlineData("rbtn_DlyAtt_Details", "rpt_DailyAttendance", "R2101")>
    <InlineData("rbtn_EmpWiseSummary", "rpt_DailyAttendance", "R2101")>
    <InlineData("rbtn_EmpWiseDtl", "rpt_DailyAttendance", "21001")>
    <InlineData("rbtn_ErlyArrival", "rpt_DailyAttendance", "07/06/2024")>
    <InlineData("rbtn_LateArrival", "rpt_DailyAttendance", "04/06/2024")>
    <InlineData("rbtn_ErlyDeparture", "rpt_DailyAttendance", "05/06/2024")>
    <InlineData("rbtn_LteDeparture", "rpt_DailyAttendance", "07/06/2024")>
    <InlineData("rbtn_Wo_Holiday", "", "")>
    <InlineData("rbtn_HalfStatus", "rpt_DailyAttendance", "R2101")>
    <InlineData("rbtn_present", "rpt_PresentAbsent", "04/06/2024")>
    <InlineData("rbtn_abs", "rpt_PresentAbsent", "06/06/2024")>
    <InlineData("rbtn_Onduty", "rpt_PresentAbsent", "10/06/2024")>
    <InlineData("rbtn_PunchSummary", "rpt_PresentAbsent", "19:30")>
    <InlineData("rbtn_PunchDetails", "rpt_PresentAbsent", "17:20")>
    <InlineData("rbtn_PunchMatrixDateWise", "rpt_PresentAbsent", "09:15")>
    <InlineData("rbtn_PunchByDate", "rpt_PresentAbsent", "08:55")>
    <InlineData("rbtn_RawPunch", "rpt_Punch_WithImage", "09:15")>
    <InlineData("rbtn_DevicePunch", "rpt_DevicePunch", "Gate21")>
    <InlineData("rbtn_PunchInOut", "rpt_MultiInOut", "19:30")>
    <InlineData("rbtn_DateWiseSummary", "PerformanceGraph", "06/06/2024")>
    <InlineData("rbtn_RptConLate", "rpt_ContLate", "04/06/2024")>
    <InlineData("rbtn_RptConAbsenti", "rpt_ContLate", "R2102")>
    <InlineData("rbtn_RptEarlyDepartu", "rpt_ContLate", "05/06/2024")>
    <InlineData("rbtn_OTDate", "rpt_OverTime", "R2101")>
    <InlineData("rbtn_OTDepartment", "rpt_OverTime", "R2101")>
    <InlineData("rbtn_Time_Loss", "rpt_TimeLossDaily", "R2101")>
    <InlineData("rbtn_PunchWithDetails_visitor", "", "")>
    Public Sub EachReport_OpensForTheTickedEmployees(ByVal strRadio As String, ByVal strReport As String, ByVal strText As String)
        Dim res As ReportViewerTests.Shown = Callers.Generate(Daily(), Sub(frm)
                                                                           Week(frm)
                                                                           Callers.ShowPageOf(Ui.Find(Of Control)(frm, strRadio))
                                                                           Callers.Check(frm, strRadio)
                                                                           Ui.Find(Of Control)(frm, "txt_ContinueDays").Text = "1"
                                                                       End Sub)
        If strReport = "" Then
            Assert.Equal({"Record not Found: Sorry... No Record Found !           "}, res.Messages)
        Else
            Assert.Empty(res.Messages)
            Assert.Equal(strReport, res.Report)
            Assert.Contains(strText, res.Text)
        End If
    End Sub

    <Fact>
    Public Sub NobodyTicked_AsksForAnEmployee()
        Dim res As ReportViewerTests.Shown = Callers.Generate(Daily(), Sub(frm)
                                                                           Week(frm)
                                                                           Callers.Tick(frm, "dgv_EmpList", "employee_id", 0)
                                                                       End Sub)
        Assert.Equal({"Require: Please Select Employee..."}, res.Messages)
        Assert.Equal("", res.Report)
    End Sub

    ''' <summary>Re-Calculate Attendance processes the ticked employees' punches of the period again.</summary>
    <Fact>
    Public Sub Recalculate_ProcessesThePeriodAgain()
        db.Execute("delete from emp_attendance_tra where emp_id=2101 and att_month='2024-06-04'")
        Dim res As ReportViewerTests.Shown = Callers.Generate(Daily(), Sub(frm)
                                                                           Week(frm)
                                                                           Ui.Find(Of Control)(frm, "btn_CalculateAtt").Visible = True
                                                                       End Sub, strButton:="btn_CalculateAtt")
        Assert.Equal({"Re-Calculate Attendance: Attendance calculated."}, res.Messages)
        Assert.Equal(15, CInt(db.Query("select shift_late_minute from emp_attendance_tra where emp_id=2101 and att_month='2024-06-04'").Rows(0)(0)))
    End Sub

    ''' <summary>
    ''' The filter grids (with the branch grid) narrow the employee list; select-all ticks a whole
    ''' grid, and the clear buttons empty their search box.
    ''' </summary>
    <Fact>
    Public Sub Filters_NarrowTheEmployeeList()
        Dim lst As List(Of String) = Nothing
        Dim res As ReportViewerTests.Shown = Callers.Generate(Daily(), Sub(frm)
                                                                           Week(frm)
                                                                           lst = Callers.UseFilters(frm)
                                                                       End Sub, strButton:=Nothing)
        Assert.Empty(res.Messages)
        Assert.Equal("2101,2103", lst(0))
        Assert.Equal("2102", lst(1))
        Assert.DoesNotContain("1", lst(2))
        Assert.Equal(8, lst.Skip(3).Count)
        Assert.All(lst.Skip(3), Sub(t) Assert.EndsWith("=", t))
    End Sub
End Class
