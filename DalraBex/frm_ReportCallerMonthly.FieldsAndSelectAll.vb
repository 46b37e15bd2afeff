' Holds the filter state for a monthly caller report form: one DataTable per filter list and
' StringBuilders for collecting the IDs of checked grid rows. A constructor stores the call type,
' header text, optional caller number and database type, and sets blnLoad, so the select-all
' handlers do nothing while controls are being initialised. Fill_AllCombo fills the filter and
' grouping drop-downs and loads the device table, choosing the query by call type. Before a report
' runs, Validation checks the date range and Get_EmployeeID_List turns the checked employee rows
' into the comma-separated strEmpID. Each select-all checkbox writes 1 or 0 into the "chk" column
' of every row in its grid.
Partial Public Class frm_ReportCallerMonthly
    Inherits System.Windows.Forms.Form

    Dim Dt_Company As New DataTable
    Dim Dt_Branch As New DataTable
    Dim Dt_Department As New DataTable
    Dim Dt_Designation As New DataTable
    Dim Dt_Grade As New DataTable
    Dim Dt_EmpList As New DataTable
    Dim Dt_ShiftGroup As New DataTable
    Dim Dt_EmpGroup As New DataTable
    Dim Dt_ShiftMst As New DataTable
    Dim Dt_CompImage As New DataTable
    Dim Dt_Device As New DataTable
    Dim Dt_PrintOption As New DataTable
    ''' <summary>
    ''' The Dt_Search tables sit beside the main lists; chk_AllComp_CheckedChanged points
    ''' Dt_SearchCompany at the same DataTable object as Dt_Company.
    ''' </summary>
    Dim Dt_SearchCompany As New DataTable
    Dim Dt_SearchBranch As New DataTable
    Dim Dt_SearchDepartment As New DataTable
    Dim Dt_SearchDesignation As New DataTable
    Dim Dt_SearchGrade As New DataTable
    Dim Dt_SearchEmpList As New DataTable
    Dim Dt_SearchShiftGroup As New DataTable
    Dim Dt_SearchShiftMst As New DataTable
    Dim Dt_ForExcel As New DataTable

    ''' <summary>
    ''' strBuildEmp is replaced by a fresh builder on each run of Get_EmployeeID_List, so IDs do not
    ''' build up across calls.
    ''' </summary>
    Dim strBuildEmp As New Text.StringBuilder
    Dim strBranchID As New Text.StringBuilder
    Dim strDeptID As New Text.StringBuilder
    Dim strDesigId As New Text.StringBuilder
    Dim strGradId As New Text.StringBuilder
    Dim strCompID As New Text.StringBuilder
    Dim strShiftGrpID As New Text.StringBuilder
    Dim strShiftID As New Text.StringBuilder
    Dim strEmpGroupID As New Text.StringBuilder
    Dim TotalCheckBoxes As Integer = 0
    Dim TotalCheckedCheckBoxes As Integer = 0
    Dim IsHeaderCheckBoxClicked As Boolean = False

    Private Sub btn_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Exit.Click
        Try
            ' Any exception from closing or disposing is shown through ShowErrorMessage instead of
            ' propagating out of the click handler.
            Me.Close()
            Me.Dispose()
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
    Private Sub dtp_From_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtp_Till.ValueChanged, dtp_From.ValueChanged
        Try
            ' Both date pickers share this handler, and while blnDtp_To is True a date change does
            ' not trigger the refresh.
            If blnDtp_To Then Exit Sub
            ' A date change takes the same path as changing the day/employee drop-down, by calling
            ' its handler directly.
            ddl_DayEmpWise_SelectedIndexChanged(sender, e)
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub Fill_AllCombo()
        Try
            ' fill Filter By
            ddl_FilterBy.Items.Clear()
            ddl_FilterBy.Items.Add("Date Wise")
            ddl_FilterBy.Items.Add("Period Wise")
            ddl_FilterBy.Items.Add("Month Wise")
            ' The order of the Add calls fixes each text's index, and index 0 makes "Date Wise"
            ' the default.
            ddl_FilterBy.SelectedIndex = 0


            'Fill Group by
            ddl_GroupBy.Items.Clear()
            ddl_GroupBy.Items.Add("Group by Location")
            ddl_GroupBy.Items.Add("Group by Department")
            ddl_GroupBy.Items.Add("Group by Designation")
            ddl_GroupBy.Items.Add("Without Grouping")

            ' "Group by Paybill" is added as index 4 only when strSerialNo equals this fixed
            ' value; otherwise the list ends at "Without Grouping", index 3.
            If strSerialNo = "F71865317" Then
                ddl_GroupBy.Items.Add("Group by Paybill")
            End If

            ddl_GroupBy.SelectedIndex = 0
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try

        'Fill Device
        Try
            ' Each load sits in its own Try, so a failure filling the drop-downs does not stop the
            ' device table loading; Using disposes the master object once its "Master_info" table
            ' is taken.
            Using _ObjBCCommM As New BCLWeldaRo.BCLCommonMaster(m_Variable.G_ConString, "SELECT_DEVICE", strDbType, 1)
                Dt_Device = _ObjBCCommM.GetMaster(Nothing, strDbType).Tables("Master_info")
            End Using
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try

        Try
            ' ToUpper lets any casing of "leave" match. Leave calls load with the "LEAVEREP" key
            ' and all others with "SELECT_DEVICE", and the result replaces Dt_Device from the
            ' block above. If strCallType is Nothing, ToUpper throws and Dt_Device keeps the
            ' earlier load.
            If strCallType.ToUpper = "LEAVE" Then
                Using _ObjBCCommM As New BCLWeldaRo.BCLCommonMaster(m_Variable.G_ConString, "LEAVEREP", strDbType, 1)
                    Dt_Device = _ObjBCCommM.GetMaster(Nothing, strDbType).Tables("Master_info")
                End Using

            Else
                Using _ObjBCCommM As New BCLWeldaRo.BCLCommonMaster(m_Variable.G_ConString, "SELECT_DEVICE", strDbType, 1)
                    Dt_Device = _ObjBCCommM.GetMaster(Nothing, strDbType).Tables("Master_info")
                End Using

            End If
            If Dt_Device.Rows.Count > 0 Then
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The designer-only constructor sets none of strCallType, strDbType, Caller or blnLoad.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' blnLoad is set before InitializeComponent, so CheckedChanged events raised while the
    ''' designer code sets control values exit early; the select-all handlers stay inert until
    ''' blnLoad becomes False. The database type defaults to "SQL".
    ''' </summary>
    Public Sub New(ByVal strCall As String, ByVal strHeaderNm As String, Optional ByVal _strDbType As String = "SQL")
        blnLoad = True
        strCallType = strCall
        strHeaderName = strHeaderNm
        strDbType = _strDbType
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Same as the constructor above, but it also stores iCaller in Caller.
    ''' </summary>
    Public Sub New(ByVal strCall As String, ByVal strHeaderNm As String, ByVal iCaller As Integer, Optional ByVal _strDbType As String = "SQL")
        blnLoad = True
        strCallType = strCall
        strHeaderName = strHeaderNm
        Caller = iCaller
        strDbType = _strDbType
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    Private Sub Get_EmployeeID_List()
        Try
            strBuildEmp = New Text.StringBuilder
            For intRow = 0 To dgv_EmpList.Rows.Count - 1
                ' IIf evaluates both branches, and a DBNull cell becomes 0 before CInt, so
                ' unfilled rows count as unchecked.
                intRec = CInt(IIf(IsDBNull(dgv_EmpList.Item("chk", intRow).Value), 0, dgv_EmpList.Item("chk", intRow).Value))
                ' A row is added only if its value is nonzero and also compares equal to 1.
                ' Example: chk values 1, DBNull and 0 for employee_id 101, 102 and 103 build
                ' "101,".
                If intRec Then
                    If dgv_EmpList.Item("chk", intRow).Value = 1 Then
                        strBuildEmp.Append(dgv_EmpList.Item("employee_id", intRow).Value & ",")
                    End If
                End If
            Next
            ' When no row is checked, "0" is used, so strEmpID is never empty.
            If strBuildEmp.Length = 0 Then
                strBuildEmp.Append(0 & ",")
            End If
            ' This drops the trailing comma by keeping all but the last character; "101,205," (8
            ' chars) becomes "101,205".
            strEmpID = Mid(strBuildEmp.ToString, 1, strBuildEmp.Length - 1)
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when the period is invalid and False when it is valid, and callers must read it
    ''' that way. If an exception is caught, the function returns the Boolean default False. Using
    ''' .Date drops the time of day from both pickers.
    ''' </summary>
    Public Function Validation() As Boolean
        Try
            dt_Startval = dtp_From.Value.Date
            dt_Endval = dtp_Till.Value.Date
            ' The limit is one month after From, minus a day. Example: From 15 Jan gives 14 Feb,
            ' so Till 15 Feb is rejected; from 31 Jan, DateAdd gives 28 Feb (non-leap year), so
            ' the limit is 27 Feb.
            Dim CurrentDate As Date = DateAdd(DateInterval.Month, 1, dt_Startval).AddDays(-1)
            If dt_Endval > CurrentDate Then
                MessageBox.Show("The Date Period can't be greater than One Month", "Invalid Period Selection", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Validation = True
                dtp_Till.Focus()
                Exit Function
            ElseIf dt_Startval > dt_Endval Then
                MessageBox.Show("Till Date can't be greater than From Date", "Invalid Period Selection", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Validation = True
                dtp_Till.Focus()
                Exit Function
            End If
            Validation = False
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Function

    Private Sub Get_DeviceID()
        Try

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Sets the "chk" cell of every company row to 1 or 0 to match the checkbox, ignoring changes
    ''' while blnLoad is True.
    ''' </summary>
    Private Sub chk_AllComp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_AllComp.CheckedChanged

        Try
            If blnLoad = True Then Exit Sub
            If chk_AllComp.Checked = True Then
                For intRowCheck = 0 To dgv_Company.Rows.Count - 1
                    dgv_Company.Item("chk", intRowCheck).Value = 1
                Next
            Else
                For intRowCheck = 0 To dgv_Company.Rows.Count - 1
                    dgv_Company.Item("chk", intRowCheck).Value = 0
                Next
            End If
            ' The new DataTable is replaced straight away, leaving Dt_SearchCompany as a second
            ' reference to Dt_Company.
            Dt_SearchCompany = New DataTable
            Dt_SearchCompany = Dt_Company
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same select-all pattern for branch rows, with no search-table update.
    ''' </summary>
    Private Sub chk_AllBranch_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_AllBranch.CheckedChanged
        Try
            If blnLoad = True Then Exit Sub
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

    ''' <summary>
    ''' Same select-all pattern for department rows.
    ''' </summary>
    Private Sub chk_AllDept_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_AllDept.CheckedChanged
        Try
            If blnLoad = True Then Exit Sub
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

    ''' <summary>
    ''' Same select-all pattern for designation rows.
    ''' </summary>
    Private Sub chk_AllDesig_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_AllDesig.CheckedChanged
        Try
            If blnLoad = True Then Exit Sub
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

    ''' <summary>
    ''' Same select-all pattern for grade rows.
    ''' </summary>
    Private Sub chk_AllGrade_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_AllGrade.CheckedChanged
        Try
            If blnLoad = True Then Exit Sub
            If chk_AllGrade.Checked = True Then
                For intRowCheck = 0 To dgv_Grade.Rows.Count - 1
                    dgv_Grade.Item("chk", intRowCheck).Value = 1
                Next
            Else
                For intRowCheck = 0 To dgv_Grade.Rows.Count - 1
                    dgv_Grade.Item("chk", intRowCheck).Value = 0
                Next
            End If
            ' RefreshEdit reloads the current cell's value if it is in edit mode, so an open cell
            ' editor shows the new 1 or 0.
            dgv_Grade.RefreshEdit()
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same select-all pattern for shift group rows.
    ''' </summary>
    Private Sub chk_AllShiftGroup_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_AllShiftGroup.CheckedChanged
        Try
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
    ''' Same select-all pattern for shift rows in dgv_Shift.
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

    Private Sub chk_AllEmp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub chk_AllField_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

End Class
