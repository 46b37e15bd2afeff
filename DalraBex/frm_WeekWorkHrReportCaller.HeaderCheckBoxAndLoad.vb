' Sets up the weekly work-hour report form: it fills the company, department, designation, grade,
' shift-group and shift grids and the branch combo from master lists, bounds the date pickers, and
' overlays a select-all checkbox on the employee grid's header. The header box and the row boxes
' stay in step through the counters TotalCheckBoxes and TotalCheckedCheckBoxes and the
' IsHeaderCheckBoxClicked flag, which mutes row events during a bulk set. Load must create the
' header box before it attaches that box's handlers. It reads TotalCheckBoxes from
' dgv_EmpList.RowCount only after Fill_AllGrid and Fill_GridEmployee have run. The form also draws
' its own blue border and can be dragged by pnl_Header.
Imports System.Runtime.InteropServices

Partial Public Class frm_WeekWorkHrReportCaller
    Inherits System.Windows.Forms.Form

#Region "All GridView Variable Declaration"

#End Region


    ''' <summary>
    ''' Makes a 15x15 checkbox a child control of dgv_EmpList, so it floats over the grid rather
    ''' than living in a cell; its position is set later by the CellPainting handler. It starts
    ''' checked, to match the initial all-selected state.
    ''' </summary>
    Private Sub AddHeaderCheckBox()

        HeaderCheckBox = New CheckBox
        HeaderCheckBox.Size = New System.Drawing.Size(15, 15)

        dgv_EmpList.Controls.Add(HeaderCheckBox)
        HeaderCheckBox.Checked = True

    End Sub

    ''' <summary>
    ''' While HeaderCheckBoxClick is writing every row, this returns early, so the bulk change is
    ''' not counted once per row on top of the single counter assignment made there.
    ''' </summary>
    Private Sub dgvSelectAll_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_EmpList.CellValueChanged

        If IsHeaderCheckBoxClicked Then Return

        RowCheckBoxClick(dgv_EmpList(e.ColumnIndex, e.RowIndex))

    End Sub

    ''' <summary>
    ''' Commits a checkbox edit at once, so CellValueChanged fires on the click itself rather than
    ''' only when the cell loses focus; without it the counters and the header box would lag a click
    ''' behind.
    ''' </summary>
    Private Sub dgvSelectAll_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv_EmpList.CurrentCellDirtyStateChanged

        If TypeOf dgv_EmpList.CurrentCell Is DataGridViewCheckBoxCell Then dgv_EmpList.CommitEdit(DataGridViewDataErrorContexts.Commit)

    End Sub

    ''' <summary>
    ''' Mouse clicks and the space key both route to HeaderCheckBoxClick, which reads the header
    ''' box's current Checked state.
    ''' </summary>
    Private Sub HeaderCheckBox_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        HeaderCheckBoxClick(CType(sender, CheckBox))

    End Sub

    Private Sub HeaderCheckBox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        If e.KeyCode = Keys.Space Then HeaderCheckBoxClick(CType(sender, CheckBox))

    End Sub

    ''' <summary>
    ''' Row -1 is the column-header row, so this runs each time column 0's header cell is painted
    ''' and re-centres the box whenever that cell is redrawn, for example after scrolling.
    ''' </summary>
    Private Sub dgvSelectAll_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles dgv_EmpList.CellPainting

        If e.RowIndex = -1 AndAlso e.ColumnIndex = 0 Then ResetHeaderCheckBoxLocation(e.ColumnIndex, e.RowIndex)

    End Sub

    Private Sub ResetHeaderCheckBoxLocation(ByVal ColumnIndex As Integer, ByVal RowIndex As Integer)

        Dim oRectangle As Rectangle = dgv_EmpList.GetCellDisplayRectangle(ColumnIndex, RowIndex, True)
        Dim oPoint As New Point()

        ' Centres the box with integer division plus a 1-pixel nudge: a 30-wide cell at X=0 with
        ' the 15-wide box gives 0 + (30-15)\2 + 1 = 8.
        oPoint.X = oRectangle.Location.X + (oRectangle.Width - HeaderCheckBox.Width) \ 2 + 1
        oPoint.Y = oRectangle.Location.Y + (oRectangle.Height - HeaderCheckBox.Height) \ 2 + 1
        HeaderCheckBox.Location = oPoint
    End Sub

    ''' <summary>
    ''' Copies the header's Checked value into the "chk" cell of every row, then sets the checked
    ''' counter to all rows or none in one step. The flag stays raised for the whole loop so the row
    ''' handler ignores the resulting value changes.
    ''' </summary>
    Private Sub HeaderCheckBoxClick(ByVal HCheckBox As CheckBox)

        IsHeaderCheckBoxClicked = True

        For Each Row As DataGridViewRow In dgv_EmpList.Rows
            CType(Row.Cells("chk"), DataGridViewCheckBoxCell).Value = HCheckBox.Checked
        Next

        ' Refreshes the cell being edited so it shows the value just written instead of its stale
        ' edit value.
        dgv_EmpList.RefreshEdit()

        TotalCheckedCheckBoxes = IIf(HCheckBox.Checked, TotalCheckBoxes, 0)

        IsHeaderCheckBoxClicked = False

    End Sub

    ''' <summary>
    ''' Keeps TotalCheckedCheckBoxes in step after one row box changes, then sets the header box to
    ''' checked only when every row is checked. Example with 5 rows all checked: unchecking one
    ''' drops the count to 4, and 4 &lt; 5 clears the header; checking it again raises the count to
    ''' 5 and sets the header.
    ''' </summary>
    Private Sub RowCheckBoxClick(ByVal RCheckBox As DataGridViewCheckBoxCell)

        If RCheckBox Is Nothing Then Return

        ' DBNull counts as unchecked; a Boolean True converts to -1 and False to 0, so the test
        ' below treats any nonzero value as checked.
        Dim blnChecked As Integer = IIf(IsDBNull(RCheckBox.Value), 0, RCheckBox.Value)

        ' The increment is capped at TotalCheckBoxes, and the decrement branch is floored at 0.
        If blnChecked AndAlso TotalCheckedCheckBoxes < TotalCheckBoxes Then
            TotalCheckedCheckBoxes = TotalCheckedCheckBoxes + 1
        ElseIf TotalCheckedCheckBoxes > 0 Then
            TotalCheckedCheckBoxes = TotalCheckedCheckBoxes - 1
        End If

        ' Setting Checked from code raises neither MouseClick nor KeyUp, so this never re-enters
        ' HeaderCheckBoxClick or rewrites the rows.
        If TotalCheckedCheckBoxes < TotalCheckBoxes Then
            HeaderCheckBox.Checked = False

        ElseIf (TotalCheckedCheckBoxes = TotalCheckBoxes) Then
            HeaderCheckBox.Checked = True

        End If

    End Sub

    ''' <summary>
    ''' Draws a 1-pixel blue rectangle, but only when the form itself is painting. Width-1 and
    ''' Height-1 keep the right and bottom edges inside the drawable area.
    ''' </summary>
    Private Sub BorderPaint(ByVal sender As Object, ByVal e As PaintEventArgs)
        Dim thisControl As Control = CType(sender, Control)
        If thisControl.Name = Me.Name Then
            Using borderPen As New Pen(Color.Blue)
                e.Graphics.DrawRectangle(borderPen, New Rectangle(0, 0, Me.Width - 1, Me.Height - 1))
            End Using
        End If
        GC.Collect()
    End Sub
    ''' <summary>
    ''' Wired to Resize in Load so the whole form repaints and the border is redrawn at the new
    ''' edges instead of leaving old lines behind.
    ''' </summary>
    Private Sub Invalidate(ByVal sender As Object, ByVal e As EventArgs)
        MyBase.Invalidate()
    End Sub
    ''' <summary>
    ''' Releases the mouse capture, then sends a non-client button-down with the caption hit code,
    ''' so Windows handles a press on the header panel as a press on a title bar and moves the
    ''' window.
    ''' </summary>
    Private Sub pnl_Header_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnl_Header.MouseDown
        ReleaseCapture()
        SendMessage(Me.Handle, WM_NCLBUTTONDOWN, HT_CAPTION, 0)
    End Sub

    ''' <summary>
    ''' blnLoad stays True for the whole setup and is cleared only near the end, before chk_AllEmp
    ''' is toggled.
    ''' </summary>
    Private Sub frm_WeekWorkHrReportCaller_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            blnLoad = True
            ddl_Branch.DropDownStyle = Global.CustomComboBox.CustomDropDownStyle.CONTAIN
            With New BCLWeldaRo.BCLDevice(m_Variable.G_ConString, Caller, strDbType)
                Min_Date = .GetMax_MinDate(0, "MIN", strDbType)
                Max_Date = .GetMax_MinDate(0, "MAX", strDbType)
                ' Snaps both bounds to the first of their month; for example, a minimum of 17
                ' March becomes 1 March.
                Dim StartDay As New DateTime(Min_Date.Year, Min_Date.Month, 1)
                Min_Date = StartDay
                Dim EndDay As New DateTime(Max_Date.Year, Max_Date.Month, 1)
                Max_Date = EndDay
                Max_Date = Custom_Date(Max_Date, "M", "F")
                ' The pickers are bounded only when the minimum date is later than 1 January 1900.
                If Min_Date.Date > "01/01/1900" Then
                    dtp_From.MinDate = Min_Date.Date
                    dtp_From.MaxDate = Max_Date.Date
                    dtp_Till.MinDate = Min_Date.Date
                    dtp_Till.MaxDate = Max_Date.Date
                End If
            End With
            ' Defaults the range to four days after From, for example Monday to Friday, but never
            ' past Max_Date.
            If dtp_From.Value.AddDays(4) > Max_Date Then
                dtp_Till.Value = Max_Date
            Else
                dtp_Till.Value = dtp_From.Value.AddDays(4)
            End If
            Fill_AllGrid()
            Fill_GridEmployee()
            ' An upper bound of 1 gives a two-slot array, one slot for each format.
            Dim CsvFileFormat() As MTGCComboBoxItem = New MTGCComboBoxItem(1) {}
            CsvFileFormat(0) = (New MTGCComboBoxItem("CSV", "", "", ""))
            CsvFileFormat(1) = (New MTGCComboBoxItem("Excel", "", "", ""))
            ddl_FileFormat.Items.Clear()
            ddl_FileFormat.LoadingType = Global.CustomComboBox.CaricamentoCombo.ComboPreLoader
            ddl_FileFormat.Items.AddRange(CsvFileFormat)
            ddl_FileFormat.SelectedIndex = -1
            lbl_FrmDay.Text = dtp_From.Value.ToString("dddd")
            lbl_TillDay.Text = dtp_Till.Value.ToString("dddd")

            AddHandler Me.Paint, AddressOf BorderPaint
            AddHandler Me.Resize, AddressOf Invalidate

            ddl_FileFormat.DropDownStyle = Global.CustomComboBox.CustomDropDownStyle.CONTAIN

            ' The header box must exist before the two AddHandler lines that follow it reference
            ' it.
            AddHeaderCheckBox()
            AddHandler HeaderCheckBox.KeyUp, New KeyEventHandler(AddressOf HeaderCheckBox_KeyUp)
            AddHandler HeaderCheckBox.MouseClick, New MouseEventHandler(AddressOf HeaderCheckBox_MouseClick)
            blnLoad = False
            ' Unchecking before checking makes sure the value really changes to True after blnLoad
            ' is cleared. The counters are reset in between, using the employee row count.
            chk_AllEmp.Checked = False
            TotalCheckBoxes = dgv_EmpList.RowCount
            TotalCheckedCheckBoxes = 0
            chk_AllEmp.Checked = True
            chk_AllEmp.Visible = False
            chk_AllTabs.Checked = False
        Catch ex As Exception
            ' Any exception skips the rest of the setup, including the header checkbox and the
            ' counter initialisation.
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Each master list loads inside its own Try, so one failing query shows an error but does not
    ''' stop the lists after it. The employee-category load at the end sits outside any Try, so its
    ''' failure reaches Load's Catch.
    ''' </summary>
    Private Sub Fill_AllGrid()
        Try

            Using objMaster As New BCLWeldaRo.BCLCommonMaster(m_Variable.G_ConString, "SELECT_COMPANY", strDbType, m_Variable.intGlobalUserID)
                Dt_Company = objMaster.GetMaster(0, strDbType).Tables("Master_info")
            End Using
            ' Clears the old binding before rebinding to the freshly fetched table.
            dgv_Company.DataSource = Nothing
            dgv_Company.DataSource = Dt_Company
            dgv_Company.CreateCheckBox("chk", "", 30, False, True, False, False)
            dgv_Company.CreateTextBox("company_nm", "Company Name", 100, True, True)
            dgv_Company.CreateTextBox("id", "id", 0, True, False)
            dgv_Company.Columns.Item("company_nm").AutoSizeMode = Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
            dgv_Company.MultiSelect = False
            dgv_Company.AllowUserToResizeRows = False
            dgv_Company.ColumnHeadersHeight = 24
            dgv_Company.AlternatingRowsDefaultCellStyle.BackColor = Color.Bisque
            ' DataTable.Copy duplicates both structure and rows, so later row changes to either
            ' table do not show in the other.
            Dt_SearchCompany = Dt_Company.Copy()
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
        Try

            Using objMaster As New BCLWeldaRo.BCLCommonMaster(m_Variable.G_ConString, "SELECT_BRANCH", strDbType, m_Variable.intGlobalUserID)
                Dt_Branch = objMaster.GetMaster(0, strDbType).Tables("Master_info")
            End Using
            ' Appends a row with id 0 named "All", so the combo offers a choice beside the fetched
            ' branches.
            Dim dRow As DataRow = Dt_Branch.NewRow
            dRow("id") = 0
            dRow("name") = "All"

            Dt_Branch.Rows.Add(dRow)
            SortTable(Dt_Branch, "id")
            ddl_Branch.SelectedIndex = -1
            ddl_Branch.Items.Clear()
            ddl_Branch.LoadingType = Global.CustomComboBox.CaricamentoCombo.DynamicLoading
            With ddl_Branch
                .SourceDataString = New String(1) {"name", "id"}
                .SourceDataTable = Dt_Branch
                ' The added "All" row means this is true whenever that row was added successfully.
                If Dt_Branch.Rows.Count > 0 Then ddl_Branch.SelectedIndex = 0
            End With

        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
        Try

            Using objMaster As New BCLWeldaRo.BCLCommonMaster(m_Variable.G_ConString, "SELECT_DEPARTMENT", strDbType, m_Variable.intGlobalUserID)
                Dt_Department = objMaster.GetMaster(0, strDbType).Tables("Master_info")
            End Using
            dgv_Department.DataSource = Nothing
            dgv_Department.DataSource = Dt_Department
            dgv_Department.CreateCheckBox("chk", "", 30, False, True, False, False)
            dgv_Department.CreateTextBox("name", "Department", 100, True, True)
            dgv_Department.CreateTextBox("id", "id", 0, True, False)
            dgv_Department.Columns.Item("name").AutoSizeMode = Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
            dgv_Department.AllowUserToAddRows = False
            dgv_Department.MultiSelect = False
            dgv_Department.AllowUserToResizeRows = False
            dgv_Department.ColumnHeadersHeight = 24
            dgv_Department.AlternatingRowsDefaultCellStyle.BackColor = Color.Bisque
            Dt_SearchDepartment = Dt_Department.Copy()
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
        Try

            Using objMaster As New BCLWeldaRo.BCLCommonMaster(m_Variable.G_ConString, "SELECT_DESIGNATION", strDbType, m_Variable.intGlobalUserID)
                Dt_Designation = objMaster.GetMaster(0, strDbType).Tables("Master_info")
            End Using
            dgv_Designation.DataSource = Nothing
            dgv_Designation.DataSource = Dt_Designation
            dgv_Designation.CreateCheckBox("chk", "", 30, False, True, False, False)
            dgv_Designation.CreateTextBox("name", "Designation", 100, True, True)
            dgv_Designation.CreateTextBox("id", "id", 0, True, False)
            dgv_Designation.Columns.Item("name").AutoSizeMode = Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
            dgv_Designation.AllowUserToAddRows = False
            dgv_Designation.MultiSelect = False
            dgv_Designation.AllowUserToResizeRows = False
            dgv_Designation.ColumnHeadersHeight = 24
            dgv_Designation.AlternatingRowsDefaultCellStyle.BackColor = Color.Bisque
            Dt_SearchDesignation = Dt_Designation.Copy()
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
        Try

            ' Grade, shift group and shift queries pass a fixed 1 as the last argument, where the
            ' other lists pass m_Variable.intGlobalUserID.
            Using objMaster As New BCLWeldaRo.BCLCommonMaster(m_Variable.G_ConString, "SELECT_GRADE", strDbType, 1)
                Dt_Grade = objMaster.GetMaster(0, strDbType).Tables("Master_info")
            End Using
            dgv_Grade.DataSource = Nothing
            dgv_Grade.DataSource = Dt_Grade
            dgv_Grade.CreateCheckBox("chk", "", 30, False, True, False, False)
            dgv_Grade.CreateTextBox("name", "Grade", 100, True, True)
            dgv_Grade.CreateTextBox("id", "id", 0, True, False)
            dgv_Grade.Columns.Item("name").AutoSizeMode = Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
            dgv_Grade.AllowUserToAddRows = False
            dgv_Grade.MultiSelect = False
            dgv_Grade.AllowUserToResizeRows = False
            dgv_Grade.ColumnHeadersHeight = 24
            dgv_Grade.AlternatingRowsDefaultCellStyle.BackColor = Color.Bisque
            Dt_SearchGrade = Dt_Grade.Copy()


        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
        Try
            ' Starting from an empty table means that if the fetch throws, Dt_ShiftGroup is an
            ' empty table rather than whatever it held before.
            Dt_ShiftGroup = New DataTable

            Using objMaster As New BCLWeldaRo.BCLCommonMaster(m_Variable.G_ConString, "SELECT_SHIFTGROUP", strDbType, 1)
                Dt_ShiftGroup = objMaster.GetMaster(0, strDbType).Tables("Master_info")
            End Using
            dgv_ShiftGroup.DataSource = Nothing
            dgv_ShiftGroup.DataSource = Dt_ShiftGroup
            dgv_ShiftGroup.CreateCheckBox("chk", "", 30, False, True, False, False)
            dgv_ShiftGroup.CreateTextBox("name", "Shift Group", 100, True, True)
            dgv_ShiftGroup.CreateTextBox("id", "id", 0, True, False)
            dgv_ShiftGroup.Columns.Item("name").AutoSizeMode = Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
            dgv_ShiftGroup.AllowUserToAddRows = False
            dgv_ShiftGroup.MultiSelect = False
            dgv_ShiftGroup.AllowUserToResizeRows = False
            dgv_ShiftGroup.ColumnHeadersHeight = 24
            dgv_ShiftGroup.AlternatingRowsDefaultCellStyle.BackColor = Color.Bisque
            Dt_SearchShiftGroup = Dt_ShiftGroup.Copy()

        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
        Try
            Dt_ShiftMst = New DataTable

            Using objMaster As New BCLWeldaRo.BCLCommonMaster(m_Variable.G_ConString, "SELECT_SHIFT", strDbType, 1)
                Dt_ShiftMst = objMaster.GetMaster(0, strDbType).Tables("Master_info")
            End Using
            dgv_Shift.DataSource = Nothing
            dgv_Shift.DataSource = Dt_ShiftMst
            ' The shift grid carries in and out times and the group name, and keeps both id and
            ' grp_id at width 0.
            dgv_Shift.CreateCheckBox("chk", "", 30, False, True, False, False)
            dgv_Shift.CreateTextBox("shift_name", "Shift Name", 100, True, True)
            dgv_Shift.CreateTextBox("shift_start", "In Time", 70, True, True)
            dgv_Shift.CreateTextBox("shift_end", "Out Time", 70, True, True)
            dgv_Shift.CreateTextBox("shift_group", "Shift Group", 100, True, True)
            dgv_Shift.CreateTextBox("id", "id", 0, True, False)
            dgv_Shift.CreateTextBox("grp_id", "grp_id", 0, True, False)
            dgv_Shift.Columns.Item("shift_group").AutoSizeMode = Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
            dgv_Shift.AllowUserToAddRows = False
            dgv_Shift.MultiSelect = False
            dgv_Shift.AllowUserToResizeRows = False
            dgv_Shift.ColumnHeadersHeight = 24
            dgv_Shift.AlternatingRowsDefaultCellStyle.BackColor = Color.Bisque
            Dt_SearchShiftMst = Dt_ShiftMst.Copy()

        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
        Dt_EmpGroup = New DataTable
        Using objUser As New BCLWeldaRo.BCLCommonMaster(m_Variable.G_ConString, "EMPCATEGORY_COMBO", strDbType, m_Variable.intGlobalUserID)
            Dt_EmpGroup = objUser.GetMaster(0, strDbType).Tables("Master_info")
        End Using
    End Sub
End Class
