' Runs the employee master form's event handlers for these areas: the earning and deduction grids,
' cascading address combos, Enter-to-Tab navigation, the photo picker, the leave and shift
' calendars, shift group selection, collapsible panels and dragging the form by its header. Saving
' the grids replaces this employee's allowance rows of one nature with the rows in a DataSet
' table. Each calendar menu item reads day numbers from the selected cells, builds dates in the
' displayed month, opens a modal entry form and then refills the grids. The blnDataLoad and
' blnFormLoad flags stop handlers from reacting while the form fills controls in code, and
' intMaxEmpId identifies the employee that every save and entry form works on.
Imports System.Data
Imports System.Text.RegularExpressions
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO


Partial Public Class frm_EmployeeMaster
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Attaches the TextBox_KeyPress filter and an 8-character limit to the editor of column 6
    ''' only. TxtBox is a form field, so it remembers the last editor that got the handler.
    ''' </summary>
    Private Sub dgv_Deduction_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgv_Deduction.EditingControlShowing
        Try
            If blnDataLoad = True Then
                Exit Sub
            End If
            ' The grid reuses one editing TextBox across cells, so the handler is removed first.
            ' Without this, each edit would add another KeyPress handler, and other columns would
            ' keep the filter added for column 6.
            If TxtBox IsNot Nothing Then
                RemoveHandler TxtBox.KeyPress, AddressOf TextBox_KeyPress
            End If
            ' The cast assumes column 6 edits through a TextBox. If another control is shown
            ' there, the cast throws and the Catch shows the message.
            If dgv_Deduction.CurrentCell.ColumnIndex = 6 Then
                TxtBox = CType(e.Control, System.Windows.Forms.TextBox)
                AddHandler TxtBox.KeyPress, AddressOf TextBox_KeyPress
                TxtBox.MaxLength = 8
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#Region "Earning"

    ''' <summary>
    ''' Unlocks the earning grid for editing. SaveAlw_Ded locks it again and re-enables this button.
    ''' </summary>
    Private Sub btn_AlwModify_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_AlwModify.Click
        btn_AlwSave.Enabled = True
        dgv_Earning.Enabled = True
        btn_AlwModify.Enabled = False
    End Sub

    Private Sub btn_DedModify_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_DedModify.Click
        btnDedSave.Enabled = True
        dgv_Deduction.Enabled = True
        btn_DedModify.Enabled = False
    End Sub

    ''' <summary>
    ''' Replaces this employee's emp_allowance_tra rows of one nature ("E" or "D") with the rows of
    ''' Ds_Alw_Ded.Tables(0). Both earnings and deductions share that table, and alw_nature tells
    ''' them apart. The button and grid reset at the end runs whether the user confirms or declines,
    ''' but it is skipped if an exception is caught.
    ''' </summary>
    Private Sub SaveAlw_Ded(ByVal strAlw_Nature As String, ByRef Ds_Alw_Ded As DataSet)
        Try
            Dim strDelReplaceQry As String = ""
            Dim blnInsertStatus As Boolean
            If MessageBox.Show(ConfirmationMessage(MessageBoxMessage.Update), GetCaption(Caption.Update), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                ' The database type is trimmed and upper-cased, so " sql " and "Access" both take
                ' this branch.
                If strDatabaseType.Trim.ToUpper = "SQL" Or strDatabaseType.Trim.ToUpper = "ACCESS" Then
                    ' The delete is limited to one employee and one nature, so saving earnings
                    ' leaves deductions untouched. Here the statement is only built; it is handed
                    ' to BulkInsert_tran below rather than run at this point.
                    strDelReplaceQry = "delete from emp_allowance_tra where employee_id=" & intMaxEmpId & " and alw_nature='" & strAlw_Nature & "'"
                Else
                    ' For every other database type, the old rows are deleted now through the
                    ' library, as a separate step before the insert below.
                    Using GetAlw As New BCLWeldaRo.BCLCommonMaster(G_ConString, "ALW", strDatabaseType, 1)
                        GetAlw.Delete_Allowance(intMaxEmpId, strAlw_Nature, strDatabaseType)
                    End Using
                End If

                Using BclBulk As New BCLWeldaRo.BCLDevice(G_ConString, 0, strDatabaseType)
                    If strDatabaseType.Trim.ToUpper = "SQL" Or strDatabaseType.Trim.ToUpper = "ACCESS" Then
                        blnInsertStatus = BclBulk.BulkInsert_tran(Ds_Alw_Ded.Tables(0), "emp_allowance_tra", strDelReplaceQry, strDatabaseType)
                    Else
                        blnInsertStatus = BclBulk.BulkRecordInsert(Ds_Alw_Ded.Tables(0), "emp_allowance_tra", strDatabaseType)
                    End If

                    ' One message reports the outcome of both delete and insert, based on the
                    ' Boolean the bulk call returns.
                    If blnInsertStatus Then
                        MessageBox.Show(ResultMessage(MessageBoxMessage.Update), GetCaption(Caption.Update), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        MessageBox.Show("Insert Earning Record Failed", "Try again", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End Using
            End If

            ' Any nature other than "E" (compared case-insensitively) is treated as a deduction
            ' here, so an unexpected value resets the deduction controls.
            If strAlw_Nature.ToUpper = "E" Then
                btn_AlwSave.Enabled = False
                dgv_Earning.Enabled = False
                btn_AlwModify.Enabled = True
            Else
                btnDedSave.Enabled = False
                dgv_Deduction.Enabled = False
                btn_DedModify.Enabled = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Passes "E" with DsAlw. The deduction button passes "D" with DsDed.
    ''' </summary>
    Private Sub btn_AlwSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_AlwSave.Click
        SaveAlw_Ded("E", DsAlw)
    End Sub
    Private Sub btnDedSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDedSave.Click
        SaveAlw_Ded("D", DsDed)
    End Sub

#End Region

    ''' <summary>
    ''' A country change refills the residential states and then the cities, because cities depend
    ''' on the newly chosen state. Fill_Same_Address then runs with the new values.
    ''' </summary>
    Private Sub ddl_Country_Res_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ddl_Country_Res.SelectedIndexChanged
        If blnDataLoad = True Then Exit Sub
        Fill_stateRes_Combo() : Fill_CityRes_Combo() : Fill_Same_Address()
    End Sub

    Private Sub ddl_State_Res_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ddl_State_Res.SelectedIndexChanged
        If blnDataLoad = True Then Exit Sub
        Fill_CityRes_Combo() : Fill_Same_Address()

    End Sub

    ''' <summary>
    ''' The permanent-address cascade does not call Fill_Same_Address, unlike the residential one.
    ''' </summary>
    Private Sub ddl_Country_Per_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ddl_Country_Per.SelectedIndexChanged
        If blnDataLoad = True Then Exit Sub
        Fill_statePer_Combo() : Fill_CityPer_Combo()
    End Sub

    ''' <summary>
    ''' Index 0 re-enables the DOC date, but only in new or edit mode, so browsing a record leaves
    ''' it disabled. Any other employment type sets DOC to 1900-01-01 and locks it.
    ''' </summary>
    Private Sub ddl_EmploymentType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ddl_EmploymentType.SelectedIndexChanged
        If ddl_EmploymentType.SelectedIndex = 0 Then
            If blnNew = True Or blnEdit = True Then
                dtp_DOC.Enabled = True
            End If
        Else
            dtp_DOC.Text = "1900-01-01" : dtp_DOC.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Leaving any residential address field re-runs Fill_Same_Address. The city combo below does
    ''' the same on selection, and it has no blnDataLoad check.
    ''' </summary>
    Private Sub txt_ResAdd1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_ResAdd1.Leave
        Fill_Same_Address()
    End Sub

    Private Sub txt_ResAdd2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_ResAdd2.Leave
        Fill_Same_Address()
    End Sub

    Private Sub ddl_City_Res_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ddl_City_Res.SelectedIndexChanged
        Fill_Same_Address()
    End Sub

    Private Sub txt_ResPincode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_ResPincode.Leave
        Fill_Same_Address()
    End Sub

    ''' <summary>
    ''' Turns Enter into a Tab press so focus moves to the next control in tab order. The other
    ''' KeyPress handlers below repeat this for their controls.
    ''' </summary>
    Private Sub ddl_Gender_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ddl_Gender.KeyPress
        If e.KeyChar = (ChrW(Keys.Enter)) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub dtp_DOB_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtp_DOB.KeyPress
        If e.KeyChar = (ChrW(Keys.Enter)) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub dtp_DOJ_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtp_DOJ.KeyPress
        If e.KeyChar = (ChrW(Keys.Enter)) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub dtp_DOC_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtp_DOC.KeyPress
        If e.KeyChar = (ChrW(Keys.Enter)) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub ddl_OTApply_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ddl_OTApply.KeyPress
        If e.KeyChar = (ChrW(Keys.Enter)) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub ddl_AutoShift_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ddl_AutoShift.KeyPress
        If e.KeyChar = (ChrW(Keys.Enter)) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub dtp_ResignDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtp_ResignDate.KeyPress
        If e.KeyChar = (ChrW(Keys.Enter)) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub dtp_Left_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtp_Left.KeyPress
        If e.KeyChar = (ChrW(Keys.Enter)) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' The filter limits the dialog to common image extensions. The picture box is cleared and the
    ''' old image disposed before the new file is checked, which releases its resources.
    ''' </summary>
    Private Sub LinkLbl_EMPImage_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLbl_EMPImage.LinkClicked
        Try
            OpenFileDialog1.Filter = "Image Files|*.gif;*.jpg;*.jpeg;*.bmp;*.wmf;*.png"
            If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim oldImage As System.Drawing.Image = pic_EmpImage.Image
                pic_EmpImage.Image = Nothing
                If oldImage IsNot Nothing Then oldImage.Dispose()
                Dim oFile As System.IO.FileInfo
                oFile = New System.IO.FileInfo(OpenFileDialog1.FileName)
                ' The size in KB is rounded up to the next whole number, so any file larger than
                ' 10,240 bytes becomes 11 or more and is rejected.
                Dim lngOfileSize As Long = CLng(Math.Ceiling(oFile.Length / 1024))

                ' A rejected file leaves the picture box empty and strFile unchanged.
                ' Image.FromFile keeps the chosen file open for as long as the image is alive.
                If lngOfileSize > 10 Then
                    MessageBox.Show("Image size should be less than 10 KB", "Size Is Too Large", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else
                    pic_EmpImage.Image = System.Drawing.Image.FromFile(OpenFileDialog1.FileName)
                    ' strFile keeps the path of the accepted image.
                    strFile = OpenFileDialog1.FileName
                    pic_EmpImage.BorderStyle = Windows.Forms.BorderStyle.Fixed3D
                End If

            End If
        Catch ex As Exception
            Call ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the leave entry form for the day range selected in dgv_LeaveCalender. Each cell's text
    ''' holds the day number before its first "-". Only the first and last selected cells are read,
    ''' and cells between them are ignored. Despite their names, columnindex and rowindex hold day
    ''' numbers.
    ''' </summary>
    Private Sub AssignShiftToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AssignShiftToolStripMenuItem.Click
        Dim dtEmployeeDt, dtEmployeeFromDate As DateTime
        Dim intDayFrom, intDayTo As Integer
        Dim selectedCellCount As Windows.Forms.DataGridViewSelectedCellCollection
        Dim FrLevEntry As frmLevEntry
        Dim columnindex, rowindex As Integer
        Dim parts1, parts2 As String()
        Try
            selectedCellCount = dgv_LeaveCalender.SelectedCells
            If selectedCellCount.Count > 0 Then
                ' SelectedCells does not follow click order, so the two day numbers are compared
                ' and swapped. For example, cells "12-..." and "5-..." in either order give day 5
                ' to day 12.
                parts1 = selectedCellCount(0).Value.ToString.ToString.Split("-")
                parts2 = selectedCellCount(selectedCellCount.Count - 1).Value.ToString.Trim.Split("-")
                ' The trimmed text is converted to Integer implicitly. Text that is not numeric,
                ' or an empty or Nothing cell value, throws and shows "Invalid Date Selection".
                columnindex = parts1(0).Trim
                rowindex = parts2(0).Trim
                If rowindex > columnindex Then
                    intDayFrom = columnindex : intDayTo = rowindex
                Else
                    intDayFrom = rowindex : intDayTo = columnindex
                End If
                ' A day beyond the month's length, such as 31 in a 30-day month, makes the
                ' DateTime constructor throw, and the same message is shown.
                dtEmployeeFromDate = New DateTime(dtp_CalenderMonth.Value.Year, dtp_CalenderMonth.Value.Month, intDayFrom)
                dtEmployeeDt = New DateTime(dtp_CalenderMonth.Value.Year, dtp_CalenderMonth.Value.Month, intDayTo)
                FrLevEntry = New frmLevEntry("NEW", "Employee Leave Entry", intMaxEmpId.ToString, Nothing, "LEAVEFROM_EMP", dtEmployeeFromDate, dtEmployeeDt, strEmployeeName, intLeaveGroup, strDatabaseType)
                FrLevEntry.ShowInTaskbar = False
                FrLevEntry.ShowDialog()
                ' The modal form may have changed leave data, so both views are refilled after it
                ' closes. The "opening" column is then made read-only again.
                Fill_LeaveGrid() : Fill_LeaveCalender()
                dgv_LeaveDetail.Columns("opening").ReadOnly = True
            End If
        Catch ex As Exception
            MsgBox("Invalid Date Selection", MsgBoxStyle.Critical)

        End Try
    End Sub

    ''' <summary>
    ''' Works like the leave item above but opens the form in ONDUTYFROM_EMP mode. The year, month
    ''' and day are passed as strings and converted back to integers implicitly. Errors show the
    ''' exception's own message.
    ''' </summary>
    Private Sub AssignOnDutyToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AssignOnDutyToolStripMenuItem.Click
        Dim dtEmployeeDt, dtEmployeeFromDate As DateTime
        Dim intDayFrom, intDayTo As Integer

        Dim selectedCellCount As Windows.Forms.DataGridViewSelectedCellCollection
        Dim dtFromDate, dtToDate As DateTime
        Dim FrLevEntry As frmLevEntry
        Dim ColumnInIndex, rowindex As Integer
        Dim parts1, parts2 As String()
        Try
            selectedCellCount = dgv_LeaveCalender.SelectedCells
            If selectedCellCount.Count > 0 Then
                parts1 = selectedCellCount(0).Value.ToString.ToString.Split("-")
                parts2 = selectedCellCount(selectedCellCount.Count - 1).Value.ToString.Trim.Split("-")

                ColumnInIndex = parts1(0).Trim
                rowindex = parts2(0).Trim
                If rowindex > ColumnInIndex Then
                    intDayFrom = ColumnInIndex : intDayTo = rowindex
                Else
                    intDayFrom = rowindex : intDayTo = ColumnInIndex
                End If
                dtFromDate = New DateTime(dtp_CalenderMonth.Value.Year.ToString, dtp_CalenderMonth.Value.Month.ToString, intDayFrom.ToString)
                dtEmployeeFromDate = dtFromDate
                dtToDate = New DateTime(dtp_CalenderMonth.Value.Year.ToString, dtp_CalenderMonth.Value.Month.ToString, intDayTo.ToString)
                dtEmployeeDt = dtToDate
                FrLevEntry = New frmLevEntry("NEW", "Employee On Duty Entry", intMaxEmpId.ToString, Nothing, "ONDUTYFROM_EMP", dtEmployeeFromDate, dtEmployeeDt, strEmployeeName, intLeaveGroup, strDatabaseType)
                FrLevEntry.ShowInTaskbar = False
                FrLevEntry.ShowDialog()
                Fill_LeaveGrid() : Fill_LeaveCalender()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the entry form in MODIFY mode with LEAVE_DELETE and no dates, so the form itself
    ''' chooses the entries. The leave views are refilled afterwards.
    ''' </summary>
    Private Sub DeleteShiftToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeleteShiftToolStripMenuItem.Click

        Try
            Dim LvEntry As frmLevEntry
            LvEntry = New frmLevEntry("MODIFY", "Employee On Duty Entry", intMaxEmpId.ToString, Nothing, "LEAVE_DELETE", Nothing, Nothing, strEmployeeName, intLeaveGroup, strDatabaseType)
            LvEntry.ShowInTaskbar = False
            LvEntry.ShowDialog()
            Fill_LeaveGrid() : Fill_LeaveCalender()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same as above, but in OD_DELETE mode for on-duty entries.
    ''' </summary>
    Private Sub DeleteODToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeleteODToolStripMenuItem.Click
        Try
            Dim LvEntry As frmLevEntry
            LvEntry = New frmLevEntry("MODIFY", "Employee On Duty Entry", intMaxEmpId.ToString, Nothing, "OD_DELETE", Nothing, Nothing, strEmployeeName, intLeaveGroup, strDatabaseType)
            LvEntry.ShowInTaskbar = False
            LvEntry.ShowDialog()
            Fill_LeaveGrid() : Fill_LeaveCalender()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Setting Value raises dtp_ShiftMonth_ValueChanged, which already refills the calendar and
    ''' schedule combo, so Fill_Combo_ShiftSchedule runs twice per click. The previous-month button
    ''' does the same but has no Try block.
    ''' </summary>
    Private Sub btn_ShiftMonthNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ShiftMonthNext.Click
        Try
            dtp_ShiftMonth.Value = dtp_ShiftMonth.Value.AddMonths(1)
            Fill_Combo_ShiftSchedule()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btn_ShiftMonthPrvs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ShiftMonthPre.Click
        dtp_ShiftMonth.Value = dtp_ShiftMonth.Value.AddMonths(-1)
        Fill_Combo_ShiftSchedule()
    End Sub

    Private Sub dtp_ShiftMonth_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtp_ShiftMonth.ValueChanged
        Fill_ShiftCalender() : Fill_Combo_ShiftSchedule()
    End Sub

    ''' <summary>
    ''' Assigns shifts by hand for a day range selected in dgv_ShiftCalender. It needs a roster id
    ''' from Col2 of the selected schedule item, and an empty combo or no selection gives 0, which
    ''' stops with a message. Day parsing and ordering work as in the leave menu items, but use
    ''' dtp_ShiftMonth for the year and month.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        Dim dtEmployeeDt, dtEmployeeFromDate As DateTime
        Dim intDayFrom, intDayTo As Integer
        Dim columnindex, rowindex As Integer
        Dim selectedCellCount As Windows.Forms.DataGridViewSelectedCellCollection
        Dim frmShift As frmManual_Shift
        Dim parts1, parts2 As String()
        Try
            If ddl_ShiftScheduler.Items.Count > 0 AndAlso ddl_ShiftScheduler.SelectedItem IsNot Nothing Then
                intRosterID = ddl_ShiftScheduler.SelectedItem.Col2
            Else
                intRosterID = 0
            End If

            If intRosterID = 0 Then
                MessageBox.Show("Shift Roster Pattern Not Found For Selected Employee", "Please Check Shift Roster", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            selectedCellCount = dgv_ShiftCalender.SelectedCells
            If selectedCellCount.Count > 0 Then
                parts1 = selectedCellCount(0).Value.ToString.ToString.Split("-")
                parts2 = selectedCellCount(selectedCellCount.Count - 1).Value.ToString.Trim.Split("-")
                columnindex = parts1(0).Trim
                rowindex = parts2(0).Trim
                If rowindex > columnindex Then
                    intDayFrom = columnindex : intDayTo = rowindex
                Else
                    intDayFrom = rowindex : intDayTo = columnindex
                End If
                dtEmployeeFromDate = New DateTime(dtp_ShiftMonth.Value.Year, dtp_ShiftMonth.Value.Month, intDayFrom)
                dtEmployeeDt = New DateTime(dtp_ShiftMonth.Value.Year, dtp_ShiftMonth.Value.Month, intDayTo)
                frmShift = New frmManual_Shift(intRosterID, intShiftGroup, intMaxEmpId.ToString, dtEmployeeFromDate, dtEmployeeDt, strDatabaseType)
                frmShift.ShowInTaskbar = False
                frmShift.ShowDialog()
                Fill_ShiftCalender()
            End If
        Catch ex As Exception
            ' Every failure, including ones unrelated to dates, shows the invalid date message.
            MessageBox.Show("Invalid Date Selection.....", "Please Select Valid Date Range", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Draws a one-pixel blue border only when the sender is this form, matched by name. The width
    ''' and height are reduced by 1 because DrawRectangle includes the right and bottom edges. It
    ''' also forces a full garbage collection on each call, and since it has no Handles clause, it
    ''' runs only where attached with AddHandler.
    ''' </summary>
    Private Sub BorderPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim cntrl As Control = CType(sender, Control)
        If (cntrl.Name = Me.Name) Then
            Dim gfx As Graphics = e.Graphics
            Using borderPen As New Pen(Color.Blue)
                Dim rect As New Rectangle(0, 0, Me.Width - 1, Me.Height - 1)
                gfx.DrawRectangle(borderPen, rect)
            End Using
        End If
        System.GC.Collect()
    End Sub

    ''' <summary>
    ''' Has an event-handler signature so it can be attached to events. It repaints the whole form,
    ''' including the border from BorderPaint.
    ''' </summary>
    Private Sub Invalidate(ByVal sender As Object, ByVal e As EventArgs)
        MyBase.Invalidate()
    End Sub

    ''' <summary>
    ''' Releasing the mouse capture and sending WM_NCLBUTTONDOWN with HT_CAPTION makes Windows treat
    ''' a press on the header panel as a press on the title bar, so the borderless form can be
    ''' dragged.
    ''' </summary>
    Private Sub lbl_Header_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnl_Header.MouseDown
        ReleaseCapture()
        SendMessage(Me.Handle, WM_NCLBUTTONDOWN, HT_CAPTION, 0)
    End Sub

    ''' <summary>
    ''' Records the group text before the user changes it. SelectedIndexChanged compares this value
    ''' to decide whether to clear the shift in edit mode.
    ''' </summary>
    Private Sub ddl_ShiftGroup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ddl_ShiftGroup.Click
        If blnFormLoad = True Then
            Exit Sub
        End If

        strPrevShiftGrp = ddl_ShiftGroup.Text.Trim
    End Sub

    ''' <summary>
    ''' Reloads the shift and roster combos for the chosen shift group. The group's id and
    ''' applicable month come from Dt_ShiftGroup by name. Its shifts are fetched and rows with
    ''' grp_id 0 are dropped, and its rosters are filtered by employee category and group with a
    ''' "None" row added. The selection then depends on new or edit mode and the employee's saved
    ''' values.
    ''' </summary>
    Private Sub ddl_ShiftGroup_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ddl_ShiftGroup.SelectedIndexChanged
        Dim dtNewrow As DataRow
        Dim dtrslt() As DataRow
        Dim dtShiftgroupDate As Date
        Dim dtMaster As DataTable
        Try
            If blnFormLoad = True Then
                Exit Sub
            End If

            If ddl_ShiftGroup.Text.Trim.Length = 0 Then
                Exit Sub
            End If

            ' Single quotes in the name are doubled so the name is valid inside the
            ' DataTable.Select filter string.
            dtrslt = Dt_ShiftGroup.Select("name='" & ddl_ShiftGroup.Text.Trim.Replace("'", "''") & "'")

            ' If no row matches, intShiftGroup keeps whatever value it already had.
            If dtrslt.Length > 0 Then
                intShiftGroup = Val(dtrslt(0).Item("id"))
                dtShiftgroupDate = dtrslt(0).Item("Applicable_Month")
            End If

            If intShiftGroup = 0 Then
                Exit Sub
            End If

            Dt_ShiftMst = New DataTable

            dtMaster = New DataTable
            Using ObjMaster As New BCLWeldaRo.BCLCommonMaster(G_ConString, "SHIFTGROUPDTL", strDatabaseType, 1)
                dtMaster = ObjMaster.GetMasterById(intShiftGroup, dtShiftgroupDate, strDatabaseType).Tables("Master_info")
            End Using
            ' ToTable copies only the rows visible through the filter, so Dt_ShiftMst is a new
            ' table without grp_id 0 rows.
            dtMaster.DefaultView.RowFilter = "grp_id<>0"

            Dt_ShiftMst = dtMaster.DefaultView.ToTable

            ddl_ShiftEmp.SelectedIndex = -1
            ddl_ShiftEmp.Items.Clear()

            ddl_ShiftEmp.LoadingType = CustomComboBox.CaricamentoCombo.DynamicLoading
            ddl_ShiftEmp.SourceDataString = New String() {"name", "id", "start_time", "end_time"}
            ddl_ShiftEmp.SourceDataTable = Dt_ShiftMst

            ' New mode picks the first shift. In edit mode the shift is cleared only when a
            ' previous group was recorded and differs from the current one. VB treats a Nothing
            ' string as "", so any non-empty strPrevShiftGrp passes the Nothing test. Otherwise
            ' the saved shift name from row 0 of Dt_SelectedEmployee is restored, so that table
            ' needs at least one row.
            If blnNew = True And ddl_ShiftEmp.Items.Count > 0 Then
                ddl_ShiftEmp.SelectedIndex = 0
            ElseIf blnEdit = True And ddl_ShiftEmp.Items.Count > 0 And strPrevShiftGrp <> ddl_ShiftGroup.Text.Trim And strPrevShiftGrp <> Nothing Then
                ddl_ShiftEmp.Text = ""
            Else
                ddl_ShiftEmp.Text = Dt_SelectedEmployee.Rows(0).Item("Shift Name").ToString
            End If
            Dt_ShiftRosterFill = New DataTable
            Using objshift As New BCLWeldaRo.BCLCommonMaster(G_ConString, "FILL_COMBO_ROSTER", strDatabaseType, 1)
                ' All rosters are fetched and then narrowed on the client to the employee's
                ' category and this shift group.
                Dt_ShiftRosterFill = objshift.GetMaster(0, strDatabaseType).Tables("Master_info")
            End Using
            Dt_ShiftRosterFill.DefaultView.RowFilter = "category_id=" & intCategoryId.ToString & " and shift_grp_id=" & intShiftGroup.ToString & " "

            Dt_ShiftRoster = Dt_ShiftRosterFill.DefaultView.ToTable

            ddl_ShiftRoster.SelectedIndex = -1
            ddl_ShiftRoster.Items.Clear()

            ' Adds a "None" choice with id 0, so there is always at least one item. It is then
            ' ordered by id through SortTable before binding.
            dtNewrow = Dt_ShiftRoster.NewRow()
            dtNewrow.Item("id") = 0
            dtNewrow.Item("name") = "None"

            Dt_ShiftRoster.Rows.Add(dtNewrow)
            Dt_ShiftRoster.AcceptChanges()
            SortTable(Dt_ShiftRoster, "id")

            ddl_ShiftRoster.LoadingType = CustomComboBox.CaricamentoCombo.DynamicLoading
            ddl_ShiftRoster.SourceDataString = New String() {"name", "id", "start_date", "end_date"}
            ddl_ShiftRoster.SourceDataTable = Dt_ShiftRoster

            If blnNew = True And ddl_ShiftRoster.Items.Count > 0 Then
                ddl_ShiftRoster.SelectedIndex = 0
            ElseIf blnEdit = True And ddl_ShiftRoster.Items.Count = 1 Then
                ddl_ShiftRoster.Text = ""
                ddl_ShiftRoster.SelectedIndex = 0
            Else
                ddl_ShiftRoster.Text = Dt_SelectedEmployee.Rows(0).Item("Roster Name").ToString
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' In edit mode, F2 runs the same manual shift assignment as the context menu item.
    ''' </summary>
    Private Sub dgv_ShiftCalender_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgv_ShiftCalender.KeyDown
        Try
            If blnEdit = True Then
                If e.KeyCode = Keys.F2 Then
                    ToolStripMenuItem1_Click(sender, e)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Regenerates the employee code from the branch id in Col2 whenever the branch changes outside
    ''' data loading.
    ''' </summary>
    Private Sub ddl_Branch_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ddl_Branch.SelectedIndexChanged
        If blnDataLoad = True Then Exit Sub
        If ddl_Branch.SelectedItem Is Nothing Then Exit Sub
        EmpCodeGen(ddl_Branch.SelectedItem.Col2)
    End Sub

    ''' <summary>
    ''' The Created check skips changes made while the form is still being built. When expanded, the
    ''' parent sizes to its contents. When collapsed, it shrinks to the checkbox height plus 2
    ''' pixels, leaving only the checkbox visible.
    ''' </summary>
    Private Sub chk_GroupDtl_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_GroupDtl.CheckedChanged
        If Not Me.Created Then
            Exit Sub
        End If
        Dim ctrl As System.Windows.Forms.Control = CType(sender, System.Windows.Forms.Control).Parent
        Dim chkExpand As System.Windows.Forms.CheckBox = CType(sender, System.Windows.Forms.CheckBox)
        If chkExpand.Checked Then
            ctrl.AutoSize = True
            chkExpand.Text = "Group Details(-)"
        Else
            ctrl.AutoSize = False
            ctrl.Height = chk_GroupDtl.Height + 2
            chkExpand.Text = "Group Details(+)"
        End If
    End Sub

    Private Sub chk_DateDetails_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_DateDetails.CheckedChanged
        If Not Me.Created Then
            Exit Sub
        End If

        Dim ctrl As System.Windows.Forms.Control = CType(sender, System.Windows.Forms.Control).Parent
        Dim chkExpand As System.Windows.Forms.CheckBox = CType(sender, System.Windows.Forms.CheckBox)
        If chkExpand.Checked Then
            ctrl.AutoSize = True
            chkExpand.Text = "Date Details(-)"
        Else
            ctrl.AutoSize = False
            ' The collapsed height uses chk_GroupDtl's height, the same as the group panel.
            ctrl.Height = chk_GroupDtl.Height + 2
            chkExpand.Text = "Date Details(+)"
        End If
    End Sub

    ''' <summary>
    ''' A change of permanent state refills only the permanent cities.
    ''' </summary>
    Private Sub ddl_State_Per_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ddl_State_Per.SelectedIndexChanged
        If blnDataLoad = True Then Exit Sub
        Fill_CityPer_Combo()
    End Sub

    Private Sub dtp_Marriage_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtp_Marriage.KeyPress
        If e.KeyChar = (ChrW(Keys.Enter)) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub dtp_Retired_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtp_Retired.KeyPress
        If e.KeyChar = (ChrW(Keys.Enter)) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub
End Class
