Imports System.Globalization
Imports System.Threading
Imports DalraBex
Imports Xunit

''' <summary>The date helpers and the message texts of ModGeneral.</summary>
Public Class GeneralTests

    <Fact>
    Public Sub LicenceDatesAreReadWhateverTheCulture()
        Dim oldCulture As CultureInfo = Thread.CurrentThread.CurrentCulture
        Try
            Thread.CurrentThread.CurrentCulture = New CultureInfo("de-DE")
            Assert.Equal(New Date(2018, 11, 29, 23, 59, 58), ModGeneral.stringToDate("11/29/2018 23:59:58", "MM/dd/yyyy HH:mm:ss"))
            Assert.ThrowsAny(Of FormatException)(Function() ModGeneral.stringToDate("29/11/2018", "MM/dd/yyyy"))
        Finally
            Thread.CurrentThread.CurrentCulture = oldCulture
        End Try
    End Sub

    <Fact>
    Public Sub MonthPeriodEndsOnItsLastDay()
        Assert.Equal(New Date(2024, 2, 29), ModGeneral.Custom_Date(New Date(2024, 2, 1), "M", "F"))
        Assert.Equal(New Date(2023, 12, 31), ModGeneral.Custom_Date(New Date(2023, 12, 1), "M", "F"))
        Assert.Equal(New Date(2024, 2, 2), ModGeneral.Custom_Date(New Date(2024, 3, 1), "M", "B"))
    End Sub

    <Fact>
    Public Sub CaptionsAndMessagesFollowTheKind()
        Assert.Equal("Save", ModGeneral.GetCaption(m_Variable.Caption.Save))
        Assert.Equal("Require", ModGeneral.GetCaption(m_Variable.Caption.Require))
        Assert.Equal("Do you want to delete the record?", ModGeneral.ConfirmationMessage(m_Variable.MessageBoxMessage.Delete))
        Assert.Equal("Record updated successfully.", ModGeneral.ResultMessage(m_Variable.MessageBoxMessage.Update))
    End Sub

    <Fact>
    Public Sub SortTableReordersTheRowsThemselves()
        ' Callers add an "All" row with id 0 last, sort, then read Rows(0) as the first entry.
        Dim dt As New DataTable
        dt.Columns.Add("id", GetType(Integer))
        dt.Columns.Add("name", GetType(String))
        dt.Rows.Add(3, "North")
        dt.Rows.Add(1, "South")
        dt.Rows.Add(0, "All")
        ModGeneral.SortTable(dt, "id")
        Assert.Equal(New String() {"All", "South", "North"}, dt.Rows.Cast(Of DataRow).Select(Function(r) r("name").ToString).ToArray)
    End Sub

    <Fact>
    Public Sub SearchShowsRowsStartingWithTheTypedText()
        Dim dt As New DataTable
        dt.Columns.Add("employee_code", GetType(String))
        dt.Columns.Add("card_no", GetType(Integer))
        dt.Rows.Add("E1001", 501)
        dt.Rows.Add("E2002", 502)
        dt.Rows.Add("X'3", 601)
        Dim grid As New DataGridView With {.DataSource = dt}
        Dim txt As New TextBox With {.Text = "E2"}
        ModGeneral.Search_Master_TextChanged(dt, grid, "employee_code", txt, dt)
        Assert.Equal(1, dt.DefaultView.Count)
        txt.Text = "X'"
        ModGeneral.Search_Master_TextChanged(dt, grid, "employee_code", txt, dt)
        Assert.Equal(1, dt.DefaultView.Count)
        txt.Text = "50"
        ModGeneral.Search_Master_TextChanged(dt, grid, "card_no", txt, dt)
        Assert.Equal(2, dt.DefaultView.Count)
        txt.Text = ""
        ModGeneral.Search_Master_TextChanged(dt, grid, "card_no", txt, dt)
        Assert.Equal(3, dt.DefaultView.Count)
    End Sub

End Class
