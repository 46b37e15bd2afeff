' Loads the master lists (company, branch, department, designation, grade, shift group, shift and
' employee category) through BCLCommonMaster.GetMaster into form-level DataTables, binds most of
' them to checkbox grids and keeps a copy of each in a matching Dt_Search table. Fill_GridEmployee
' reads Dt_Branch, which Fill_AllGrid fills, so Fill_AllGrid must run first; it then loads the
' employee list, keeps only rows whose branch_id is a real branch id, and binds the result.
' SP_EmployeeInfo drops and recreates a SQL Server procedure that turns the chosen employee fields
' into one row per field. The print option handler grows or shrinks the checkbox's parent
' container.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Microsoft.Office.Interop
Imports System.Windows.Forms.DataGridView


Partial Public Class frm_ReportCallerMonthly
    Inherits System.Windows.Forms.Form

    Private Sub Fill_AllGrid()
        ' Each master list is loaded in its own Try block, so a failed query shows an error and
        ' leaves that grid unfilled, but the following lists still load.
        Try
            ''Fill Company Grid
            Using aObjBclCommonMaster As New BCLWeldaRo.BCLCommonMaster(m_Variable.G_ConString, "SELECT_COMPANY", strDbType, m_Variable.intGlobalUserID)
                ' GetMaster returns a DataSet, and the rows are read from its "Master_info" table;
                ' the Using block disposes the BCLCommonMaster object once the table has been
                ' taken out.
                Dt_Company = aObjBclCommonMaster.GetMaster(0, strDbType).Tables("Master_info")
            End Using
            ' Clearing DataSource before assigning the new table means a repeat call rebinds from
            ' an unbound grid rather than mixing the old columns with the new ones.
            dgv_Company.DataSource = Nothing
            dgv_Company.DataSource = Dt_Company
            dgv_Company.CreateCheckBox("chk", "", 30, False, True, False, False)
            dgv_Company.CreateTextBox("company_nm", "Company Name", 100, True, True)
            dgv_Company.CreateTextBox("id", "id", 0, True, False)
            dgv_Company.Columns("company_nm").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            dgv_Company.MultiSelect = False
            dgv_Company.AllowUserToResizeRows = False
            dgv_Company.ColumnHeadersHeight = 24
            dgv_Company.AlternatingRowsDefaultCellStyle.BackColor = Color.Bisque
            ' DataTable.Copy duplicates both the schema and the rows, so later changes to the
            ' bound Dt_Company, such as ticking chk, do not reach Dt_SearchCompany.
            Dt_SearchCompany = Dt_Company.Copy
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try

        ''Get Branch
        Try
            Using aObjBcl As New BCLWeldaRo.BCLCommonMaster(m_Variable.G_ConString, "SELECT_BRANCH", strDbType, m_Variable.intGlobalUserID)
                Dt_Branch = aObjBcl.GetMaster(0, strDbType).Tables("Master_info")
            End Using
            ' A synthetic "All" row with id 0 is added to the branch list; Fill_GridEmployee skips
            ' id 0 when it builds its branch filter, so this row never matches an employee.
            Dim dr As DataRow = Dt_Branch.NewRow
            dr("id") = 0
            dr("name") = "All"
            Dt_Branch.Rows.Add(dr)
            ' SortTable is given the id column, and the combo defaults to index 0 further down.
            ModGeneral.SortTable(Dt_Branch, "id")

            ''Create Combo
            With ddl_Branch
                ' The index and items are cleared before the data source is set again, so a reload
                ' does not add a second copy of the branches.
                .SelectedIndex = -1
                .Items.Clear()
                .LoadingType = 1
                ' In VB, New String(1) creates two elements, indexes 0 and 1, which hold the
                ' "name" and "id" column names passed to the combo.
                Dim Items() As String = New String(1) {}
                Items(0) = "name"
                Items(1) = "id"
                .SourceDataString = Items
                .SourceDataTable = Dt_Branch
                ' Because the All row was added above, the count is at least 1 here, so index 0 is
                ' always selected.
                If Dt_Branch.Rows.Count > 0 Then .SelectedIndex = 0
            End With
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try

        ''Fill Department Grid
        Try
            Using aObjBclCommonMaster As New BCLWeldaRo.BCLCommonMaster(m_Variable.G_ConString, "SELECT_DEPARTMENT", strDbType, m_Variable.intGlobalUserID)
                Dt_Department = aObjBclCommonMaster.GetMaster(0, strDbType).Tables("Master_info")
            End Using
            dgv_Department.DataSource = Nothing
            dgv_Department.DataSource = Dt_Department
            dgv_Department.CreateCheckBox("chk", "", 30, False, True, False, False)
            dgv_Department.CreateTextBox("name", "Department", 100, True, True)
            dgv_Department.CreateTextBox("id", "id", 0, True, False)
            dgv_Department.Columns("name").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            dgv_Department.AllowUserToAddRows = False
            dgv_Department.MultiSelect = False
            dgv_Department.AllowUserToResizeRows = False
            dgv_Department.ColumnHeadersHeight = 24
            dgv_Department.AlternatingRowsDefaultCellStyle.BackColor = Color.Bisque
            Dt_SearchDepartment = Dt_Department.Copy
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try

        ''Fill Designation Grid
        Try
            Using aObjBclCommonMaster As New BCLWeldaRo.BCLCommonMaster(m_Variable.G_ConString, "SELECT_DESIGNATION", strDbType, m_Variable.intGlobalUserID)
                Dt_Designation = aObjBclCommonMaster.GetMaster(0, strDbType).Tables("Master_info")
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

        ''Fill Grade Grid
        Try
            ' The grade, shift group, shift and category queries pass the literal 1 as the last
            ' constructor argument, where the company, branch and department queries pass
            ' m_Variable.intGlobalUserID.
            Using aObjBclCommonMaster As New BCLWeldaRo.BCLCommonMaster(m_Variable.G_ConString, "SELECT_GRADE", strDbType, 1)
                Dt_Grade = aObjBclCommonMaster.GetMaster(0, strDbType).Tables("Master_info")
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

        'Fill Shift Group Grid
        Try
            ' Dt_ShiftGroup is reset to an empty table before the query, so if GetMaster throws,
            ' the field holds an empty table instead of the rows from an earlier load.
            Dt_ShiftGroup = New DataTable
            Using aObjBcl As New BCLWeldaRo.BCLCommonMaster(m_Variable.G_ConString, "SELECT_SHIFTGROUP", strDbType, 1)
                Dt_ShiftGroup = aObjBcl.GetMaster(0, strDbType).Tables("Master_info")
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

        ''Fill Shift Grid
        Try
            Dt_ShiftMst = New DataTable
            Using aObjBcl As New BCLWeldaRo.BCLCommonMaster(m_Variable.G_ConString, "SELECT_SHIFT", strDbType, 1)
                Dt_ShiftMst = aObjBcl.GetMaster(0, strDbType).Tables("Master_info")
            End Using
            dgv_Shift.DataSource = Nothing
            dgv_Shift.DataSource = Dt_ShiftMst
            dgv_Shift.CreateCheckBox("chk", "", 30, False, True, False, False)
            ' The shift grid shows start time, end time and group name beside the shift name; id
            ' and grp_id are created with width 0.
            dgv_Shift.CreateTextBox("shift_name", "Shift Name", 100, True, True)
            dgv_Shift.CreateTextBox("shift_start", "In Time", 70, True, True)
            dgv_Shift.CreateTextBox("shift_end", "out Time", 70, True, True)
            dgv_Shift.CreateTextBox("shift_group", "Shift Group", 100, True, True)
            dgv_Shift.CreateTextBox("id", "id", 0, True, False)
            dgv_Shift.CreateTextBox("grp_id", "grp_id", 0, True, False)
            ' Here the Fill column is shift_group, not the name column as in the other grids.
            dgv_Shift.Columns("shift_group").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            dgv_Shift.AllowUserToAddRows = False
            dgv_Shift.MultiSelect = False
            dgv_Shift.AllowUserToResizeRows = False
            dgv_Shift.ColumnHeadersHeight = 24
            dgv_Shift.AlternatingRowsDefaultCellStyle.BackColor = Color.Bisque
            Dt_SearchShiftMst = Dt_ShiftMst.Copy

            'EMPCATEGORY_COMBO
            Dt_EmpGroup = New DataTable
            ' The employee category list is loaded inside the shift Try block, so an exception
            ' while loading shifts also skips it; it goes only into Dt_EmpGroup and is bound to no
            ' grid here.
            Using ObjBclCommonMaster As New BCLWeldaRo.BCLCommonMaster(m_Variable.G_ConString, "EMPCATEGORY_COMBO", strDbType, 1)
                Dt_EmpGroup = ObjBclCommonMaster.GetMaster(0, strDbType).Tables("Master_info")
            End Using
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Must run after Fill_AllGrid, because it reads Dt_Branch and the ddl_Branch text. It reloads
    ''' the employee list, filters it to the branch ids, binds it to dgv_EmpList and resets the
    ''' checkbox counters.
    ''' </summary>
    Private Sub Fill_GridEmployee()
        Try
            ''Get Branch ID 
            Dim dtrBranchID() As DataRow = Dt_Branch.Select("name='" & ddl_Branch.Text.Trim.Replace("'", "''") & "'")
            If dtrBranchID.Length > 0 Then
                intBranchID = CInt(dtrBranchID(0)("id"))
            Else
                intBranchID = 0
            End If
            ''Get Employee List
            Using aObjBclCommonMaster As New BCLWeldaRo.BCLCommonMaster(m_Variable.G_ConString, "REP_EMP_LIST", strDbType, m_Variable.intGlobalUserID)
                Dt_EmpList = aObjBclCommonMaster.GetMaster(0, strDbType).Tables("Master_info")
            End Using
            strBranchID = New System.Text.StringBuilder
            ' Builds a comma-separated list of every branch id except 0, with a trailing comma.
            ' For example, branch rows with ids 0, 2 and 5 give "2,5,".
            For intRow = 0 To Dt_Branch.Rows.Count - 1
                intRec = IIf(IsDBNull(Dt_Branch.Rows(intRow)("id").ToString), 0, Dt_Branch.Rows(intRow)("id").ToString)
                If intRec <> 0 Then
                    strBranchID.Append(Dt_Branch.Rows(intRow)("id").ToString & ",")
                End If
            Next
            ' When the only branch is the All row, the list becomes "0,", so the IN clause is
            ' never empty. An empty "in ()" would make the RowFilter expression invalid.
            If strBranchID.Length = 0 Then strBranchID.Append(0 & ",")
            ' Mid takes the text from position 1 with one character fewer than the builder holds,
            ' which removes the trailing comma: "2,5," gives the filter "branch_id in (2,5) ".
            Dt_EmpList.DefaultView.RowFilter = "branch_id in (" & Mid(strBranchID.ToString, 1, strBranchID.Length - 1) & ") "
            ' DefaultView.ToTable creates a new table that holds only the rows passing the filter,
            ' so from here Dt_EmpList holds only those rows.
            Dt_EmpList = Dt_EmpList.DefaultView.ToTable

            Dt_SearchEmpList = Dt_EmpList.Copy
            dgv_EmpList.DataSource = Nothing
            ' The chk column is moved to ordinal 0 before binding, so the columns generated from
            ' the table put the checkbox first. If the query returns no chk column, this throws
            ' and the Catch below shows the error.
            Dt_EmpList.Columns("chk").SetOrdinal(0)
            dgv_EmpList.DataSource = Dt_EmpList
            dgv_EmpList.GridDateFormat = "dd/MM/yyyy"
            dgv_EmpList.CreateCheckBox("chk", "", 30, False, True, False, False)
            dgv_EmpList.CreateTextBox("Employee Code", "Employee Code", 110, True, True)
            dgv_EmpList.CreateTextBox("Card No", "Card No", 80, True, True)
            dgv_EmpList.CreateTextBox("Employee Name", "Employee Name", 150, True, True)
            dgv_EmpList.CreateTextBox("Father Name", "Father Name", 150, True, True)
            dgv_EmpList.CreateTextBox("Birth Date", "Birth Date", 80, True, True)
            dgv_EmpList.CreateTextBox("Joining Date", "Joining Date", 95, True, True)
            dgv_EmpList.CreateTextBox("Employment Type", "Employment Type", 120, True, False)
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
            ' The hidden left_date and join_date columns use the MM/dd/yyyy format, while the
            ' grid-wide GridDateFormat set above is dd/MM/yyyy.
            dgv_EmpList.CreateDatePicker("left_date", "left_date", 0, True, False, "MM/dd/yyyy")
            dgv_EmpList.CreateDatePicker("join_date", "join_date", 0, True, False, "MM/dd/yyyy")
            dgv_EmpList.CreateTextBox("row_num", "row_num", 0, True, False)
            dgv_EmpList.MultiSelect = False
            dgv_EmpList.AllowUserToResizeRows = False
            dgv_EmpList.ColumnHeadersHeight = 24
            ' Freezing chk, which now sits at ordinal 0, keeps the checkbox column in view while
            ' the wider employee columns scroll sideways.
            dgv_EmpList.Columns("chk").Frozen = True
            dgv_EmpList.AlternatingRowsDefaultCellStyle.BackColor = Color.Bisque
            Dt_SearchEmpList = Dt_EmpList.Copy
            ' The selection counters start again with each reload: the total takes the grid's
            ' current row count and the checked count goes back to 0.
            TotalCheckBoxes = dgv_EmpList.RowCount
            TotalCheckedCheckBoxes = 0

        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Shared, so it needs no form instance. It sends two separate batches, one to drop
    ''' MySP_EmployeeInfoList and one to create it, because SQL Server requires CREATE PROCEDURE to
    ''' be the first statement in its batch.
    ''' </summary>
    Friend Shared Sub SP_EmployeeInfo()
        Dim strSql As String
        Try
            ' sysobjects together with OBJECTPROPERTY(id, 'IsProcedure') = 1 limits the drop to a
            ' stored procedure of that name, so a first run with no procedure does nothing.
            strSql = "if exists (select * from dbo.sysobjects where id = object_id(N'[dbo].MySP_EmployeeInfoList') " & _
                     "and OBJECTPROPERTY(id, N'IsProcedure') = 1) " & _
                     "drop procedure [dbo].MySP_EmployeeInfoList "
            Using ObjDb As New BCLWeldaRo.BCLCreateDatabase(m_Variable.G_ConString, "SQL")
                Try
                    ' A failed drop is reported in a message box but does not stop the method; the
                    ' create batch below is still attempted.
                    ObjDb.ExecuteQry(strSql, "SQL")
                Catch ex As Exception
                    MessageBox.Show(ex.Message.ToString)
                End Try
            End Using

            ' Every column is converted to NVARCHAR(500) because UNPIVOT needs all the columns it
            ' folds to share one type. UNPIVOT also skips NULL values, so a field that is empty
            ' for an employee gives no row for that employee. The V columns are copies of Branch,
            ' Department, Designation and Machine No, so each output row still carries them when
            ' the same field is folded into Field_Name. A temporary table made inside EXEC is
            ' dropped when the EXEC ends, so the filtered rows go into the temporary table
            ' #EmpFinal, created before the EXEC and dropped at the end. Each session has its own
            ' #EmpFinal. The loop appends a trailing comma so the last field is processed, then sets
            ' sno to each field's position in @DispFields, replacing the alphabetical ROW_NUMBER.
            ' For example, "[Grade],[Branch]" gives Grade sno 1 and Branch sno 2.
            strSql = "create procedure MySP_EmployeeInfoList " & _
                     "@EmpList varchar(8000)," & _
                     "@DispFields varchar(8000) " & _
                     "as " & _
                     "declare @Fields varchar(8000),@position int,@Fldlist varchar(8000),@FldName varchar(100),@sno int " & _
                     "set @Fields=@DispFields; " & _
                     "SET @position=0; " & _
                     "set @sno=1; " & _
                     "SET @Fldlist=@Fields; " & _
                     "set @Fldlist=replace( @Fldlist,'[',''); " & _
                     "set @Fldlist=replace( @Fldlist,']',''); " & _
                     "select [Employee Code], [Employee Name] , [Father Name] , [Branch] , [Department] , [Designation] , [Category] , [Birth Date] , [Joining Date] , [EMP Gender] , [Employment Type] , [Grade] , [Card No] , [Mother Name] , [Residencial Address] , [Permanent Address] , [Phone No] , [Mobile No] , [Email ID] , [Extension No] , [Marital Status] , [Blood Group] , [Machine No] , [Bank A/C No] , [Bank Name] , [Branch Name] , [IFSC Code] , [Emergency No] , [Spouse Name] , [Shift Name],[employee_id],[Branch] as VBranch , [Department] as [VDepartment], [Designation] as [VDesignation],[Machine No] as [VMachine No] into #TempEmp from View_Employees " & _
                     "SELECT CONVERT(NVARCHAR(500),[Employee Code]) as [Employee Code], " & _
                     "CONVERT(NVARCHAR(500),[Employee Name]) as [Employee Name], " & _
                     "CONVERT(NVARCHAR(500),[Father Name]) as [Father Name]," & _
                     "CONVERT(NVARCHAR(500),[Branch]) as [Branch]," & _
                     "CONVERT(NVARCHAR(500),[Department]) as [Department]," & _
                     "CONVERT(NVARCHAR(500),[Designation]) as [Designation]," & _
                     "CONVERT(NVARCHAR(500),[Category]) as [Category]," & _
                     "CONVERT(NVARCHAR(500),[Birth Date]) as [Birth Date]," & _
                     "CONVERT(NVARCHAR(500),[Joining Date]) as [Joining Date]," & _
                     "CONVERT(NVARCHAR(500),[EMP Gender]) as [EMP Gender]," & _
                     "CONVERT(NVARCHAR(500),[Employment Type]) as [Employment Type]," & _
                     "CONVERT(NVARCHAR(500),[Grade]) as [Grade]," & _
                     "CONVERT(NVARCHAR(500),[Card No]) as [Card No]," & _
                     "CONVERT(NVARCHAR(500),[Mother Name]) as [Mother Name]," & _
                     "CONVERT(NVARCHAR(500),[Residencial Address]) as [Residencial Address]," & _
                     "CONVERT(NVARCHAR(500),[Permanent Address]) as [Permanent Address]," & _
                     "CONVERT(NVARCHAR(500),[Phone No]) as [Phone No]," & _
                     "CONVERT(NVARCHAR(500),[Mobile No]) as [Mobile No]," & _
                     "CONVERT(NVARCHAR(500),[Email ID]) as [Email ID]," & _
                     "CONVERT(NVARCHAR(500),[Extension No]) as [Extension No]," & _
                     "CONVERT(NVARCHAR(500),[Marital Status]) as [Marital Status]," & _
                     "CONVERT(NVARCHAR(500),[Blood Group]) as [Blood Group]," & _
                     "CONVERT(NVARCHAR(500),[Machine No]) as [Machine No]," & _
                     "CONVERT(NVARCHAR(500),[Bank A/C No]) as [Bank A/C No]," & _
                     "CONVERT(NVARCHAR(500),[Bank Name]) as [Bank Name]," & _
                     "CONVERT(NVARCHAR(500),[Branch Name]) as [Branch Name]," & _
                     "CONVERT(NVARCHAR(500),[IFSC Code]) as [IFSC Code]," & _
                     "CONVERT(NVARCHAR(500),[Emergency No]) as [Emergency No]," & _
                     "CONVERT(NVARCHAR(500),[Spouse Name]) as [Spouse Name]," & _
                     "CONVERT(NVARCHAR(500),[Shift Name]) as [Shift Name]," & _
                     "CONVERT(NVARCHAR(500),[VBranch]) as [VBranch]," & _
                     "CONVERT(NVARCHAR(500),[VDepartment]) as [VDepartment]," & _
                     "CONVERT(NVARCHAR(500),[VDesignation]) as [VDesignation]," & _
                     "CONVERT(NVARCHAR(500),[employee_id]) as [employee_id]," & _
                     "CONVERT(NVARCHAR(500),[VMachine No]) as [VMachine No] " & _
                     "into #EmpInfo FROM #TempEmp " & _
                     "create table #EmpFinal (sno bigint, Field_Name nvarchar(128), Field_Value nvarchar(500), [employee_id] nvarchar(500), [Employee Code] nvarchar(500), VBranch nvarchar(500), VDepartment nvarchar(500), VDesignation nvarchar(500), [VMachine No] nvarchar(500)) " & _
                     "exec ('select ROW_NUMBER() OVER (partition by [Employee Code] ORDER BY  Field_Name ) AS sno,Field_Name,Field_Value,[employee_id],[Employee Code],VBranch,VDepartment,VDesignation,[VMachine No] into #EmpInfoFinal from #EmpInfo unpivot (Field_Value FOR Field_Name IN ('+ @Fields +')) AS unpvt " & _
                     "insert into #EmpFinal select * from #EmpInfoFinal where employee_id in ('+  @EmpList +')') " & _
                     "if (right(@Fldlist,1)<>',') " & _
                     "SET @Fldlist=@Fldlist+','; " & _
                     "WHILE charindex(',',@Fldlist)>0 BEGIN " & _
                     "SET @FldName = cast(substring(@Fldlist,0, charindex(',',@Fldlist)) as varchar(100)) " & _
                     "update #EmpFinal set sno=@sno " & _
                     "where Field_Name = @FldName " & _
                     "SET @Fldlist = substring(@Fldlist, charindex(',',@Fldlist)+1, " & _
                     "LEN(@Fldlist) - @position); " & _
                     "set @sno=@sno+1; " & _
                     "End " & _
                     "select * from #EmpFinal " & _
                     "drop table #EmpFinal "

            ' The procedure expects @DispFields as a comma-separated list of bracketed column
            ' names from #EmpInfo, since it is placed as-is inside UNPIVOT's IN list, and @EmpList
            ' as an employee_id list placed inside an IN clause. @position stays 0, so each pass
            ' keeps everything after the first comma. A name in @DispFields that matches no
            ' Field_Name updates no rows but still uses up a sno number.
            Using ObjDb As New BCLWeldaRo.BCLCreateDatabase(m_Variable.G_ConString, "SQL")
                Try
                    ' Creation errors, for example when the drop above failed and the procedure
                    ' still exists, are only shown in a message box and not rethrown.
                    ObjDb.ExecuteQry(strSql, "SQL")
                Catch ex As Exception
                    MessageBox.Show(ex.Message.ToString)
                End Try
            End Using
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' CheckedChanged can fire while the form is still being initialised; the Created check ignores
    ''' those calls, so the parent is not resized before the form exists.
    ''' </summary>
    Private Sub Chk_PrintOptionComp_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chk_PrintOptionComp.CheckedChanged
        If Not Me.Created Then Exit Sub
        ' The sender's parent is the container that is resized. Because the handler is wired only
        ' to Chk_PrintOptionComp, sender and Chk_PrintOptionComp are the same control.
        Dim ctrl As Control = CType(sender, Control).Parent
        Dim chk As CheckBox = CType(sender, CheckBox)
        If chk.Checked Then
            ' When checked, AutoSize lets the container grow to show all its child controls, and
            ' the caption switches to "<<".
            ctrl.AutoSize = True
            chk.Text = "Print Option (<<)"
        Else
            ctrl.AutoSize = False
            ' When unchecked, the container shrinks to just the checkbox's size, 1 pixel taller
            ' and 4 pixels wider. This hides the other print options but keeps the checkbox
            ' visible so the options can be opened again.
            ctrl.Height = Chk_PrintOptionComp.Height + 1
            ctrl.Width = Chk_PrintOptionComp.Width + 4
            chk.Text = "Print Option (>>)"
        End If
    End Sub
End Class
