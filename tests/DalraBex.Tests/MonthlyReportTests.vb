Imports DalraBex
Imports Xunit

''' <summary>
''' frm_ReportCallerMonthly (caller 6): each register for the employees ticked over June 2024, the
''' customers' Excel, CSV and .dat exports, the message when nobody is ticked, and the filters.
''' </summary>
<Collection("Database")>
Public Class MonthlyReportTests
    Private ReadOnly db As Database

    Public Sub New(ByVal db As Database)
        Me.db = db
        ReportStaff.Ensure(db)
        m_Variable.strSerialNo = ""
    End Sub

    Private Shared Function Monthly() As frm_ReportCallerMonthly
        Return New frm_ReportCallerMonthly("MONTHLY", "Monthly Attendance Report", 6, "SQL")
    End Function

    ''' <summary>Ticks Anil, Bina and Chetan only and sets June 2024.</summary>
    Public Shared Sub June(ByVal frm As Form)
        Dim tc As TabControl = Ui.Find(Of TabControl)(frm, "TC_Filteration")
        tc.SelectedTab = tc.TabPages.Cast(Of TabPage).First(Function(p) p.Name = "tp_Employee")
        Application.DoEvents()
        Callers.Tick(frm, "dgv_EmpList", "employee_id", 0)
        Callers.Tick(frm, "dgv_EmpList", "employee_id", 1, 2101, 2102, 2103)
        Ui.Find(Of DateTimePicker)(frm, "dtp_From").Value = ReportStaff.June
        Ui.Find(Of DateTimePicker)(frm, "dtp_Till").Value = ReportStaff.June.AddMonths(1).AddDays(-1)
    End Sub

    <Theory>
    <InlineData("rbtnmnthlyatt", "rpt_MonthlyAttendance_New")>
    <InlineData("rdidinout", "rpt_MonthlyAttendance_New")>
    <InlineData("rbtnmusterRoll", "rpt_MonthlyAttendance_New")>
    <InlineData("rbtnPerformanceReg", "rpt_MonthlyAttendance_New")>
    <InlineData("rbtnform25", "rpt_MonthlyAttendance_New")>
    <InlineData("rbtnperformanceSum", "rpt_MonthlyAttendance_New")>
    <InlineData("rbtnlateArr", "rpt_MonthlyAttendance_New")>
    <InlineData("rbtnlateDep", "rpt_MonthlyAttendance_New")>
    <InlineData("rbtnEarlyarr", "rpt_MonthlyAttendance_New")>
    <InlineData("rbtnEarlydep", "rpt_MonthlyAttendance_New")>
    <InlineData("rbtnOtRegister", "rpt_MonthlyAttendance_New")>
    <InlineData("rbtnAbbestism", "rpt_MonthlyAttendance_New")>
    <InlineData("rbtnEmpattper", "rpt_percentage_summery")>
    <InlineData("rbtnDeptAttPer", "rpt_percentage_summery", "Stores21")>
    <InlineData("rbtnDepPerfor", "rpt_percentage_summery")>
    <InlineData("rbtnDepAtt", "rpt_percentage_summery", "Stores21")>
    <InlineData("rbtnEarlyDepSumm", "rpt_Summary")>
    <InlineData("rbtnOtSumm", "rpt_Summary")>
    <InlineData("rbtnEarlrAttDetail", "rpt_Summary")>
    <InlineData("rbtnLateOverStay", "rpt_LateOverStay")>
    <InlineData("rbtnShiftAtt", "rpt_percentage_summery", "Day21")>
    <InlineData("rbtnLoss", "rpt_LateOverStay")>
    <InlineData("rbtnform12", "rpt_Form_Summary12")>
    Public Sub EachRegister_OpensItsReport(ByVal strRadio As String, ByVal strReport As String, Optional ByVal strText As String = "R2101")
        Dim res As ReportViewerTests.Shown = Callers.Generate(Monthly(), Sub(frm)
                                                                             June(frm)
                                                                             Callers.Check(frm, strRadio)
                                                                         End Sub)
        Assert.Empty(res.Messages)
        Assert.Equal(strReport, res.Report)
        Assert.Contains(strText, res.Text)
    End Sub

    ''' <summary>
    ''' The customers' monthly formats (by the installation's serial number) write their file
    ''' instead of opening a report: Excel, CSV or .dat, as the save dialog is answered.
    ''' </summary>
    <Theory>
    <InlineData("S81352245", "rbtn_monthlyformat", "att.xlsx", 2)>
    <InlineData("S41541031", "rbtn_monthlyformat", "att.xlsx", 2)>
    <InlineData("S91778831", "rbtn_monthlyformat", "att.csv", 1, """Anil Das, Jr""")>
    <InlineData("S41562601", "rbtn_DailyWorkHrs", "att.xlsx", 2)>
    <InlineData("F91759796", "rbtn_monthlyformat", "att.xlsx", 2)>
    <InlineData("F91760455", "rbtn_monthlyformat", "att.xlsx", 2)>
    <InlineData("F71865317", "rbtn_monthlyformat", "att.xlsx", 2)>
    <InlineData("S41541907", "rbtn_monthlyformat", "att.xlsx", 2)>
    <InlineData("S71628556", "rbtn_monthlyformat", "att.dat", 0, "21001")>
    <InlineData("F12025841", "rbtn_monthlyformat", "att.dat", 0)>
    <InlineData("F22077169", "rbt_csv_monthly_SPD", "att.csv", 1)>
    <InlineData("F22076821", "rbt_csv_monthly_SPD", "att.csv", 1)>
    Public Sub CustomerFormats_WriteTheirFile(ByVal strSerial As String, ByVal strRadio As String, ByVal strName As String, ByVal intType As Integer, Optional ByVal strText As String = "2101")
        m_Variable.strSerialNo = strSerial
        Dim strDir As String = IO.Path.Combine(IO.Path.GetTempPath, "rm_" & Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(strDir)
        ' A comma in a CSV value is quoted, so the columns stay in place.
        If intType = 1 Then db.Execute("update employees set employee_lname='Das, Jr' where employee_id=2101")
        Try
            Dim strFile As String = IO.Path.Combine(strDir, strName)
            Dim res As ReportViewerTests.Shown = Callers.Generate(Monthly(), Sub(frm)
                                                                                 June(frm)
                                                                                 Ui.Find(Of Control)(frm, strRadio).Visible = True
                                                                                 Callers.Check(frm, strRadio)
                                                                             End Sub, strFile, intType)
            Dim strFound As String = String.Join(",", IO.Directory.GetFiles(strDir).Select(Function(f) IO.Path.GetFileName(f)))
            Assert.True(IO.File.Exists(strFile), String.Join(" | ", res.Messages) & " files: " & strFound)
            Assert.Contains(strText, FileText(strFile))
        Finally
            db.Execute("update employees set employee_lname='Das' where employee_id=2101")
            m_Variable.strSerialNo = ""
            IO.Directory.Delete(strDir, True)
        End Try
    End Sub

    ''' <summary>The text of a file, or of the parts of a spreadsheet.</summary>
    Public Shared Function FileText(ByVal strFile As String) As String
        Dim bytes() As Byte = IO.File.ReadAllBytes(strFile)
        If bytes.Length < 2 OrElse bytes(0) <> AscW("P"c) OrElse bytes(1) <> AscW("K"c) Then Return Text.Encoding.UTF8.GetString(bytes)
        Dim sb As New Text.StringBuilder
        Using zip As IO.Compression.ZipArchive = IO.Compression.ZipFile.OpenRead(strFile)
            For Each entry As IO.Compression.ZipArchiveEntry In zip.Entries.Where(Function(x) x.FullName.EndsWith(".xml"))
                Using sr As New IO.StreamReader(entry.Open)
                    sb.Append(sr.ReadToEnd)
                End Using
            Next
        End Using
        Return sb.ToString
    End Function

    <Fact>
    Public Sub NobodyTicked_AsksForAnEmployee()
        Dim res As ReportViewerTests.Shown = Callers.Generate(Monthly(), Sub(frm)
                                                                             June(frm)
                                                                             Callers.Tick(frm, "dgv_EmpList", "employee_id", 0)
                                                                         End Sub)
        Assert.Equal({"Require: Please Select Employee..."}, res.Messages)
        Assert.Equal("", res.Report)
    End Sub

    ''' <summary>
    ''' The filter grids narrow the employee list to the ticked companies, departments,
    ''' designations, grades, shift groups and shifts and the chosen branch; select-all ticks a
    ''' whole grid, and the clear buttons empty their search box.
    ''' </summary>
    <Fact>
    Public Sub Filters_NarrowTheEmployeeList()
        Dim lst As List(Of String) = Nothing
        Dim res As ReportViewerTests.Shown = Callers.Generate(Monthly(), Sub(frm)
                                                                             June(frm)
                                                                             lst = Callers.UseFilters(frm)
                                                                         End Sub, strButton:=Nothing)
        Assert.Empty(res.Messages)
        Assert.Equal("2101,2103", lst(0))
        Assert.Equal("2102", lst(1))
        Assert.DoesNotContain("1", lst(2))
        Assert.All(lst.Skip(3), Sub(t) Assert.EndsWith("=", t))
    End Sub
End Class
