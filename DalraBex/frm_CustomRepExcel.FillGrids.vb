' Loads the master lists (company, branch, department, designation, grade, shift group, shift and
' employee category) through BCLCommonMaster into form-level DataTables, binds most of them to
' check-box grids and the branch list to a combo, and keeps a Dt_Search* copy of each grid table.
' Fill_GridEmployee reads Dt_Branch, so Fill_AllGrid must run before it. It then loads the
' employee list and keeps only rows whose branch_id belongs to a loaded branch. The two
' print-option methods bind the same grid to either the default field table or a template table,
' with blnLoad set True for the duration of the binding.
Partial Public Class frm_CustomRepExcel
    Inherits System.Windows.Forms.Form

#Region " Variables Declaration "



#End Region

#Region " Data Grid View Fill Condition "
    ''' <summary>
    ''' Each master list is loaded in its own Try block, so a failed query shows its error and the
    ''' following lists still load. Grade, shift group and shift pass the literal 1 as the fourth
    ''' constructor argument, where the other lists pass intGlobalUserID.
    ''' </summary>
    Private Sub Fill_AllGrid()
        Try
            '*********Company*************
            Using ObjComm As New BCLWeldaRo.BCLCommonMaster(G_ConString, "SELECT_COMPANY", strDbType, intGlobalUserID)
                ' GetMaster returns a DataSet, and only its "Master_info" table is used.
                Dt_Company = ObjComm.GetMaster(0, strDbType).Tables("Master_info")
            End Using
            ' Clearing DataSource first drops the previous binding, so a repeated call rebinds to
            ' the freshly loaded table.
            dgv_Company.DataSource = Nothing
            dgv_Company.DataSource = Dt_Company
            dgv_Company.CreateCheckBox("chk", "", 30, False, True, False, False)
            dgv_Company.CreateTextBox("company_nm", "Company Name", 100, True, True)
            ' The id column is created with width 0, so the row's key stays in the grid without
            ' taking visible space.
            dgv_Company.CreateTextBox("id", "id", 0, True, False)
            dgv_Company.Columns("company_nm").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            dgv_Company.MultiSelect = False
            dgv_Company.AllowUserToResizeRows = False
            dgv_Company.ColumnHeadersHeight = 24
            dgv_Company.AlternatingRowsDefaultCellStyle.BackColor = Color.Bisque
            ' DataTable.Copy takes structure and rows, so the search table is a separate snapshot
            ' that later changes to Dt_Company do not affect.
            Dt_SearchCompany = Dt_Company.Copy
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try

        '*********Branch*************
        Try
            Using ObjComm As New BCLWeldaRo.BCLCommonMaster(G_ConString, "SELECT_BRANCH", strDbType, intGlobalUserID)
                Dt_Branch = ObjComm.GetMaster(0, strDbType).Tables("Master_info")
            End Using
            ' An extra row with id 0 and name "All" is appended. Fill_GridEmployee maps this id 0
            ' to intBranchID 0 and skips it when it builds the branch id list.
            Dim objrow As DataRow = Dt_Branch.NewRow
            objrow("id") = 0
            objrow("name") = "All"
            Dt_Branch.Rows.Add(objrow)
            SortTable(Dt_Branch, "id")
            ' The old selection and items are cleared before the combo is pointed at the new
            ' table, so a reload does not mix in stale entries.
            ddl_Branch.SelectedIndex = -1
            ddl_Branch.Items.Clear()
            ddl_Branch.LoadingType = CustomComboBox.CaricamentoCombo.DatiDaDB
            ddl_Branch.SourceDataString = New String(1) {"name", "id"}
            ddl_Branch.SourceDataTable = Dt_Branch
            ' The "All" row added above means the table has at least one row whenever this line is
            ' reached, so the first item is always selected here.
            If Dt_Branch.Rows.Count > 0 Then
                ddl_Branch.SelectedIndex = 0
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try

        '************Department***********
        Try
            Using ObjComm As New BCLWeldaRo.BCLCommonMaster(G_ConString, "SELECT_DEPARTMENT", strDbType, intGlobalUserID)
                Dt_Department = ObjComm.GetMaster(0, strDbType).Tables("Master_info")
            End Using
            dgv_Department.DataSource = Nothing
            dgv_Department.DataSource = Dt_Department
            dgv_Department.CreateCheckBox("chk", "", 30, False, True, False, False)
            dgv_Department.CreateTextBox("name", "Department", 100, True, True)
            dgv_Department.CreateTextBox("id", "id", 0, True, False)
            dgv_Department.Columns("name").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            ' Unlike the company grid, this grid disables the new-row line, so only loaded rows
            ' appear.
            dgv_Department.AllowUserToAddRows = False
            dgv_Department.MultiSelect = False
            dgv_Department.AllowUserToResizeRows = False
            dgv_Department.ColumnHeadersHeight = 24
            dgv_Department.AlternatingRowsDefaultCellStyle.BackColor = Color.Bisque
            Dt_SearchDepartment = Dt_Department.Copy
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try

        '**********Designation**********
        Try
            Using ObjComm As New BCLWeldaRo.BCLCommonMaster(G_ConString, "SELECT_DESIGNATION", strDbType, intGlobalUserID)
                Dt_Designation = ObjComm.GetMaster(0, strDbType).Tables("Master_info")
            End Using
            dgv_Designation.DataSource = Nothing
            dgv_Designation.DataSource = Dt_Designation
            dgv_Designation.CreateCheckBox("chk", "", 30, False, True, False, False)
            dgv_Designation.CreateTextBox("name", "Designation", 100, True, True)
            dgv_Designation.CreateTextBox("id", "id", 0, True, False)
            dgv_Designation.Columns("name").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            dgv_Designation.AllowUserToAddRows = False
            dgv_Designation.MultiSelect = False
            dgv_Designation.AllowUserToResizeRows = False
            dgv_Designation.ColumnHeadersHeight = 24
            dgv_Designation.AlternatingRowsDefaultCellStyle.BackColor = Color.Bisque
            Dt_SearchDesignation = Dt_Designation.Copy
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try

        '************Grade*********************
        Try
            ' The literal 1 is passed in place of intGlobalUserID for this list.
            Using ObjComm As New BCLWeldaRo.BCLCommonMaster(G_ConString, "SELECT_GRADE", strDbType, 1)
                Dt_Grade = ObjComm.GetMaster(0, strDbType).Tables("Master_info")
            End Using
            dgv_Grade.DataSource = Nothing
            dgv_Grade.DataSource = Dt_Grade
            dgv_Grade.CreateCheckBox("chk", "", 30, False, True, False, False)
            dgv_Grade.CreateTextBox("name", "Grade", 100, True, True)
            dgv_Grade.CreateTextBox("id", "id", 0, True, False)
            dgv_Grade.Columns("name").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            dgv_Grade.AllowUserToAddRows = False
            dgv_Grade.MultiSelect = False
            dgv_Grade.AllowUserToResizeRows = False
            dgv_Grade.ColumnHeadersHeight = 24
            dgv_Grade.AlternatingRowsDefaultCellStyle.BackColor = Color.Bisque
            Dt_SearchGrade = Dt_Grade.Copy
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try

        'shift
        Try
            ' The new empty table is replaced by the query result. If the query throws,
            ' Dt_ShiftGroup stays an empty table rather than keeping the rows from an earlier
            ' load.
            Dt_ShiftGroup = New DataTable
            Using ObjComm As New BCLWeldaRo.BCLCommonMaster(G_ConString, "SELECT_SHIFTGROUP", strDbType, 1)
                Dt_ShiftGroup = ObjComm.GetMaster(0, strDbType).Tables("Master_info")
            End Using
            dgv_ShiftGroup.DataSource = Nothing
            dgv_ShiftGroup.DataSource = Dt_ShiftGroup
            dgv_ShiftGroup.CreateCheckBox("chk", "", 30, False, True, False, False)
            dgv_ShiftGroup.CreateTextBox("name", "Shift Group", 100, True, True)
            dgv_ShiftGroup.CreateTextBox("id", "id", 0, True, False)
            dgv_ShiftGroup.Columns("name").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            dgv_ShiftGroup.AllowUserToAddRows = False
            dgv_ShiftGroup.MultiSelect = False
            dgv_ShiftGroup.AllowUserToResizeRows = False
            dgv_ShiftGroup.ColumnHeadersHeight = 24
            dgv_ShiftGroup.AlternatingRowsDefaultCellStyle.BackColor = Color.Bisque
            Dt_SearchShiftGroup = Dt_ShiftGroup.Copy
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try

        Try
            Dt_ShiftMst = New DataTable
            Using ObjComm As New BCLWeldaRo.BCLCommonMaster(G_ConString, "SELECT_SHIFT", strDbType, 1)
                Dt_ShiftMst = ObjComm.GetMaster(0, strDbType).Tables("Master_info")
            End Using
            dgv_Shift.DataSource = Nothing
            dgv_Shift.DataSource = Dt_ShiftMst
            dgv_Shift.CreateCheckBox("chk", "", 30, False, True, False, False)
            ' The shift grid shows name, start time, end time and group. Both id and grp_id are
            ' kept at width 0, and the group column fills the remaining width.
            dgv_Shift.CreateTextBox("shift_name", "Shift Name", 100, True, True)
            dgv_Shift.CreateTextBox("shift_start", "In Time", 70, True, True)
            dgv_Shift.CreateTextBox("shift_end", "out Time", 70, True, True)
            dgv_Shift.CreateTextBox("shift_group", "Shift Group", 100, True, True)
            dgv_Shift.CreateTextBox("id", "id", 0, True, False)
            dgv_Shift.CreateTextBox("grp_id", "grp_id", 0, True, False)
            dgv_Shift.Columns("shift_group").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            dgv_Shift.AllowUserToAddRows = False
            dgv_Shift.MultiSelect = False
            dgv_Shift.AllowUserToResizeRows = False
            dgv_Shift.ColumnHeadersHeight = 24
            dgv_Shift.AlternatingRowsDefaultCellStyle.BackColor = Color.Bisque
            Dt_SearchShiftMst = Dt_ShiftMst.Copy
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
        ' The category list is only loaded into Dt_EmpGroup here and not bound to any control, and
        ' Dt_EmpGroupA is reset to an empty table.
        Try
            Dt_EmpGroup = New DataTable
            Dt_EmpGroupA = New DataTable
            Using objcom As New BCLWeldaRo.BCLCommonMaster(G_ConString, "EMPCATEGORY_COMBO", strDbType, intGlobalUserID)
                Dt_EmpGroup = objcom.GetMaster(0, strDbType).Tables("Master_info")
            End Using
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Depends on Dt_Branch and ddl_Branch having been filled by Fill_AllGrid; a Nothing Dt_Branch
    ''' throws and is reported by the Catch.
    ''' </summary>
    Private Sub Fill_GridEmployee()
        Try
            ' Single quotes in the branch text are doubled to escape them in the DataTable.Select
            ' expression; for example, the text A'B becomes name='A''B'.
            Dim dr() As DataRow = Dt_Branch.Select("name='" & ddl_Branch.Text.Trim.Replace("'", "''") & "'")
            If dr.Length > 0 Then
                intBranchID = dr(0)("id")
            Else
                ' When no branch name matches, intBranchID is 0, the same value the "All" row
                ' carries.
                intBranchID = 0
            End If
            Using objComm As New BCLWeldaRo.BCLCommonMaster(G_ConString, "REP_EMP_LIST", strDbType, intGlobalUserID)
                Dt_EmpList = objComm.GetMaster(0, strDbType).Tables("Master_info")
            End Using

            strBranchID = New System.Text.StringBuilder
            ' Builds a comma list of every branch id in Dt_Branch except 0, whatever branch is
            ' selected. For example, ids 0, 3 and 7 give "3,7,".
            For intRow = 0 To Dt_Branch.Rows.Count - 1
                intRec = IIf(IsDBNull(Dt_Branch.Rows(intRow)("id").ToString), 0, Dt_Branch.Rows(intRow)("id").ToString)
                If intRec <> 0 Then
                    strBranchID.Append(Dt_Branch.Rows(intRow)("id").ToString & ",")
                End If
            Next
            ' With no non-zero branch, the list becomes "0,", so the IN clause below is never
            ' empty.
            If strBranchID.Length = 0 Then
                strBranchID.Append(0 & ",")
            End If

            ' Mid drops the trailing comma. For example, "3,7," has length 4, Mid(...,1,3) gives
            ' "3,7", and the filter becomes branch_id in (3,7).
            Dt_EmpList.DefaultView.RowFilter = "branch_id in (" & Mid(strBranchID.ToString, 1, strBranchID.Length - 1) & ") "
            ' ToTable copies only the rows that pass the filter into a new table, which replaces
            ' Dt_EmpList. Later code sees just those rows, not a filtered view.
            Dt_EmpList = Dt_EmpList.DefaultView.ToTable
            dgv_EmpList.DataSource = Nothing
            ' Moves chk to the first position before binding, so the check box is the leftmost
            ' column. The query result must contain a chk column, or this line throws and the
            ' Catch reports it.
            Dt_EmpList.Columns("chk").SetOrdinal(0)
            dgv_EmpList.DataSource = Dt_EmpList
            ' Visible dates use the day-first format, while the hidden left_date and join_date
            ' pickers below use month-first.
            dgv_EmpList.GridDateFormat = "dd/MM/yyyy"
            dgv_EmpList.CreateCheckBox("chk", "", 30, False, True, False, False)
            dgv_EmpList.CreateTextBox("Employee Code", "Employee Code", 110, True, True)
            dgv_EmpList.CreateTextBox("Card No", "Card No", 80, True, True)
            dgv_EmpList.CreateTextBox("Employee Name", "Employee Name", 150, True, True)
            dgv_EmpList.CreateTextBox("Father Name", "Father Name", 150, True, True)
            dgv_EmpList.CreateTextBox("Birth Date", "Birth Date", 80, True, True)
            dgv_EmpList.CreateTextBox("Joining Date", "Joining Date", 95, True, True)
            dgv_EmpList.CreateTextBox("Employment Type", "Employment Type", 120, True, False)

            ' The key and id columns from here on are created with width 0, so they stay in the
            ' grid while the visible columns above take the space.
            dgv_EmpList.CreateTextBox("employee_id", "employee_id", 0, True, False)
            dgv_EmpList.CreateTextBox("branch_id", "branch_id", 0, True, False)
            dgv_EmpList.CreateTextBox("department_id", "department_id", 0, True, False)
            dgv_EmpList.CreateTextBox("Left Date", "Left Date", 0, True, False)
            dgv_EmpList.CreateTextBox("comp_id", "comp_id", 0, True, False)
            dgv_EmpList.CreateTextBox("shift_groupid", "shift_groupid", 0, True, False)
            dgv_EmpList.CreateTextBox("shift_id", "shift_id", 0, True, False)
            dgv_EmpList.CreateTextBox("designation_id", "designation_id", 0, True, False)
            dgv_EmpList.CreateTextBox("grade_id", "grade_id", 0, True, False)
            dgv_EmpList.CreateTextBox("category_id", "category_id", 0, True, False)
            dgv_EmpList.CreateDatePicker("left_date", "left_date", 0, True, False, "MM/dd/yyyy")
            dgv_EmpList.CreateDatePicker("join_date", "join_date", 0, True, False, "MM/dd/yyyy")
            dgv_EmpList.CreateTextBox("row_num", "row_num", 0, True, False)
            dgv_EmpList.MultiSelect = False
            dgv_EmpList.AllowUserToResizeRows = False
            dgv_EmpList.ColumnHeadersHeight = 24
            dgv_EmpList.Columns("Employee Name").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            dgv_EmpList.AlternatingRowsDefaultCellStyle.BackColor = Color.Bisque

            ' This copy is taken after the branch filter, so the search snapshot holds only the
            ' rows shown in the grid.
            Dt_SearchEmpList = Dt_EmpList.Copy()

        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try

    End Sub


    ''' <summary>
    ''' Binds Dt_PrintOption to the print-option grid, which lists selectable fields with an
    ''' editable display name.
    ''' </summary>
    Private Sub FillGrid_PrintOption()
        Try
            Dim arrColumn As New ArrayList()
            arrColumn.Add("Original")
            arrColumn.Add("Ascending")
            arrColumn.Add("Descending")


            ' blnLoad is True while the columns are rebuilt and returns to False only after the
            ' setup finishes.
            blnLoad = True
            ' With auto-generation off, only the four columns created below appear, whatever other
            ' columns Dt_PrintOption holds.
            dgv_PrintOption.AutoGenerateColumns = False
            dgv_PrintOption.DataSource = Nothing
            dgv_PrintOption.DataSource = Dt_PrintOption
            dgv_PrintOption.CreateCheckBox("chk", "", 25, False, True, False, False)
            dgv_PrintOption.CreateTextBox("field_name", "Field Name", 120, True, True)
            dgv_PrintOption.CreateTextBox("DispName", "Display Name", 158, False, True)
            dgv_PrintOption.CreateTextBox("ColName", "ColName", 0, False, False)
            dgv_PrintOption.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            dgv_PrintOption.Columns("DispName").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            ' Typing in the display-name cell is limited to 30 characters.
            CType(dgv_PrintOption.Columns("DispName"), DataGridViewTextBoxColumn).MaxInputLength = 30
            dgv_PrintOption.MultiSelect = False
            dgv_PrintOption.AllowUserToResizeRows = False
            dgv_PrintOption.AlternatingRowsDefaultCellStyle.BackColor = Color.Bisque
            dgv_PrintOption.DefaultCellStyle.ForeColor = Color.Black
            dgv_PrintOption.AllowDrop = True
            ' Every column is made non-sortable, so clicking a header cannot reorder the rows. The
            ' grid order therefore stays the table's row order.
            For Each colPlaceHolder As DataGridViewColumn In dgv_PrintOption.Columns
                colPlaceHolder.SortMode = DataGridViewColumnSortMode.NotSortable
            Next
            blnLoad = False
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Does the same binding with the template table, but does not set AllowDrop or make the
    ''' columns non-sortable. It also fills the report heading from the template.
    ''' </summary>
    Private Sub FillGrid_PrintOptionByTemplate()
        Try
            blnLoad = True
            dgv_PrintOption.AutoGenerateColumns = False
            dgv_PrintOption.DataSource = Nothing
            dgv_PrintOption.DataSource = Dt_PrintOptionByTemplate
            dgv_PrintOption.CreateCheckBox("chk", "", 25, False, True, False, False)
            dgv_PrintOption.CreateTextBox("field_name", "Field Name", 120, True, True)
            dgv_PrintOption.CreateTextBox("DispName", "Display Name", 158, False, True)
            dgv_PrintOption.CreateTextBox("ColName", "ColName", 0, False, False)
            dgv_PrintOption.MultiSelect = False
            dgv_PrintOption.AllowUserToResizeRows = False
            dgv_PrintOption.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            dgv_PrintOption.Columns("DispName").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            CType(dgv_PrintOption.Columns("DispName"), DataGridViewTextBoxColumn).MaxInputLength = 30
            dgv_PrintOption.AlternatingRowsDefaultCellStyle.BackColor = Color.Bisque
            dgv_PrintOption.DefaultCellStyle.ForeColor = Color.Black
            ' The heading comes from the first row's ReportHeader. An empty template table makes
            ' Rows(0) throw, and the Catch shows the error.
            txt_reporthead.Text = Dt_PrintOptionByTemplate.Rows(0)("ReportHeader")
            blnLoad = False
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
#End Region

End Class
