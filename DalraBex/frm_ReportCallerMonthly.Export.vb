' Exports attendance data for the dtp_From to dtp_Till date range, fetched through BCLCommonMaster
' stored procedures, either to Excel workbooks by late-bound COM automation or to CSV text files.
' Each export runs its procedure, takes the "Attendance_info" table, asks for a target path with a
' SaveFileDialog, and writes a line of column names followed by the data. The Excel exports create
' their own Excel.Application, fill cells one by one, AutoFit and SaveAs, and on any error hand
' that instance to QuitExcel. The CSV exports build the whole text in memory and also record the
' chosen path in DailyInOutPath.txt under m_Variable.G_AplPath. All of them read form-level state
' such as m_Variable, the date pickers, Dt_EmpList and strDbType.
Imports System.IO
Imports Microsoft.Office.Interop
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Windows.Forms
Imports BCLWeldaRo
Imports Oracle.DataAccess.Client


Partial Public Class frm_ReportCallerMonthly
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' strTag picks the sheet title, compared case-insensitively against ABSENT, PRESENT and
    ''' MISS_PUNCH, and also prefixes the procedure argument. Layout: row 1 holds the title in
    ''' column 5 and the total count in column 7, row 2 holds column names, and data starts at row
    ''' 3. For example, 2 rows of 4 columns fill rows 3 and 4 in columns 1 to 4.
    ''' </summary>
    Private Sub WriteToExcelFENRIVO(ByVal strTag As String)
        Dim dt1 As New DataTable
        Dim dt5 As New DataTable
        Dim m_ProgBar As New ProgressBar
        Dim xlapp As Object = Nothing
        Try
            Dim row_no As Integer
            Dim xlbook, xlsheet As Object
            Dim col_no As Integer
            Dim SFD As New SaveFileDialog
            Dim FileName As String = ""

            SFD.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
            SFD.Filter = "Excel files (*.xls)|*.xls|Excel files (*.xlsx)|*.xlsx"
            ' Index 2 preselects the .xlsx entry.
            SFD.FilterIndex = 2
            SFD.RestoreDirectory = True
            If SFD.ShowDialog = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
            m_ProgBar.Visible = True
            FileName = SFD.FileName
            ' The form-level strEmpID is set here; a tag "absent" and table "T1" give "absent~T1".
            strEmpID = strTag & "~" & m_Variable.strstaticTable
            Using objCommon As New BCLCommonMaster(m_Variable.G_ConString, "FENRIVO", "SQL", m_Variable.intGlobalUserID)
                Try
                    ' If the procedure throws, the message is shown and the method leaves before
                    ' Excel is created, and the Using block still disposes objCommon.
                    dt1 = objCommon.Execute_StoredProcedure(strEmpID, dtp_From.Value.Date, dtp_Till.Value.Date, 0, "SQL").Tables("Attendance_info")
                Catch ex As Exception
                    Windows.Forms.MessageBox.Show(ex.Message.ToString)
                    Exit Sub
                End Try
            End Using
            ' DataColumnCollection.Remove throws if a column is absent; the outer Catch then runs
            ' with xlapp still Nothing, so QuitExcel does nothing.
            dt1.Columns.Remove("row_num")
            dt1.Columns.Remove("emp_id")
            dt1.Columns.Remove("OrderDate")
            dt1.AcceptChanges()
            dt5 = dt1.Copy
            Dim i As Integer
            Dim j As Integer
            xlapp = CreateObject("Excel.Application")
            xlbook = xlapp.Workbooks.Add
            xlsheet = xlbook.ActiveSheet
            ' With no rows Maximum is held at 0, since ProgressBar rejects a negative value.
            m_ProgBar.Maximum = Math.Max(dt1.Rows.Count - 1, 0)
            m_ProgBar.Value = 0
            ' row_no starts at the Integer default of 0, so the title goes in row 1.
            row_no = row_no + 1
            col_no = 0
            ' A tag matching none of the three leaves row 1 with only the count.
            If strTag.ToUpper = "ABSENT" Then
                xlapp.Cells(row_no, 5) = "Absent Employee List"
            ElseIf strTag.ToUpper = "PRESENT" Then
                xlapp.Cells(row_no, 5) = "Present Employee List"
            ElseIf strTag.ToUpper = "MISS_PUNCH" Then
                xlapp.Cells(row_no, 5) = "Miss Punch Employee List"
            End If
            xlapp.Cells(row_no, 7) = "Total Count :" & dt1.Rows.Count.ToString
            row_no = row_no + 1
            For i = 0 To dt5.Columns.Count - 1
                col_no = col_no + 1
                xlapp.Cells(row_no, col_no) = dt5.Columns(i).ColumnName.ToString
            Next

            For i = 0 To dt5.Rows.Count - 1
                row_no = row_no + 1
                col_no = 0
                For j = 0 To dt5.Columns.Count - 1
                    col_no = col_no + 1
                    ' DBNull values become empty strings through ToString, so empty cells are
                    ' written as "".
                    xlapp.Cells(row_no, col_no) = dt5.Rows(i).Item(j).ToString
                Next
            Next
            xlsheet.Columns.AutoFit()
            ' The old file is removed just before saving so SaveAs never finds an existing file at that path.
            If System.IO.File.Exists(FileName) = True Then
                System.IO.File.Delete(FileName)
            End If
            xlbook.SaveAs(FileName)
            ' Choosing Yes reopens the saved file in the same instance, makes Excel visible and
            ' leaves it running for the user.
            If MessageBox.Show("Do You Wish To Open File Now ?", "Record Exported Successfully !!", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                xlapp.Workbooks.Open(FileName)
                xlapp.Visible = True
                Exit Sub
            Else
                Windows.Forms.MessageBox.Show("Export Complete.", "Program Info", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            ' On success, cleanup runs only when the user declines to open the file.
            xlbook.Close()
            xlsheet = Nothing
            xlbook = Nothing
            xlapp.Quit()
            xlapp = Nothing
        Catch ex As Exception
            ' QuitExcel takes xlapp ByRef and sets it to Nothing.
            QuitExcel(xlapp)
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The procedure name is chosen by m_Variable.strSerialNo against three fixed values, and only
    ''' the static table name is passed. If no value matches, or the call fails, dt5 stays an empty
    ''' table and the export below is skipped without a dialog. Column names go in row 1 and data
    ''' starts at row 2.
    ''' </summary>
    Private Sub WriteToExcelLorvaLin()
        Dim xlapp As Object = Nothing
        Try
            Dim dt5 As New DataTable
            If m_Variable.strSerialNo = "F91759796" Then
                Using objCommon As New BCLCommonMaster(m_Variable.G_ConString, "DAILY_ATT_LORVALIN", "SQL", m_Variable.intGlobalUserID)
                    Try
                        dt5 = objCommon.Execute_StoredProcedure(m_Variable.strstaticTable, dtp_From.Value.Date, dtp_Till.Value.Date, 0, "SQL").Tables("Attendance_info")
                    Catch ex As Exception
                        Windows.Forms.MessageBox.Show(ex.Message.ToString)
                    End Try
                End Using
            End If

            If m_Variable.strSerialNo = "F91744144" Then
                ' Here Finally disposes objCommon, which has the same effect as the Using block
                ' above.
                Dim objCommon As New BCLCommonMaster(m_Variable.G_ConString, "ZALVAVIO_ENG", "SQL", m_Variable.intGlobalUserID)
                Try
                    dt5 = objCommon.Execute_StoredProcedure(m_Variable.strstaticTable, dtp_From.Value.Date, dtp_Till.Value.Date, 0, "SQL").Tables("Attendance_info")
                Catch ex As Exception
                    Windows.Forms.MessageBox.Show(ex.Message.ToString)
                Finally
                    If objCommon IsNot Nothing Then objCommon.Dispose()
                End Try
            End If

            If m_Variable.strSerialNo = "S11670319" Then
                Dim objCommon As New BCLCommonMaster(m_Variable.G_ConString, "PRILAREX_PRINT", "SQL", m_Variable.intGlobalUserID)
                Try
                    dt5 = objCommon.Execute_StoredProcedure(m_Variable.strstaticTable, dtp_From.Value.Date, dtp_Till.Value.Date, 0, "SQL").Tables("Attendance_info")
                Catch ex As Exception
                    Windows.Forms.MessageBox.Show(ex.Message.ToString)
                Finally
                    If objCommon IsNot Nothing Then objCommon.Dispose()
                End Try
            End If
            ' An empty result ends the method silently, with no save dialog and no message.
            If dt5.Rows.Count > 0 Then
                Dim FD As New SaveFileDialog
                Dim FileName As String
                Dim xlbook, xlsheet As Object
                Dim row_no, i, j, k, col_no As Integer
                FD.Filter = "Excel files (*.xls)|*.xls|Excel files(*.xlsx)|*.xlsx"
                FD.FilterIndex = 1
                FD.InitialDirectory = "C:\"
                If FD.ShowDialog() = DialogResult.OK Then
                    FileName = FD.FileName
                    If FD.FilterIndex = 1 Or FD.FilterIndex = 2 Then
                        xlapp = CreateObject("Excel.Application")
                        xlbook = xlapp.WorkBooks.Add
                        xlsheet = xlbook.ActiveSheet
                        row_no += 1
                        col_no = 0
                        For i = 0 To dt5.Columns.Count - 1
                            col_no = col_no + 1
                            xlapp.Cells(row_no, col_no) = dt5.Columns(i).ColumnName.ToString
                        Next
                        For j = 0 To dt5.Rows.Count - 1
                            row_no = row_no + 1
                            col_no = 0
                            For k = 0 To dt5.Columns.Count - 1
                                col_no += 1
                                xlapp.Cells(row_no, col_no) = dt5.Rows(j).Item(k).ToString
                            Next
                        Next
                        xlsheet.Columns.AutoFit()
                        xlbook.SaveAs(FileName)
                        ' Yes leaves the workbook open and Excel visible; No closes the book and
                        ' quits Excel.
                        If MessageBox.Show("Do You Wish To Open File Now ?", "Record Exported Successfully !!", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                            xlapp.Workbooks.Open(FileName)
                            xlapp.Visible = True
                        Else
                            Windows.Forms.MessageBox.Show("Export Complete.", "Program Info", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            xlbook.Close()
                            xlsheet = Nothing
                            xlbook = Nothing
                            xlapp.Quit()
                            xlapp = Nothing
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            QuitExcel(xlapp)
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Each line ends with a comma after its last field, and every value goes through CsvField.
    ''' With columns A and B, the header line is "A,B," and each row line is CsvField(A value), a
    ''' comma, CsvField(B value) and a comma. The file ends with one extra newline.
    ''' </summary>
    Private Sub WriteToCSV_SPD()
        Try
            Dim dt5 As New DataTable
            Using objCommon As New BCLCommonMaster(m_Variable.G_ConString, "SELVETOR_CUS_SPD", "SQL", m_Variable.intGlobalUserID)
                Try
                    dt5 = objCommon.Execute_StoredProcedure(m_Variable.strstaticTable, dtp_From.Value.Date, dtp_Till.Value.Date, 0, "SQL").Tables("Attendance_info")
                Catch ex As Exception
                    Windows.Forms.MessageBox.Show(ex.Message.ToString)
                    Exit Sub
                End Try
            End Using
            Dim row_no, i, j, k As Integer
            Dim FileName As String = ""
            Dim SFD As New SaveFileDialog
            Dim delimitedData As String
            SFD.InitialDirectory = "C:\"
            SFD.Filter = "Comma Separated Value files (*.csv)|*.csv"
            SFD.FilterIndex = 1
            SFD.RestoreDirectory = True
            If SFD.ShowDialog = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
            FileName = SFD.FileName
            Dim strFilPath As String
            ' WriteAllText replaces any existing content, so either branch leaves this file
            ' holding only the chosen CSV path.
            strFilPath = m_Variable.G_AplPath + "\DailyInOutPath.txt"
            If System.IO.File.Exists(strFilPath) = True Then
                System.IO.File.Delete(strFilPath)
                System.IO.File.WriteAllText(strFilPath, FileName)
            Else
                System.IO.File.WriteAllText(strFilPath, FileName)
            End If
            For i = 0 To dt5.Columns.Count - 1
                ' delimitedData starts as Nothing, which VB string concatenation treats as empty.
                delimitedData += dt5.Columns(i).ColumnName.ToString + ","
            Next
            delimitedData = delimitedData.Substring(0, delimitedData.Length) + System.Environment.NewLine.ToString()

            For j = 0 To dt5.Rows.Count - 1
                For k = 0 To dt5.Columns.Count - 1
                    delimitedData += CsvField(dt5.Rows(j).Item(k).ToString) + ","
                Next
                delimitedData = delimitedData + System.Environment.NewLine.ToString()
            Next
            ' This adds a last newline, so the file ends with an empty line.
            delimitedData = delimitedData.Substring(0, delimitedData.Length) + System.Environment.NewLine.ToString()
            Dim writer As System.IO.TextWriter
            ' StreamWriter with a path overwrites any existing file at FileName.
            writer = New System.IO.StreamWriter(FileName)
            writer.Write(delimitedData)
            writer.Close()
            Windows.Forms.MessageBox.Show("Export Complete.", "Program Info", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Writes one block per employee returned by SELVETOR_CUS_2. Each block holds a heading line
    ''' with code and name, the SELVETOR_CUS_1 column names except Employee_id and row_num, every
    ''' SELVETOR_CUS_1 row with that employee_id, and a blank line. For example, employee 5 with two
    ''' matching rows gives a heading, a header line, 2 data lines and an empty line.
    ''' </summary>
    Private Sub WriteToCSV_Jalrozo()
        Try
            Dim dt5, dt6, dt7, dt8 As New DataTable
            Dim strArr() As String
            Dim tmpBulk As String
            ' ToTable copies the rows and order of Dt_EmpList's current view, so any filter
            ' already on that view narrows the selection.
            dt5 = Dt_EmpList.DefaultView.ToTable()
            strArr = "chk,employee_id".Split(",")
            ' RowFilter needs a chk column; a missing column raises an error that the outer Catch
            ' reports.
            dt5.DefaultView.RowFilter = "chk=1"
            ' distinct is False, so duplicate ids are kept; only the employee_id column is copied.
            dt7 = dt5.DefaultView.ToTable(String.Empty, False, strArr(1))
            ' With nothing ticked, the method warns and returns before any database call.
            If dt7.Rows.Count = 0 Then
                MessageBox.Show("Please Select Employee...", "Require", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            Using objCommon As New BCLCommonMaster(m_Variable.G_ConString, "SELVETOR_CUS_1", "SQL", m_Variable.intGlobalUserID)
                Try
                    dt6 = objCommon.Execute_StoredProcedure(m_Variable.strstaticTable, dtp_From.Value.Date, dtp_Till.Value.Date, 0, "SQL").Tables("Attendance_info")
                Catch ex As Exception
                    Windows.Forms.MessageBox.Show(ex.Message.ToString)
                    Exit Sub
                End Try
            End Using
            ' The call sits between the two procedures, so only SELVETOR_CUS_2 runs after it.
            CraeteStaticBulk_EmpTable(dt7, strDbType)
            Using objCommon As New BCLCommonMaster(m_Variable.G_ConString, "SELVETOR_CUS_2", "SQL", m_Variable.intGlobalUserID)
                Try
                    dt8 = objCommon.Execute_StoredProcedure(m_Variable.strstaticTable, dtp_From.Value.Date, dtp_Till.Value.Date, 0, "SQL").Tables("Attendance_info")
                Catch ex As Exception
                    Windows.Forms.MessageBox.Show(ex.Message.ToString)
                    Exit Sub
                End Try
            End Using

            Dim row_no, i, j, k, col_no As Integer
            Dim FileName As String = ""
            Dim SFD As New SaveFileDialog
            Dim delimitedData As String
            SFD.InitialDirectory = "C:\"
            SFD.Filter = "Comma Separated Value files (*.csv)|*.csv"
            SFD.FilterIndex = 1
            SFD.RestoreDirectory = True
            If SFD.ShowDialog = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
            FileName = SFD.FileName

            Dim strFilPath As String
            strFilPath = m_Variable.G_AplPath + "\DailyInOutPath.txt"
            If System.IO.File.Exists(strFilPath) = True Then
                System.IO.File.Delete(strFilPath)
                System.IO.File.WriteAllText(strFilPath, FileName)
            Else
                System.IO.File.WriteAllText(strFilPath, FileName)
            End If
            For i = 0 To dt8.Rows.Count - 1
                tmpBulk += "Emp_Code :" + dt8.Rows(i).Item("Employee_Code") + ",  Emp. Name :" + dt8.Rows(i).Item("employee_name") + ","
                tmpBulk += System.Environment.NewLine.ToString()

                For j = 0 To dt6.Columns.Count - 1
                    ' Leaving Employee_id and row_num out here and in the data loop keeps the
                    ' header and values aligned.
                    If dt6.Columns(j).ColumnName.ToString = "Employee_id" Or dt6.Columns(j).ColumnName.ToString = "row_num" Then
                    Else
                        tmpBulk += dt6.Columns(j).ColumnName.ToString + ","
                    End If
                Next
                tmpBulk = tmpBulk.Substring(0, tmpBulk.Length) + System.Environment.NewLine.ToString()

                For k = 0 To dt6.Rows.Count - 1
                    ' Each employee scans all rows of dt6, so the work grows with employees times
                    ' rows; rows whose employee_id matches no dt8 row are never written.
                    If dt8.Rows(i).Item("employee_id") = dt6.Rows(k).Item("employee_id") Then
                        For j = 0 To dt6.Columns.Count - 1
                            If dt6.Columns(j).ColumnName.ToString = "Employee_id" Or dt6.Columns(j).ColumnName.ToString = "row_num" Then
                            Else
                                tmpBulk += CsvField(dt6.Rows(k).Item(j).ToString) + ","
                            End If
                        Next
                        tmpBulk += System.Environment.NewLine.ToString()

                    End If
                Next
                tmpBulk += System.Environment.NewLine.ToString()
            Next
            ' As in WriteToCSV_SPD, the file ends with an extra newline.
            tmpBulk = tmpBulk.Substring(0, tmpBulk.Length) + System.Environment.NewLine.ToString()
            Dim writer As System.IO.TextWriter
            writer = New System.IO.StreamWriter(FileName)
            writer.Write(tmpBulk)
            writer.Close()
            Windows.Forms.MessageBox.Show("Export Complete.", "Program Info", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>Quits the Excel an export left running when it failed, without asking to save.</summary>
    Private Sub QuitExcel(ByRef xlapp As Object)
        If xlapp Is Nothing Then Exit Sub
        Try
            ' With alerts off, Quit does not stop to ask about the unsaved workbook.
            xlapp.DisplayAlerts = False
            xlapp.Quit()
        Catch
        End Try
        ' Because the parameter is ByRef, this clears the caller's variable too.
        xlapp = Nothing
    End Sub
End Class
