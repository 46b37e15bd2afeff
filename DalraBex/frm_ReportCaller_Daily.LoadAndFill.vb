Partial Public Class frm_ReportCaller_Daily
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' blnLoad is set before InitializeComponent, so the CheckedChanged events raised while the
    ''' designer sets the initial states are ignored by the handlers.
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

    Private Sub frm_ReportCaller_Daily_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            blnLoad = True
            Lbl_Header.Text = strHeaderName
            ddl_Branch.DropDownStyle = CustomComboBox.CustomDropDownStyle.Simple
            ' The pickers run from the first month that holds data to the end of the last one.
            Using OBJBCLWeldaRoDevice As New BCLWeldaRo.BCLDevice(G_ConString, DBLoc.Central, strDbType)
                Min_Date = OBJBCLWeldaRoDevice.GetMax_MinDate(DBLoc.Central, "MIN", strDbType)
                Max_Date = OBJBCLWeldaRoDevice.GetMax_MinDate(DBLoc.Central, "MAX", strDbType)
                Min_Date = New Date(Min_Date.Year, Min_Date.Month, 1)
                Max_Date = Custom_Date(New Date(Max_Date.Year, Max_Date.Month, 1), "M", "F")
                If Min_Date.Date > "01/01/1900" Then
                    dtp_From.MinDate = Min_Date.Date
                    dtp_From.MaxDate = Max_Date.Date
                    dtp_Till.MinDate = Min_Date.Date
                    dtp_Till.MaxDate = Max_Date.Date
                End If
            End Using
            Fill_AllGrid()
            Fill_AllCombo()
            Fill_GridEmployee()
            AddHandler Paint, AddressOf BorderPaint
            AddHandler Resize, AddressOf Invalidate
            AddHeaderCheckBox()
            AddHandler HeaderCheckBox.KeyUp, AddressOf HeaderCheckBox_KeyUp
            AddHandler HeaderCheckBox.MouseClick, AddressOf HeaderCheckBox_MouseClick
            blnLoad = False
            ' False then True, so CheckedChanged ticks every employee even if the box was ticked.
            chk_AllEmp.Checked = False
            TotalCheckBoxes = dgv_EmpList.RowCount
            TotalCheckedCheckBoxes = 0
            chk_AllEmp.Checked = True
            rbtn_DlyAtt_Summary.Checked = True
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>The rows of the master list strKey (BCLCommonMaster), as the current user may see them.</summary>
    Private Function GetMasterTable(ByVal strKey As String) As DataTable
        Using aObjBclCommonMaster As New BCLWeldaRo.BCLCommonMaster(m_Variable.G_ConString, strKey, strDbType, m_Variable.intGlobalUserID)
            Return aObjBclCommonMaster.GetMaster(0, strDbType).Tables("Master_info")
        End Using
    End Function

    ''' <summary>Binds dt to a filter grid: its tick box, the column strName headed strHeader, and the hidden id.</summary>
    Private Sub FillFilterGrid(ByVal grid As CustomGridView.CustomGridView.CustomGridView, ByVal dt As DataTable, ByVal strName As String, ByVal strHeader As String)
        grid.DataSource = Nothing
        grid.DataSource = dt
        grid.CreateCheckBox("chk", "", 30, False, True, False, False)
        grid.CreateTextBox(strName, strHeader, 100, True, True)
        grid.CreateTextBox("id", "id", 0, True, False)
        grid.Columns(strName).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        grid.AllowUserToAddRows = False
        grid.MultiSelect = False
        grid.AllowUserToResizeRows = False
        grid.ColumnHeadersHeight = 24
        grid.AlternatingRowsDefaultCellStyle.BackColor = Color.Bisque
    End Sub

    ''' <summary>
    ''' Each list loads in its own Try, so a failure in one is reported and the remaining lists
    ''' still load.
    ''' </summary>
    Private Sub Fill_AllGrid()
        Try
            Dt_Company = GetMasterTable("SELECT_COMPANY")
            FillFilterGrid(dgv_Company, Dt_Company, "company_nm", "Company Name")
            Dt_SearchCompany = Dt_Company.Copy
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
        Try
            Dt_Branch = GetMasterTable("SELECT_BRANCH")
            FillFilterGrid(dgv_Branch, Dt_Branch, "name", "Branch")
            Dt_SearchBranch = Dt_Branch.Copy
            ' The drop-down offers every branch after an "All" row of id 0, which sorts first.
            Dim dtBranchCombo As DataTable = Dt_Branch.Copy
            Dim dr As DataRow = dtBranchCombo.NewRow
            dr("id") = 0
            dr("name") = "All"
            dtBranchCombo.Rows.Add(dr)
            ModGeneral.SortTable(dtBranchCombo, "id")
            With ddl_Branch
                .SelectedIndex = -1
                .Items.Clear()
                .LoadingType = 1
                .SourceDataString = New String() {"name", "id"}
                .SourceDataTable = dtBranchCombo
                If dtBranchCombo.Rows.Count > 0 Then .SelectedIndex = 0
            End With
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
        Try
            Dt_Department = GetMasterTable("SELECT_DEPARTMENT")
            FillFilterGrid(dgv_Department, Dt_Department, "name", "Department")
            Dt_SearchDepartment = Dt_Department.Copy
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
        Try
            Dt_Designation = GetMasterTable("SELECT_DESIGNATION")
            FillFilterGrid(dgv_Designation, Dt_Designation, "name", "Designation")
            Dt_SearchDesignation = Dt_Designation.Copy
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
        Try
            Dt_Grade = GetMasterTable("SELECT_GRADE")
            FillFilterGrid(dgv_Grade, Dt_Grade, "name", "Grade")
            Dt_SearchGrade = Dt_Grade.Copy
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
        Try
            Dt_ShiftGroup = GetMasterTable("SELECT_SHIFTGROUP")
            FillFilterGrid(dgv_ShiftGroup, Dt_ShiftGroup, "name", "Shift Group")
            Dt_SearchShiftGroup = Dt_ShiftGroup.Copy
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
        Try
            Dt_ShiftMst = GetMasterTable("SELECT_SHIFT")
            FillFilterGrid(dgv_Shift, Dt_ShiftMst, "shift_name", "Shift Name")
            dgv_Shift.CreateTextBox("shift_start", "In Time", 70, True, True)
            dgv_Shift.CreateTextBox("shift_end", "out Time", 70, True, True)
            dgv_Shift.CreateTextBox("shift_group", "Shift Group", 100, True, True)
            dgv_Shift.CreateTextBox("grp_id", "grp_id", 0, True, False)
            Dt_SearchShiftMst = Dt_ShiftMst.Copy
            Dt_EmpGroup = GetMasterTable("EMPCATEGORY_COMBO")
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>The employees of the user's branches, all ticked by Load.</summary>
    Private Sub Fill_GridEmployee()
        Try
            Dt_EmpList = GetMasterTable("REP_EMP_LIST")
            strBranchID = New System.Text.StringBuilder
            For intRow = 0 To Dt_Branch.Rows.Count - 1
                strBranchID.Append(Dt_Branch.Rows(intRow)("id").ToString & ",")
            Next
            If strBranchID.Length = 0 Then strBranchID.Append(0 & ",")
            Dt_EmpList.DefaultView.RowFilter = "branch_id in (" & Mid(strBranchID.ToString, 1, strBranchID.Length - 1) & ") "
            Dt_EmpList = Dt_EmpList.DefaultView.ToTable
            Dt_EmpList.Columns("chk").SetOrdinal(0)
            dgv_EmpList.DataSource = Nothing
            dgv_EmpList.DataSource = Dt_EmpList
            dgv_EmpList.GridDateFormat = "dd/MM/yyyy"
            dgv_EmpList.CreateCheckBox("chk", "", 30, False, True, False, False)
            dgv_EmpList.CreateTextBox("Employee Code", "Employee Code", 110, True, True)
            dgv_EmpList.CreateTextBox("Card No", "Card No", 80, True, True)
            dgv_EmpList.CreateTextBox("Employee Name", "Employee Name", 150, True, True)
            dgv_EmpList.CreateTextBox("Father Name", "Father Name", 150, True, True)
            dgv_EmpList.CreateTextBox("Birth Date", "Birth Date", 80, True, True)
            dgv_EmpList.CreateTextBox("Joining Date", "Joining Date", 95, True, True)
            For Each strHidden As String In {"Employment Type", "employee_id", "branch_id", "department_id", "Left Date", "comp_id", "shift_groupid", "shift_id", "designation_id", "grade_id", "category_id", "paygroup_id", "row_num"}
                dgv_EmpList.CreateTextBox(strHidden, strHidden, 0, True, False)
            Next
            dgv_EmpList.CreateDatePicker("left_date", "left_date", 0, True, False, "MM/dd/yyyy")
            dgv_EmpList.CreateDatePicker("join_date", "join_date", 0, True, False, "MM/dd/yyyy")
            dgv_EmpList.MultiSelect = False
            dgv_EmpList.AllowUserToResizeRows = False
            dgv_EmpList.ColumnHeadersHeight = 24
            dgv_EmpList.Columns("chk").Frozen = True
            dgv_EmpList.AlternatingRowsDefaultCellStyle.BackColor = Color.Bisque
            Dt_SearchEmpList = Dt_EmpList.Copy
            lblNoOfEmp.Text = "No of Employees :  " & Dt_EmpList.Rows.Count.ToString
            TotalCheckBoxes = dgv_EmpList.RowCount
            TotalCheckedCheckBoxes = 0
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>The period, grouping, punch source and device lists.</summary>
    Private Sub Fill_AllCombo()
        Try
            ddl_FilterBy.Items.Clear()
            ddl_FilterBy.Items.AddRange(New Object() {"Date Wise", "Period Wise", "Month Wise"})
            ddl_FilterBy.SelectedIndex = 1
            ddl_GroupBy.Items.Clear()
            ddl_GroupBy.Items.AddRange(New Object() {"Group by Location", "Group by Department", "Group by Designation", "Without Grouping"})
            ddl_GroupBy.SelectedIndex = 0
            ddl_PunchFrom.Items.Clear()
            ddl_PunchFrom.Items.AddRange(New Object() {"ALL", "Device", "Manual", "Excel"})
            ddl_PunchFrom.SelectedIndex = 0
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
        Try
            ' "All" (code ALL) before the devices: the punch reports then keep every device.
            Dt_Device = GetMasterTable("SELECT_DEVICE")
            Dim dr As DataRow = Dt_Device.NewRow
            dr("Dev_Id") = 0
            dr("Dev_Code") = "ALL"
            dr("Dev_Name") = "All"
            Dt_Device.Rows.Add(dr)
            ModGeneral.SortTable(Dt_Device, "Dev_Id")
            With ddl_MachineNo
                .SelectedIndex = -1
                .Items.Clear()
                .LoadingType = 1
                .SourceDataString = New String() {"Dev_Name", "Dev_Code"}
                .SourceDataTable = Dt_Device
                .SelectedIndex = 0
            End With
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

#Region "Employee grid header check box"

    Private Sub AddHeaderCheckBox()
        HeaderCheckBox = New CheckBox()
        HeaderCheckBox.Size = New Size(15, 15)
        dgv_EmpList.Controls.Add(HeaderCheckBox)
        HeaderCheckBox.Checked = True
    End Sub

    Private Sub HeaderCheckBox_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        HeaderCheckBoxClick(CType(sender, CheckBox))
    End Sub

    Private Sub HeaderCheckBox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Space Then HeaderCheckBoxClick(CType(sender, CheckBox))
    End Sub

    Private Sub dgv_EmpList_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles dgv_EmpList.CellPainting
        ' The header box follows the tick column on each repaint of the header row.
        If e.RowIndex = -1 AndAlso e.ColumnIndex = 0 AndAlso HeaderCheckBox IsNot Nothing Then
            Dim oRectangle As Rectangle = dgv_EmpList.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, True)
            HeaderCheckBox.Location = New Point(oRectangle.Location.X + (oRectangle.Width - HeaderCheckBox.Width) \ 2 + 1, oRectangle.Location.Y + (oRectangle.Height - HeaderCheckBox.Height) \ 2 + 1)
        End If
    End Sub

    Private Sub HeaderCheckBoxClick(ByVal HCheckBox As CheckBox)
        IsHeaderCheckBoxClicked = True
        For Each Row As DataGridViewRow In dgv_EmpList.Rows
            Row.Cells("chk").Value = IIf(HCheckBox.Checked, 1, 0)
        Next
        dgv_EmpList.RefreshEdit()
        TotalCheckedCheckBoxes = IIf(HCheckBox.Checked, TotalCheckBoxes, 0)
        IsHeaderCheckBoxClicked = False
    End Sub

    ''' <summary>Keeps the header box ticked exactly when every row is ticked.</summary>
    Private Sub RowCheckBoxClick(ByVal RCheckBox As DataGridViewCell)
        If RCheckBox Is Nothing Or HeaderCheckBox Is Nothing Then Return
        Dim IsChecked As Integer = IIf(IsDBNull(RCheckBox.Value), 0, RCheckBox.Value)
        If IsChecked AndAlso TotalCheckedCheckBoxes < TotalCheckBoxes Then
            TotalCheckedCheckBoxes += 1
        ElseIf TotalCheckedCheckBoxes > 0 Then
            TotalCheckedCheckBoxes -= 1
        End If
        HeaderCheckBox.Checked = (TotalCheckedCheckBoxes = TotalCheckBoxes)
    End Sub

#End Region

    Private Sub BorderPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        Using p As New Pen(System.Drawing.Color.Blue)
            e.Graphics.DrawRectangle(p, New Rectangle(0, 0, Me.Width - 1, Me.Height - 1))
        End Using
    End Sub

    Private Shadows Sub Invalidate(ByVal sender As Object, ByVal e As System.EventArgs)
        MyBase.Invalidate()
    End Sub

    Private Sub pnl_Header_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnl_Header.MouseDown
        ' The borderless form is dragged by its header.
        ReleaseCapture()
        SendMessage(Me.Handle, WM_NCLBUTTONDOWN, HT_CAPTION, 0)
    End Sub

    Private Sub Chk_PrintOptionComp_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chk_PrintOptionComp.CheckedChanged
        ' The print options of the company page open and fold under their check box.
        If Not Me.Created Then Exit Sub
        Dim ctrl As Control = CType(sender, Control).Parent
        If Chk_PrintOptionComp.Checked Then
            ctrl.AutoSize = True
            Chk_PrintOptionComp.Text = "Print Option (<<)"
        Else
            ctrl.AutoSize = False
            ctrl.Height = Chk_PrintOptionComp.Height + 1
            ctrl.Width = Chk_PrintOptionComp.Width + 4
            Chk_PrintOptionComp.Text = "Print Option (>>)"
        End If
    End Sub

End Class
