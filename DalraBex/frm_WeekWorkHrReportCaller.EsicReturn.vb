' Exports a table of employee working hours to an Excel workbook through late-bound COM
' automation, then shuts Excel down. EmportEsicReturn creates the workbook, writes a title row, a
' header row and one row per DataRow, and saves it to a file named after the From date. Its
' Finally block calls releaseObject on the sheet, then the book, then the application, so child
' COM references are released before their parent.
Imports Microsoft.VisualBasic.PowerPacks
Imports System.IO
Imports System.Security.Cryptography
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports Renci.SshNet
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Data.SqlClient
Imports System.IO.Path
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class frm_WeekWorkHrReportCaller
    Inherits System.Windows.Forms.Form

    'Workinghrs
    '''''''''''''EXCELLLLLLLLLLLLLLLL

    Private Sub EmportEsicReturn(ByVal dtEmpData As DataTable)
        Dim xlApp As Object = Nothing
        Dim XlBook As Object = Nothing
        Dim XlSheet As Object = Nothing
        Dim inty As Integer
        Dim inttemp As Integer

        Dim tmprow As DataRow
        Dim tmptable As DataTable
        Dim tmpcolumn As DataColumn
        Dim m As Integer
        Dim n As Integer
        Try
            ' The export folder is created on demand so the SaveAs call below has an existing
            ' target directory.
            If IO.Directory.Exists(G_AplPath & "\Work Hrs") = False Then
                IO.Directory.CreateDirectory(G_AplPath & "\Work Hrs")
            End If
            ' The From date, formatted as yyyyMMdd, makes the file name unique per day; a second
            ' export for the same date replaces the earlier file.
            strFileName = G_AplPath & "\Work Hrs\WorkHr" & dtp_From.Value.Date.ToString("yyyyMMdd") & ".xlsx"
            xlApp = CreateObject("Excel.Application")
            XlBook = xlApp.Workbooks.Add
            XlSheet = XlBook.ActiveSheet

            ' Sheet 3 is deleted before sheet 2 so that the remaining sheets do not shift indexes
            ' between the two deletes. Sheets that the new workbook does not have are skipped.
            If xlApp.Sheets.Count >= 3 Then CType(xlApp.Sheets(3), Excel.Worksheet).Delete()
            If xlApp.Sheets.Count >= 2 Then CType(xlApp.Sheets(2), Excel.Worksheet).Delete()

            tmptable = dtEmpData

            inttemp = 0
            inty = 0

            ' The five header labels are fixed, while data columns follow the DataTable's own
            ' column order, so the table is expected to have its columns in this order.
            xlApp.Cells(1, 1) = "Emp Working Hrs. Details"
            xlApp.Cells(2, 1) = "Emp Code"
            xlApp.Cells(2, 2) = "Card No"
            xlApp.Cells(2, 3) = "Emp Name"
            xlApp.Cells(2, 4) = "Shift Hrs"
            xlApp.Cells(2, 5) = "Work Hrs"

            ' The title is centred and merged across as many columns as the DataTable has, not
            ' just the five labelled ones.
            XlSheet.Range(XlSheet.Cells(1, 1), XlSheet.Cells(1, dtEmpData.Columns.Count)).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
            XlSheet.Range(XlSheet.Cells(1, 1), XlSheet.Cells(1, dtEmpData.Columns.Count)).VerticalAlignment = Excel.XlVAlign.xlVAlignBottom

            XlSheet.Range(XlSheet.Cells(1, 1), XlSheet.Cells(1, dtEmpData.Columns.Count)).Merge()

            ' Row 1 is styled black text on white and row 2 white text on black; the width of 30
            ' is later replaced by AutoFit.
            For n = 1 To 5
                For m = 1 To 2
                    xlApp.Cells(m, n).EntireRow.Font.Bold = True
                    xlApp.Cells(m, n).VerticalAlignment = 1
                    If m = 1 Then
                        xlApp.Cells(m, n).Font.colorindex = 1
                        xlApp.Cells(m, n).Interior.ColorIndex = 2
                    Else
                        xlApp.Cells(m, n).Font.colorindex = 2
                        xlApp.Cells(m, n).Interior.ColorIndex = 1
                    End If
                    xlApp.Cells(m, n).WrapText = True
                    xlApp.Cells(m, n).EntireColumn.ColumnWidth = 30
                Next
            Next
            ' inty is advanced before each write and the row index is inty + 1, so the first
            ' DataRow lands on sheet row 3, just under the headers.
            inty = 1
            For Each tmprow In tmptable.Rows
                inty += 1
                inttemp = 0
                For Each tmpcolumn In tmptable.Columns
                    inttemp += 1
                    xlApp.Cells(inty + 1, inttemp) = tmprow(tmpcolumn.ColumnName)

                    XlSheet.Range(XlSheet.Cells(inty + 1, inttemp), XlSheet.Cells(inty + 1, inttemp)).BorderAround(Excel.XlLineStyle.xlContinuous, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
                Next
            Next

            XlSheet.Columns.AutoFit()

            ' Removing an existing file first lets SaveAs write without an overwrite prompt.
            If IO.File.Exists(strFileName) = True Then
                IO.File.Delete(strFileName)
            End If
            XlBook.SaveAs(strFileName)
            XlBook.Close()
        Catch ex As Exception
            Call ShowErrorMessage(ex)
        Finally
            If xlApp IsNot Nothing Then
                Try
                    ' Alerts are turned off so Quit does not stop to ask about an unsaved workbook
                    ' when an error skipped Close; any failure here is swallowed so the releases
                    ' still run.
                    xlApp.DisplayAlerts = False
                    xlApp.Quit()
                Catch
                End Try
            End If
            releaseObject(XlSheet)
            releaseObject(XlBook)
            releaseObject(xlApp)
        End Try
    End Sub

    Private Sub releaseObject(ByVal obj As Object)
        Try
            ' A Nothing reference makes ReleaseComObject throw, which the Catch absorbs, so
            ' releaseObject can be called on objects that were never created.
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub

End Class
