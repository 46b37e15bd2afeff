' Connects the report form's filter grids (company, branch, department, designation, grade, shift
' group, shift), its employee list and its print-option grid to shared helpers. Check-box edits
' are committed at once so that Filter_EmployeeList reads the new check state. Keys typed in a
' grid go to that grid's search box. The box's TextChanged handler then filters the grid on the
' column last entered, which CellEnter records in strFieldNm. blnLoad mutes most handlers while
' the form is loading, and blnCheckAll and blnAllChecked mute the employee and print-option
' handlers during bulk checking. Print-option edits rebuild StrTemplate, an XML snapshot of that
' grid.
Imports System.IO
Imports System.Data.OleDb
Imports System.Drawing.Color


Partial Public Class frm_CustomRepExcel
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Column that the branch search filters on. It starts as "name" so the branch search works
    ''' before any branch cell has been entered. It is kept apart from strFieldNm, which every other
    ''' grid's CellEnter overwrites.
    ''' </summary>
    Private strBranchFieldNm As String = "name"

    ''' <summary>
    ''' A check-box value stays pending in the editing cell until it is committed. Committing here
    ''' writes it to the bound row first, so Filter_EmployeeList sees the grade the user just ticked
    ''' or cleared.
    ''' </summary>
    Private Sub dgv_Grade_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_Grade.CellValueChanged
        Try
            If blnLoad = True Then Exit Sub
            If TypeOf dgv_Grade.CurrentCell Is DataGridViewCheckBoxCell Then
                dgv_Grade.CommitEdit(DataGridViewDataErrorContexts.Commit)
                Filter_EmployeeList()
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Runs the same commit-and-refilter path whenever a grade column is resized while the current
    ''' cell is a check box.
    ''' </summary>
    Private Sub dgv_Grade_ColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs) Handles dgv_Grade.ColumnWidthChanged
        Try
            If blnLoad = True Then Exit Sub
            If TypeOf dgv_Grade.CurrentCell Is DataGridViewCheckBoxCell Then
                dgv_Grade.CommitEdit(DataGridViewDataErrorContexts.Commit)
                Filter_EmployeeList()
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Besides refiltering employees, a shift-group change narrows the shift grid to the shifts of
    ''' the checked groups.
    ''' </summary>
    Private Sub dgv_ShiftGroup_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_ShiftGroup.CellValueChanged
        Try
            If blnLoad = True Then Exit Sub
            If TypeOf dgv_ShiftGroup.CurrentCell Is DataGridViewCheckBoxCell Then
                dgv_ShiftGroup.CommitEdit(DataGridViewDataErrorContexts.Commit)
                Filter_EmployeeList()
                ' Mid keeps everything but the final character, which drops the trailing separator
                ' from the id list. For example, "3,5," becomes the filter "grp_id in (3,5)". The
                ' filter runs on the DefaultView, so Dt_ShiftMst keeps every row.
                Dt_ShiftMst.DefaultView.RowFilter = "grp_id in (" & Mid(strShiftGrpID.ToString, 1, strShiftGrpID.Length - 1) & ")"
                dgv_Shift.DataSource = Dt_ShiftMst.DefaultView
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
    ''' <summary>
    ''' DirtyStateChanged fires as soon as a check box is clicked. Committing here makes the change
    ''' take effect immediately instead of waiting until the user leaves the cell.
    ''' </summary>
    Private Sub dgv_ShiftGroup_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles dgv_ShiftGroup.CurrentCellDirtyStateChanged
        Try
            If blnLoad = True Then Exit Sub
            If TypeOf dgv_ShiftGroup.CurrentCell Is DataGridViewCheckBoxCell Then
                dgv_ShiftGroup.CommitEdit(DataGridViewDataErrorContexts.Commit)
                Filter_EmployeeList()
                Dt_ShiftMst.DefaultView.RowFilter = "grp_id in (" & Mid(strShiftGrpID.ToString, 1, strShiftGrpID.Length - 1) & ")"
                dgv_Shift.DataSource = Dt_ShiftMst.DefaultView
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
    Private Sub dgv_Shift_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_Shift.CellValueChanged
        Try
            If blnLoad = True Then Exit Sub
            If TypeOf dgv_Shift.CurrentCell Is DataGridViewCheckBoxCell Then
                dgv_Shift.CommitEdit(DataGridViewDataErrorContexts.Commit)
                Filter_EmployeeList()
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Commits the shift check box on click and refilters employees without waiting for the cell to
    ''' lose focus.
    ''' </summary>
    Private Sub dgv_Shift_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles dgv_Shift.CurrentCellDirtyStateChanged
        Try
            If blnLoad = True Then Exit Sub
            If TypeOf dgv_Shift.CurrentCell Is DataGridViewCheckBoxCell Then
                dgv_Shift.CommitEdit(DataGridViewDataErrorContexts.Commit)
                Filter_EmployeeList()
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
    Private Sub btn_Clear_Click(sender As Object, e As EventArgs) Handles btn_Clear.Click
        txt_Search.Text = String.Empty
    End Sub
    ''' <summary>
    ''' Each search box passes its source table, its grid, the column name to match, the box itself
    ''' and a search table to the shared Search_Master_TextChanged. The company box uses the shared
    ''' strFieldNm.
    ''' </summary>
    Private Sub txt_SearchComp_TextChanged(sender As Object, e As EventArgs) Handles txt_SearchComp.TextChanged
        Try
            Call Search_Master_TextChanged(Dt_Company, dgv_Company, strFieldNm, txt_SearchComp, Dt_SearchCompany)
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
    Private Sub dgv_Company_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_Company.CellEnter
        Try
            If blnLoad = True Then Exit Sub
            ' strFieldNm is shared by all grids but the branch grid. The search box typed in next
            ' filters on the column last entered in any of them.
            strFieldNm = dgv_Company.Columns(e.ColumnIndex).Name
            Lbl_SearchComp.Text = "Search " & dgv_Company.Columns(e.ColumnIndex).HeaderText
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Forwards each typed character to the company search box, so typing while the grid has focus
    ''' starts a search.
    ''' </summary>
    Private Sub dgv_Company_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dgv_Company.KeyPress
        Try
            Call Data_Grid_KeyPress(Me.txt_SearchComp, e.KeyChar)
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
    Private Sub txt_SearchBranch_TextChanged(sender As Object, e As EventArgs) Handles txt_SearchBranch.TextChanged
        Try
            ' Passes strBranchFieldNm rather than strFieldNm, so the branch search column is not
            ' changed by entering a cell in another grid.
            Call Search_Master_TextChanged(Dt_Branch, dgv_Branch, strBranchFieldNm, txt_SearchBranch, Dt_SearchBranch)
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
    Private Sub dgv_Branch_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_Branch.CellEnter
        Try
            If blnLoad = True Then Exit Sub
            ' Writes both fields: strFieldNm keeps the shared behaviour of the other grids, and
            ' strBranchFieldNm keeps the column for the branch search.
            strFieldNm = dgv_Branch.Columns(e.ColumnIndex).Name
            strBranchFieldNm = strFieldNm
            Lbl_SearchBranch.Text = "Search " & dgv_Branch.Columns(e.ColumnIndex).HeaderText
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
    Private Sub dgv_Branch_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dgv_Branch.KeyPress
        Try
            Call Data_Grid_KeyPress(Me.txt_SearchBranch, e.KeyChar)
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
    Private Sub txt_SearchDept_TextChanged(sender As Object, e As EventArgs) Handles txt_SearchDept.TextChanged
        Try
            ' Department search matches on strFieldNm, so it uses whichever column was entered
            ' last in any grid except the branch grid.
            Call Search_Master_TextChanged(Dt_Department, dgv_Department, strFieldNm, txt_SearchDept, Dt_SearchDepartment)
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
    Private Sub dgv_Department_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_Department.CellEnter
        Try
            If blnLoad = True Then Exit Sub
            strFieldNm = dgv_Department.Columns(e.ColumnIndex).Name
            Lbl_SearchDept.Text = "Search " & dgv_Department.Columns(e.ColumnIndex).HeaderText
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
    Private Sub dgv_Department_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dgv_Department.KeyPress
        Try
            Call Data_Grid_KeyPress(Me.txt_SearchDept, e.KeyChar)
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
    Private Sub txt_SearchDesig_TextChanged(sender As Object, e As EventArgs) Handles txt_SearchDesig.TextChanged
        Try
            ' Designation search on the shared column name, with Dt_Designation as source and
            ' Dt_SearchDesignation as the search table.
            Call Search_Master_TextChanged(Dt_Designation, dgv_Designation, strFieldNm, txt_SearchDesig, Dt_SearchDesignation)
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
    Private Sub dgv_Designation_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_Designation.CellEnter
        Try
            If blnLoad = True Then Exit Sub
            strFieldNm = dgv_Designation.Columns(e.ColumnIndex).Name
            Lbl_SearchDesig.Text = "Search " & dgv_Designation.Columns(e.ColumnIndex).HeaderText
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
    Private Sub dgv_Designation_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dgv_Designation.KeyPress
        Try
            Call Data_Grid_KeyPress(Me.txt_SearchDesig, e.KeyChar)
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
    Private Sub txt_SearchGrade_TextChanged(sender As Object, e As EventArgs) Handles txt_SearchGrade.TextChanged
        Try
            ' Grade search on the shared column name.
            Call Search_Master_TextChanged(Dt_Grade, dgv_Grade, strFieldNm, txt_SearchGrade, Dt_SearchGrade)
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
    Private Sub dgv_Grade_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_Grade.CellEnter
        Try
            If blnLoad = True Then Exit Sub
            strFieldNm = dgv_Grade.Columns(e.ColumnIndex).Name
            Lbl_SearchGrade.Text = "Search " & dgv_Grade.Columns(e.ColumnIndex).HeaderText
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
    Private Sub dgv_Grade_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dgv_Grade.KeyPress
        Try
            Call Data_Grid_KeyPress(Me.txt_SearchGrade, e.KeyChar)
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
    Private Sub txt_SearchShiftGroup_TextChanged(sender As Object, e As EventArgs) Handles txt_SearchShiftGroup.TextChanged
        Try
            Call Search_Master_TextChanged(Dt_ShiftGroup, dgv_ShiftGroup, strFieldNm, txt_SearchShiftGroup, Dt_SearchShiftGroup)
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Records the entered column for the shift-group search. Unlike the company-to-grade grids,
    ''' this handler changes no label.
    ''' </summary>
    Private Sub dgv_ShiftGroup_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_ShiftGroup.CellEnter
        Try
            If blnLoad = True Then Exit Sub
            strFieldNm = dgv_ShiftGroup.Columns(e.ColumnIndex).Name
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
    Private Sub dgv_ShiftGroup_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dgv_ShiftGroup.KeyPress
        Try
            Call Data_Grid_KeyPress(Me.txt_SearchShiftGroup, e.KeyChar)
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
    Private Sub txt_SearchShift_TextChanged(sender As Object, e As EventArgs) Handles txt_SearchShift.TextChanged
        Try
            ' Shift search reads from Dt_ShiftMst. The same table's DefaultView is narrowed by the
            ' shift-group filter above.
            Call Search_Master_TextChanged(Dt_ShiftMst, dgv_Shift, strFieldNm, txt_SearchShift, Dt_SearchShiftMst)
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Records the entered shift column for the shift search. No label is updated.
    ''' </summary>
    Private Sub dgv_Shift_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_Shift.CellEnter
        Try
            If blnLoad = True Then Exit Sub
            strFieldNm = dgv_Shift.Columns(e.ColumnIndex).Name
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
    Private Sub dgv_Shift_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dgv_Shift.KeyPress
        Try
            Call Data_Grid_KeyPress(Me.txt_SearchShift, e.KeyChar)
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
    Private Sub txt_Search_TextChanged(sender As Object, e As EventArgs) Handles txt_Search.TextChanged
        Try
            ' RowCount is checked before CurrentCell is read. While the current cell is in column
            ' 0, typing does not filter the employee list.
            If dgv_EmpList.RowCount > 0 Then
                If dgv_EmpList.CurrentCell.ColumnIndex = 0 Then Exit Sub
            End If
            ' The search runs only when the employee table has rows. Dt_EmpList is passed both as
            ' the source and as the search table.
            If Dt_EmpList.Rows.Count > 0 Then Call Search_Master_TextChanged(Dt_EmpList, dgv_EmpList, strFieldNm, txt_Search, Dt_EmpList)
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Sets the column the employee search matches on and shows its header text in the search
    ''' label.
    ''' </summary>
    Private Sub dgv_EmpList_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_EmpList.CellEnter
        Try
            If blnLoad = True Then Exit Sub
            strFieldNm = dgv_EmpList.Columns(e.ColumnIndex).Name
            lbl_Search.Text = "Search " & dgv_EmpList.Columns(e.ColumnIndex).HeaderText
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
    Private Sub dgv_EmpList_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dgv_EmpList.KeyPress
        Try
            ' Keys pressed in column 0 are not forwarded, which matches the check in
            ' txt_Search_TextChanged.
            If dgv_EmpList.RowCount > 0 Then
                If dgv_EmpList.CurrentCell.ColumnIndex = 0 Then Exit Sub
            End If
            ' A space is not forwarded as the first character, so a search can never begin with a
            ' space. Once text exists, spaces are passed through.
            If txt_Search.Text.Length = 0 And e.KeyChar = " "c Then Exit Sub
            Call Data_Grid_KeyPress(txt_Search, e.KeyChar)
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
    Private Sub dgv_PrintOption_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_PrintOption.CellEnter
        Try
            If blnLoad = True Then Exit Sub
            If dgv_PrintOption.Rows.Count > 1 Then
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
    ''' <summary>
    ''' blnAllChecked skips this handler while all print options are set at once. Otherwise each
    ''' tick is committed, Check_FieldByTemplate runs, and StrTemplate is regenerated from the
    ''' grid's current state.
    ''' </summary>
    Private Sub dgv_PrintOption_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_PrintOption.CellValueChanged
        Try
            If blnAllChecked = True Then Exit Sub
            If TypeOf dgv_PrintOption.CurrentCell Is DataGridViewCheckBoxCell Then
                dgv_PrintOption.CommitEdit(DataGridViewDataErrorContexts.Commit)
                Check_FieldByTemplate()
                StrTemplate = AddTamplateDt()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Commits the print-option check box on click. That raises CellValueChanged, which then
    ''' rebuilds the template.
    ''' </summary>
    Private Sub dgv_PrintOption_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles dgv_PrintOption.CurrentCellDirtyStateChanged
        Try
            If blnAllChecked = True Then Exit Sub
            If TypeOf dgv_PrintOption.CurrentCell Is DataGridViewCheckBoxCell Then
                dgv_PrintOption.CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a DataTable with one row per print-option grid row and returns it serialized as XML.
    ''' On any exception it shows the error and returns Nothing, so callers such as the print-option
    ''' handler can receive Nothing in StrTemplate.
    ''' </summary>
    Public Function AddTamplateDt() As String
        Try
            Dim Dt As New DataTable
            Dt.Columns.Add("SelCol")
            Dt.Columns.Add("FieldName")
            Dt.Columns.Add("DisplayName")
            Dt.Columns.Add("ColName")
            Dt.Columns.Add("GroupBy")
            Dt.Columns.Add("SortBy")
            Dim iRow As Integer = 0

            For i As Integer = iRow To dgv_PrintOption.RowCount - 1
                Dim dr As DataRow = Dt.NewRow
                ' DBNull is tested first so the numeric comparison never sees it. An unchecked
                ' cell (False or 0) gives SelCol 0, and a checked cell (True) gives SelCol 1.
                If IsDBNull(dgv_PrintOption.Item("chk", i).Value) Then
                    dr.Item("SelCol") = 0
                ElseIf dgv_PrintOption.Item("chk", i).Value = 0 Then
                    dr.Item("SelCol") = 0
                Else
                    dr.Item("SelCol") = 1
                End If
                dr.Item("FieldName") = dgv_PrintOption.Item("field_name", i).Value
                dr.Item("DisplayName") = dgv_PrintOption.Item("DispName", i).Value
                dr.Item("ColName") = dgv_PrintOption.Item("ColName", i).Value
                ' GroupBy and SortBy are written with the same fixed values for every row,
                ' whatever the grid shows.
                dr.Item("GroupBy") = 1
                dr.Item("SortBy") = "True"
                Dt.Rows.Add(dr)
            Next
            ' DataTable.WriteXml throws if the table has no name. The name "Template" also becomes
            ' the XML element name of each row.
            Dt.TableName = "Template"

            Dim sxml As String = ""
            Using objStrWriter As New StringWriter()
                ' WriteXml into a StringWriter produces the XML text in memory. The Using block
                ' disposes the writer once the text has been read.
                Dt.WriteXml(objStrWriter)
                sxml = objStrWriter.ToString()
            End Using
            Return sxml
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Opens a BCLWeldaRo.BCLDevice with the global connection string and the caller code. It reads
    ''' the "MIN" and then the "MAX" value into Min_Date and Max_Date, and the Using block disposes
    ''' the device afterwards.
    ''' </summary>
    Private Sub FillDate(ByVal caller As Integer)
        Using ob As New BCLWeldaRo.BCLDevice(m_Variable.G_ConString, caller, "SQL")
            Min_Date = ob.GetMax_MinDate(caller, "MIN", "SQL")
            Max_Date = ob.GetMax_MinDate(caller, "MAX", "SQL")
        End Using
    End Sub
    ''' <summary>
    ''' Emptying the box raises its TextChanged event, so the company search is rerun with empty
    ''' text.
    ''' </summary>
    Private Sub btn_ClearComp_Click(sender As Object, e As EventArgs) Handles btn_ClearComp.Click
        txt_SearchComp.Text = String.Empty
    End Sub
    Private Sub btn_ClearBranch_Click(sender As Object, e As EventArgs) Handles btn_ClearBranch.Click
        txt_SearchBranch.Text = String.Empty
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
    ''' Changing the branch selection refilters employees, except while the form is loading.
    ''' </summary>
    Private Sub ddl_Branch_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddl_Branch.SelectedIndexChanged
        Try
            If blnLoad = True Then Exit Sub
            Call Filter_EmployeeList()
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Commits employee check boxes as soon as they are clicked. This is skipped during loading and
    ''' while blnCheckAll marks a bulk check, so a bulk change does not commit per cell.
    ''' </summary>
    Private Sub dgv_EmpList_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles dgv_EmpList.CurrentCellDirtyStateChanged
        Try
            If blnLoad = True Or blnCheckAll = True Then Exit Sub
            If TypeOf dgv_EmpList.CurrentCell Is DataGridViewCheckBoxCell Then
                dgv_EmpList.CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Commits the employee check-box value without refiltering, because ticking employees only
    ''' selects rows.
    ''' </summary>
    Private Sub dgv_EmpList_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_EmpList.CellValueChanged
        Try
            If blnLoad = True Or blnCheckAll = True Then Exit Sub
            If TypeOf dgv_EmpList.CurrentCell Is DataGridViewCheckBoxCell Then
                dgv_EmpList.CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Has no Handles clause, so it runs only if attached with AddHandler. It sets Caller before
    ''' calling ShowContinueday.
    ''' </summary>
    Private Sub rbtn_RptConAbsenti_CheckedChanged(sender As Object, e As EventArgs)
        Caller = 18
        Call ShowContinueday()
    End Sub
    Private Sub RadioButton16_CheckedChanged(sender As Object, e As EventArgs)
        Caller = 21
        Call ShowContinueday()
    End Sub
    Private Sub ShowContinueday()
        Try
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Clicking the header of column 1 sorts by row_num and switches direction on each click. When
    ''' blnSort is False the sort is descending and blnSort becomes True, so the next click sorts
    ''' ascending. Other headers are left to the grid.
    ''' </summary>
    Private Sub dgv_EmpList_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgv_EmpList.ColumnHeaderMouseClick
        Try
            If e.ColumnIndex = 1 Then
                If blnSort Then
                    dgv_EmpList.Sort(dgv_EmpList.Columns("row_num"), ComponentModel.ListSortDirection.Ascending)
                    blnSort = False
                Else
                    dgv_EmpList.Sort(dgv_EmpList.Columns("row_num"), ComponentModel.ListSortDirection.Descending)
                    blnSort = True
                End If
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
End Class
