' Keeps the employee grid in step with checkbox selections in the company, department,
' designation, grade, shift-group and shift grids, plus the branch dropdown and the from/till
' dates. A checkbox edit in any of those grids commits the edit and calls Filter_EmployeeList,
' which rebuilds comma-separated id lists from the checked rows, sets a RowFilter on Dt_EmpList's
' default view, and rebinds dgv_EmpList and the employee count label. The shift-group handlers
' then reuse the strShiftGrpID list that Filter_EmployeeList just built to narrow the shift grid.
' Every handler first exits while blnLoad is True, so grids can be filled without triggering
' refilters.
Imports System.Text
Imports System.Math
Imports System.Globalization
Imports System.Data.Odbc


Partial Public Class frm_WeekWorkHrReportCaller
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes 1 or 0 straight into the chk cell of every shift-group row; it does not call
    ''' Filter_EmployeeList itself.
    ''' </summary>
    Private Sub chk_AllShiftGroup_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_AllShiftGroup.CheckedChanged
        Try
            ' Setting the checkbox while the form is loading must not overwrite the rows' chk
            ' values.
            If blnLoad = True Then Exit Sub


            If chk_AllShiftGroup.Checked = True Then
                For intRowCheck = 0 To dgv_ShiftGroup.Rows.Count - 1
                    dgv_ShiftGroup.Item("chk", intRowCheck).Value = 1
                Next
            Else
                For intRowCheck = 0 To dgv_ShiftGroup.Rows.Count - 1
                    dgv_ShiftGroup.Item("chk", intRowCheck).Value = 0
                Next
            End If

        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same bulk check/uncheck as the shift-group version, applied to every row of dgv_Shift.
    ''' </summary>
    Private Sub chk_AllShift_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_AllShift.CheckedChanged
        Try
            If blnLoad = True Then Exit Sub

            If chk_AllShift.Checked = True Then
                For intRowCheck = 0 To dgv_Shift.Rows.Count - 1
                    dgv_Shift.Item("chk", intRowCheck).Value = 1
                Next
            Else
                For intRowCheck = 0 To dgv_Shift.Rows.Count - 1
                    dgv_Shift.Item("chk", intRowCheck).Value = 0
                Next
            End If

        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Sets or clears chk on every employee row, with blnCheckAll held True for the duration of the
    ''' loop so anything reading it meanwhile sees a bulk change rather than a single click.
    ''' </summary>
    Private Sub chk_AllEmp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_AllEmp.CheckedChanged
        Try
            If blnLoad = True Then Exit Sub

            blnCheckAll = True

            If chk_AllEmp.Checked = True Then
                For intRowCheck = 0 To dgv_EmpList.Rows.Count - 1
                    dgv_EmpList.Item("chk", intRowCheck).Value = 1
                Next
            Else
                For intRowCheck = 0 To dgv_EmpList.Rows.Count - 1
                    dgv_EmpList.Item("chk", intRowCheck).Value = 0
                Next
            End If
            ' If a row update throws, control jumps to the Catch, and blnCheckAll is not reset to
            ' False.
            Dt_SearchEmpList = New DataTable

            ' Dt_SearchEmpList ends up referring to the same DataTable object as Dt_EmpList, not a
            ' copy, so changes through either name are visible through both.
            Dt_SearchEmpList = Dt_EmpList

            blnCheckAll = False
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the employee filter from the current selections and applies it to
    ''' Dt_EmpList.DefaultView. The id lists it builds are form fields, and the shift-group handlers
    ''' read strShiftGrpID right after calling it. With no employee rows it returns at once and
    ''' leaves the previous filter, grid binding and id lists as they were.
    ''' </summary>
    Private Sub Filter_EmployeeList()
        Dim arrRows() As DataRow
        Dim strRowFilter As String
        Dim strJoinRowFilter As String
        Dim strLeftRowFilter As String
        Try
            If Dt_EmpList.Rows.Count = 0 Then Exit Sub

            ' Fresh builders on each run, so ids from an earlier selection never carry over into
            ' this filter.
            strDeptID = New StringBuilder
            strDesigId = New StringBuilder
            strGradId = New StringBuilder
            strShiftGrpID = New StringBuilder
            strShiftID = New StringBuilder
            strCompID = New StringBuilder
            strEmpGroupID = New StringBuilder

            For intRow = 0 To dgv_Company.Rows.Count - 1
                ' IIf evaluates both arguments, but either way a DBNull chk counts as 0. Unchecked
                ' and null rows are skipped, and only a value of 1 adds the id. Example: chk
                ' values 1, 0, 1 against ids 3, 5, 8 produce "3,8,".
                intRec = IIf(IsDBNull(dgv_Company.Item("chk", intRow).Value) = True, 0, dgv_Company.Item("chk", intRow).Value)

                If intRec = 0 Then Continue For

                If dgv_Company.Item("chk", intRow).Value = 1 Then
                    strCompID.Append(dgv_Company.Item("id", intRow).Value & ",")
                End If
            Next
            ' Apostrophes in the branch name are doubled so the DataTable.Select expression stays
            ' a valid quoted literal. When no branch matches, the id is 0, and the branch clause
            ' is left out of the filter below.
            arrRows = Dt_Branch.Select("name='" & ddl_Branch.Text.Trim.Replace("'", "''") & "'")
            If arrRows.Length > 0 Then
                intBranchID = arrRows(0)("id")
            Else
                intBranchID = "0"
            End If

            For intRow = 0 To dgv_Department.Rows.Count - 1
                intRec = IIf(IsDBNull(dgv_Department.Item("chk", intRow).Value) = True, 0, dgv_Department.Item("chk", intRow).Value)

                If intRec = 0 Then Continue For

                If dgv_Department.Item("chk", intRow).Value = 1 Then
                    strDeptID.Append(dgv_Department.Item("id", intRow).Value & ",")
                End If

            Next

            For intRow = 0 To dgv_Designation.Rows.Count - 1
                intRec = IIf(IsDBNull(dgv_Designation.Item("chk", intRow).Value) = True, 0, dgv_Designation.Item("chk", intRow).Value)

                If intRec = 0 Then Continue For

                If dgv_Designation.Item("chk", intRow).Value = 1 Then
                    strDesigId.Append(dgv_Designation.Item("id", intRow).Value & ",")
                End If

            Next
            For intRow = 0 To dgv_Grade.Rows.Count - 1
                intRec = IIf(IsDBNull(dgv_Grade.Item("chk", intRow).Value) = True, 0, dgv_Grade.Item("chk", intRow).Value)

                If intRec = 0 Then Continue For

                If dgv_Grade.Item("chk", intRow).Value = 1 Then
                    strGradId.Append(dgv_Grade.Item("id", intRow).Value & ",")
                End If

            Next
            For intRow = 0 To dgv_ShiftGroup.Rows.Count - 1
                intRec = IIf(IsDBNull(dgv_ShiftGroup.Item("chk", intRow).Value) = True, 0, dgv_ShiftGroup.Item("chk", intRow).Value)

                If intRec = 0 Then Continue For

                If dgv_ShiftGroup.Item("chk", intRow).Value = 1 Then
                    strShiftGrpID.Append(dgv_ShiftGroup.Item("id", intRow).Value & ",")
                End If

            Next

            For intRow = 0 To dgv_Shift.Rows.Count - 1
                intRec = IIf(IsDBNull(dgv_Shift.Item("chk", intRow).Value) = True, 0, dgv_Shift.Item("chk", intRow).Value)

                If intRec = 0 Then Continue For

                If dgv_Shift.Item("chk", intRow).Value = 1 Then
                    strShiftID.Append(dgv_Shift.Item("id", intRow).Value & ",")
                End If
            Next

            ' Employee-group ids come from every row of Dt_EmpGroup, with no checkbox test.
            For intRow = 0 To Dt_EmpGroup.Rows.Count - 1
                strEmpGroupID.Append(Dt_EmpGroup.Rows(intRow)("id").ToString & ",")
            Next

            ' An empty list becomes "0," so the IN clause always has a value and the
            ' trailing-comma trim below has a character to remove. With nothing checked, the
            ' clause reads "in (0)" and matches only rows whose id is 0.
            If strDeptID.Length = 0 Then
                strDeptID.Append(0 & ",")
            End If


            If strCompID.Length = 0 Then
                strCompID.Append(0 & ",")
            End If
            If strDesigId.Length = 0 Then
                strDesigId.Append(0 & ",")
            End If
            If strGradId.Length = 0 Then
                strGradId.Append(0 & ",")
            End If
            If strShiftGrpID.Length = 0 Then
                strShiftGrpID.Append(0 & ",")
            End If
            If strShiftID.Length = 0 Then
                strShiftID.Append(0 & ",")
            End If
            If strEmpGroupID.Length = 0 Then
                strEmpGroupID.Append(0 & ",")
            End If

            ' Keeps employees whose left_date equals the 1900 placeholder or falls on or after the
            ' from date. Only the literal form of the placeholder differs: Access compares against
            ' a #date# literal, while SQL and Oracle compare against a string. Any other strDbType
            ' leaves strLeftRowFilter as Nothing, so the Trim call below raises an exception that
            ' the Catch reports.
            Select Case strDbType.ToUpper
                Case "SQL"
                    ' InvariantCulture with MM/dd/yyyy inside # writes the month before the day,
                    ' as DataView filter date literals require, whatever the machine's regional
                    ' settings.
                    strLeftRowFilter = String.Format(CultureInfo.InvariantCulture, "(left_date= '01-01-1900 00:00:00' or left_date >= #{0:MM/dd/yyyy}#)", dtp_From.Value)
                Case "ACCESS"
                    strLeftRowFilter = String.Format(CultureInfo.InvariantCulture, "(left_date= #01-01-1900# or left_date >= #{0:MM/dd/yyyy}#)", dtp_From.Value)
                Case "ORACLE"
                    strLeftRowFilter = String.Format(CultureInfo.InvariantCulture, "(left_date= '01-01-1900 00:00:00' or left_date >= #{0:MM/dd/yyyy}#)", dtp_From.Value)
            End Select

            ' Together with the left-date clause, this keeps only employees who joined by the till
            ' date and had not left before the from date.
            strJoinRowFilter = String.Format(CultureInfo.InvariantCulture, "join_date <= #{0:MM/dd/yyyy}#", dtp_Till.Value)

            ' Mid(s, 1, Length - 1) drops the trailing comma, turning "3,8," into "3,8". The
            ' branch_id clause is added only when a branch was found.
            If intBranchID > 0 Then
                strRowFilter = "comp_id in (" & Mid(strCompID.ToString, 1, strCompID.Length - 1) & ") and branch_id =" & intBranchID.ToString & " and department_id in (" & Mid(strDeptID.ToString, 1, strDeptID.Length - 1) & ") and designation_id in (" & Mid(strDesigId.ToString, 1, strDesigId.Length - 1) & ") and grade_id in (" & Mid(strGradId.ToString, 1, strGradId.Length - 1) & ") and shift_groupid in (" & Mid(strShiftGrpID.ToString, 1, strShiftGrpID.Length - 1) & ") and shift_id in (" & Mid(strShiftID.ToString, 1, strShiftID.Length - 1) & ") " & " and " & strLeftRowFilter.Trim & " and " & strJoinRowFilter.Trim & " "

            Else
                strRowFilter = "comp_id in (" & Mid(strCompID.ToString, 1, strCompID.Length - 1) & ") " & " and department_id in (" & Mid(strDeptID.ToString, 1, strDeptID.Length - 1) & ") and designation_id in (" & Mid(strDesigId.ToString, 1, strDesigId.Length - 1) & ") and grade_id in (" & Mid(strGradId.ToString, 1, strGradId.Length - 1) & ") and shift_groupid in (" & Mid(strShiftGrpID.ToString, 1, strShiftGrpID.Length - 1) & ") and shift_id in (" & Mid(strShiftID.ToString, 1, strShiftID.Length - 1) & ") and " & strLeftRowFilter.Trim & " and " & strJoinRowFilter.Trim & " "
            End If

            ' Filtering the default view instead of the table keeps every row in Dt_EmpList, so
            ' later selections can widen the result again. The label count is taken from the
            ' filtered view.
            Dt_EmpList.DefaultView.RowFilter = strRowFilter
            lblNoOfEmp.Text = "No of Employees :  " & Dt_EmpList.DefaultView.Count.ToString
            ' Refresh repaints the label immediately, before the grid rebinding below.
            lblNoOfEmp.Refresh()

            dgv_EmpList.DataSource = Dt_EmpList.DefaultView

        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try

    End Sub


    ''' <summary>
    ''' Both this handler and the dirty-state handler commit and refilter. Committing a checkbox
    ''' edit raises CellValueChanged, so a single click can run Filter_EmployeeList more than once.
    ''' </summary>
    Private Sub dgv_Company_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_Company.CellValueChanged

        Try
            If blnLoad = True Then Exit Sub

            ' Only edits in a checkbox column refilter; entering text in other columns does not.
            If TypeOf (dgv_Company.CurrentCell) Is DataGridViewCheckBoxCell Then

                dgv_Company.CommitEdit(DataGridViewDataErrorContexts.Commit)
                Filter_EmployeeList()
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Committing on the dirty-state change makes a checkbox click take effect immediately, instead
    ''' of only when the cell is left.
    ''' </summary>
    Private Sub dgv_Company_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv_Company.CurrentCellDirtyStateChanged
        Try
            If blnLoad = True Then Exit Sub

            If TypeOf (dgv_Company.CurrentCell) Is DataGridViewCheckBoxCell Then

                dgv_Company.CommitEdit(DataGridViewDataErrorContexts.Commit)
                Filter_EmployeeList()
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same commit-and-refilter pattern for departments.
    ''' </summary>
    Private Sub dgv_Department_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv_Department.CurrentCellDirtyStateChanged

        Try
            If blnLoad = True Then Exit Sub

            If TypeOf (dgv_Department.CurrentCell) Is DataGridViewCheckBoxCell Then

                dgv_Department.CommitEdit(DataGridViewDataErrorContexts.Commit)
                Filter_EmployeeList()
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
    Private Sub dgv_Department_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_Department.CellValueChanged
        Try
            If blnLoad = True Then Exit Sub

            If TypeOf (dgv_Department.CurrentCell) Is DataGridViewCheckBoxCell Then

                dgv_Department.CommitEdit(DataGridViewDataErrorContexts.Commit)
                Filter_EmployeeList()
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Same commit-and-refilter pattern for designations.
    ''' </summary>
    Private Sub dgv_Designation_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_Designation.CellValueChanged

        Try
            If blnLoad = True Then Exit Sub

            If TypeOf (dgv_Designation.CurrentCell) Is DataGridViewCheckBoxCell Then

                dgv_Designation.CommitEdit(DataGridViewDataErrorContexts.Commit)
                Filter_EmployeeList()
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub dgv_Designation_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv_Designation.CurrentCellDirtyStateChanged

        Try
            If blnLoad = True Then Exit Sub

            If TypeOf (dgv_Designation.CurrentCell) Is DataGridViewCheckBoxCell Then

                dgv_Designation.CommitEdit(DataGridViewDataErrorContexts.Commit)
                Filter_EmployeeList()
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Same commit-and-refilter pattern for grades.
    ''' </summary>
    Private Sub dgv_Grade_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_Grade.CellValueChanged

        Try
            If blnLoad = True Then Exit Sub

            If TypeOf (dgv_Grade.CurrentCell) Is DataGridViewCheckBoxCell Then

                dgv_Grade.CommitEdit(DataGridViewDataErrorContexts.Commit)
                Filter_EmployeeList()
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub dgv_Grade_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv_Grade.CurrentCellDirtyStateChanged
        Try
            If blnLoad = True Then Exit Sub

            If TypeOf (dgv_Grade.CurrentCell) Is DataGridViewCheckBoxCell Then

                dgv_Grade.CommitEdit(DataGridViewDataErrorContexts.Commit)
                Filter_EmployeeList()
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Filter_EmployeeList must run first because it rebuilds strShiftGrpID, which the shift filter
    ''' below reads. The employee filter therefore uses the shift checks as they were before the
    ''' shift list is narrowed.
    ''' </summary>
    Private Sub dgv_ShiftGroup_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_ShiftGroup.CellValueChanged
        Try
            If blnLoad = True Then Exit Sub

            If TypeOf (dgv_ShiftGroup.CurrentCell) Is DataGridViewCheckBoxCell Then

                dgv_ShiftGroup.CommitEdit(DataGridViewDataErrorContexts.Commit)
                Filter_EmployeeList()

                ' Limits the shift master to shifts in the checked groups. With no group checked,
                ' the list is "0", so only shifts with grp_id 0 remain. If Filter_EmployeeList
                ' returned early, the ids from its last full run are used instead.
                Dt_ShiftMst.DefaultView.RowFilter = "grp_id in (" & Mid(strShiftGrpID.ToString, 1, strShiftGrpID.Length - 1) & ")"

                dgv_Shift.DataSource = Dt_ShiftMst.DefaultView

            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Duplicates the CellValueChanged logic so the shift list follows a group checkbox the moment
    ''' it is clicked.
    ''' </summary>
    Private Sub dgv_ShiftGroup_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv_ShiftGroup.CurrentCellDirtyStateChanged
        Try
            If blnLoad = True Then Exit Sub

            If TypeOf (dgv_ShiftGroup.CurrentCell) Is DataGridViewCheckBoxCell Then

                dgv_ShiftGroup.CommitEdit(DataGridViewDataErrorContexts.Commit)
                Filter_EmployeeList()

                Dt_ShiftMst.DefaultView.RowFilter = "grp_id in (" & Mid(strShiftGrpID.ToString, 1, strShiftGrpID.Length - 1) & ")"

                dgv_Shift.DataSource = Dt_ShiftMst.DefaultView

            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Same commit-and-refilter pattern for shifts, with no further narrowing of other grids.
    ''' </summary>
    Private Sub dgv_Shift_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_Shift.CellValueChanged

        Try
            If blnLoad = True Then Exit Sub

            If TypeOf (dgv_Shift.CurrentCell) Is DataGridViewCheckBoxCell Then

                dgv_Shift.CommitEdit(DataGridViewDataErrorContexts.Commit)
                Filter_EmployeeList()
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub dgv_Shift_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv_Shift.CurrentCellDirtyStateChanged
        Try
            If blnLoad = True Then Exit Sub

            If TypeOf (dgv_Shift.CurrentCell) Is DataGridViewCheckBoxCell Then

                dgv_Shift.CommitEdit(DataGridViewDataErrorContexts.Commit)
                Filter_EmployeeList()
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Empties txt_Search only; the company search box is cleared separately.
    ''' </summary>
    Private Sub btn_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Clear.Click
        txt_Search.Text = String.Empty
    End Sub


    ''' <summary>
    ''' Passes the column name last recorded by dgv_Company_CellEnter, so the search runs against
    ''' whichever company column the user last entered.
    ''' </summary>
    Private Sub txt_SearchComp_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_SearchComp.TextChanged
        Try
            Search_Master_TextChanged(Dt_Company, dgv_Company, strFieldNm, txt_SearchComp, Dt_SearchCompany)
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Records the entered column's name for the company search and shows its header text in the
    ''' search label.
    ''' </summary>
    Private Sub dgv_Company_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_Company.CellEnter
        Try
            If blnLoad = True Then Exit Sub

            strFieldNm = dgv_Company.Columns(e.ColumnIndex).Name
            Lbl_SearchComp.Text = "Search " + dgv_Company.Columns(e.ColumnIndex).HeaderText
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Forwards each key typed in the company grid to Data_Grid_KeyPress along with the company
    ''' search box.
    ''' </summary>
    Private Sub dgv_Company_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dgv_Company.KeyPress
        Try
            Data_Grid_KeyPress(txt_SearchComp, e.KeyChar)
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
End Class
