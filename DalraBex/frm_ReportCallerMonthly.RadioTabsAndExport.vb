' Handles the monthly caller report form's report-option radio buttons across three tabs, the
' employee grid's sorting and select-all box, and three attendance exports. Each export builds a
' BCLWeldaRo.BCLCommonMaster for a named stored procedure and takes its 'Attendance_info' table
' for the dtp_From to dtp_Till date range. The procedure's first argument is the table name held
' in m_Variable.strstaticTable. Only WriteToExcel calls CraeteStaticBulk_EmpTable first, with the
' checked employees; the other two exports pass that name as it already stands. Excel output is
' written cell by cell through late-bound COM, and CSV output is built as one string.
Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.OleDb.OleDbConnection
Imports System.Drawing
Imports System.Timers

Partial Public Class frm_ReportCallerMonthly
    Inherits System.Windows.Forms.Form

#Region "RadioTab3"

    ''' <summary>
    ''' Shared handler for every tab-3 report option. It acts only for the button being checked, so
    ''' the event raised by the button that is clearing is ignored. Clearing groups 1 and 2 means a
    ''' tab-3 choice leaves no option selected on the other tabs.
    ''' </summary>
    Private Sub rbtTab3_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbtnShiftAtt.CheckedChanged, rbtnEarlrAttDetail.CheckedChanged, rbtnLateOverStay.CheckedChanged, rbtnEarlyDepSumm.CheckedChanged, rbtnOtSumm.CheckedChanged, rbtnDeptAttPer.CheckedChanged, rbtnDepPerfor.CheckedChanged, rbtnDepAtt.CheckedChanged, rbtnLoss.CheckedChanged, rbtnEmpattper.CheckedChanged
        Try
            Dim cr As RadioButton = TryCast(sender, RadioButton)

            If cr.Checked Then
                ' Setting False on tab-1 and tab-2 buttons cannot re-enter this handler, which is
                ' wired only to tab-3 buttons.
                SetRadio(False, 1)
                SetRadio(False, 2)

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#End Region

#Region "RadioTab2"

    ''' <summary>
    ''' Sets Checked to the given value on every radio button of group 1, 2 or 3; any other number
    ''' changes nothing. Group 2 holds only rbtnform25 here. Each assignment that changes a button's
    ''' state raises that button's CheckedChanged.
    ''' </summary>
    Public Sub SetRadio(ByVal bool As Boolean, ByVal inttabNo As Integer)
        Try
            Select Case inttabNo

                Case 2
                    rbtnform25.Checked = bool
                Case 3
                    rbtnEmpattper.Checked = bool
                    rbtnDeptAttPer.Checked = bool
                    rbtnDepPerfor.Checked = bool
                    rbtnDepAtt.Checked = bool
                    rbtnEarlyDepSumm.Checked = bool
                    rbtnLoss.Checked = bool
                    rbtnLateOverStay.Checked = bool
                    rbtnEarlrAttDetail.Checked = bool
                    rbtnOtSumm.Checked = bool
                    rbtnShiftAtt.Checked = bool
                Case 1
                    rbtnmnthlyatt.Checked = bool
                    rdidinout.Checked = bool
                    rbtnmusterRoll.Checked = bool
                    rbtnPerformanceReg.Checked = bool
                    rbtnperformanceSum.Checked = bool
                    rbtnlateArr.Checked = bool
                    rbtnlateDep.Checked = bool
                    rbtnEarlyarr.Checked = bool
                    rbtnEarlydep.Checked = bool
                    rbtnOtRegister.Checked = bool
                    rbtnAbbestism.Checked = bool
                    rbtnIndividual.Checked = bool
                    rbtnIndividualDep.Checked = bool

            End Select
        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Only a click on the header at index 1 sorts, and it always sorts by row_num, whichever
    ''' column sits there. blnSort holds the next direction: True sorts ascending and flips to
    ''' False, so successive clicks alternate.
    ''' </summary>
    Private Sub dgv_EmpList_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv_EmpList.ColumnHeaderMouseClick
        Try
            If e.ColumnIndex = 1 Then
                If blnSort = True Then
                    dgv_EmpList.Sort(dgv_EmpList.Columns("row_num"), System.ComponentModel.ListSortDirection.Ascending)
                    blnSort = False
                Else
                    dgv_EmpList.Sort(dgv_EmpList.Columns("row_num"), System.ComponentModel.ListSortDirection.Descending)
                    blnSort = True
                End If
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub chk_AllEmp_CheckedChanged_1(ByVal sender As Object, ByVal e As EventArgs) Handles chk_AllEmp.CheckedChanged
        Try
            ' While blnLoad is True, changes to chk_AllEmp leave the row checkboxes untouched.
            If blnLoad Then Exit Sub
            ' Writes 1 or 0 into every row's chk cell, which is the flag WriteToExcel filters
            ' Dt_EmpList on.
            If chk_AllEmp.Checked = True Then
                For i As Integer = 0 To dgv_EmpList.Rows.Count - 1
                    dgv_EmpList("chk", i).Value = 1
                Next
            Else
                For i As Integer = 0 To dgv_EmpList.Rows.Count - 1
                    dgv_EmpList("chk", i).Value = 0
                Next
            End If
            dgv_EmpList.Refresh()
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Exports EMP_OT_WORK_HRS results for the checked employees to Excel. The steps run in order:
    ''' select employees, choose a file, build the employee table, run the procedure, delete any old
    ''' file, then fill and save the sheet.
    ''' </summary>
    Private Sub WriteToExcel()
        Dim xlApp As Object = Nothing
        Try
            'Retrieve Data From Database
            Dim DtTable, DtEmp, Dt_TempEmp_List, dt_EmployeeList As New DataTable
            Dim dgv_EmpListArr() As String
            Dim ProgressBar1 As New ProgressBar

            ' ToTable copies the view, so the RowFilter set next affects only this copy and not
            ' Dt_EmpList or the grid.
            dt_EmployeeList = Dt_EmpList.DefaultView.ToTable()
            dgv_EmpListArr = "chk,employee_id".Split(",")

            dt_EmployeeList.DefaultView.RowFilter = "chk" & "=1"
            ' Keeps only employee_id from rows with chk = 1, with distinct set to False. For
            ' example, chk values 1,0,1,0,0 give a two-row table.
            Dt_TempEmp_List = dt_EmployeeList.DefaultView.ToTable(String.Empty, False, dgv_EmpListArr(1))
            If Dt_TempEmp_List.Rows.Count = 0 Then
                MessageBox.Show("Please Select Employee...", "Require", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            ProgressBar1.Value = 0
            Dim objSaveFileDialog As New SaveFileDialog()
            Dim strFileName As String = ""
            objSaveFileDialog.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
            objSaveFileDialog.Filter = "Excel files (*.xls)|*.xls|Excel files (*.xlsx)|*.xlsx"
            ' FilterIndex is 1-based, so 2 preselects the .xlsx filter.
            objSaveFileDialog.FilterIndex = 2
            objSaveFileDialog.RestoreDirectory = True

            If objSaveFileDialog.ShowDialog() = DialogResult.Cancel Then Exit Sub
            ProgressBar1.Visible = True
            strFileName = objSaveFileDialog.FileName

            Using objBCLCommonMaster = New BCLWeldaRo.BCLCommonMaster(m_Variable.G_ConString, "EMP_OT_WORK_HRS", "SQL", m_Variable.intGlobalUserID)
                Try
                    'Retrieve data from sp
                    Call CraeteStaticBulk_EmpTable(Dt_TempEmp_List, strDbType)
                    ' The procedure's first argument is read from m_Variable.strstaticTable only
                    ' after CraeteStaticBulk_EmpTable has been given the selected IDs.
                    strEmpID = m_Variable.strstaticTable
                    DtTable = objBCLCommonMaster.Execute_StoredProcedure(strEmpID, dtp_From.Value.Date, dtp_Till.Value.Date, 0, "SQL").Tables("Attendance_info")

                Catch ex As Exception
                    MessageBox.Show(ex.Message.ToString)
                    ' A procedure failure ends the export before anything touches the file at
                    ' strFileName.
                    Exit Sub
                End Try
            End Using
            ' Any existing file is deleted so that SaveAs finds nothing at that path.
            If System.IO.File.Exists(strFileName) Then
                System.IO.File.Delete(strFileName)
            End If

            'Retrieve Data From Database To Excel
            DtTable.Columns.Remove("Employee_id")
            ' Both columns are dropped so they do not reach the sheet. If either is missing from
            ' the result, Remove throws and the outer Catch reports it.
            DtTable.Columns.Remove("row_num")
            DtTable.AcceptChanges()
            DtEmp = DtTable.Copy()
            ' The sheet is filled from dgv_Export's cells, which are bound to this copy, rather
            ' than from DtTable directly.
            dgv_Export.DataSource = DtEmp
            xlApp = CreateObject("Excel.Application")
            Dim xlWb = xlApp.Workbooks.Add
            Dim xlWs = xlWb.ActiveSheet
            ProgressBar1.Maximum = Math.Max(0, DtTable.Rows.Count - 1)
            ProgressBar1.Value = 0
            ' MergeColumn is the Excel row number and intcolumn the column. No header row is
            ' written, so grid row 0 lands in Excel row 1.
            Dim MergeColumn As Integer = 0
            For i As Integer = 0 To dgv_Export.Rows.Count - 1
                MergeColumn = MergeColumn + 1
                Dim intcolumn As Integer = 0
                For j As Integer = 0 To dgv_Export.Columns.Count - 1
                    intcolumn = intcolumn + 1
                    ' xlApp.Cells addresses the active sheet of the new workbook. Excel is
                    ' 1-based, so grid cell (column 2, row 3) goes to Excel row 4, column 3.
                    xlApp.Cells(MergeColumn, intcolumn) = dgv_Export(j, i).Value.ToString
                Next j
            Next i
            xlWs.Columns.AutoFit()
            xlWb.SaveAs(strFileName)
            ' On Yes, Excel is left visible and running for the user. On No, the workbook is
            ' closed and Excel is told to quit.
            If MessageBox.Show("Do You Wish To Open File Now ?", "Record Exported Successfully !!", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                xlApp.Workbooks.Open(strFileName)
                xlApp.Visible = True
            Else
                MessageBox.Show("Export Complete.", "Program Info", MessageBoxButtons.OK, MessageBoxIcon.Information)
                xlWb.Close()
                xlWs = Nothing
                xlWb = Nothing
                xlApp.Quit()
                xlApp = Nothing
            End If
        Catch ex As Exception
            ' xlApp is still Nothing if the failure came before CreateObject.
            QuitExcel(xlApp)
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Exports DAILY_ATT_MELMEVO results with a header row. It builds no employee table, and it
    ''' asks for a file only when rows came back.
    ''' </summary>
    Private Sub WriteToExcelMelmevo()
        Dim xlApp As Object = Nothing
        Try
            Dim DtTable As New DataTable
            Using objBCLCommonMaster = New BCLWeldaRo.BCLCommonMaster(m_Variable.G_ConString, "DAILY_ATT_MELMEVO", "SQL", m_Variable.intGlobalUserID)
                Try
                    'Retrieve data from sp
                    DtTable = objBCLCommonMaster.Execute_StoredProcedure(m_Variable.strstaticTable, dtp_From.Value.Date, dtp_Till.Value.Date, 0, "SQL").Tables("Attendance_info")

                Catch ex As Exception
                    ' The method does not return here, so after an error DtTable stays the empty
                    ' table created above and the Rows.Count check skips the export.
                    MessageBox.Show(ex.Message.ToString)
                End Try
            End Using
            If DtTable.Rows.Count > 0 Then
                Dim saveFile As New SaveFileDialog
                saveFile.Filter = "Excel files (*.xls)|*.xls|Excel files(*.xlsx)|*.xlsx"
                ' FilterIndex 1 preselects .xls. The check below accepts 1 and 2, which are the
                ' only filters offered.
                saveFile.FilterIndex = 1
                saveFile.InitialDirectory = "C:\"
                Dim expFile As String

                If saveFile.ShowDialog = Windows.Forms.DialogResult.OK Then
                    expFile = saveFile.FileName
                    If saveFile.FilterIndex = 1 Or saveFile.FilterIndex = 2 Then
                        xlApp = CreateObject("Excel.Application")
                        Dim xlWb = xlApp.WorkBooks.Add
                        Dim xlWs = xlWb.ActiveSheet
                        ' ROW1 goes from 0 to 1 for the header, and each data row increments it
                        ' first. With three rows, DtTable rows 0 to 2 land in Excel rows 2 to 4.
                        Dim ROW1, Col As Integer
                        ROW1 = ROW1 + 1
                        Col = 0
                        For j As Integer = 0 To DtTable.Columns.Count - 1
                            Col += 1
                            xlApp.Cells(ROW1, Col) = DtTable.Columns(j).ColumnName.ToString
                        Next j
                        For i As Integer = 0 To DtTable.Rows.Count - 1
                            ROW1 = ROW1 + 1
                            Col = 0
                            For j As Integer = 0 To DtTable.Columns.Count - 1
                                Col += 1
                                ' DBNull.ToString gives an empty string, so null fields become
                                ' blank cells.
                                xlApp.Cells(ROW1, Col) = DtTable.Rows(i).Item(j).ToString
                            Next j
                        Next i
                        xlWs.Columns.AutoFit()
                        xlWb.SaveAs(expFile)
                        If MessageBox.Show("Do You Wish To Open File Now ?", "Record Exported Successfully !!", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                            xlApp.Workbooks.Open(expFile)
                            xlApp.Visible = True
                        Else
                            MessageBox.Show("Export Complete.", "Program Info", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            xlWb.Close()
                            xlWs = Nothing
                            xlWb = Nothing
                            xlApp.Quit()
                            xlApp = Nothing
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            QuitExcel(xlApp)
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Writes SELVETOR_CUS results to a CSV file and stores the chosen path in DailyInOutPath.txt
    ''' under m_Variable.G_AplPath. It passes m_Variable.strstaticTable as it stands.
    ''' </summary>
    Private Sub WriteToCSV_SELVETOR()
        Try
            Dim DtTable As New DataTable
            Using objBCLCommonMaster = New BCLWeldaRo.BCLCommonMaster(m_Variable.G_ConString, "SELVETOR_CUS", "SQL", m_Variable.intGlobalUserID)
                Try
                    'Retrieve data from sp
                    DtTable = objBCLCommonMaster.Execute_StoredProcedure(m_Variable.strstaticTable, dtp_From.Value.Date, dtp_Till.Value.Date, 0, "SQL").Tables("Attendance_info")

                Catch ex As Exception
                    MessageBox.Show(ex.Message.ToString)
                    ' A procedure failure ends the method before any dialog is shown.
                    Exit Sub
                End Try
            End Using

            Dim strFileName As String = ""
            Dim objSaveFileDialog As New SaveFileDialog

            objSaveFileDialog.InitialDirectory = "C:\"
            objSaveFileDialog.Filter = "Comma Separated Value files (*.csv)|*.csv"
            objSaveFileDialog.FilterIndex = 1
            objSaveFileDialog.RestoreDirectory = True

            If objSaveFileDialog.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then Exit Sub

            strFileName = objSaveFileDialog.FileName
            Dim strDestinationPath = m_Variable.G_AplPath + "\DailyInOutPath.txt"
            ' WriteAllText overwrites anyway, so both branches leave the file holding only the new
            ' path.
            If System.IO.File.Exists(strDestinationPath) Then
                IO.File.Delete(strDestinationPath)
                IO.File.WriteAllText(strDestinationPath, strFileName)
            Else
                IO.File.WriteAllText(strDestinationPath, strFileName)
            End If
            ' strExport starts as Nothing, and VB's & treats Nothing as an empty string.
            Dim strExport As String
            For i As Integer = 0 To DtTable.Columns.Count - 1
                ' Column names skip CsvField and each one is followed by a comma, so columns A and
                ' B give the header line A,B, with a trailing comma.
                strExport = strExport & DtTable.Columns(i).ColumnName.ToString & ","
            Next
            ' Substring over the full length returns the whole string, so the trailing comma stays
            ' and only a line break is added.
            strExport = strExport.Substring(0, strExport.Length) & Environment.NewLine.ToString

            For i As Integer = 0 To DtTable.Rows.Count - 1
                For j As Integer = 0 To DtTable.Columns.Count - 1
                    ' Values pass through CsvField, and like the header, every data line ends with
                    ' a comma before its line break.
                    strExport = strExport & CsvField(DtTable.Rows(i).Item(j).ToString) & ","
                Next
                strExport += Environment.NewLine.ToString
            Next
            ' One more line break after the last row means the file ends with an empty line.
            strExport = strExport.Substring(0, strExport.Length) & Environment.NewLine.ToString
            ' StreamWriter(path) replaces any existing file and writes UTF-8, and the whole text
            ' goes out in one Write.
            Dim sw As IO.TextWriter = New IO.StreamWriter(strFileName)
            sw.Write(strExport)
            sw.Close()
            MessageBox.Show("Export Complete.", "Program Info", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

End Class
