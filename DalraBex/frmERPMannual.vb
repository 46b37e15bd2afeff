' Lets the user pick employees, load their punch records for a date range from the SQL side into a
' second grid, and push those records in bulk into an Oracle table. Load reads the Oracle settings
' from an encrypted ini into ORA_ConString and ORA_TableName, fills the employee grid and lays a
' select-all check box over its first header cell. Apply hands the checked employee ids to
' CraeteStaticBulk_EmpTable and then calls Fill_PunchDetail, which fills tblDataSQL; Save reads
' tblDataSQL back and calls BulkInsert_ERP_ORACLE. The global strSerialNo picks one of three
' layouts in both Fill_PunchDetail and btn_Save_Click, so the column names each uses must agree.
' The two checkbox counters keep the header check box in step with the row check boxes.
Imports BCLWeldaRo
Imports System.IO
Imports System.Runtime.InteropServices

Public Class frmERPMannual

    ''' <summary>
    ''' Built by GetConnection and used only by btn_Save_Click; stays Nothing when the ini is
    ''' missing or cannot be parsed.
    ''' </summary>
    Dim ORA_ConString As String

    ''' <summary>
    ''' Set True by GetConnection once the ini exists, and False when it is missing or reading it
    ''' throws.
    ''' </summary>
    Private myactionStatus As Boolean
    ''' <summary>
    ''' blnLoad is True while Load builds the grid, so CellEnter and chk_AllEmp_CheckedChanged_1
    ''' ignore the events raised meanwhile; blnSort holds the direction of the next row_num sort.
    ''' </summary>
    Dim blnLoad, blnSort As Boolean
    Dim strSplitData() As String
    Dim ORA_strServerNm As String
    Dim ORA_strDbUserNm As String
    Dim ORA_strDbPassword As String
    Dim ORA_Oracle_Port As String
    Dim ORA_ServiceName As String
    Dim ORA_TableName As String

    ''' <summary>
    ''' Name of the employee-grid column the cursor last entered, set in dgv_EmpList_CellEnter and
    ''' passed to the search helper.
    ''' </summary>
    Dim strFieldNm As String
    Dim obj As BCLCommonMaster
    ''' <summary>
    ''' Punch rows loaded by Fill_PunchDetail and bound to dgv_Data; btn_Save_Click reads it and, in
    ''' its per-date branch, changes its DefaultView.RowFilter.
    ''' </summary>
    Dim tblDataSQL As New DataTable
    Dim Dt_SearchEmpList As New DataTable
    Dim Dt_EmpList As New DataTable
    ''' <summary>
    ''' Snapshot of the employee view that btn_Apply_Click filters to checked rows without touching
    ''' the bound table's own view.
    ''' </summary>
    Dim Dt_TempEmpList As New DataTable
    Dim dtEmp As New DataTable
    ''' <summary>
    ''' TotalCheckBoxes is the employee row count and TotalCheckedCheckBoxes how many rows are
    ''' ticked; the header box is checked exactly when the two are equal.
    ''' </summary>
    Dim TotalCheckBoxes As Integer = 0
    Dim TotalCheckedCheckBoxes As Integer = 0
    Dim HeaderCheckBox As CheckBox = Nothing
    ''' <summary>
    ''' True only while HeaderCheckBoxClick sets every row, so CellValueChanged skips per-row
    ''' counting and the counter is set in one step afterwards.
    ''' </summary>
    Dim IsHeaderCheckBoxClicked As Boolean = False
    ''' <summary>
    ''' Progress window; Apply and Save each create a new one and dispose it in their Finally, so it
    ''' closes even when loading or saving throws.
    ''' </summary>
    Dim df As New MyProgress

    ''' <summary>
    ''' Sending WM_NCLBUTTONDOWN with HT_CAPTION makes Windows treat a mouse press as one on the
    ''' title bar, which lets the header panel drag the form.
    ''' </summary>
    Public Const WM_NCLBUTTONDOWN As Integer = &HA1
    Public Const HT_CAPTION As Integer = &H2

    <DllImport("user32.dll", EntryPoint:="SendMessage")> _
    Public Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    End Function

    <DllImport("user32.dll", EntryPoint:="ReleaseCapture")> _
    Public Shared Function ReleaseCapture() As Boolean
    End Function

    ''' <summary>
    ''' Reads the ini from G_AplPath, decrypts it through ReadDecriptFile, splits it on '^' and
    ''' builds an Oracle connect descriptor; when the file is missing it warns and closes the form
    ''' instead.
    ''' </summary>
    Private Sub GetConnection()
        Try
            ''-------ORACLE Detail-----
            If Not File.Exists(G_AplPath & "\" & "Oraclestart_up.ini") Then
                myactionStatus = False
                MessageBox.Show("Oracle Db Setting ini not found", "Require", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Close()
                Exit Sub
            End If

            If File.Exists(G_AplPath & "\" & "Oraclestart_up.ini") Then
                myactionStatus = True
                ' The decrypted file holds six '^'-separated fields in this fixed order: server,
                ' user, password, port, service name, table. With fewer fields the index throws,
                ' the Catch reports it, and ORA_ConString stays Nothing.
                strSplitData = ReadDecriptFile(G_AplPath & "\" & "Oraclestart_up.ini").ToString.Split("^")
                If strSplitData.Length > 0 Then
                    If strSplitData.Length > 0 Then
                        ORA_strServerNm = strSplitData(0).ToString
                        ORA_strDbUserNm = strSplitData(1).ToString
                        ORA_strDbPassword = strSplitData(2).ToString
                        ORA_Oracle_Port = strSplitData(3).ToString
                        ORA_ServiceName = strSplitData(4).ToString
                        ORA_TableName = strSplitData(5).ToString

                    End If

                    ' Host, port and service name go straight into the descriptor, e.g. server
                    ' "dbhost" and port "1521" give (HOST=dbhost)(PORT=1521); a "Connection
                    ' Timeout" of 3600 is appended after the credentials.
                    ORA_ConString = "Data Source=(DESCRIPTION=(ADDRESS_LIST=(ADDRESS=(PROTOCOL=TCP)(HOST=" + ORA_strServerNm + ")(PORT=" + ORA_Oracle_Port + ")))(CONNECT_DATA=(SERVER=DEDICATED)(SERVICE_NAME=" + ORA_ServiceName + ")));User Id=" + ORA_strDbUserNm + ";Password=" + ORA_strDbPassword + ";Connection Timeout=3600;"
                End If
            End If
            ''-------------------------
        Catch ex As Exception
            myactionStatus = False
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Order matters: blnLoad is raised before the grid is built so cell events are ignored, and
    ''' the header check box must exist before its handlers are attached on the next lines.
    ''' </summary>
    Private Sub frmERPMannual_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            blnLoad = True
            btn_Save.Visible = False
            GetConnection()
            Fill_GridEmployee()

            AddHandler Me.Paint, AddressOf Me.BorderPaint
            AddHandler Me.Resize, AddressOf Me.Invalidate
            AddHeaderCheckBox()
            AddHandler HeaderCheckBox.KeyUp, AddressOf HeaderCheckBox_KeyUp
            AddHandler HeaderCheckBox.MouseClick, AddressOf HeaderCheckBox_MouseClick
            blnLoad = False
            ' Setting False and then True after blnLoad is cleared makes sure CheckedChanged runs
            ' with a real change, so every row gets chk=1; each row change fires CellValueChanged,
            ' so the counter, reset to 0 just before, counts up to the row total.
            chk_AllEmp.Checked = False
            TotalCheckBoxes = dgv_EmpList.RowCount
            TotalCheckedCheckBoxes = 0
            chk_AllEmp.Checked = True

            ' Once the rows are ticked this box is hidden, leaving the header check box as the
            ' visible select-all.
            chk_AllEmp.Visible = False

        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the employee master through BCLCommonMaster, binds it and defines the grid columns;
    ''' the result must carry a "chk" column and a table named "Master_info".
    ''' </summary>
    Private Sub Fill_GridEmployee()
        Try
            Using Obj1 = New BCLCommonMaster(G_ConString, "REP_EMP_LIST", "SQL", intGlobalUserID)
                Dt_EmpList = Obj1.GetMaster(0, "SQL").Tables("Master_info")
            End Using
            dgv_EmpList.DataSource = Nothing

            ' chk is moved to position 0 before binding because the header-box painting, the
            ' search and the key-press handlers all treat column 0 as the check column.
            Dt_EmpList.Columns("chk").SetOrdinal(0)
            dgv_EmpList.DataSource = Dt_EmpList
            dgv_EmpList.GridDateFormat = "dd/MM/yyyy"
            dgv_EmpList.CreateCheckBox("chk", "", 30, False, True, False, False)
            dgv_EmpList.CreateTextBox("Employee Code", "Employee Code", 110, True)
            dgv_EmpList.CreateTextBox("Card No", "Card No", 80, True)
            dgv_EmpList.CreateTextBox("Employee Name", "Employee Name", 150, True)
            dgv_EmpList.CreateTextBox("Father Name", "Father Name", 150, True)
            dgv_EmpList.CreateTextBox("Birth Date", "Birth Date", 80, True)
            dgv_EmpList.CreateTextBox("Joining Date", "Joining Date", 95, True)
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
            dgv_EmpList.CreateDatePicker("left_date", "left_date", 0, True, False, "MM/dd/yyyy")
            dgv_EmpList.CreateDatePicker("join_date", "join_date", 0, True, False, "MM/dd/yyyy")
            dgv_EmpList.CreateTextBox("row_num", "row_num", 0, True, False)
            dgv_EmpList.MultiSelect = False
            dgv_EmpList.AllowUserToResizeRows = False
            dgv_EmpList.ColumnHeadersHeight = 24
            ' Freezing chk keeps it, and the header check box drawn over it, in place when the
            ' grid scrolls sideways.
            dgv_EmpList.Columns("chk").Frozen = True
            dgv_EmpList.AlternatingRowsDefaultCellStyle.BackColor = Color.Bisque
            Dt_SearchEmpList = Dt_EmpList.Copy()
            ' Counters restart from the fresh row count; Load sets them again before ticking every
            ' row.
            TotalCheckBoxes = dgv_EmpList.RowCount
            TotalCheckedCheckBoxes = 0
            lbl_noemp.Text = dgv_EmpList.RowCount
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Collects the ids of ticked employees, stages them with CraeteStaticBulk_EmpTable, then shows
    ''' the progress window while Fill_PunchDetail loads punches.
    ''' </summary>
    Private Sub btn_Apply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Apply.Click
        Try
            ' DefaultView.ToTable copies rows in the current sort and search filter, so rows
            ' hidden by a search are left out even if ticked.
            Dt_TempEmpList = Dt_EmpList.DefaultView.ToTable
            Dim GradeEntry_ActiveFields() As String
            GradeEntry_ActiveFields = "chk,employee_id".Split(",")
            Dt_TempEmpList.DefaultView.RowFilter = "chk=1"
            ' Index 1 is "employee_id", giving a one-column table; distinct is False, so repeated
            ' ids are kept.
            dtEmp = Dt_TempEmpList.DefaultView.ToTable(String.Empty, False, GradeEntry_ActiveFields(1))
            If dtEmp.Rows.Count = 0 Then
                MessageBox.Show("Please Select Employee...", "Require", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            CraeteStaticBulk_EmpTable(dtEmp, "SQL")
            df = New MyProgress
            df.show_data("Please Wait ...Processing")
            Fill_PunchDetail()
        Catch ex As Exception
            ShowErrorMessage(ex)
        Finally
            df.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' The button doubles as Cancel once Fill_PunchDetail has loaded punches; Cancel clears the
    ''' punch grid and returns to selection instead of closing.
    ''' </summary>
    Private Sub btn_Exit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Exit.Click
        Try
            If btn_Exit.Text = "Cancel" Then
                dgv_Data.DataSource = Nothing
                btn_Apply.Enabled = True
                btn_Save.Enabled = False
                btn_Exit.Text = "Exit"
                Exit Sub
            Else
                Me.Close() : Me.Dispose()
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Pushes tblDataSQL to Oracle in the layout chosen by strSerialNo; the first branch inserts
    ''' one punch date at a time and stops at the first failure, the other two insert the whole
    ''' table in one call.
    ''' </summary>
    Private Sub btn_Save_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Save.Click
        Try

            Dim SaveStatus As Boolean
            Dim Dtnew As DateTime
            df = New MyProgress
            df.show_data("Please Wait ...Processing")
            If strSerialNo = "S21455573" Or strSerialNo.ToUpper = "S81352245" Then
                Dim dtblDetails As DataTable

                ''Step 1. Find  min Table Date from Grid
                dtblDetails = tblDataSQL.DefaultView.ToTable(True, "punch_date")
                SortTable(dtblDetails, "punch_date")

                ''Step2 . Outer Loop Strart By Min_date 
                For J As Integer = 0 To dtblDetails.Rows.Count - 1
                    Dim dtblDateWise As DataTable
                    Dtnew = "1900-01-01"
                    dtblDateWise = New DataTable
                    ''Step3 Declare Variable to Filter Resepect Dd-minDate
                    Dtnew = dtblDetails.Rows(J).Item("punch_date").ToString
                    ''Step4- Filter Resepect minDate Filter Employeewise
                    tblDataSQL.DefaultView.RowFilter = "punch_date= " & "'" & Dtnew.Date & "'"
                    dtblDateWise = tblDataSQL.DefaultView.ToTable
                    Using OBJCLS As New BCLCommonMaster(G_ConString, "", "SQL", 1)
                        ''Step5 Filter  BindDate Employee select etc
                        Dim dtblBindDate As DataTable
                        Dim ds3 As DataColumn
                        dtblBindDate = dtblDateWise.Copy
                        ds3 = New DataColumn("push_time", GetType(DateTime))
                        ' The default is taken once per date, so every row in one batch gets the
                        ' same push_time.
                        ds3.DefaultValue = Now()
                        dtblBindDate.Columns.Add(ds3)

                        If OBJCLS.BulkInsert_ERP_ORACLE(dtblBindDate, ORA_TableName, "tblPunch", ORA_ConString) Then
                            SaveStatus = True
                            btn_Save.Visible = False
                            dgv_Data.DataSource = Nothing

                        Else
                            SaveStatus = False
                            ' Leaving the loop keeps Dtnew at the failing date, which the failure
                            ' message below shows; dates already inserted stay inserted.
                            Exit For
                        End If
                    End Using
                Next

            ElseIf strSerialNo = "S81778174" Or strSerialNo = "S71447261" Then

                Dim dtblDetails As DataTable

                ''Step 1. Find  min Table Date from Grid
                dtblDetails = tblDataSQL.DefaultView.ToTable(True, "PUNCHTIME")
                SortTable(dtblDetails, "PUNCHTIME")
                Dim dtblDateWise As DataTable
                dtblDateWise = tblDataSQL.DefaultView.ToTable
                Using OBJCLS As New BCLCommonMaster(G_ConString, "", "SQL", 1)
                    ''Step5 Filter BindDate Employee select etc
                    Dim dtblBindDate As DataTable
                    dtblBindDate = dtblDateWise.Copy
                    ' Unlike the per-date branch, the full view goes across in one call, with an
                    ' empty third argument and no push_time column.
                    If OBJCLS.BulkInsert_ERP_ORACLE(dtblBindDate, ORA_TableName, "", ORA_ConString) Then
                        SaveStatus = True
                        btn_Save.Visible = False
                        dgv_Data.DataSource = Nothing
                    Else
                        SaveStatus = False
                    End If
                End Using

            ElseIf strSerialNo = "F12078297" Or strSerialNo = "S81778279" Then

                Dim dtblDetails As DataTable

                ''Step 1. Find  min Table Date from Grid
                dtblDetails = tblDataSQL.DefaultView.ToTable(True, "punch_Date")
                SortTable(dtblDetails, "punch_Date")

                Dim dtblDateWise As DataTable
                dtblDateWise = tblDataSQL.DefaultView.ToTable

                Using OBJCLS As New BCLCommonMaster(G_ConString, "", "SQL", 1)
                    ''Step5 Filter BindDate Employee select etc
                    Dim dtblBindDate As DataTable
                    dtblBindDate = dtblDateWise.Copy
                    If OBJCLS.BulkInsert_ERP_ORACLE(dtblBindDate, ORA_TableName, "", ORA_ConString) Then
                        SaveStatus = True
                        btn_Save.Visible = False
                        dgv_Data.DataSource = Nothing
                    Else
                        SaveStatus = False
                    End If
                End Using

            End If

            ' When strSerialNo matches no branch, SaveStatus keeps its default False and the
            ' failure message is shown.
            If SaveStatus Then
                MessageBox.Show("Data Successfully Saved", "Result", MessageBoxButtons.OK, MessageBoxIcon.Information)
                btn_Save.Visible = False
                dgv_Data.DataSource = Nothing
            Else
                MessageBox.Show("Data Successfully not Saved for dated : " & Dtnew & " ", "Result", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Catch ex As Exception
            ShowErrorMessage(ex)
        Finally
            df.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' A 15x15 check box is added as a child of the grid and starts checked; CellPainting later
    ''' moves it onto the chk header cell.
    ''' </summary>
    Private Sub AddHeaderCheckBox()
        HeaderCheckBox = New CheckBox
        HeaderCheckBox.Size = New Size(15, 15)

        dgv_EmpList.Controls.Add(HeaderCheckBox)
        HeaderCheckBox.Checked = True
    End Sub

    ''' <summary>
    ''' Row ticks are counted only when the change did not come from the header check box.
    ''' </summary>
    Private Sub dgvSelectAll_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_EmpList.CellValueChanged
        If IsHeaderCheckBoxClicked = False Then
            RowCheckBoxClick(CType(dgv_EmpList.Item(e.ColumnIndex, e.RowIndex), DataGridViewCheckBoxCell))
        End If
    End Sub

    ''' <summary>
    ''' Commits a check box edit at once, so CellValueChanged fires on the click rather than when
    ''' the cell loses focus.
    ''' </summary>
    Private Sub dgvSelectAll_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv_EmpList.CurrentCellDirtyStateChanged
        If TypeOf dgv_EmpList.CurrentCell Is DataGridViewCheckBoxCell Then
            dgv_EmpList.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If
    End Sub

    Private Sub HeaderCheckBox_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        HeaderCheckBoxClick(CType(sender, CheckBox))
    End Sub

    Private Sub HeaderCheckBox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Space Then
            HeaderCheckBoxClick(CType(sender, CheckBox))
        End If
    End Sub

    Private Sub dgvSelectAll_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles dgv_EmpList.CellPainting
        ' RowIndex -1 with column 0 is the chk header cell; the box is moved on every paint, so it
        ' follows resizing and scrolling.
        If e.RowIndex = -1 AndAlso e.ColumnIndex = 0 Then
            ResetHeaderCheckBoxLocation(e.ColumnIndex, e.RowIndex)
        End If
    End Sub

    Private Sub ResetHeaderCheckBoxLocation(ByVal ColumnIndex As Integer, ByVal RowIndex As Integer)
        'Get the column header cell bounds
        Dim oRectangle As Rectangle = dgv_EmpList.GetCellDisplayRectangle(ColumnIndex, RowIndex, True)

        Dim oPoint As New Point
        ' Centres the box with integer division: a 30-wide, 24-high header and a 15-pixel box give
        ' X = left + 7 + 1 and Y = top + 4 + 1.
        oPoint.X = oRectangle.Location.X + (oRectangle.Width - HeaderCheckBox.Width) \ 2 + 1
        oPoint.Y = oRectangle.Location.Y + (oRectangle.Height - HeaderCheckBox.Height) \ 2 + 1

        'Change the location of the CheckBox to make it stay on the header
        HeaderCheckBox.Location = oPoint
    End Sub

    ''' <summary>
    ''' Copies the header state to every row, then sets the counter straight to all rows or zero,
    ''' because per-row counting is skipped while the flag is up.
    ''' </summary>
    Private Sub HeaderCheckBoxClick(ByVal HCheckBox As CheckBox)
        IsHeaderCheckBoxClicked = True

        For Each Row As DataGridViewRow In dgv_EmpList.Rows
            CType(Row.Cells("chk"), DataGridViewCheckBoxCell).Value = HCheckBox.Checked
        Next

        ' RefreshEdit makes a cell that is currently being edited show the new value.
        dgv_EmpList.RefreshEdit()
        TotalCheckedCheckBoxes = IIf(HCheckBox.Checked, TotalCheckBoxes, 0)

        IsHeaderCheckBoxClicked = False
    End Sub

    ''' <summary>
    ''' Adjusts the tick counter by one and syncs the header box; setting HeaderCheckBox.Checked
    ''' here raises neither MouseClick nor KeyUp, so it does not re-run HeaderCheckBoxClick.
    ''' </summary>
    Private Sub RowCheckBoxClick(ByVal RCheckBox As DataGridViewCheckBoxCell)
        If RCheckBox IsNot Nothing Then
            'Modify counter;
            Dim IsChecked As Integer = IIf(IsDBNull(RCheckBox.Value) = True, 0, RCheckBox.Value)
            ' Ticks raise the counter up to TotalCheckBoxes and any other change lowers it down to
            ' 0; e.g. with 3 rows all ticked, unticking one gives 2 and clears the header, and
            ' ticking it again gives 3 and sets it.
            If IsChecked AndAlso TotalCheckedCheckBoxes < TotalCheckBoxes Then
                TotalCheckedCheckBoxes += 1
            ElseIf TotalCheckedCheckBoxes > 0 Then
                TotalCheckedCheckBoxes -= 1
            End If

            'Change state of the header CheckBox.
            If TotalCheckedCheckBoxes < TotalCheckBoxes Then
                HeaderCheckBox.Checked = False
            ElseIf TotalCheckedCheckBoxes = TotalCheckBoxes Then
                HeaderCheckBox.Checked = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Draws a one-pixel blue border only when the form itself paints; the rectangle is one pixel
    ''' smaller so its right and bottom edges fall inside the client area.
    ''' </summary>
    Private Sub BorderPaint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim ctrl As Control = CType(sender, Control)
        If ctrl.Name = Me.Name Then
            Using borderPen As New Pen(Color.Blue)
                e.Graphics.DrawRectangle(borderPen, New Rectangle(0, 0, Me.Width - 1, Me.Height - 1))
            End Using
        End If
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Hooked to Resize in Load so the whole form repaints and the border is redrawn at the new
    ''' size.
    ''' </summary>
    Private Sub Invalidate(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MyBase.Invalidate()
    End Sub

    Private Sub lbl_Header_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnl_Header.MouseDown, lbl_Header.MouseDown
        ReleaseCapture()
        SendMessage(Me.Handle, WM_NCLBUTTONDOWN, HT_CAPTION, 0)
    End Sub

    ''' <summary>
    ''' Clearing the text raises TextChanged, which re-runs the search with empty text.
    ''' </summary>
    Private Sub btn_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Clear.Click
        txt_Search.Text = String.Empty
    End Sub

    Private Sub txt_Search_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Search.TextChanged
        Try
            ' No search runs while the current cell is in the check column.
            If dgv_EmpList.RowCount > 0 Then
                If dgv_EmpList.CurrentCell.ColumnIndex = 0 Then
                    Exit Sub
                End If
            End If
            Search_Master_TextChanged(Dt_EmpList, dgv_EmpList, strFieldNm, txt_Search, Dt_EmpList)
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub dgv_EmpList_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_EmpList.CellEnter
        Try
            ' Events raised while Load builds the grid are ignored.
            If blnLoad Then Exit Try
            strFieldNm = dgv_EmpList.Columns.Item(e.ColumnIndex).Name
            lbl_Search.Text = "Search " & dgv_EmpList.Columns.Item(e.ColumnIndex).HeaderText
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub dgv_EmpList_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dgv_EmpList.KeyPress
        Try
            If dgv_EmpList.RowCount > 0 Then
                If dgv_EmpList.CurrentCell.ColumnIndex = 0 Then
                    Exit Sub
                End If
            End If
            ' Typing on the grid is forwarded into the search box by Data_Grid_KeyPress; a space
            ' is dropped while the box is empty, and keys on the check column are left to the
            ' grid.
            If txt_Search.Text.Length = 0 And e.KeyChar = " " Then Exit Sub
            Data_Grid_KeyPress(txt_Search, e.KeyChar)
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub dgv_EmpList_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv_EmpList.ColumnHeaderMouseClick
        Try
            ' Clicking the header of column 1 sorts by the hidden row_num column; blnSort starts
            ' False, so the first click sorts descending and each later click flips direction.
            If e.ColumnIndex = 1 Then
                If blnSort Then
                    dgv_EmpList.Sort(dgv_EmpList.Columns("row_num"), System.ComponentModel.ListSortDirection.Ascending)
                    blnSort = False
                Else
                    dgv_EmpList.Sort(dgv_EmpList.Columns("row_num"), System.ComponentModel.ListSortDirection.Descending)
                    blnSort = True
                End If
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub chk_AllEmp_CheckedChanged_1(sender As System.Object, e As System.EventArgs) Handles chk_AllEmp.CheckedChanged
        Try
            ' Ignored during Load; after Load this box is hidden, so the toggle in Load is what
            ' drives it.
            If blnLoad Then Exit Sub
            If chk_AllEmp.Checked = True Then
                For i As Integer = 0 To dgv_EmpList.Rows.Count - 1
                    dgv_EmpList("chk", i).Value = 1
                Next
            Else
                For i As Integer = 0 To dgv_EmpList.Rows.Count - 1
                    dgv_EmpList("chk", i).Value = 0
                Next
            End If
            dgv_EmpList.Refresh()
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Loads punches from the start of the from-day to the last second of the to-day; e.g. the same
    ''' day in both pickers spans 00:00:00 to 23:59:59 of that day.
    ''' </summary>
    Public Sub Fill_PunchDetail()
        Try

            Dim from_Date As New DateTime
            Dim to_date As New DateTime
            Dim year_frm As Integer = dtp_From.Value.Date.Year
            Dim month_frm As Integer = dtp_From.Value.Date.Month
            Dim dat_frm As Integer = dtp_From.Value.Date.Day
            from_Date = New DateTime(year_frm, month_frm, dat_frm, 0, 0, 0)

            Dim year_to As Integer = dt_to.Value.Date.Year
            Dim month_to As Integer = dt_to.Value.Date.Month
            Dim dat_to As Integer = dt_to.Value.Date.Day
            to_date = New DateTime(year_to, month_to, dat_to, 23, 59, 59)

            ' Each branch passes a different key string along with strstaticTable and sets up its
            ' own columns; the names used here must exist in what the query returns and match
            ' those btn_Save_Click reads.
            If strSerialNo = "S21455573" Or strSerialNo.ToUpper = "S81352245" Then
                Using cls = New BCLCommonMaster(G_ConString, "SAIL", "SQL", 1)
                    tblDataSQL = cls.GetERPDataFromSQL(from_Date, to_date, "SQL", strstaticTable).Tables("Master_info")
                End Using

                dgv_Data.DataSource = Nothing
                dgv_Data.CreateTextBox("employee_code", "Emp Code", 100)
                dgv_Data.CreateTextBox("punch_date", "Punch Date", 100)
                dgv_Data.CreateTextBox("in_time", "In Time", 150)
                dgv_Data.CreateTextBox("dev_in", "In Dev ID", 100)
                dgv_Data.CreateTextBox("out_time", "Out Time", 150)
                dgv_Data.CreateTextBox("dev_out", "Out Dev ID", 100)
                dgv_Data.Columns("dev_out").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                dgv_Data.DataSource = tblDataSQL

            ElseIf strSerialNo = "S81778174" Or strSerialNo = "S71447261" Then
                Using cls = New BCLCommonMaster(G_ConString, "SYRITRA", "SQL", 1)
                    tblDataSQL = cls.GetERPDataFromSQL(from_Date, to_date, "SQL", strstaticTable).Tables("Master_info")
                End Using

                dgv_Data.DataSource = Nothing
                dgv_Data.CreateTextBox("Card_Number", "Card Number", 300)
                dgv_Data.CreateTextBox("punch_Time", "Punch Time", 300)
                dgv_Data.Columns("punch_Time").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                dgv_Data.DataSource = tblDataSQL

            ElseIf strSerialNo = "F12078297" Or strSerialNo = "S81778279" Then
                Using cls = New BCLCommonMaster(G_ConString, "GARTETRO", "SQL", 1)
                    tblDataSQL = cls.GetERPDataFromSQL(from_Date, to_date, "SQL", strstaticTable).Tables("Master_info")
                End Using

                dgv_Data.DataSource = Nothing
                dgv_Data.CreateTextBox("Card_Number", "Card Number", 100)
                dgv_Data.CreateTextBox("Punch_Date", "Punch Date", 100)
                dgv_Data.CreateTextBox("Device_Id", "Device Id", 100)
                dgv_Data.Columns("punch_date").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                dgv_Data.DataSource = tblDataSQL
            End If

            ' Save appears only when punches were found.
            If tblDataSQL.Rows.Count > 0 Then
                btn_Save.Visible = True
            Else
                btn_Save.Visible = False
            End If

            dgv_Data.MultiSelect = False
            dgv_Data.AllowUserToResizeRows = False
            dgv_Data.ColumnHeadersHeight = 24
            dgv_Data.AlternatingRowsDefaultCellStyle.BackColor = Color.Bisque
            Lbl_TotRec.Text = "Total Record : " & dgv_Data.RowCount
            ' With rows, Apply is disabled and Exit becomes Cancel until btn_Exit_Click resets
            ' them; with none, the user is told and stays in selection.
            If dgv_Data.Rows.Count = 0 Then
                btn_Save.Enabled = False
                MessageBox.Show("Punch not found for selected criteria ", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                btn_Save.Enabled = True
                btn_Apply.Enabled = False
                btn_Exit.Text = "Cancel"
            End If
            ' Switches to the tab holding dgv_Data so the loaded punches are shown.
            TC_Filteration.SelectedTab = tb_spalier
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

End Class
