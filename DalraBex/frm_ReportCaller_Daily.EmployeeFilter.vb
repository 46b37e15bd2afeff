Imports System.Text

Partial Public Class frm_ReportCaller_Daily
    Inherits System.Windows.Forms.Form

#Region "Select all"

    ''' <summary>Ticks (1) or unticks (0) every row of a filter grid, as its select-all box says.</summary>
    Private Sub TickAll(ByVal grid As DataGridView, ByVal chkAll As CheckBox)
        If blnLoad = True Then Exit Sub
        For intRowCheck = 0 To grid.Rows.Count - 1
            grid.Item("chk", intRowCheck).Value = IIf(chkAll.Checked, 1, 0)
        Next
        grid.RefreshEdit()
    End Sub

    Private Sub chk_AllComp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_AllComp.CheckedChanged
        Try
            TickAll(dgv_Company, chk_AllComp)
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub chk_AllBranch_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_AllBranch.CheckedChanged
        Try
            TickAll(dgv_Branch, chk_AllBranch)
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub chk_AllDept_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_AllDept.CheckedChanged
        Try
            TickAll(dgv_Department, chk_AllDept)
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub chk_AllDesig_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_AllDesig.CheckedChanged
        Try
            TickAll(dgv_Designation, chk_AllDesig)
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub chk_AllGrade_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_AllGrade.CheckedChanged
        Try
            TickAll(dgv_Grade, chk_AllGrade)
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub chk_AllShiftGroup_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_AllShiftGroup.CheckedChanged
        Try
            TickAll(dgv_ShiftGroup, chk_AllShiftGroup)
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub chk_AllShift_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_AllShift.CheckedChanged
        Try
            TickAll(dgv_Shift, chk_AllShift)
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub chk_AllEmp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_AllEmp.CheckedChanged
        Try
            blnCheckAll = True
            TickAll(dgv_EmpList, chk_AllEmp)
            TotalCheckedCheckBoxes = IIf(chk_AllEmp.Checked, TotalCheckBoxes, 0)
            If HeaderCheckBox IsNot Nothing Then HeaderCheckBox.Checked = chk_AllEmp.Checked
        Catch ex As Exception
            ShowErrorMessage(ex)
        Finally
            blnCheckAll = False
        End Try
    End Sub

    ''' <summary>Ticks every display field, and the field list follows.</summary>
    Private Sub chk_AllField_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_AllField.CheckedChanged
        Try
            TickAll(dgv_PrintOption, chk_AllField)
            Get_DisplayFields()
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

#End Region

#Region "Filter grids"

    ''' <summary>
    ''' A tick in a filter grid is committed at once (a check box cell keeps its new value pending
    ''' until it loses focus) and the employee list is filtered again; ticking shift groups also
    ''' limits the shift grid to their shifts.
    ''' </summary>
    Private Sub FilterGrid_TickChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv_Company.CellValueChanged, dgv_Company.CurrentCellDirtyStateChanged,
        dgv_Branch.CellValueChanged, dgv_Branch.CurrentCellDirtyStateChanged, dgv_Department.CellValueChanged, dgv_Department.CurrentCellDirtyStateChanged,
        dgv_Designation.CellValueChanged, dgv_Designation.CurrentCellDirtyStateChanged, dgv_Grade.CellValueChanged, dgv_Grade.ColumnWidthChanged,
        dgv_Shift.CellValueChanged, dgv_Shift.CurrentCellDirtyStateChanged, dgv_ShiftGroup.CellValueChanged, dgv_ShiftGroup.CurrentCellDirtyStateChanged
        Try
            If blnLoad = True Then Exit Sub
            Dim grid As DataGridView = CType(sender, DataGridView)
            If TypeOf grid.CurrentCell Is DataGridViewCheckBoxCell Then
                grid.CommitEdit(DataGridViewDataErrorContexts.Commit)
                Filter_EmployeeList()
                If grid Is dgv_ShiftGroup Then
                    Dt_ShiftMst.DefaultView.RowFilter = "grp_id in (" & Mid(strShiftGrpID.ToString, 1, strShiftGrpID.Length - 1) & ")"
                    dgv_Shift.DataSource = Dt_ShiftMst.DefaultView
                End If
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>The search box, its label and the tables a grid's search works on.</summary>
    Private Function SearchBox(ByVal grid As DataGridView, ByRef lbl As Label, ByRef dtMaster As DataTable, ByRef dtSearch As DataTable) As TextBox
        Select Case grid.Name
            Case "dgv_Company" : lbl = Lbl_SearchComp : dtMaster = Dt_Company : dtSearch = Dt_SearchCompany : Return txt_SearchComp
            Case "dgv_Branch" : lbl = Lbl_SearchBranch : dtMaster = Dt_Branch : dtSearch = Dt_SearchBranch : Return txt_SearchBranch
            Case "dgv_Department" : lbl = Lbl_SearchDept : dtMaster = Dt_Department : dtSearch = Dt_SearchDepartment : Return txt_SearchDept
            Case "dgv_Designation" : lbl = Lbl_SearchDesig : dtMaster = Dt_Designation : dtSearch = Dt_SearchDesignation : Return txt_SearchDesig
            Case "dgv_Grade" : lbl = Lbl_SearchGrade : dtMaster = Dt_Grade : dtSearch = Dt_SearchGrade : Return txt_SearchGrade
            Case "dgv_ShiftGroup" : lbl = Nothing : dtMaster = Dt_ShiftGroup : dtSearch = Dt_SearchShiftGroup : Return txt_SearchShiftGroup
            Case "dgv_Shift" : lbl = Nothing : dtMaster = Dt_ShiftMst : dtSearch = Dt_SearchShiftMst : Return txt_SearchShift
            Case Else : lbl = lbl_Search : dtMaster = Dt_EmpList : dtSearch = Dt_SearchEmpList : Return txt_Search
        End Select
    End Function

    ''' <summary>Entering a cell picks the column a later search matches; the label names it.</summary>
    Private Sub Grid_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_Company.CellEnter, dgv_Branch.CellEnter,
        dgv_Department.CellEnter, dgv_Designation.CellEnter, dgv_Grade.CellEnter, dgv_Shift.CellEnter, dgv_ShiftGroup.CellEnter, dgv_EmpList.CellEnter, dgv_PrintOption.CellEnter
        Try
            If blnLoad = True Then Exit Sub
            Dim grid As DataGridView = CType(sender, DataGridView)
            strFieldNm = grid.Columns.Item(e.ColumnIndex).Name
            Dim lbl As Label = Nothing
            SearchBox(grid, lbl, Nothing, Nothing)
            If lbl IsNot Nothing And grid IsNot dgv_PrintOption Then lbl.Text = "Search " & grid.Columns.Item(e.ColumnIndex).HeaderText
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>Typing in a grid feeds its search box (in the employee list not from the tick column, and no leading space).</summary>
    Private Sub Grid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dgv_Company.KeyPress, dgv_Branch.KeyPress,
        dgv_Department.KeyPress, dgv_Designation.KeyPress, dgv_Grade.KeyPress, dgv_Shift.KeyPress, dgv_ShiftGroup.KeyPress, dgv_EmpList.KeyPress
        Try
            Dim grid As DataGridView = CType(sender, DataGridView)
            Dim txt As TextBox = SearchBox(grid, Nothing, Nothing, Nothing)
            If grid Is dgv_EmpList Then
                If dgv_EmpList.RowCount > 0 AndAlso dgv_EmpList.CurrentCell.ColumnIndex = 0 Then Exit Sub
                If txt_Search.Text.Length = 0 And e.KeyChar = Chr(Keys.Space) Then Exit Sub
            End If
            Data_Grid_KeyPress(txt, e.KeyChar)
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub txt_Search_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Search.TextChanged, txt_SearchComp.TextChanged,
        txt_SearchBranch.TextChanged, txt_SearchDept.TextChanged, txt_SearchDesig.TextChanged, txt_SearchGrade.TextChanged, txt_SearchShift.TextChanged, txt_SearchShiftGroup.TextChanged
        Try
            Dim grid As DataGridView
            Select Case CType(sender, Control).Name
                Case "txt_SearchComp" : grid = dgv_Company
                Case "txt_SearchBranch" : grid = dgv_Branch
                Case "txt_SearchDept" : grid = dgv_Department
                Case "txt_SearchDesig" : grid = dgv_Designation
                Case "txt_SearchGrade" : grid = dgv_Grade
                Case "txt_SearchShift" : grid = dgv_Shift
                Case "txt_SearchShiftGroup" : grid = dgv_ShiftGroup
                Case Else
                    grid = dgv_EmpList
                    If dgv_EmpList.RowCount > 0 AndAlso dgv_EmpList.CurrentCell IsNot Nothing AndAlso dgv_EmpList.CurrentCell.ColumnIndex = -1 Then Exit Sub
            End Select
            Dim dtMaster As DataTable = Nothing, dtSearch As DataTable = Nothing
            Dim txt As TextBox = SearchBox(grid, Nothing, dtMaster, dtSearch)
            Search_Master_TextChanged(dtMaster, grid, strFieldNm, txt, dtSearch)
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub btn_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Clear.Click
        txt_Search.Text = String.Empty
    End Sub

    Private Sub btn_ClearComp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ClearComp.Click
        txt_SearchComp.Text = String.Empty
    End Sub

    Private Sub btn_ClearBranch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ClearBranch.Click
        txt_SearchBranch.Text = String.Empty
    End Sub

    Private Sub btn_ClarDept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ClarDept.Click
        txt_SearchDept.Text = String.Empty
    End Sub

    Private Sub btn_ClearDesig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ClearDesig.Click
        txt_SearchDesig.Text = String.Empty
    End Sub

    Private Sub btn_ClearGrade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ClearGrade.Click
        txt_SearchGrade.Text = String.Empty
    End Sub

    Private Sub btn_ClearShiftGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ClearShiftGroup.Click
        txt_SearchShiftGroup.Text = String.Empty
    End Sub

    Private Sub btn_ClearShift_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ClearShift.Click
        txt_SearchShift.Text = String.Empty
    End Sub

    Private Sub ddl_Branch_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ddl_Branch.SelectedIndexChanged
        Try
            If blnLoad = True Then Exit Sub
            Filter_EmployeeList()
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>The ids of the rows of grid whose chk column holds 1, each followed by a comma; "0," when none.</summary>
    Private Function TickedIds(ByVal grid As DataGridView) As StringBuilder
        Dim sbIds As New StringBuilder
        For intRow = 0 To grid.Rows.Count - 1
            Dim objChk As Object = grid.Item("chk", intRow).Value
            If Not IsDBNull(objChk) AndAlso objChk IsNot Nothing AndAlso objChk.ToString = "1" Then
                sbIds.Append(grid.Item("id", intRow).Value & ",")
            End If
        Next
        If sbIds.Length = 0 Then sbIds.Append("0,")
        Return sbIds
    End Function

    ''' <summary>
    ''' Shows in dgv_EmpList the employees of the ticked companies, branches, departments,
    ''' designations, grades, shift groups and shifts, of the branch named in ddl_Branch (all
    ''' branches when it names none), employed at some time between dtp_From and dtp_Till. A grid
    ''' with nothing ticked lets no employee through.
    ''' </summary>
    Private Sub Filter_EmployeeList()
        Try
            If Dt_EmpList Is Nothing OrElse Dt_EmpList.Rows.Count = 0 Then Exit Sub
            strCompID = TickedIds(dgv_Company)
            strBranchID = TickedIds(dgv_Branch)
            strDeptID = TickedIds(dgv_Department)
            strDesigId = TickedIds(dgv_Designation)
            strGradId = TickedIds(dgv_Grade)
            strShiftGrpID = TickedIds(dgv_ShiftGroup)
            strShiftID = TickedIds(dgv_Shift)
            drow = Dt_Branch.Select("name='" & ddl_Branch.Text.Trim.Replace("'", "''") & "'")
            intBranchID = If(drow.Length > 0, CInt(drow(0)("id")), 0)
            Dim strLeftRowFilter As String
            If strDbType.ToUpper = "ACCESS" Then
                strLeftRowFilter = String.Format(System.Globalization.CultureInfo.InvariantCulture, "(left_date= #01-01-1900# or left_date >= #{0:MM/dd/yyyy}#)", dtp_From.Value)
            Else
                strLeftRowFilter = String.Format(System.Globalization.CultureInfo.InvariantCulture, "(left_date= '01-01-1900 00:00:00' or left_date >= #{0:MM/dd/yyyy}#)", dtp_From.Value)
            End If
            Dim strRowFilter As String = "comp_id in (" & IdList(strCompID) & ") and branch_id in (" & IdList(strBranchID) & ")"
            If intBranchID > 0 Then strRowFilter &= " and branch_id =" & intBranchID.ToString
            strRowFilter &= " and department_id in (" & IdList(strDeptID) & ") and designation_id in (" & IdList(strDesigId) & ") and grade_id in (" & IdList(strGradId) &
                ") and shift_groupid in (" & IdList(strShiftGrpID) & ") and shift_id in (" & IdList(strShiftID) & ") and " & strLeftRowFilter &
                String.Format(System.Globalization.CultureInfo.InvariantCulture, " and join_date <= #{0:MM/dd/yyyy}#", dtp_Till.Value)
            Dt_EmpList.DefaultView.RowFilter = strRowFilter
            lblNoOfEmp.Text = "No of Employees :  " & Dt_EmpList.DefaultView.Count.ToString
            lblNoOfEmp.Refresh()
            dgv_EmpList.DataSource = Dt_EmpList.DefaultView
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Function IdList(ByVal sbIds As StringBuilder) As String
        Return Mid(sbIds.ToString, 1, sbIds.Length - 1)
    End Function

#End Region

#Region "Employee list and display fields"

    ''' <summary>Ticking an employee only commits the cell (the list is not filtered again) and keeps the header box in step.</summary>
    Private Sub dgv_EmpList_TickChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv_EmpList.CurrentCellDirtyStateChanged, dgv_EmpList.CellValueChanged
        Try
            If blnLoad = True Or blnCheckAll = True Then Exit Sub
            If TypeOf dgv_EmpList.CurrentCell Is DataGridViewCheckBoxCell Then
                dgv_EmpList.CommitEdit(DataGridViewDataErrorContexts.Commit)
                Dim ev As DataGridViewCellEventArgs = TryCast(e, DataGridViewCellEventArgs)
                If ev IsNot Nothing AndAlso Not IsHeaderCheckBoxClicked AndAlso ev.RowIndex >= 0 AndAlso ev.ColumnIndex = dgv_EmpList.Columns("chk").Index Then RowCheckBoxClick(dgv_EmpList(ev.ColumnIndex, ev.RowIndex))
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>The Employee Code header sorts the list by code, up and down in turn.</summary>
    Private Sub dgv_EmpList_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv_EmpList.ColumnHeaderMouseClick
        Try
            If e.ColumnIndex = 1 Then
                dgv_EmpList.Sort(dgv_EmpList.Columns("row_num"), If(blnSort, System.ComponentModel.ListSortDirection.Ascending, System.ComponentModel.ListSortDirection.Descending))
                blnSort = Not blnSort
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub dgv_PrintOption_TickChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv_PrintOption.CurrentCellDirtyStateChanged, dgv_PrintOption.CellValueChanged
        Try
            If blnLoad = True Then Exit Sub
            If TypeOf dgv_PrintOption.CurrentCell Is DataGridViewCheckBoxCell Then dgv_PrintOption.CommitEdit(DataGridViewDataErrorContexts.Commit)
            Get_DisplayFields()
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>txt_DispFields lists the ticked display fields as [name],[name].</summary>
    Private Sub Get_DisplayFields()
        Dim sbFields As New StringBuilder
        For intRow = 0 To dgv_PrintOption.Rows.Count - 1
            If dgv_PrintOption.Item("chk", intRow).Value.ToString = "1" Then sbFields.Append("[" & dgv_PrintOption.Item("field_name", intRow).Value.ToString & "],")
        Next
        txt_DispFields.Text = sbFields.ToString.TrimEnd(","c)
    End Sub

#End Region

End Class
