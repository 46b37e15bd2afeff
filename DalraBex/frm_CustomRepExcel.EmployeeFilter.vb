' Narrows an employee table to the people who match the ticked companies, departments,
' designations, grades, shift groups and shifts, the chosen branch, and a joining and leaving date
' window. Select-all check boxes write 1 or 0 into every "chk" cell of their grid. Each grid's
' check-box events commit the edit and call Filter_EmployeeList. That method reads the grids,
' turns the ticked ids into IN lists, sets the row filter on Dt_EmpList's default view, and
' rebinds the employee grid and count label to it. Every handler returns at once while blnLoad is
' True, and all errors go to ShowErrorMessage.
Imports System.Text
Partial Public Class frm_CustomRepExcel
    Inherits System.Windows.Forms.Form

    Private Sub chk_AllBranch_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_AllBranch.CheckedChanged
        Try
            ' Like every handler in this class, nothing changes while blnLoad is True.
            If blnLoad = True Then Exit Sub
            ' Writes 1 or 0 into each row's chk cell. Filter_EmployeeList reads the branch from
            ' ddl_Branch, so these branch ticks do not enter the filter it builds.
            If chk_AllBranch.Checked = True Then
                For intRowCheck = 0 To dgv_Branch.Rows.Count - 1
                    dgv_Branch.Item("chk", intRowCheck).Value = 1
                Next
            Else
                For intRowCheck = 0 To dgv_Branch.Rows.Count - 1
                    dgv_Branch.Item("chk", intRowCheck).Value = 0
                Next
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub chk_AllDept_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_AllDept.CheckedChanged
        Try
            If blnLoad = True Then Exit Sub
            ' Each assignment raises dgv_Department.CellValueChanged. When the grid's current cell
            ' is a check box cell, the handler below reruns Filter_EmployeeList, so the list can
            ' be rebuilt once per row.
            If chk_AllDept.Checked = True Then
                For intRowCheck = 0 To dgv_Department.Rows.Count - 1
                    dgv_Department.Item("chk", intRowCheck).Value = 1
                Next
            Else
                For intRowCheck = 0 To dgv_Department.Rows.Count - 1
                    dgv_Department.Item("chk", intRowCheck).Value = 0
                Next
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub chk_AllDesig_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_AllDesig.CheckedChanged
        Try
            If blnLoad = True Then Exit Sub
            ' As with departments, each written value can raise the grid's CellValueChanged and
            ' refilter through the handler below.
            If chk_AllDesig.Checked = True Then
                For intRowCheck = 0 To dgv_Designation.Rows.Count - 1
                    dgv_Designation.Item("chk", intRowCheck).Value = 1
                Next
            Else
                For intRowCheck = 0 To dgv_Designation.Rows.Count - 1
                    dgv_Designation.Item("chk", intRowCheck).Value = 0
                Next
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub chk_AllGrade_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_AllGrade.CheckedChanged
        Try
            If blnLoad = True Then Exit Sub
            ' Only cells holding exactly 1 are later counted as ticked grades, so the 0 written
            ' here excludes the row.
            If chk_AllGrade.Checked = True Then
                For intRowCheck = 0 To dgv_Grade.Rows.Count - 1
                    dgv_Grade.Item("chk", intRowCheck).Value = 1
                Next
            Else
                For intRowCheck = 0 To dgv_Grade.Rows.Count - 1
                    dgv_Grade.Item("chk", intRowCheck).Value = 0
                Next
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub chk_AllShiftGroup_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_AllShiftGroup.CheckedChanged
        Try
            If blnLoad = True Then Exit Sub
            ' Sets the chk cells that Filter_EmployeeList turns into the shift_groupid IN list.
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

    Private Sub chk_AllShift_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_AllShift.CheckedChanged
        Try
            If blnLoad = True Then Exit Sub
            ' Sets the chk cells that Filter_EmployeeList turns into the shift_id IN list.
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

    Private Sub chk_AllEmp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_AllEmp.CheckedChanged
        Try
            If blnLoad = True Then Exit Sub

            ' blnCheckAll is True only while the table is reassigned, and it is reset afterwards.
            blnCheckAll = True
            Dt_SearchEmpList = New DataTable
            ' Assigning copies the reference, so Dt_SearchEmpList and Dt_EmpList then name the
            ' same table, whatever the check box state.
            Dt_SearchEmpList = Dt_EmpList
            blnCheckAll = False
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub chk_AllField_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_AllField.CheckedChanged
        Try
            If blnLoad = True Then Exit Sub

            ' blnAllChecked stays True while the rows are rewritten and the template is rebuilt,
            ' and it is reset at the end.
            blnAllChecked = True
            If chk_AllField.Checked = True Then
                txt_DispFields.Text = ""
                For intRow = 0 To dgv_PrintOption.Rows.Count - 1
                    dgv_PrintOption.Item("chk", intRow).Value = 1
                Next
            Else
                ' The loop starts at row 1, so row 0 keeps its check. The display-field text is
                ' reset to just the S_No column aliased as [S.No.].
                For intRow = 1 To dgv_PrintOption.Rows.Count - 1
                    dgv_PrintOption.Item("chk", intRow).Value = 0
                Next
                txt_DispFields.Text = "S_No as [S.No.]"
            End If
            ' Runs after the grid and txt_DispFields are updated, so the template helpers see the
            ' new selection; StrTemplate takes the result of AddTamplateDt.
            Check_FieldByTemplate()
            StrTemplate = AddTamplateDt()

            blnAllChecked = False
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub Filter_EmployeeList()
        Try
            ' With no employee rows, the view, the grid and the count label are left as they are.
            If Dt_EmpList.Rows.Count = 0 Then Exit Sub

            Dim drBranch() As DataRow

            ' New builders on every call keep ids from an earlier filter out. Each builder
            ' collects ids as "id," with a trailing comma.
            strDeptID = New StringBuilder
            strDesigId = New StringBuilder
            strGradId = New StringBuilder
            strCompID = New StringBuilder
            strShiftGrpID = New StringBuilder
            strShiftID = New StringBuilder
            strEmpGroupID = New StringBuilder

            For intRow = 0 To dgv_Company.Rows.Count - 1
                ' A DBNull check cell counts as 0, and only a value equal to 1 adds the row's id.
                intRec = IIf(IsDBNull(dgv_Company.Item("chk", intRow).Value), 0, dgv_Company.Item("chk", intRow).Value)
                If intRec <> 0 Then
                    If dgv_Company.Item("chk", intRow).Value = 1 Then
                        strCompID.Append(dgv_Company.Item("id", intRow).Value & ",")
                    End If
                End If
            Next

            ' Single quotes in the branch name are doubled so the Select literal stays valid. A
            ' name with no match gives id 0, which drops the branch condition below.
            drBranch = Dt_Branch.Select("name='" & ddl_Branch.Text.Trim.Replace("'", "''") & "'") 'filtering based on branch name
            If drBranch.Length > 0 Then
                intBranchID = drBranch(0)("id")
            Else
                intBranchID = "0"
            End If

            For intRow = 0 To dgv_Department.Rows.Count - 1
                intRec = IIf(IsDBNull(dgv_Department.Item("chk", intRow).Value), 0, dgv_Department.Item("chk", intRow).Value)
                If intRec <> 0 Then
                    If dgv_Department.Item("chk", intRow).Value = 1 Then
                        strDeptID.Append(dgv_Department.Item("id", intRow).Value & ",")
                    End If
                End If
            Next

            For intRow = 0 To dgv_Designation.Rows.Count - 1
                intRec = IIf(IsDBNull(dgv_Designation.Item("chk", intRow).Value), 0, dgv_Designation.Item("chk", intRow).Value)
                If intRec <> 0 Then
                    If dgv_Designation.Item("chk", intRow).Value = 1 Then
                        strDesigId.Append(dgv_Designation.Item("id", intRow).Value & ",")
                    End If
                End If
            Next

            For intRow = 0 To dgv_Grade.Rows.Count - 1
                intRec = IIf(IsDBNull(dgv_Grade.Item("chk", intRow).Value), 0, dgv_Grade.Item("chk", intRow).Value)
                If intRec <> 0 Then
                    If dgv_Grade.Item("chk", intRow).Value = 1 Then
                        strGradId.Append(dgv_Grade.Item("id", intRow).Value & ",")
                    End If
                End If
            Next

            For intRow = 0 To dgv_ShiftGroup.Rows.Count - 1
                intRec = IIf(IsDBNull(dgv_ShiftGroup.Item("chk", intRow).Value), 0, dgv_ShiftGroup.Item("chk", intRow).Value)
                If intRec <> 0 Then
                    If dgv_ShiftGroup.Item("chk", intRow).Value = 1 Then
                        strShiftGrpID.Append(dgv_ShiftGroup.Item("id", intRow).Value & ",")
                    End If
                End If
            Next

            For intRow = 0 To dgv_Shift.Rows.Count - 1
                intRec = IIf(IsDBNull(dgv_Shift.Item("chk", intRow).Value), 0, dgv_Shift.Item("chk", intRow).Value)
                If intRec <> 0 Then
                    If dgv_Shift.Item("chk", intRow).Value = 1 Then
                        strShiftID.Append(dgv_Shift.Item("id", intRow).Value & ",")
                    End If
                End If
            Next

            ' Every employee group row is included, since groups have no check column here.
            For intRow = 0 To Dt_EmpGroup.Rows.Count - 1
                strEmpGroupID.Append(Dt_EmpGroup.Rows(intRow).Item("id").ToString & ",")
            Next

            ' An empty list becomes "0,", so the IN clause stays well formed. With nothing ticked
            ' it reads department_id in (0), which keeps only rows whose id is 0.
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

            Dim strfilter As String
            Dim StrResigndate As String
            Dim StrJoinDate As String

            ' Keeps employees whose left_date is the 01-01-1900 value or falls on or after the
            ' From date. The cases differ only in how the 1900 literal is written. Any other
            ' strDbType leaves StrResigndate Nothing, and the Trim below then throws an exception
            ' that the Catch reports.
            Select Case strDbType.ToUpper
                Case "SQL"
                    ' The invariant culture and the #MM/dd/yyyy# form give the DataView date
                    ' literal, so the machine's locale cannot swap day and month.
                    StrResigndate = String.Format(System.Globalization.CultureInfo.InvariantCulture, "(left_date= '01-01-1900 00:00:00' or left_date >= #{0:MM/dd/yyyy}#)", dtp_From.Value)
                Case "ACCESS"
                    StrResigndate = String.Format(System.Globalization.CultureInfo.InvariantCulture, "(left_date= #01-01-1900# or left_date >= #{0:MM/dd/yyyy}#)", dtp_From.Value)
                Case "ORACLE"
                    StrResigndate = String.Format(System.Globalization.CultureInfo.InvariantCulture, "(left_date= '01-01-1900 00:00:00' or left_date >= #{0:MM/dd/yyyy}#)", dtp_From.Value)
            End Select

            ' Keeps employees who joined on or before the Till date. Together with the leaving
            ' condition, the view holds people employed at some point in the From to Till window.
            StrJoinDate = String.Format(System.Globalization.CultureInfo.InvariantCulture, "join_date <= #{0:MM/dd/yyyy}#", dtp_Till.Value)

            ' Mid(s, 1, Length - 1) drops the trailing comma: ticked departments 3 and 7 give
            ' "3,7,", then department_id in (3,7). A positive branch id adds branch_id = n;
            ' otherwise every branch is kept.
            If intBranchID > 0 Then
                strfilter = "comp_id in (" & Mid(strCompID.ToString(), 1, strCompID.Length - 1) & ") and branch_id =" & intBranchID.ToString() & " and department_id in (" & Mid(strDeptID.ToString(), 1, strDeptID.Length - 1) & ") and designation_id in (" & Mid(strDesigId.ToString(), 1, strDesigId.Length - 1) & ") and grade_id in (" & Mid(strGradId.ToString(), 1, strGradId.Length - 1) & ") and shift_groupid in (" & Mid(strShiftGrpID.ToString(), 1, strShiftGrpID.Length - 1) & ") and shift_id in (" & Mid(strShiftID.ToString(), 1, strShiftID.Length - 1) & ") and category_id in (" & Mid(strEmpGroupID.ToString(), 1, strEmpGroupID.Length - 1) & ")  and " & StrResigndate.Trim & " and " & StrJoinDate.Trim & " "
            Else
                strfilter = "comp_id in (" & Mid(strCompID.ToString(), 1, strCompID.Length - 1) & ")  and department_id in (" & Mid(strDeptID.ToString(), 1, strDeptID.Length - 1) & ") and designation_id in (" & Mid(strDesigId.ToString(), 1, strDesigId.Length - 1) & ") and grade_id in (" & Mid(strGradId.ToString(), 1, strGradId.Length - 1) & ") and shift_groupid in (" & Mid(strShiftGrpID.ToString(), 1, strShiftGrpID.Length - 1) & ") and shift_id in (" & Mid(strShiftID.ToString(), 1, strShiftID.Length - 1) & ") and category_id in (" & Mid(strEmpGroupID.ToString(), 1, strEmpGroupID.Length - 1) & ")  and " & StrResigndate.Trim & " and " & StrJoinDate.Trim & " "
            End If

            ' Filtering the DefaultView leaves Dt_EmpList's rows intact, so a later call can widen
            ' the selection again. The label shows the count of the filtered view.
            Dt_EmpList.DefaultView.RowFilter = strfilter
            lblNoOfEmp.Text = "No of Employees :  " & Dt_EmpList.DefaultView.Count.ToString
            lblNoOfEmp.Refresh()

            ' The grid is bound to the same filtered view, so it shows exactly the rows that were
            ' counted.
            dgv_EmpList.DataSource = Dt_EmpList.DefaultView

        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub dgv_Company_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_Company.CellValueChanged
        Try
            If blnLoad = True Then Exit Sub

            ' Only check box cells trigger a refilter. The edit is committed first so
            ' Filter_EmployeeList reads the new value from the cell.
            If TypeOf dgv_Company.CurrentCell Is DataGridViewCheckBoxCell Then
                dgv_Company.CommitEdit(DataGridViewDataErrorContexts.Commit)
                Filter_EmployeeList()
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Fires as soon as a check box is clicked. Committing here makes the value final at once and
    ''' raises CellValueChanged, whose handler also refilters, instead of waiting for the user to
    ''' leave the cell.
    ''' </summary>
    Private Sub dgv_Company_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv_Company.CurrentCellDirtyStateChanged
        Try
            If blnLoad = True Then Exit Sub
            If TypeOf dgv_Company.CurrentCell Is DataGridViewCheckBoxCell Then
                dgv_Company.CommitEdit(DataGridViewDataErrorContexts.Commit)
                Filter_EmployeeList()
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The branch ticks are committed and the list is refiltered, but the filter takes its branch
    ''' from ddl_Branch.
    ''' </summary>
    Private Sub dgv_Branch_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_Branch.CellValueChanged
        Try
            If blnLoad = True Then Exit Sub
            If TypeOf dgv_Branch.CurrentCell Is DataGridViewCheckBoxCell Then
                dgv_Branch.CommitEdit(DataGridViewDataErrorContexts.Commit)
                Filter_EmployeeList()
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The same immediate commit as for companies, so a branch tick is applied on the click.
    ''' </summary>
    Private Sub dgv_Branch_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv_Branch.CurrentCellDirtyStateChanged
        Try
            If blnLoad = True Then Exit Sub
            If TypeOf dgv_Branch.CurrentCell Is DataGridViewCheckBoxCell Then
                dgv_Branch.CommitEdit(DataGridViewDataErrorContexts.Commit)
                Filter_EmployeeList()
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Commits the department tick on the click so the refilter sees it at once; the commit also
    ''' raises CellValueChanged below.
    ''' </summary>
    Private Sub dgv_Department_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv_Department.CurrentCellDirtyStateChanged
        Try
            If blnLoad = True Then Exit Sub
            If TypeOf dgv_Department.CurrentCell Is DataGridViewCheckBoxCell Then
                dgv_Department.CommitEdit(DataGridViewDataErrorContexts.Commit)
                Filter_EmployeeList()
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Refilters after a department value changes, including values written by chk_AllDept when the
    ''' current cell is a check box cell.
    ''' </summary>
    Private Sub dgv_Department_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_Department.CellValueChanged
        Try
            If blnLoad = True Then Exit Sub
            If TypeOf dgv_Department.CurrentCell Is DataGridViewCheckBoxCell Then
                dgv_Department.CommitEdit(DataGridViewDataErrorContexts.Commit)
                Filter_EmployeeList()
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Commits the designation tick and rebuilds the designation_id IN list through
    ''' Filter_EmployeeList.
    ''' </summary>
    Private Sub dgv_Designation_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_Designation.CellValueChanged
        Try
            If blnLoad = True Then Exit Sub

            If TypeOf dgv_Designation.CurrentCell Is DataGridViewCheckBoxCell Then
                dgv_Designation.CommitEdit(DataGridViewDataErrorContexts.Commit)
                Filter_EmployeeList()
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Fires on the click itself, so the designation change is applied without leaving the cell.
    ''' </summary>
    Private Sub dgv_Designation_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv_Designation.CurrentCellDirtyStateChanged
        Try
            If blnLoad = True Then Exit Sub
            If TypeOf dgv_Designation.CurrentCell Is DataGridViewCheckBoxCell Then
                dgv_Designation.CommitEdit(DataGridViewDataErrorContexts.Commit)
                Filter_EmployeeList()
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

End Class
