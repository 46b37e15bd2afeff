' Links each filter grid (department, designation, grade, shift group, shift, employee) to its
' search box, limits the date pickers to the range held in the database, switches the visible
' filter tabs, and writes employee work hours to a CSV file and messages to a log file. Typing in
' a search box, or on its grid, reaches Search_Master_TextChanged with that grid's table and the
' field name held in strFieldNm. Entering a grid cell sets strFieldNm. That one field is shared by
' every grid, so a search uses whichever column was entered last in any grid. Most handlers return
' early while blnLoad is True. The date handlers rely on Max_Date, which FillDate sets. Both
' output files are named after the date in dtp_From.
Option Explicit On

Imports System
Imports System.IO
Imports System.ComponentModel
Imports Microsoft.Office.Interop
Imports System.Data

Partial Public Class frm_WeekWorkHrReportCaller
    Inherits System.Windows.Forms.Form

#Region " Textbox Search TextChanged Events "

    ''' <summary>
    ''' The search box text is applied to Dt_Department through the grid's current search column,
    ''' strFieldNm. Dt_SearchDepartment is passed alongside the source table. Any exception is shown
    ''' to the user and not rethrown.
    ''' </summary>
    Private Sub txt_SearchDept_TextChanged(sender As Object, e As EventArgs) Handles txt_SearchDept.TextChanged
        Try
            Call Search_Master_TextChanged(Dt_Department, dgv_Department, strFieldNm, txt_SearchDept, Dt_SearchDepartment)
        Catch Ex As Exception
            Call ShowErrorMessage(Ex)
        End Try
    End Sub
    ''' <summary>
    ''' Entering a cell makes its column the search field and labels the search box with the
    ''' column's header text, so the next typed text searches that column. The check is skipped
    ''' while the form loads.
    ''' </summary>
    Private Sub dgv_Department_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_Department.CellEnter
        Try
            If blnLoad = True Then Exit Sub
            strFieldNm = dgv_Department.Columns(e.ColumnIndex).Name
            Me.Lbl_SearchDept.Text = "Search " & dgv_Department.Columns(e.ColumnIndex).HeaderText
        Catch ex As Exception
            Call ShowErrorMessage(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Keys typed while the grid has focus go to Data_Grid_KeyPress with the search box, so the
    ''' user can start a search without clicking into the box.
    ''' </summary>
    Private Sub dgv_Department_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dgv_Department.KeyPress
        Try
            Call Data_Grid_KeyPress(txt_SearchDept, e.KeyChar)
        Catch ex As Exception
            Call ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub txt_SearchDesig_TextChanged(sender As Object, e As EventArgs) Handles txt_SearchDesig.TextChanged
        Try
            Call Search_Master_TextChanged(Dt_Designation, dgv_Designation, strFieldNm, txt_SearchDesig, Dt_SearchDesignation)
        Catch Ex As Exception
            Call ShowErrorMessage(Ex)
        End Try
    End Sub
    Private Sub dgv_Designation_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_Designation.CellEnter
        Try
            If blnLoad = True Then Exit Sub
            strFieldNm = dgv_Designation.Columns(e.ColumnIndex).Name
            Me.Lbl_SearchDesig.Text = "Search " & dgv_Designation.Columns(e.ColumnIndex).HeaderText
        Catch ex As Exception
            Call ShowErrorMessage(ex)
        End Try
    End Sub
    Private Sub dgv_Designation_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dgv_Designation.KeyPress
        Try
            Call Data_Grid_KeyPress(txt_SearchDesig, e.KeyChar)
        Catch ex As Exception
            Call ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub txt_SearchGrade_TextChanged(sender As Object, e As EventArgs) Handles txt_SearchGrade.TextChanged, btn_ClearGrade.TextChanged
        Try
            Call Search_Master_TextChanged(Dt_Grade, dgv_Grade, strFieldNm, txt_SearchGrade, Dt_SearchGrade)
        Catch Ex As Exception
            Call ShowErrorMessage(Ex)
        End Try
    End Sub
    Private Sub dgv_Grade_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_Grade.CellEnter
        Try
            If blnLoad = True Then Exit Sub
            strFieldNm = dgv_Grade.Columns(e.ColumnIndex).Name
            Me.Lbl_SearchGrade.Text = "Search " & dgv_Grade.Columns(e.ColumnIndex).HeaderText
        Catch ex As Exception
            Call ShowErrorMessage(ex)
        End Try
    End Sub
    Private Sub dgv_Grade_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dgv_Grade.KeyPress
        Try
            Call Data_Grid_KeyPress(txt_SearchGrade, e.KeyChar)
        Catch ex As Exception
            Call ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub txt_SearchShiftGroup_TextChanged(sender As Object, e As EventArgs) Handles txt_SearchShiftGroup.TextChanged
        Try
            Call Search_Master_TextChanged(Dt_ShiftGroup, dgv_ShiftGroup, strFieldNm, txt_SearchShiftGroup, Dt_SearchShiftGroup)
        Catch Ex As Exception
            Call ShowErrorMessage(Ex)
        End Try
    End Sub
    Private Sub dgv_ShiftGroup_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_ShiftGroup.CellEnter
        Try
            If blnLoad = True Then Exit Sub
            strFieldNm = dgv_ShiftGroup.Columns(e.ColumnIndex).Name
            Me.Lbl_SearchShiftGrp.Text = "Search " & dgv_ShiftGroup.Columns(e.ColumnIndex).HeaderText
        Catch ex As Exception
            Call ShowErrorMessage(ex)
        End Try
    End Sub
    Private Sub dgv_ShiftGroup_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dgv_ShiftGroup.KeyPress
        Try
            Call Data_Grid_KeyPress(txt_SearchShiftGroup, e.KeyChar)
        Catch ex As Exception
            Call ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub txt_SearchShift_TextChanged(sender As Object, e As EventArgs) Handles txt_SearchShift.TextChanged
        Try
            Call Search_Master_TextChanged(Dt_ShiftMst, dgv_Shift, strFieldNm, txt_SearchShift, Dt_SearchShiftMst)
        Catch Ex As Exception
            Call ShowErrorMessage(Ex)
        End Try
    End Sub
    Private Sub dgv_Shift_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_Shift.CellEnter
        Try
            If blnLoad = True Then Exit Sub
            strFieldNm = dgv_Shift.Columns(e.ColumnIndex).Name
            ' strFieldNm follows every column entered, but the label changes only for columns 1
            ' and 4. Entering column 2 after column 4 makes the search use column 2 while the
            ' label still names column 4.
            If e.ColumnIndex = 1 Or e.ColumnIndex = 4 Then
                Me.lbl_SearchShift.Text = "Search " & dgv_Shift.Columns(e.ColumnIndex).HeaderText
            End If
        Catch ex As Exception
            Call ShowErrorMessage(ex)
        End Try
    End Sub
    Private Sub dgv_Shift_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dgv_Shift.KeyPress
        Try
            Call Data_Grid_KeyPress(txt_SearchShift, e.KeyChar)
        Catch ex As Exception
            Call ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub txt_Search_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txt_Search.TextChanged
        Try
            ' Cells in column 0 are not searched, so the current cell is read and the search
            ' skipped when it sits there. The RowCount test comes before that read.
            If dgv_EmpList.RowCount > 0 Then
                If dgv_EmpList.CurrentCell.ColumnIndex = 0 Then Exit Sub
            End If
            ' Dt_EmpList is passed both as the source table and as the search table.
            Call Search_Master_TextChanged(Dt_EmpList, dgv_EmpList, strFieldNm, txt_Search, Dt_EmpList)
        Catch Ex As Exception
            Call ShowErrorMessage(Ex)
        End Try
    End Sub
    Private Sub dgv_EmpList_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_EmpList.CellEnter
        Try
            If blnLoad = True Then Exit Sub
            strFieldNm = dgv_EmpList.Columns(e.ColumnIndex).Name
            Me.lbl_Search.Text = "Search " & dgv_EmpList.Columns(e.ColumnIndex).HeaderText
        Catch ex As Exception
            Call ShowErrorMessage(ex)
        End Try
    End Sub
    Private Sub dgv_EmpList_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dgv_EmpList.KeyPress
        Try
            ' The same column 0 exclusion applies to keystrokes.
            If dgv_EmpList.RowCount > 0 Then
                If dgv_EmpList.CurrentCell.ColumnIndex = 0 Then Exit Sub
            End If
            ' A space typed while the search box is empty is not forwarded, so a bare space does
            ' not begin a search text.
            If txt_Search.Text.Length = 0 And e.KeyChar = " "c Then Exit Sub
            Call Data_Grid_KeyPress(txt_Search, e.KeyChar)
        Catch ex As Exception
            Call ShowErrorMessage(ex)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Both pickers get the same bounds, the date parts of the earliest and latest dates that
    ''' BCLDevice returns for the given caller. The Using block disposes the device once the bounds
    ''' are set. Max_Date is kept in full for dtp_From_ValueChanged.
    ''' </summary>
    Private Sub FillDate(ByVal caller As Integer)
        Using DB As New BCLWeldaRo.BCLDevice(G_ConString, caller, "SQL")
            Min_Date = DB.GetMax_MinDate(caller, "MIN", "SQL")
            Max_Date = DB.GetMax_MinDate(caller, "MAX", "SQL")

            dtp_From.MinDate = Min_Date.Date
            dtp_From.MaxDate = Max_Date.Date

            dtp_Till.MinDate = Min_Date.Date
            dtp_Till.MaxDate = Max_Date.Date
        End Using
    End Sub

    ''' <summary>
    ''' Clearing a box raises its TextChanged event. For the boxes handled above, that reruns the
    ''' search with empty text.
    ''' </summary>
    Private Sub btn_ClearComp_Click(sender As Object, e As EventArgs) Handles btn_ClearComp.Click
        txt_SearchComp.Text = String.Empty
    End Sub
    Private Sub btn_ClarDept_Click(sender As Object, e As EventArgs) Handles btn_ClarDept.Click
        txt_SearchDept.Text = String.Empty
    End Sub
    Private Sub btn_ClearDesig_Click(sender As Object, e As EventArgs) Handles btn_ClearDesig.Click
        txt_SearchDesig.Text = String.Empty
    End Sub
    Private Sub btn_ClearGrade_Click(sender As Object, e As EventArgs) Handles btn_ClearGrade.Click
        txt_SearchGrade.Text = String.Empty
    End Sub
    Private Sub btn_ClearShiftGroup_Click(sender As Object, e As EventArgs) Handles btn_ClearShiftGroup.Click
        txt_SearchShiftGroup.Text = String.Empty
    End Sub
    Private Sub btn_ClearShift_Click(sender As Object, e As EventArgs) Handles btn_ClearShift.Click
        txt_SearchShift.Text = String.Empty
    End Sub

    ''' <summary>
    ''' A branch change refilters the employee list, except during load.
    ''' </summary>
    Private Sub ddl_Branch_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddl_Branch.SelectedIndexChanged
        Try
            If blnLoad = True Then Exit Sub
            Call Filter_EmployeeList()
        Catch ex As Exception
            Call ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Commits a checkbox edit as soon as the cell turns dirty, so the tick reaches the bound value
    ''' on the click itself rather than when the cell is left. The blnCheckAll guard skips this
    ''' while the check-all flag is set.
    ''' </summary>
    Private Sub dgv_EmpList_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles dgv_EmpList.CurrentCellDirtyStateChanged
        Try
            If blnLoad = True Then Exit Sub
            If blnCheckAll = True Then Exit Sub
            If TypeOf dgv_EmpList.CurrentCell Is DataGridViewCheckBoxCell Then dgv_EmpList.CommitEdit(DataGridViewDataErrorContexts.Commit) : Exit Sub
        Catch ex As Exception
            Call ShowErrorMessage(ex)
        End Try
    End Sub
    Private Sub dgv_EmpList_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_EmpList.CellValueChanged
        Try
            If blnLoad = True Then Exit Sub
            If blnCheckAll = True Then Exit Sub
            If TypeOf dgv_EmpList.CurrentCell Is DataGridViewCheckBoxCell Then dgv_EmpList.CommitEdit(DataGridViewDataErrorContexts.Commit) : Exit Sub
        Catch ex As Exception
            Call ShowErrorMessage(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Clicking column 1's header sorts on the row_num column and alternates the direction. blnSort
    ''' True means the last sort was descending. Starting from False, the first click sorts
    ''' descending and sets True, and the second click sorts ascending and sets it back to False.
    ''' </summary>
    Private Sub dgv_EmpList_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgv_EmpList.ColumnHeaderMouseClick
        Try
            If e.ColumnIndex = 1 Then
                If blnSort = True Then
                    dgv_EmpList.Sort(dgv_EmpList.Columns("row_num"), ListSortDirection.Ascending)
                    blnSort = False
                Else
                    dgv_EmpList.Sort(dgv_EmpList.Columns("row_num"), ListSortDirection.Descending)
                    blnSort = True
                End If
            End If
        Catch ex As Exception
            Call ShowErrorMessage(ex)
        End Try
    End Sub
    ''' <summary>
    ''' All pages are removed and then added back, so their order is fixed by the Add sequence.
    ''' Unchecked, only the main and employee pages remain. Errors here go to MsgBox rather than
    ''' ShowErrorMessage.
    ''' </summary>
    Private Sub chk_AllTabs_CheckedChanged(sender As Object, e As EventArgs) Handles chk_AllTabs.CheckedChanged
        Try
            If blnLoad = True Then Exit Sub
            If chk_AllTabs.Checked Then
                TC_Filteration.TabPages.Clear()
                TC_Filteration.TabPages.Add(tp_Main)
                TC_Filteration.TabPages.Add(tp_Company)
                TC_Filteration.TabPages.Add(tp_Department)
                TC_Filteration.TabPages.Add(tp_Designation)
                TC_Filteration.TabPages.Add(tp_Grade)
                TC_Filteration.TabPages.Add(tp_Shift)
                TC_Filteration.TabPages.Add(tp_Employee)
            Else
                TC_Filteration.TabPages.Clear()
                TC_Filteration.TabPages.Add(tp_Main)
                TC_Filteration.TabPages.Add(tp_Employee)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Picking a start date sets the end date four days later, capped at Max_Date. A Monday start
    ''' gives a Friday end. If the database's last date is a Wednesday and the start is that Monday,
    ''' the end becomes the Wednesday. Setting dtp_Till.Value also raises dtp_Till_ValueChanged,
    ''' which writes the same day name again.
    ''' </summary>
    Private Sub dtp_From_ValueChanged(sender As Object, e As EventArgs) Handles dtp_From.ValueChanged
        Try
            If Me.dtp_From.Value.AddDays(4) > Max_Date Then
                Me.dtp_Till.Value = Max_Date
            Else
                Me.dtp_Till.Value = Me.dtp_From.Value.AddDays(4)
            End If
            Me.lbl_FrmDay.Text = Me.dtp_From.Value.ToString("dddd")
            Me.lbl_TillDay.Text = Me.dtp_Till.Value.ToString("dddd")
        Catch ex As Exception
            Call ShowErrorMessage(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Only the weekday label changes here. A manual end date is kept as chosen.
    ''' </summary>
    Private Sub dtp_Till_ValueChanged(sender As Object, e As EventArgs) Handles dtp_Till.ValueChanged
        Try
            Me.lbl_TillDay.Text = Me.dtp_Till.Value.ToString("dddd")
        Catch ex As Exception
            Call ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Writes strMsg to Log plus the start date as yyyyMMdd, with a .txt extension, in the Work Hrs
    ''' folder. The False argument overwrites any earlier log for the same start date instead of
    ''' appending. Failures are shown and not rethrown.
    ''' </summary>
    Private Sub ExportErrorLog(ByVal strMsg As String)
        Try
            Dim strLogText As String
            Dim Sw As IO.StreamWriter
            Dim intSeqNo As Integer = 0

            strLogText = G_AplPath & "\Work Hrs\Log" & dtp_From.Value.Date.ToString("yyyyMMdd") & ".txt"

            Sw = Nothing

            Sw = New IO.StreamWriter(strLogText, False)
            Sw.Write(strMsg)
            Sw.Close()

        Catch ex As Exception
            Call ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The header names five columns, so dtEmpData must hold exactly those five, in that order.
    ''' Values are written in the table's column order, quoted where they hold a comma, quote or
    ''' line break.
    ''' </summary>
    Public Sub ExportToCsv(ByVal dtEmpData As DataTable)
        Try
            Dim row As DataRow
            Dim column As DataColumn
            Dim intCnt As Integer = 0
            Dim intCount As Integer = 0
            Dim strFilePath As String = ""
            Dim strValue As String = ""
            Dim dt As DataTable
            Dim Sw As StreamWriter = Nothing

            ' strFileName is a form-level field, so the CSV path stays available to other members
            ' after this call. Exporting twice for the same start date overwrites the file.
            strFileName = G_AplPath & "\Work Hrs\WorkHr" & dtp_From.Value.Date.ToString("yyyyMMdd") & ".csv"

            ' Creates the output folder on first use so the StreamWriter below can open the file.
            If System.IO.Directory.Exists(G_AplPath & "\Work Hrs") = False Then
                System.IO.Directory.CreateDirectory(G_AplPath & "\Work Hrs")
            End If

            strFilePath = strFileName

            ' The whole file is built in memory as one string and written in a single call.
            strValue = "Emp Code,Card No,Emp Name,Shift Hrs,Work Hrs"

            strValue += Environment.NewLine.ToString

            dt = dtEmpData

            intCount = 1

            ' Each value goes through CsvField and is followed by a comma. A data line therefore
            ' ends with a trailing comma, as in "E01,C9,Ann,8,7.5,". The header line has no
            ' trailing comma.
            For Each row In dt.Rows
                intCount = intCount + 1 : intCnt = 0
                For Each column In dt.Columns
                    intCnt = intCnt + 1
                    strValue += CsvField(row(column.ColumnName).ToString) & ","
                Next
                strValue += Environment.NewLine.ToString
            Next
            ' An extra line break leaves a blank line at the end of the file.
            strValue += Environment.NewLine.ToString
            ' This constructor creates the file or truncates an existing one, so the existence
            ' test passes and the text is written using the default UTF-8 encoding.
            Sw = New StreamWriter(strFilePath)
            If System.IO.File.Exists(strFilePath) = True Then
                Sw.Write(strValue)
            End If
            Sw.Close()
        Catch ex As Exception
            Call ShowErrorMessage(ex)
        End Try
    End Sub
End Class
