' Prepares the employee master form for one of four call modes, read case-insensitively from
' strCallType: VIEW, NEW, MODIFY or ASSIGN. The Load handler fills combos, grids and calendars as
' each mode needs. It then enables or disables controls, so VIEW is read-only, NEW gets a
' generated employee code, MODIFY opens with the leave, allowance and deduction grids locked
' behind their Modify buttons, and ASSIGN shows only the leave tab. For a new record, LoadMaxEmpID
' must run before EmpCodeGen, because the code is built from intMaxEmpId using the branch's
' prefix, padding and suffix in Dt_Branch.
#Region " Namespaces "
Imports DalraBex.ModGeneral
#End Region

Partial Public Class frm_EmployeeMaster
    Inherits System.Windows.Forms.Form

#Region " Private Variable "

    'Dims



    'DIMS ENDS
#End Region

#Region " Form Properties "
    Private Sub frm_Employee_Master_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Stays True while setup runs and is set back to False when setup ends, even on an error.
            blnFormLoad = True

            ' Every mode starts with only the personal tab; ASSIGN later swaps it for the leave
            ' tab, and a strCallType matching none of the four modes leaves just this tab.
            tc_EmpDetails.TabPages.Clear()
            tc_EmpDetails.TabPages.Add(Tb_Personal_Info)
            strFile = ""

            ' The marriage-date label gets different text only when the serial number equals one
            ' of these two exact values.
            If m_Variable.strSerialNo = "F81746632" Or m_Variable.strSerialNo = "F71651669" Then
                Lbl_MarriageDt.Text = "Retired Previous"
            End If

            If strCallType.ToUpper = "VIEW" Then
                Fill_All_Combo()

                Fill_Data()
                FillCombo_Qualification()

                FillGrid_Qualification()

                FillGrid_Experience()

                Fill_LeaveGrid()
                Fill_LeaveCalender()

                Fill_ShiftCalender()

                Fill_AllowGrid()

                Fill_DedGrid()

                ' Enable_False runs after all data is filled, so the values stay visible while the
                ' controls are locked; the shift scheduler combo is then switched back on.
                Enable_False(Me)
                btn_Save.Enabled = False
                LinkLbl_EMPImage.Enabled = False
                LinkLbl_EMPImage.Visible = False
                lbl_SelectedEmpLbl.Visible = True
                lbl_SelectesEmp.Visible = True
                lbl_SelectesEmp.Text = strEmployeeName
                lbl_SelectesEmp.Refresh()

                ContextMenuStripLeave.Visible = False

                ddl_ShiftScheduler.Enabled = True
                Fill_Combo_ShiftSchedule()

                ddl_OTApply.Enabled = False
                ddl_AutoShift.Enabled = False

                Grp_Earning.Enabled = False
                Grp_Deduction.Enabled = False
                Grp_LeaveAssign.Enabled = False
                Grp_LeaveDetails.Enabled = False
                Grp_Qualification.Enabled = False
                Grp_Experience.Enabled = False

                btn_Roster.Enabled = False

                chk_SameAddress.Enabled = False

            ElseIf strCallType.ToUpper = "NEW" Then
                ' The blnNew/blnEdit pair records the mode for the code that follows; EmpCodeGen
                ' generates a code only while blnNew is True.
                blnNew = True
                blnEdit = False
                Fill_All_Combo()
                Clear_Control(Me)
                ' Must run before EmpCodeGen below, which builds both the employee code and the
                ' card number from intMaxEmpId.
                intMaxEmpId = LoadMaxEmpID()

                FillCombo_Qualification()
                FillGrid_Qualification()
                FillGrid_Experience()

                Disable_Buttons()
                Fill_LeaveGrid()
                Fill_ShiftCalender()
                Grp_Earning.Enabled = False
                Grp_Deduction.Enabled = False
                Grp_Qualification.Enabled = False

                Grp_Experience.Enabled = False

                btn_SaveLeave.Enabled = False
                btn_ModifyLeave.Enabled = False
                Get_Master_Id()
                EmpCodeGen(intBranchId)

                ddl_ShiftScheduler.Enabled = True

                ' Index 1 of the auto-shift and marital-status combos assumes each has at least
                ' two items; a shorter list raises an error that the Catch shows as a message.
                ddl_OTApply.SelectedIndex = 0
                ddl_AutoShift.SelectedIndex = 1

                If ddl_ShiftRoster.Items.Count > 0 Then
                    ddl_ShiftRoster.SelectedIndex = 0
                End If

                ddl_MaritalStatus.SelectedIndex = 1
                dtp_DOB.Text = "01/01/1900"
                dtp_Marriage.Text = "01/01/1900"
                dtp_Retired.Text = "01/01/1900"
                LinkLbl_EMPImage.Enabled = False
                LinkLbl_EMPImage.Visible = False
                pic_EmpImage.Visible = False


                ContextMenuStripLeave.Visible = False

                ddl_LeaveGroup.SelectedIndex = 0

                txt_CardNo.Focus()

                ddl_ShiftScheduler.Enabled = False
                Grp_ShiftDtl.Enabled = False
                Grp_LeaveAssign.Enabled = False
                dtp_Left.Enabled = False
                dtp_ResignDate.Enabled = False
                txt_ReasonResign.Enabled = False

                chk_AllTabs.Visible = False

                ' A new employee is always saved as active, and the box is locked so the user
                ' can't untick it.
                chk_EmpActive.Checked = True
                chk_EmpActive.Enabled = False



            ElseIf strCallType.ToUpper = "MODIFY" Then
                blnNew = False
                blnEdit = True

                ' chk_AllTabs is held True while the MODIFY data loads and is cleared again at the
                ' end of this branch.
                chk_AllTabs.Checked = True

                Fill_All_Combo()
                Fill_Data()

                FillCombo_Qualification()

                FillGrid_Qualification()

                FillGrid_Experience()

                Fill_LeaveGrid()
                Fill_LeaveCalender()

                Fill_ShiftCalender()


                Fill_AllowGrid()


                Fill_DedGrid()


                ' Picks the first roster only when the loaded record left the roster blank and
                ' there is at least one to choose.
                If ddl_ShiftRoster.Text.Trim.Length = 0 And ddl_ShiftRoster.Items.Count > 0 Then
                    ddl_ShiftRoster.SelectedIndex = 0
                End If

                ' Leave, allowance and deduction grids open locked; the user must press the
                ' matching Modify button before editing.
                btn_ModifyLeave.Enabled = True
                btn_SaveLeave.Enabled = False
                ddl_LeaveGroup.Enabled = False

                dgv_LeaveDetail.Columns("opening").ReadOnly = True
                dtp_ForYear.Enabled = False

                btn_AlwModify.Enabled = True
                btn_AlwSave.Enabled = False
                dgv_Earning.Enabled = False

                btn_DedModify.Enabled = True
                btnDedSave.Enabled = False
                dgv_Deduction.Enabled = False

                ddl_Branch.Focus()

                LinkLbl_EMPImage.Enabled = True
                LinkLbl_EMPImage.Visible = True
                lbl_SelectedEmpLbl.Visible = True
                lbl_SelectesEmp.Visible = True
                lbl_SelectesEmp.Text = strEmployeeName

                Fill_Combo_ShiftSchedule()
                ' The handler is called directly so the shift-group logic runs once for the value
                ' Fill_Data just loaded, without waiting for a user change.
                ddl_ShiftGroup_SelectedIndexChanged(sender, e)

                ' With no leave rows for the employee the leave calendar is disabled, since there
                ' is nothing to show in it.
                If Dt_EmpLeave.Rows.Count = 0 Then
                    dgv_LeaveCalender.Enabled = False
                Else
                    dgv_LeaveCalender.Enabled = True
                End If

                chk_AllTabs.Checked = False

            ElseIf strCallType.ToUpper = "ASSIGN" Then
                'Assign leaves

                tc_EmpDetails.TabPages.Clear()
                tc_EmpDetails.TabPages.Add(tb_Leave)

                lbl_SelectedEmpLbl.Visible = True
                lbl_SelectesEmp.Visible = True
                lbl_SelectesEmp.Text = strEmployeeName
                btn_Save.Enabled = False


                ' Both flags are raised only around Fill_All_Combo; blnNew is cleared straight
                ' after, so the leave grid and calendar load with only blnEdit set.
                blnNew = True
                blnEdit = True

                Fill_All_Combo()

                blnNew = False

                Fill_LeaveGrid()
                Fill_LeaveCalender()

                btn_ModifyLeave.Enabled = True
                btn_SaveLeave.Enabled = False
                ddl_LeaveGroup.Enabled = False

                dgv_LeaveDetail.Columns("opening").ReadOnly = True
                dtp_ForYear.Enabled = False

                If Dt_EmpLeave.Rows.Count = 0 Then
                    dgv_LeaveCalender.Enabled = False
                Else
                    dgv_LeaveCalender.Enabled = True
                End If

            End If

            ' Applied after every mode, so these combos accept only listed items whatever branch
            ' ran.
            ddl_Company.DropDownStyle = CustomComboBox.CustomDropDownStyle.DropDownList
            ddl_Country_Res.DropDownStyle = CustomComboBox.CustomDropDownStyle.DropDownList
            ddl_State_Res.DropDownStyle = CustomComboBox.CustomDropDownStyle.DropDownList
            ddl_City_Res.DropDownStyle = CustomComboBox.CustomDropDownStyle.DropDownList
            ddl_Country_Per.DropDownStyle = CustomComboBox.CustomDropDownStyle.DropDownList
            ddl_State_Per.DropDownStyle = CustomComboBox.CustomDropDownStyle.DropDownList
            ddl_City_Per.DropDownStyle = CustomComboBox.CustomDropDownStyle.DropDownList
            ddl_MaritalStatus.DropDownStyle = CustomComboBox.CustomDropDownStyle.DropDownList
            ddl_EmploymentType.DropDownStyle = CustomComboBox.CustomDropDownStyle.DropDownList
            ddl_EmpGroup.DropDownStyle = CustomComboBox.CustomDropDownStyle.DropDownList
            ddl_ShiftGroup.DropDownStyle = CustomComboBox.CustomDropDownStyle.DropDownList
            ddl_ShiftRoster.DropDownStyle = CustomComboBox.CustomDropDownStyle.DropDownList
            ddl_HolidayGroup.DropDownStyle = CustomComboBox.CustomDropDownStyle.DropDownList
            ddl_Gender.DropDownStyle = CustomComboBox.CustomDropDownStyle.DropDownList
            ddl_ShiftScheduler.DropDownStyle = CustomComboBox.CustomDropDownStyle.DropDownList

            ' BorderPaint draws on each Paint; invalidating on Resize forces a full repaint so the
            ' border follows the new size.
            AddHandler Me.Paint, New PaintEventHandler(AddressOf BorderPaint)
            AddHandler Me.Resize, New System.EventHandler(AddressOf Me.Invalidate)

        Catch ex As Exception
            ' Any error in setup is only shown; the form stays open with whatever was filled
            ' before the failure.
            MsgBox(ex.Message)
        Finally
            blnFormLoad = False
        End Try
    End Sub

    ''' <summary>
    ''' Builds the code as prefix + intMaxEmpId padded to numeric_width + suffix, e.g. prefix "EMP",
    ''' width 5, pad "0", id 42 gives "EMP00042"; it does nothing unless blnNew is True.
    ''' </summary>
    Private Sub EmpCodeGen(ByVal intBranch_Id As Integer)
        Try


            If blnNew = True Then
                Dim CodeGenAry() As DataRow
                ' Looks up the branch row by id in Dt_Branch; if none matches, the fallback below
                ' is used.
                CodeGenAry = Dt_Branch.Select("id=" & intBranch_Id.ToString & "")
                If CodeGenAry.Length > 0 Then
                    Dim padChar As String
                    ' A null pad character defaults to "0"; a null width becomes 0, and PadLeft
                    ' then leaves the number unpadded, as it does for any width below the digit
                    ' count.
                    padChar = IIf(IsDBNull(CodeGenAry(0).Item("pad_char")), "0", CodeGenAry(0).Item("pad_char"))

                    Dim prefix As String
                    prefix = IIf(IsDBNull(CodeGenAry(0).Item("prefix")), "", CodeGenAry(0).Item("prefix"))

                    Dim suffix As String
                    suffix = IIf(IsDBNull(CodeGenAry(0).Item("suffix")), "", CodeGenAry(0).Item("suffix"))

                    Dim numeric_width As Integer
                    numeric_width = Val(IIf(IsDBNull(CodeGenAry(0).Item("numeric_width")), 0, CodeGenAry(0).Item("numeric_width")))

                    Dim start_no As Integer
                    start_no = Val(IIf(IsDBNull(CodeGenAry(0).Item("start_no")), "", CodeGenAry(0).Item("start_no")))


                    ' Trim removes only outer spaces from the joined code; the card number is
                    ' always the bare id, e.g. "42".
                    txt_EmpId.Text = Trim(prefix & intMaxEmpId.ToString.PadLeft(numeric_width, padChar) & suffix)
                    txt_CardNo.Text = intMaxEmpId.ToString
                Else
                    ' Without a branch row the code is the id zero-padded to 8 digits, e.g. 42
                    ' gives "00000042".
                    txt_EmpId.Text = intMaxEmpId.ToString.PadLeft(8, "0")
                    txt_CardNo.Text = intMaxEmpId.ToString
                End If

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Turns off the modify, remove and save buttons of both the qualification and experience
    ''' sections; in the code shown it is called only for a new record.
    ''' </summary>
    Private Sub Disable_Buttons()
        btn_ModifyQ.Enabled = False
        btn_RemoveQ.Enabled = False
        btn_SaveQ.Enabled = False
        btn_ModifyE.Enabled = False
        btn_RemoveE.Enabled = False
        btn_SaveE.Enabled = False

    End Sub
#End Region

#Region " Utility Functions "
    ''' <summary>
    ''' Asks BCLCommonMaster for the highest master id of the "EMPMST" table; on an error the
    ''' message is shown and, since no value is assigned, the function returns 0, so a new code
    ''' would be built from 0.
    ''' </summary>
    Public Function LoadMaxEmpID() As Integer
        ' Using disposes the master object once the id is read, even if the call fails.
        Using objMaxId As New BCLWeldaRo.BCLCommonMaster(m_Variable.G_ConString, "EMPMST", strDatabaseType, 1L)
            Try
                LoadMaxEmpID = objMaxId.GetMaxMasterID(strDatabaseType)
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString)
            End Try
        End Using
    End Function
#End Region

End Class
