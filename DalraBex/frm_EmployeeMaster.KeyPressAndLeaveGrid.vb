' Handles events for the employee master form: it shows or hides detail tabs, copies the address,
' applies a chosen shift roster, moves focus on Enter, maps form tags to numeric form ids, flags
' mobile or email edits, edits the leave detail grid and colours the leave calendar. The leave
' grid handlers share state and depend on call order. CellEnter records the row's current opening
' and balance in intOpening and intBalanceLeave. EditingControlShowing connects the editor's
' KeyPress filter. CellEndEdit uses the recorded values to recompute the balance. Roster lookups
' store the id and dates in form fields before the schedule is written.
Imports Oracle.DataAccess.Client
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class frm_EmployeeMaster
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Skipped while blnDataLoad is set, so loading a record does not rebuild the tabs. Checked
    ''' shows all seven detail pages. Unchecked leaves only the personal info page.
    ''' </summary>
    Private Sub chk_AllTabs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_AllTabs.CheckedChanged
        Try
            If blnDataLoad = True Then Exit Sub
            If chk_AllTabs.Checked = True Then
                ' Clearing first makes the visible order always match the sequence of Add calls
                ' below.
                tc_EmpDetails.TabPages.Clear()
                tc_EmpDetails.TabPages.Add(Tb_Personal_Info)
                tc_EmpDetails.TabPages.Add(tb_EmpDtl)
                tc_EmpDetails.TabPages.Add(tb_AlwDed)
                tc_EmpDetails.TabPages.Add(tb_Leave)
                tc_EmpDetails.TabPages.Add(tb_Shift)
                tc_EmpDetails.TabPages.Add(tb_QualificationNExperience)
                tc_EmpDetails.TabPages.Add(tb_Communication)
            Else
                tc_EmpDetails.TabPages.Clear()
                tc_EmpDetails.TabPages.Add(Tb_Personal_Info)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Copies only when the box becomes checked. Unchecking leaves the copied fields as they are.
    ''' </summary>
    Private Sub chk_SameAddress_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_SameAddress.CheckedChanged
        If chk_SameAddress.Checked = True Then
            Fill_Same_Address()
        End If
    End Sub

    Private Sub btn_Roster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Roster.Click
        Try
            ' Doubling single quotes keeps the DataTable.Select filter valid. For example, a
            ' roster named O'Day becomes name='O''Day'.
            Dim dR() As DataRow = Dt_ShiftRoster.Select("name='" & ddl_ShiftRoster.Text.Trim.Replace("'", "''") & "'")
            If dR.Length > 0 Then
                ' If several rows share the name, the first match supplies the id.
                intRosterID = dR(0).Item("id")
                ' The dates are read only for a positive id. A zero id keeps whatever start and
                ' end dates the fields already held.
                If intRosterID > 0 Then
                    dtRosterStart = dR(0).Item("start_date")
                    dtRosterTill = dR(0).Item("end_date")
                End If
            Else
                ' No matching roster clears the id and sets both dates to 1 January 1900, so the
                ' apply step below is skipped.
                intRosterID = 0

                dtRosterStart = CDate("1900-01-01")
                dtRosterTill = CDate("1900-01-01")
            End If
            ' The schedule is applied only for a positive id and after the user confirms.
            ' AddShift_Schedule always runs before Fill_ShiftCalender.
            If intRosterID > 0 Then
                If MessageBox.Show("Are you sure to apply roster..", "Save Roster", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    AddShift_Schedule()
                    Fill_ShiftCalender()
                End If
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub ddl_ShiftEmp_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ddl_ShiftEmp.KeyPress
        ' Pressing Enter simulates Tab to move focus to the next control in tab order. The same
        ' pattern is repeated for each combo box, the date picker and the checkbox below.
        If e.KeyChar = ChrW(Keys.Return) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub


    Private Sub ddl_EmploymentType_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ddl_EmploymentType.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub ddl_EmpGroup_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ddl_EmpGroup.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub ddl_ShiftGroup_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ddl_ShiftGroup.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub ddl_HolidayGroup_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ddl_HolidayGroup.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub ddl_Company_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ddl_Company.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub ddl_MaritalStatus_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ddl_MaritalStatus.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub dtp_ForYear_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtp_ForYear.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub ddl_LeaveGroup_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ddl_LeaveGroup.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub ddl_ShiftRoster_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ddl_ShiftRoster.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub ddl_ShiftScheduler_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ddl_ShiftScheduler.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub ddl_Country_Res_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ddl_Country_Res.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub ddl_State_Res_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ddl_State_Res.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub ddl_City_Res_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ddl_City_Res.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub ddl_Country_Per_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ddl_Country_Per.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub ddl_State_Per_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ddl_State_Per.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub ddl_City_Per_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ddl_City_Per.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub chk_SameAddress_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles chk_SameAddress.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub ddl_PhysicalStatus_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ddl_PhysicalStatus.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' Get the System Form Id
    ''' </summary>
    Private Sub Get_FormId(ByVal FormTag As String)
        Try
            ' The tag is upper-cased, so matching ignores case; for example, "city" gives 16. The
            ' ids are not contiguous. An unmatched tag leaves intFormID unchanged. A Nothing tag
            ' raises an exception that is caught and shown in a message box.
            Select Case FormTag.ToUpper
                Case "BRANCH"
                    intFormID = 1
                Case "CATEGORY"
                    intFormID = 2
                Case "BLOODGROUP"
                    intFormID = 3
                Case "RELIGION"
                    intFormID = 4
                Case "NATIONALITY"
                    intFormID = 5
                Case "SOCIALSTATUS"
                    intFormID = 6
                Case "LEAVE_APPROVAL"
                    intFormID = 7
                Case "DEPARTMENT"
                    intFormID = 8
                Case "DESIGNATION"
                    intFormID = 9
                Case "GRADE"
                    intFormID = 10
                Case "LEAVETYPE"
                    intFormID = 11
                Case "QUALIFICATION"
                    intFormID = 12
                Case "COMPMST"
                    intFormID = 13
                Case "COUNTRY"
                    intFormID = 14
                Case "STATE"
                    intFormID = 15
                Case "CITY"
                    intFormID = 16
                Case "EMPMST"
                    intFormID = 17
                Case "HOLIDAYGROUP"
                    intFormID = 18
                Case "HOLIDAYMST"
                    intFormID = 19
                Case "LEAVEGROUP"
                    intFormID = 20
                Case "SHIFT_SCHEDULE"
                    intFormID = 21
                Case "DEVICE"
                    intFormID = 28
                Case "SHIFTGROUP"
                    intFormID = 31
                Case "SHIFTMASTER"
                    intFormID = 44
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub txt_MobileNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_MobileNo.TextChanged
        ' Only edits made after blnFormLoad is cleared count as user changes, so filling the box
        ' during load does not set the flag.
        If blnFormLoad = False Then
            blnChangeMobEmail = True
        End If
    End Sub

    Private Sub txt_Email_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Email.TextChanged
        ' Mobile and email share one flag, so a change to either one sets it.
        If blnFormLoad = False Then
            blnChangeMobEmail = True
        End If
    End Sub

    Private Sub dgv_LeaveDetail_CellEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_LeaveDetail.CellEnter
        Try
            ' The grid row index is used directly as the Dt_EmpLeave row index, so the grid rows
            ' must stay in the same order as the table rows.
            Dim intRow As Integer = dgv_LeaveDetail.CurrentCell.RowIndex
            ' DBNull becomes 0. These values are the pre-edit baseline that CellEndEdit uses to
            ' recompute the balance.
            intBalanceLeave = IIf(IsDBNull(Dt_EmpLeave.Rows.Item(intRow).Item("balance")) = True, 0, Dt_EmpLeave.Rows.Item(intRow).Item("balance"))
            intOpening = IIf(IsDBNull(Dt_EmpLeave.Rows.Item(intRow).Item("opening")) = True, 0, Dt_EmpLeave.Rows.Item(intRow).Item("opening"))
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try

    End Sub

    Private Sub TextBox_Leave_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        ' The editing TextBox is reused for other columns while this handler stays attached, so
        ' filtering applies only to column 4.
        If dgv_LeaveDetail.CurrentCell.ColumnIndex = 4 Then
            Dim txtString As String = TxtBox.Text
            ' Allows a single decimal point, digits and control keys such as Backspace, and
            ' rejects everything else. For example, typing "2.5" is accepted, but a second "." is
            ' blocked.
            If e.KeyChar = "." And Not txtString.Contains(".") Then
                e.Handled = False
            ElseIf Not (Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar)) Then
                e.Handled = True
            Else
                e.Handled = False
            End If
        End If
    End Sub

    Private Sub dgv_LeaveDetail_EditingControlShowing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgv_LeaveDetail.EditingControlShowing
        Try
            ' Only the opening column, index 4, gets the numeric editor setup.
            If dgv_LeaveDetail.CurrentCell.ColumnIndex = 4 Then
                TxtBox = CType(e.Control, TextBox)
                ' A limit of five characters fits values such as "100.5".
                TxtBox.MaxLength = 5
                ' The grid reuses one editing control. Removing the handler before adding it keeps
                ' exactly one subscription, so each key is not filtered several times.
                RemoveHandler TxtBox.KeyPress, AddressOf TextBox_Leave_KeyPress
                AddHandler TxtBox.KeyPress, AddressOf TextBox_Leave_KeyPress
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub dgv_LeaveDetail_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_LeaveDetail.CellEndEdit
        Try

            Dim intColIdx As Integer = dgv_LeaveDetail.CurrentCell.ColumnIndex
            Dim intRowIdx As Integer = dgv_LeaveDetail.CurrentCell.RowIndex
            Dim intAlwdOpening As Decimal
            ' Column 4 is assumed to be the "opening" column that is read by name below.
            If intColIdx = 4 Then
                Dim intAlwdLeaves As Decimal = IIf(IsDBNull(dgv_LeaveDetail.Item("max_alwd", intRowIdx).Value), 0, dgv_LeaveDetail.Item("max_alwd", intRowIdx).Value)
                intAlwdOpening = IIf(IsDBNull(dgv_LeaveDetail.Item("opening", intRowIdx).Value), 0, dgv_LeaveDetail.Item("opening", intRowIdx).Value)

                ' An opening above 100 is rejected. The cell goes back to the opening recorded at
                ' CellEnter, and the balance then stays at its recorded value.
                If intAlwdOpening > 100 Then
                    MessageBox.Show("Please Enter Opening Leave  Less Than or  Equal To 100...", "Insufficient Data Entry   ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dgv_LeaveDetail.Item("opening", intRowIdx).Value = intOpening
                    intAlwdOpening = intOpening
                End If
                ' The balance moves by the change in opening. For example, with opening 10 and
                ' balance 6, a new opening of 12 gives (12 - 10) + 6 = 8.
                dgv_LeaveDetail.Item("balance", intRowIdx).Value = (intAlwdOpening - intOpening) + intBalanceLeave
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub dgv_LeaveDetail_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs)
        MessageBox.Show("show")
    End Sub

    ''' <summary>
    ''' Runs for every cell that is painted, so the colour table is scanned each time.
    ''' </summary>
    Private Sub dgv_LeaveCalender_CellFormatting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgv_LeaveCalender.CellFormatting
        Dim strLvBackColor As String = String.Empty
        Dim strLvForeColor As String = String.Empty
        ' Each colour row whose disp_name appears in the cell text overwrites the previous match,
        ' so the last matching row wins.
        For intI As Integer = 0 To Dt_Calender_color.Rows.Count - 1
            If e.Value.ToString().Trim().Contains(CStr(Dt_Calender_color.Rows(intI).Item("disp_name"))) Then
                strLvBackColor = CStr(Dt_Calender_color.Rows(intI).Item("leave_back_color"))
                strLvForeColor = CStr(Dt_Calender_color.Rows(intI).Item("leave_fore_color"))
            End If
        Next
        ' Colours are applied only to cells whose text contains "-". White backgrounds and black
        ' foregrounds are skipped, so those cells keep the grid's default style.
        If e.Value.ToString().Trim().Contains("-") Then
            If strLvBackColor <> "#FFFFFF" Then
                e.CellStyle.BackColor = ColorTranslator.FromHtml(strLvBackColor)
            End If
            If strLvForeColor <> "#000000" Then
                e.CellStyle.ForeColor = ColorTranslator.FromHtml(strLvForeColor)
            End If
        End If
    End Sub
End Class
