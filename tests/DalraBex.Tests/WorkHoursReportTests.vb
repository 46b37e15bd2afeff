Imports DalraBex
Imports Xunit

''' <summary>
''' frm_WeekWorkHrReportCaller (a customer's screen, opened directly): the employees who worked
''' less than the hours given over the period go to a CSV or Excel file under Work Hrs, which is
''' mailed (Outlook, into OUTLOOK_MAIL_DIR) to the first user.
''' </summary>
<Collection("Database")>
Public Class WorkHoursReportTests
    Private ReadOnly db As Database

    Public Sub New(ByVal db As Database)
        Me.db = db
        ReportStaff.Ensure(db)
    End Sub

    <Theory>
    <InlineData("CSV", ".csv")>
    <InlineData("Excel", ".xlsx")>
    <InlineData("CSV", ".csv", "40")>
    Public Sub WorkHours_AreExportedAndMailed(ByVal strFormat As String, ByVal strExt As String, Optional ByVal strLimit As String = "40.00")
        Dim strDir As String = IO.Path.Combine(IO.Path.GetTempPath, "wh_" & Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(IO.Path.Combine(strDir, "mail"))
        Dim strAplPath As String = m_Variable.G_AplPath
        Try
            m_Variable.G_AplPath = strDir
            Environment.SetEnvironmentVariable("OUTLOOK_MAIL_DIR", IO.Path.Combine(strDir, "mail"))
            db.Execute("update login_info set user_emailid='boss@example.org' where id=1")
            db.Execute("delete from Emailsetup")
            db.Execute("insert into Emailsetup (id, is_default, sender) values (1, 'YES', 'OUTLOOK2007')")
            Dim res As ReportViewerTests.Shown = Callers.Generate(New frm_WeekWorkHrReportCaller("WORKHRS", "Employee Work Hours", 0, "SQL"),
                Sub(frm)
                    Callers.Tick(frm, "dgv_EmpList", "employee_id", 0)
                    Callers.Tick(frm, "dgv_EmpList", "employee_id", 1, 2101, 2102)
                    Ui.Find(Of DateTimePicker)(frm, "dtp_From").Value = ReportStaff.Week
                    Ui.Find(Of Control)(frm, "txt_WorkHr").Text = strLimit
                    Dim cbo As ComboBox = Ui.Find(Of ComboBox)(frm, "ddl_FileFormat")
                    cbo.SelectedIndex = If(strFormat = "CSV", 0, 1)
                End Sub)
            Assert.Equal({"Information: Email sent successfully"}, res.Messages)
            Dim strFile As String = IO.Path.Combine(strDir, "Work Hrs", "WorkHr20240603" & strExt)
            Assert.Contains("R2101", MonthlyReportTests.FileText(strFile))
            Dim strMail As String = IO.File.ReadAllText(IO.Directory.GetFiles(IO.Path.Combine(strDir, "mail")).Single)
            Assert.Contains("boss@example.org", strMail)
            Assert.Contains("Employees Working Hrs.", strMail)
            Assert.Contains("WorkHr20240603" & strExt, strMail)
        Finally
            m_Variable.G_AplPath = strAplPath
            Environment.SetEnvironmentVariable("OUTLOOK_MAIL_DIR", Nothing)
            IO.Directory.Delete(strDir, True)
        End Try
    End Sub

    <Fact>
    Public Sub Filters_NarrowTheEmployeeList()
        Dim lst As List(Of String) = Nothing
        Dim res As ReportViewerTests.Shown = Callers.Generate(New frm_WeekWorkHrReportCaller("WORKHRS", "Employee Work Hours", 0, "SQL"),
            Sub(frm)
                Ui.Find(Of DateTimePicker)(frm, "dtp_From").Value = ReportStaff.June.AddDays(20)
                Callers.Check(frm, "chk_AllTabs")
                lst = Callers.UseFilters(frm)
            End Sub, strButton:=Nothing)
        Assert.Empty(res.Messages)
        Assert.Equal("2101,2103", lst(0))
        Assert.Equal("2102", lst(1))
        Assert.DoesNotContain("1", lst(2))
        Assert.All(lst.Skip(3), Sub(t) Assert.EndsWith("=", t))
    End Sub
End Class
