Imports DalraBex
Imports Xunit

''' <summary>
''' frm_CustomRepExcel: the fields chosen of a report shown in the grid and exported to Excel, a
''' field template saved, loaded and deleted, and the message when nobody is ticked.
''' </summary>
<Collection("Database")>
Public Class CustomReportTests
    Private ReadOnly db As Database

    Public Sub New(ByVal db As Database)
        Me.db = db
        ReportStaff.Ensure(db)
    End Sub

    Private Shared Function Custom() As frm_CustomRepExcel
        Return New frm_CustomRepExcel("EMPLOYEE", "Employee Attendance Report", 0, "SQL")
    End Function

    ''' <summary>Ticks Anil only, the week of 3 June, and the report strReport.</summary>
    Private Shared Sub Setup(ByVal frm As Form, ByVal strReport As String)
        Callers.ShowPageOf(Ui.Find(Of Control)(frm, "dgv_EmpList"))
        Callers.Tick(frm, "dgv_EmpList", "employee_id", 0)
        Callers.Tick(frm, "dgv_EmpList", "employee_id", 1, 2101)
        Callers.ShowPageOf(Ui.Find(Of Control)(frm, "ddl_Report"))
        Callers.Choose(frm, "ddl_FilterBy", "Period Wise")
        Ui.Find(Of DateTimePicker)(frm, "dtp_From").Value = ReportStaff.Week
        Ui.Find(Of DateTimePicker)(frm, "dtp_Till").Value = ReportStaff.Week.AddDays(6)
        Callers.Choose(frm, "ddl_Report", strReport)
    End Sub

    Private Shared Function ListText(ByVal frm As Form) As String
        Dim grid As DataGridView = Ui.Find(Of DataGridView)(frm, "Dgv_list")
        Return String.Join(",", grid.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText)) & ";" &
            String.Join(";", grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join(",", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) Convert.ToString(c.Value)))))
    End Function

    <Fact>
    Public Sub Report_ShowsTheChosenFieldsAndExportsThem()
        Dim strGrid As String = ""
        Dim strFile As String = IO.Path.Combine(IO.Path.GetTempPath, "cx_" & Guid.NewGuid.ToString("N") & ".xlsx")
        Try
            Dim res As ReportViewerTests.Shown = Callers.Generate(Custom(), Sub(frm)
                                                                               Setup(frm, "Late Arrival")
                                                                               Ui.Click(frm, "btn_Generate")
                                                                               strGrid = ListText(frm)
                                                                               Callers.ShowPageOf(Ui.Find(Of Control)(frm, "Btn_Gen"))
                                                                           End Sub, strFile, 2, "Btn_Gen")
            Assert.Empty(res.Messages)
            Assert.StartsWith("S.No,Employee Code,Employee Name", strGrid)
            Assert.Contains("R2101,Anil Das", strGrid)
            Assert.Contains("Late Arrival", MonthlyReportTests.FileText(strFile))
            Assert.Contains("R2101", MonthlyReportTests.FileText(strFile))
        Finally
            If IO.File.Exists(strFile) Then IO.File.Delete(strFile)
        End Try
    End Sub

    ''' <summary>A template keeps the fields ticked; choosing it ticks them again; it can be deleted.</summary>
    <Fact>
    Public Sub Template_IsSavedLoadedAndDeleted()
        Dim lst As New List(Of String)
        Dim res As ReportViewerTests.Shown = Callers.Generate(Custom(), Sub(frm)
                                                                           Setup(frm, "Late Arrival")
                                                                           Callers.Check(frm, "chk_AllField", False)
                                                                           Callers.Click(frm, "dgv_PrintOption", "field_name", "Employee Code", 1)
                                                                           Callers.Click(frm, "dgv_PrintOption", "field_name", "Employee Name", 1)
                                                                           Ui.Find(Of Control)(frm, "txt_template").Text = "Codes21"
                                                                           Ui.Click(frm, "Btn_save")
                                                                           Callers.Choose(frm, "Cmb_template", "Codes21")
                                                                           lst.Add(Ui.Find(Of Control)(frm, "txt_DispFields").Text)
                                                                           lst.Add(db.Query("select count(*) from report_template where Name='Codes21'").Rows(0)(0).ToString)
                                                                           Ui.Click(frm, "Bthn_delete")
                                                                           lst.Add(db.Query("select count(*) from report_template where Name='Codes21'").Rows(0)(0).ToString)
                                                                       End Sub, strButton:=Nothing)
        Assert.Equal({"Insert Template: Template Saved.", "Deleted: Template Deleted Sucessfully."}, res.Messages)
        Assert.Contains("[Employee Code]", lst(0))
        Assert.DoesNotContain("[Department]", lst(0))
        Assert.Equal({"1", "0"}, lst.Skip(1))
    End Sub

    <Fact>
    Public Sub NobodyTicked_AsksForAnEmployee()
        Dim res As ReportViewerTests.Shown = Callers.Generate(Custom(), Sub(frm)
                                                                           Setup(frm, "Late Arrival")
                                                                           Callers.Tick(frm, "dgv_EmpList", "employee_id", 0)
                                                                       End Sub)
        Assert.Equal({"Require: Please Select Employee..."}, res.Messages)
    End Sub

    <Fact>
    Public Sub Filters_NarrowTheEmployeeList()
        Dim lst As List(Of String) = Nothing
        Dim res As ReportViewerTests.Shown = Callers.Generate(Custom(), Sub(frm)
                                                                            Setup(frm, "Late Arrival")
                                                                            lst = Callers.UseFilters(frm)
                                                                        End Sub, strButton:=Nothing)
        Assert.Empty(res.Messages)
        ' Chetan joins after the week chosen.
        Assert.Equal("2101", lst(0))
        Assert.Equal("2102", lst(1))
        Assert.DoesNotContain("1", lst(2))
        Assert.All(lst.Skip(3), Sub(t) Assert.EndsWith("=", t))
    End Sub
End Class
