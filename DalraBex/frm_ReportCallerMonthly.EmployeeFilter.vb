Imports System.Text

Partial Public Class frm_ReportCallerMonthly
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows in dgv_EmpList the employees of the ticked companies, departments, designations,
    ''' grades, shift groups and shifts, of the branch named in ddl_Branch (all branches when it
    ''' names none), employed at some time between dtp_From and dtp_Till. The same filter as
    ''' frm_WeekWorkHrReportCaller.Filter_EmployeeList.
    ''' </summary>
    Private Sub Filter_EmployeeList()
        Try
            If Dt_EmpList.Rows.Count = 0 Then Exit Sub

            strCompID = TickedIds(dgv_Company)
            strDeptID = TickedIds(dgv_Department)
            strDesigId = TickedIds(dgv_Designation)
            strGradId = TickedIds(dgv_Grade)
            strShiftGrpID = TickedIds(dgv_ShiftGroup)
            strShiftID = TickedIds(dgv_Shift)

            Dim arrRows() As DataRow = Dt_Branch.Select("name='" & ddl_Branch.Text.Trim.Replace("'", "''") & "'")
            If arrRows.Length > 0 Then
                intBranchID = arrRows(0)("id")
            Else
                intBranchID = 0
            End If

            Dim strLeftRowFilter As String
            If strDbType.ToUpper = "ACCESS" Then
                strLeftRowFilter = String.Format(System.Globalization.CultureInfo.InvariantCulture, "(left_date= #01-01-1900# or left_date >= #{0:MM/dd/yyyy}#)", dtp_From.Value)
            Else
                strLeftRowFilter = String.Format(System.Globalization.CultureInfo.InvariantCulture, "(left_date= '01-01-1900 00:00:00' or left_date >= #{0:MM/dd/yyyy}#)", dtp_From.Value)
            End If
            Dim strJoinRowFilter As String = String.Format(System.Globalization.CultureInfo.InvariantCulture, "join_date <= #{0:MM/dd/yyyy}#", dtp_Till.Value)

            Dim strRowFilter As String = "comp_id in (" & IdList(strCompID) & ")"
            If intBranchID > 0 Then strRowFilter &= " and branch_id =" & intBranchID.ToString
            strRowFilter &= " and department_id in (" & IdList(strDeptID) & ") and designation_id in (" & IdList(strDesigId) & ") and grade_id in (" & IdList(strGradId) &
                ") and shift_groupid in (" & IdList(strShiftGrpID) & ") and shift_id in (" & IdList(strShiftID) & ") and " & strLeftRowFilter & " and " & strJoinRowFilter

            Dt_EmpList.DefaultView.RowFilter = strRowFilter
            lblNoOfEmp.Text = "No of Employees :  " & Dt_EmpList.DefaultView.Count.ToString
            lblNoOfEmp.Refresh()
            dgv_EmpList.DataSource = Dt_EmpList.DefaultView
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

    Private Function IdList(ByVal sbIds As StringBuilder) As String
        Return Mid(sbIds.ToString, 1, sbIds.Length - 1)
    End Function

    ''' <summary>
    ''' Run when a date changes: the range follows ddl_FilterBy (Date Wise: the From day; Period
    ''' Wise: From to Till; Month Wise: the month of From), the pickers show it and an employee
    ''' list narrowed by the filter grids is filtered again for the new period. blnDtp_To keeps
    ''' the pickers' own changes from coming back here.
    ''' </summary>
    Private Sub ddl_DayEmpWise_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ddl_FilterBy.SelectedIndexChanged
        Try
            blnDtp_To = True
            If ddl_FilterBy.Text.ToUpper.Trim = "PERIOD WISE" Then
                dtp_Till.Enabled = True
                Lbl_DateTill.Enabled = True
                dt_Startval = dtp_From.Value.Date
                dt_Endval = dtp_Till.Value.Date
            ElseIf ddl_FilterBy.Text.ToUpper.Trim = "MONTH WISE" Then
                dtp_Till.Enabled = False
                Lbl_DateTill.Enabled = False
                dt_Startval = New DateTime(dtp_From.Value.Year, dtp_From.Value.Month, 1)
                dt_Endval = Custom_Date(dt_Startval, "M", "F")
            Else
                dtp_Till.Enabled = False
                Lbl_DateTill.Enabled = False
                dt_Startval = dtp_From.Value.Date
                dt_Endval = dtp_From.Value.Date
            End If
            dtp_From.Value = dt_Startval
            dtp_Till.Value = dt_Endval
            If Dt_EmpList.DefaultView.RowFilter <> "" Then Filter_EmployeeList()
        Catch ex As Exception
            ShowErrorMessage(ex)
        Finally
            blnDtp_To = False
        End Try
    End Sub

End Class
