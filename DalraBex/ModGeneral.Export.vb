Imports System.IO

''' <summary>
''' The exports of report data to Excel (through the Excel application, late bound, as the report
''' screens do) and to .dat text files.
''' </summary>
Partial Public Module ModGeneral

    ''' <summary>The file the user picks for strTitle; empty when he cancels.</summary>
    Private Function AskFileName(ByVal strTitle As String, ByVal strFilter As String) As String
        Using saveFile As New SaveFileDialog
            saveFile.Filter = strFilter
            saveFile.FileName = strTitle.Replace(vbCr, " ").Replace(vbLf, " ")
            If saveFile.ShowDialog() = DialogResult.OK Then Return saveFile.FileName
        End Using
        Return ""
    End Function

    ''' <summary>Writes the column names and the rows of dt from sheet row intRow on; returns the next free row.</summary>
    Private Function WriteTable(ByVal xlWs As Object, ByVal dt As DataTable, ByVal intRow As Integer) As Integer
        For intCol As Integer = 0 To dt.Columns.Count - 1
            xlWs.Cells(intRow, intCol + 1) = dt.Columns(intCol).ColumnName
        Next
        For Each dr As DataRow In dt.Rows
            intRow += 1
            For intCol As Integer = 0 To dt.Columns.Count - 1
                xlWs.Cells(intRow, intCol + 1) = dr(intCol).ToString
            Next
        Next
        Return intRow + 1
    End Function

    ''' <summary>Saves the workbook to strFile; shows it when blnOpen, else closes Excel.</summary>
    Private Sub FinishExcel(ByVal xlApp As Object, ByVal xlWb As Object, ByVal xlWs As Object, ByVal strFile As String, ByVal blnOpen As Boolean)
        xlWs.Columns.AutoFit()
        xlWb.SaveAs(strFile)
        If blnOpen Then
            xlApp.Visible = True
        Else
            xlWb.Close()
            xlApp.Quit()
            MessageBox.Show("Export Complete.", "Program Info", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>Exports dt under the heading strTitle to an Excel file the user picks.</summary>
    Public Sub ExportDataTableToExcel(ByVal dt As DataTable, ByVal strTitle As String, ByVal blnOpen As Boolean)
        Try
            Dim strFile As String = AskFileName(strTitle, "Excel files (*.xls)|*.xls|Excel files(*.xlsx)|*.xlsx")
            If strFile = "" Then Exit Sub
            Dim xlApp As Object = CreateObject("Excel.Application")
            Dim xlWb As Object = xlApp.Workbooks.Add
            Dim xlWs As Object = xlWb.ActiveSheet
            xlWs.Cells(1, 1) = strTitle
            WriteTable(xlWs, dt, 3)
            FinishExcel(xlApp, xlWb, xlWs, strFile, blnOpen)
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Exports dt and, below it, dtSecond under the heading strTitle and the period from dtFrom to
    ''' dtTo, to an Excel file the user picks. strSerialNo is the installation the layout is for.
    ''' </summary>
    Public Sub ExportDataTableToExcelB(ByVal dt As DataTable, ByVal dtFrom As Date, ByVal dtTo As Date, ByVal dtSecond As DataTable, ByVal strSerialNo As String, ByVal strTitle As String, ByVal blnOpen As Boolean)
        Try
            Dim strFile As String = AskFileName(strTitle, "Excel files (*.xls)|*.xls|Excel files(*.xlsx)|*.xlsx")
            If strFile = "" Then Exit Sub
            Dim xlApp As Object = CreateObject("Excel.Application")
            Dim xlWb As Object = xlApp.Workbooks.Add
            Dim xlWs As Object = xlWb.ActiveSheet
            xlWs.Cells(1, 1) = strTitle
            xlWs.Cells(2, 1) = "From " & dtFrom.ToString("dd/MM/yyyy") & " To " & dtTo.ToString("dd/MM/yyyy")
            Dim intRow As Integer = WriteTable(xlWs, dt, 4)
            If dtSecond IsNot Nothing AndAlso dtSecond.Columns.Count > 0 Then WriteTable(xlWs, dtSecond, intRow + 1)
            FinishExcel(xlApp, xlWb, xlWs, strFile, blnOpen)
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Exports the visible columns of grid under the heading strTitle to an Excel file the user
    ''' picks, showing the progress in pnlProgress (bar and percentage label).
    ''' </summary>
    Public Sub ExportData_FromGrid(ByVal grid As DataGridView, ByVal strTitle As String, ByVal lblPercent As Label, ByVal pbProgress As ProgressBar, ByVal pnlProgress As Panel)
        Try
            If grid.RowCount = 0 Then Exit Sub
            Dim strFile As String = AskFileName(strTitle, "Excel files (*.xls)|*.xls|Excel files(*.xlsx)|*.xlsx")
            If strFile = "" Then Exit Sub
            pnlProgress.Visible = True
            pbProgress.Minimum = 0
            pbProgress.Maximum = grid.RowCount
            pbProgress.Value = 0
            Dim xlApp As Object = CreateObject("Excel.Application")
            Dim xlWb As Object = xlApp.Workbooks.Add
            Dim xlWs As Object = xlWb.ActiveSheet
            xlWs.Cells(1, 1) = strTitle
            Dim lstCols As List(Of DataGridViewColumn) = grid.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).OrderBy(Function(c) c.DisplayIndex).ToList
            For intCol As Integer = 0 To lstCols.Count - 1
                xlWs.Cells(3, intCol + 1) = lstCols(intCol).HeaderText
            Next
            For intRow As Integer = 0 To grid.RowCount - 1
                For intCol As Integer = 0 To lstCols.Count - 1
                    xlWs.Cells(intRow + 4, intCol + 1) = Convert.ToString(grid(lstCols(intCol).Index, intRow).FormattedValue)
                Next
                pbProgress.Value = intRow + 1
                lblPercent.Text = ((intRow + 1) * 100 \ grid.RowCount).ToString & " %"
                Application.DoEvents()
            Next
            FinishExcel(xlApp, xlWb, xlWs, strFile, True)
        Catch ex As Exception
            ShowErrorMessage(ex)
        Finally
            pnlProgress.Visible = False
        End Try
    End Sub

    ''' <summary>Writes the rows of dt, fields separated by strSeparator, to a .dat file the user picks.</summary>
    Private Sub WriteDatFile(ByVal dt As DataTable, ByVal strSeparator As String)
        Dim strFile As String = AskFileName("Attendance", "Data files (*.dat)|*.dat")
        If strFile = "" Then Exit Sub
        Using sw As New StreamWriter(strFile)
            For Each dr As DataRow In dt.Rows
                sw.WriteLine(String.Join(strSeparator, dr.ItemArray.Select(Function(v) v.ToString)))
            Next
        End Using
        MessageBox.Show("Export Complete.", "Program Info", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>Exports the rows of dt to a tab separated .dat file.</summary>
    Public Sub ExportDataTableToDatFile(ByVal dt As DataTable)
        Try
            WriteDatFile(dt, vbTab)
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>Exports the rows of dt to a comma separated .dat file (the layout of the Kenya installation).</summary>
    Public Sub ExportDataTableToDatFile_kenya(ByVal dt As DataTable)
        Try
            WriteDatFile(dt, ",")
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

End Module
