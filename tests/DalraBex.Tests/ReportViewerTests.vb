Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.Windows.Forms
Imports DalraBex
Imports Xunit

''' <summary>
''' frmReportsViewer as the report screens open it (ShowDialog with a caller number and its
''' conditions, the chosen employees in this session's selection table): the layout and data of
''' each caller, the no-record path, paging, zoom, search and export.
''' </summary>
<Collection("Database")>
Public Class ReportViewerTests
    Private ReadOnly db As Database

    Public Sub New(ByVal db As Database)
        Me.db = db
        ReportStaff.Ensure(db)
    End Sub

    ''' <summary>What the viewer showed: the layout's class, its text as exported, the messages.</summary>
    Public Class Shown
        Public Report As String = ""
        Public Text As String = ""
        ''' <summary>The message boxes shown, as "caption: text".</summary>
        Public Messages As New List(Of String)
    End Class

    ''' <summary>
    ''' Opens the viewer with ShowDialog as the report screens do; onViewer runs on the shown viewer
    ''' before it is closed.
    ''' </summary>
    Public Shared Function Open(ByVal frm As frmReportsViewer, Optional ByVal onViewer As Action(Of frmReportsViewer) = Nothing) As Shown
        Dim res As New Shown
        res.Messages = Ui.Run(
            Sub() frm.ShowDialog(),
            Function(f)
                If Not TypeOf f Is frmReportsViewer Then Return False
                Dim rd As ReportDocument = TryCast(Viewer(f).ReportSource, ReportDocument)
                If rd IsNot Nothing Then
                    res.Report = rd.GetType.Name
                    res.Text = ReportText(rd)
                End If
                If onViewer IsNot Nothing Then onViewer(CType(f, frmReportsViewer))
                f.Close()
                Return True
            End Function).Where(Function(m) Not m.EndsWith(": frmReportsViewer")).ToList
        Return res
    End Function

    Public Shared Function Viewer(ByVal frm As Form) As CrystalReportViewer
        Return Ui.Find(Of CrystalReportViewer)(frm, "crReports")
    End Function

    ''' <summary>The report's rows as text (cells joined by |), through the document's HTML export.</summary>
    Public Shared Function ReportText(ByVal rd As ReportDocument) As String
        Dim strFile As String = IO.Path.GetTempFileName
        rd.ExportOptions.ExportDestinationType = ExportDestinationType.DiskFile
        rd.ExportOptions.ExportFormatType = ExportFormatType.HTML40
        rd.ExportOptions.DestinationOptions = New DiskFileDestinationOptions With {.DiskFileName = strFile}
        rd.Export()
        Dim strText As String = IO.File.ReadAllText(strFile)
        IO.File.Delete(strFile)
        Return Net.WebUtility.HtmlDecode(Text.RegularExpressions.Regex.Replace(strText.Replace("</td><td>", "|"), "<[^>]+>", ""))
    End Function

    Private Function Report(ByVal intCaller As Integer, ByVal strEmp As String, ByVal c1 As String, ByVal c2 As String, ByVal c3 As String, ByVal c4 As String, ByVal c5 As String) As Shown
        If strEmp = "T" Then strEmp = m_Variable.strstaticTable
        If c4 = "T" Then c4 = m_Variable.strstaticTable
        Return Open(New frmReportsViewer(intCaller, strEmp, ReportStaff.June, ReportStaff.June.AddMonths(1).AddDays(-1), "Report Works", "Mill Road", c1, c2, c3, c4, c5, Nothing, "", "SQL", ""))
    End Function

    ''' <summary>
    ''' Each caller number picks its layout and shows the rows of its procedure for Anil, Bina and
    ''' Chetan over June 2024 (T stands for the selection table).
    ''' </summary>
    <Theory>
    <InlineData(1, "", "PRESENT", "", "", "", "", "rpt_PresentAbsent", "R2101|Anil Das|North|Stores21|Clerk21|G21|21001")>
    <InlineData(2, "", "0", "", "", "DETAIL", "", "rpt_PresentAbsent", "07/06/2024 19:30")>
    <InlineData(2, "", "0", "", "", "RAW_PUNCH", "", "rpt_Punch_WithImage", "05/06/2024 17:20")>
    <InlineData(2, "", "0", "", "", "DEVICE_PUNCH", "", "rpt_DevicePunch", "Gate21")>
    <InlineData(2, "", "0", "", "", "IN_OUT", "", "rpt_MultiInOut", "08:55")>
    <InlineData(2, "", "0", "", "", "DAYNINGHTS", "", "rpt_DailyAttendance", "R2102")>
    <InlineData(3, "", "", "", "LATE_ARR", "A", "", "rpt_DailyAttendance", "04/06/2024")>
    <InlineData(4, "", "", "", "", "", "", "rptPaySlip", "Basic21")>
    <InlineData(5, "", "", "SUMMARY", "", "", "", "rptSalary_Matrix", "Net Pay")>
    <InlineData(6, "", "A", "SUMMARY", "", "", "", "rpt_MonthlyAttendance_New", "R2103")>
    <InlineData(6, "", "A", "FORM12", "", "", "", "rpt_Form_Summary12", "Anil")>
    <InlineData(8, "", "", "LEAVECARD", "", "", "", "rpt_LeaveReport", "Casual21")>
    <InlineData(9, "", "", "OD_DETAIL", "", "", "", "rpt_LeaveReport", "Site visit")>
    <InlineData(10, "", "", "", "", "", "", "rpt_ShiftSchedule", "Day21")>
    <InlineData(11, "", "DEPARTMENT", "", "", "", "", "rpt_MasterReport", "Stores21")>
    <InlineData(11, "", "COMPANY", "", "", "", "", "rpt_MasterReportLandscape", "Report Works")>
    <InlineData(12, "T", "", "21", "", "", "", "rpt_Memo", "You came late.")>
    <InlineData(17, "T", "", "21", "", "", "1", "rpt_memoCont", "R2101")>
    <InlineData(18, "T", "", "1", "", "", "", "rpt_ContLate", "04/06/2024")>
    <InlineData(21, "T", "", "OVERTIME", "", "", "", "rpt_OverTime", "R2101")>
    <InlineData(22, "T", "", "TOTAL_LOSS", "", "", "", "rpt_TimeLossDaily", "R2101")>
    <InlineData(23, "", "A", "0", "", "T", "1~2~3", "PerformanceGraph", "03/06/2024")>
    <InlineData(24, "", "", "JOIN_DATE", "", "", "", "rptLeftJoinEmp", "Chetan")>
    <InlineData(25, "", "", "IMAGEDATA", "", "", "", "rpt_emp_image", "(image)")>
    <InlineData(26, "", "", "WORKING", "", "", "", "rpt_Emp_Working_Left", "Bina")>
    <InlineData(27, "", "", "BRANCH", "", "", "", "rpt_Count_Employee", "South")>
    <InlineData(35, "T", "", "", "LATE_ARR", "", "", "rptSchedulerReport", "R2101")>
    <InlineData(36, "21", "", "Dev_1", "", "", "", "rpt_device", "21001")>
    Public Sub EachCaller_ShowsItsLayoutWithTheRows(ByVal intCaller As Integer, ByVal strEmp As String, ByVal c1 As String, ByVal c2 As String, ByVal c3 As String, ByVal c4 As String, ByVal c5 As String, ByVal strReport As String, ByVal strText As String)
        ReportStaff.Select_Employees(2101, 2102, 2103)
        Dim res As Shown = Report(intCaller, strEmp, c1, c2, c3, c4, c5)
        Assert.Empty(res.Messages)
        Assert.Equal(strReport, res.Report)
        Assert.Contains(strText, res.Text)
    End Sub

    ''' <summary>
    ''' With no rows the viewer says so and closes itself in Load; ShowDialog then returns without
    ''' an error (the no-record paths test Tables(0), the pay slip's earnings, the leave table).
    ''' </summary>
    <Theory>
    <InlineData(1, "ONDUTY", "", 6)>
    <InlineData(4, "", "", 7)>
    <InlineData(8, "", "LEAVECARD", 6)>
    Public Sub NoRecords_SaysSoAndCloses(ByVal intCaller As Integer, ByVal c1 As String, ByVal c2 As String, ByVal intMonth As Integer)
        ReportStaff.Select_Employees(2102)
        Dim dtMonth As New Date(2024, intMonth, 1)
        Dim res As Shown = Open(New frmReportsViewer(intCaller, "", dtMonth, dtMonth.AddMonths(1).AddDays(-1), "Report Works", "Mill Road", c1, c2, "", "", "", Nothing, "", "SQL", ""))
        Assert.Equal({"Record not Found: Sorry... No Record Found !           "}, res.Messages)
        Assert.Equal("", res.Report)
    End Sub

    ''' <summary>The toolbar pages through the report, zooms it and finds a text.</summary>
    <Fact>
    Public Sub Toolbar_PagesZoomsAndSearches()
        ReportStaff.Select_Employees(2101, 2102, 2103)
        Dim lstStatus As New List(Of String)
        Dim res As Shown = Open(New frmReportsViewer(3, "", ReportStaff.June, ReportStaff.June.AddMonths(1).AddDays(-1), "Report Works", "Mill Road", "", "", "DETAIL", "A", "", Nothing, "", "SQL", ""),
            Sub(frm)
                Dim status As Label = Ui.Find(Of Label)(Viewer(frm), "status")
                For Each strButton As String In {"btnNxt", "btnLst", "btnPrv", "btnFst"}
                    Ui.Click(frm, strButton)
                    lstStatus.Add(status.Text)
                Next
                Ui.Find(Of ComboBox)(frm, "cboZoom").SelectedItem = "150"
                lstStatus.Add(status.Text)
                Ui.Click(frm, "btnLst")
                Ui.Find(Of TextBox)(frm, "txtSearch").Text = "R2101"
                Ui.Click(frm, "btnFind")
                lstStatus.Add(status.Text)
                Ui.Find(Of TextBox)(frm, "txtSearch").Text = ""
                Ui.Click(frm, "btnFind")
            End Sub)
        Dim intPages As Integer = CInt(Text.RegularExpressions.Regex.Match(lstStatus(1), "Total Page No.: (\d+)").Groups(1).Value)
        Assert.True(intPages > 1)
        Assert.Equal({"2", intPages.ToString, (intPages - 1).ToString, "1"}, lstStatus.Take(4).Select(Function(t) Text.RegularExpressions.Regex.Match(t, "Current Page No.: (\d+)").Groups(1).Value))
        Assert.EndsWith("Zoom Factor: 150%", lstStatus(4))
        Assert.StartsWith("Current Page No.: 1 ", lstStatus(5))
        Assert.Equal({"Search Field is Blank: Please Enter Value to Search !"}, res.Messages)
    End Sub

    ''' <summary>Form 12 opens as the summary; Detailed shows the same load's detail.</summary>
    <Fact>
    Public Sub Form12_SwitchesBetweenSummaryAndDetail()
        ReportStaff.Select_Employees(2101)
        Dim strDetail As String = ""
        Dim res As Shown = Open(New frmReportsViewer(6, "", ReportStaff.June, ReportStaff.June.AddMonths(1).AddDays(-1), "a", "a", "A", "FORM12", "Form 12", "", "", Nothing, "", "SQL", ""),
            Sub(frm)
                Ui.Click(frm, "btn_detail")
                strDetail = CType(Viewer(frm).ReportSource, ReportDocument).GetType.Name
            End Sub)
        Assert.Equal("rpt_Form_Summary12", res.Report)
        Assert.Equal("rpt_Form_Detail12", strDetail)
    End Sub

    ''' <summary>
    ''' Export writes a PDF (through the viewer's own export) and an Excel, a Word, a CSV and a text
    ''' file (through the form's file dialog) that open and hold the report's rows.
    ''' </summary>
    <Fact>
    Public Sub Export_WritesPdfExcelAndWordFiles()
        ReportStaff.Select_Employees(2101)
        Dim strDir As String = IO.Path.Combine(IO.Path.GetTempPath, "rv_" & Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(strDir)
        Try
            Dim strPdf As String = IO.Path.Combine(strDir, "present.pdf")
            Export(New frmReportsViewer(1, "", ReportStaff.June, ReportStaff.June.AddMonths(1).AddDays(-1), "Report Works", "Mill Road", "PRESENT", "", "", "", "", Nothing, "", "SQL", ""), strPdf, 1)
            Dim pdf As Process = Process.Start(New ProcessStartInfo("pdftotext", """" & strPdf & """ -") With {.RedirectStandardOutput = True, .UseShellExecute = False})
            Dim strPdfText As String = pdf.StandardOutput.ReadToEnd
            pdf.WaitForExit()
            Assert.Equal(0, pdf.ExitCode)
            Assert.Contains("07/06/2024", strPdfText)

            Dim strXls As String = IO.Path.Combine(strDir, "shift.xls")
            Export(New frmReportsViewer(10, "", ReportStaff.June, ReportStaff.June.AddMonths(1).AddDays(-1), "Report Works", "Mill Road", "", "", "", "", "", Nothing, "", "SQL", ""), strXls, 1)
            Using zip As IO.Compression.ZipArchive = IO.Compression.ZipFile.OpenRead(strXls)
                Using sr As New IO.StreamReader(zip.GetEntry("xl/sharedStrings.xml").Open)
                    Assert.Contains("Day21", sr.ReadToEnd)
                End Using
            End Using

            Dim strDoc As String = IO.Path.Combine(strDir, "shift.doc")
            Export(New frmReportsViewer(10, "", ReportStaff.June, ReportStaff.June.AddMonths(1).AddDays(-1), "Report Works", "Mill Road", "", "", "", "", "", Nothing, "", "SQL", ""), strDoc, 3)
            Dim strRtf As String = IO.File.ReadAllText(strDoc)
            Assert.StartsWith("{\rtf1", strRtf)
            Assert.Contains("Day21", strRtf)

            For Each strExt As String In {"csv", "txt"}
                Dim strOut As String = IO.Path.Combine(strDir, "shift." & strExt)
                Export(New frmReportsViewer(10, "", ReportStaff.June, ReportStaff.June.AddMonths(1).AddDays(-1), "Report Works", "Mill Road", "", "", "", "", "", Nothing, "", "SQL", ""), strOut, If(strExt = "csv", 4, 5))
                Assert.Contains("Day21", IO.File.ReadAllText(strOut))
            Next
        Finally
            IO.Directory.Delete(strDir, True)
        End Try
    End Sub

    ''' <summary>Presses Export on the viewer and saves as type intType to strFile; the file is not opened.</summary>
    Private Sub Export(ByVal frm As frmReportsViewer, ByVal strFile As String, ByVal intType As Integer)
        Ui.Run(Sub() frm.ShowDialog(),
            Function(f)
                If TypeOf f Is frmReportsViewer Then
                    Ui.Click(f, "btnExport")
                    f.Close()
                ElseIf f.Controls.OfType(Of Button).Any(Function(b) b.Text = "Save") Then
                    Dim combos As List(Of ComboBox) = f.Controls.OfType(Of ComboBox).ToList
                    combos.First(Function(c) c.Items.Count > 1).SelectedIndex = intType - 1
                    combos.First(Function(c) c.Items.Count <= 1 OrElse c.Text = "").Text = strFile
                    f.Controls.OfType(Of Button).First(Function(b) b.Text = "Save").PerformClick()
                ElseIf f.Text.StartsWith("Record Exported") Then
                    Ui.Answer(f, "No")
                Else
                    Return False
                End If
                Return True
            End Function)
        Assert.True(IO.File.Exists(strFile), strFile)
    End Sub
End Class
