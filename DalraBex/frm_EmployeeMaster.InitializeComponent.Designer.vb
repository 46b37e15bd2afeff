Partial Class frm_EmployeeMaster
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ContextMenuStripLeave = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AssignShiftToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AssignOnDutyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteShiftToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteODToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStripShift = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ep = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.pnl_Header = New System.Windows.Forms.Panel()
        Me.lbl_Header = New System.Windows.Forms.Label()
        Me.lbl_SelectedEmpLbl = New System.Windows.Forms.Label()
        Me.lbl_SelectesEmp = New System.Windows.Forms.Label()
        Me.chk_AllTabs = New System.Windows.Forms.CheckBox()
        Me.btn_Save = New System.Windows.Forms.Button()
        Me.btn_Exit = New System.Windows.Forms.Button()
        Me.tc_EmpDetails = New System.Windows.Forms.TabControl()
        Me.Tb_Personal_Info = New System.Windows.Forms.TabPage()
        Me.tb_EmpDtl = New System.Windows.Forms.TabPage()
        Me.tb_Communication = New System.Windows.Forms.TabPage()
        Me.tb_AlwDed = New System.Windows.Forms.TabPage()
        Me.tb_Leave = New System.Windows.Forms.TabPage()
        Me.tb_Shift = New System.Windows.Forms.TabPage()
        Me.tb_QualificationNExperience = New System.Windows.Forms.TabPage()
        Me.Pnl_BasicInfo = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_EmpId = New CustomTextBox.CustomTextBox(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_CardNo = New CustomTextBox.CustomTextBox(Me.components)
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt_EmpFName = New CustomTextBox.CustomTextBox(Me.components)
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt_EmpLName = New CustomTextBox.CustomTextBox(Me.components)
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ddl_Gender = New CustomComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.dtp_DOB = New System.Windows.Forms.DateTimePicker()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.dtp_DOJ = New System.Windows.Forms.DateTimePicker()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ddl_EmploymentType = New CustomComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.dtp_DOC = New System.Windows.Forms.DateTimePicker()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txt_MachineCode = New CustomTextBox.CustomTextBox(Me.components)
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ddl_Company = New CustomComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ddl_Branch = New CustomComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.ddl_Department = New CustomComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.ddl_Designation = New CustomComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ddl_Grade = New CustomComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.ddl_EmpGroup = New CustomComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ddl_WeeklyOff_I = New CustomComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.ddl_WeeklyOff_II = New CustomComboBox()
        Me.chk_EmpActive = New System.Windows.Forms.CheckBox()
        Me.pic_EmpImage = New System.Windows.Forms.PictureBox()
        Me.LinkLbl_EMPImage = New System.Windows.Forms.LinkLabel()
        Me.pnl_GroupDtl = New System.Windows.Forms.Panel()
        Me.chk_GroupDtl = New System.Windows.Forms.CheckBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.ddl_ShiftGroup = New CustomComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.ddl_ShiftEmp = New CustomComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.ddl_ShiftRoster = New CustomComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.ddl_HolidayGroup = New CustomComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.ddl_OTApply = New CustomComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.ddl_AutoShift = New CustomComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.ddl_LeaveGroup = New CustomComboBox()
        Me.pnl_Date = New System.Windows.Forms.Panel()
        Me.chk_DateDetails = New System.Windows.Forms.CheckBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.dtp_ResignDate = New System.Windows.Forms.DateTimePicker()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.dtp_Left = New System.Windows.Forms.DateTimePicker()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.dtp_Retired = New System.Windows.Forms.DateTimePicker()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txt_ReasonResign = New CustomTextBox.CustomTextBox(Me.components)
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txt_FathFName = New CustomTextBox.CustomTextBox(Me.components)
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txt_FathLName = New CustomTextBox.CustomTextBox(Me.components)
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txt_MothFName = New CustomTextBox.CustomTextBox(Me.components)
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txt_MothLName = New CustomTextBox.CustomTextBox(Me.components)
        Me.Label34 = New System.Windows.Forms.Label()
        Me.ddl_MaritalStatus = New CustomComboBox()
        Me.Lbl_MarriageDt = New System.Windows.Forms.Label()
        Me.dtp_Marriage = New System.Windows.Forms.DateTimePicker()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txt_SpouFName = New CustomTextBox.CustomTextBox(Me.components)
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txt_SpouLName = New CustomTextBox.CustomTextBox(Me.components)
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txt_BirthPlace = New CustomTextBox.CustomTextBox(Me.components)
        Me.Label38 = New System.Windows.Forms.Label()
        Me.ddl_PhysicalStatus = New CustomComboBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.ddl_Blood_Grp = New CustomComboBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.ddl_Religion = New CustomComboBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.ddl_Social_Status = New CustomComboBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.ddl_Natinality = New CustomComboBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txt_BankName = New CustomTextBox.CustomTextBox(Me.components)
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txt_BankAC = New CustomTextBox.CustomTextBox(Me.components)
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txt_BankBranch = New CustomTextBox.CustomTextBox(Me.components)
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txt_IfscCode = New CustomTextBox.CustomTextBox(Me.components)
        Me.Label47 = New System.Windows.Forms.Label()
        Me.ddl_PayType = New CustomComboBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.txt_AadharNo = New CustomTextBox.CustomTextBox(Me.components)
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txt_PanNo = New CustomTextBox.CustomTextBox(Me.components)
        Me.Label50 = New System.Windows.Forms.Label()
        Me.txt_DrivingNo = New CustomTextBox.CustomTextBox(Me.components)
        Me.Pnl_AddressInfo = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.txt_ResAdd1 = New CustomTextBox.CustomTextBox(Me.components)
        Me.Label52 = New System.Windows.Forms.Label()
        Me.txt_ResAdd2 = New CustomTextBox.CustomTextBox(Me.components)
        Me.Label53 = New System.Windows.Forms.Label()
        Me.ddl_Country_Res = New CustomComboBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.ddl_State_Res = New CustomComboBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.ddl_City_Res = New CustomComboBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.txt_ResPincode = New CustomTextBox.CustomTextBox(Me.components)
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chk_SameAddress = New System.Windows.Forms.CheckBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.txt_PerAdd1 = New CustomTextBox.CustomTextBox(Me.components)
        Me.Label58 = New System.Windows.Forms.Label()
        Me.txt_PerAdd2 = New CustomTextBox.CustomTextBox(Me.components)
        Me.Label59 = New System.Windows.Forms.Label()
        Me.ddl_Country_Per = New CustomComboBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.ddl_State_Per = New CustomComboBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.ddl_City_Per = New CustomComboBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.txt_PerPincode = New CustomTextBox.CustomTextBox(Me.components)
        Me.Label63 = New System.Windows.Forms.Label()
        Me.txt_Phone = New CustomTextBox.CustomTextBox(Me.components)
        Me.Label64 = New System.Windows.Forms.Label()
        Me.txt_MobileNo = New CustomTextBox.CustomTextBox(Me.components)
        Me.Label65 = New System.Windows.Forms.Label()
        Me.txt_Email = New CustomTextBox.CustomTextBox(Me.components)
        Me.Label66 = New System.Windows.Forms.Label()
        Me.txt_EmergencyNo = New CustomTextBox.CustomTextBox(Me.components)
        Me.Label67 = New System.Windows.Forms.Label()
        Me.txt_ExtensionNo = New CustomTextBox.CustomTextBox(Me.components)
        Me.Grp_Earning = New System.Windows.Forms.GroupBox()
        Me.btn_AlwModify = New System.Windows.Forms.Button()
        Me.btn_AlwSave = New System.Windows.Forms.Button()
        Me.dgv_Earning = New CustomGridView.CustomGridView.CustomGridView(Me.components)
        Me.Grp_Deduction = New System.Windows.Forms.GroupBox()
        Me.btn_DedModify = New System.Windows.Forms.Button()
        Me.btnDedSave = New System.Windows.Forms.Button()
        Me.dgv_Deduction = New CustomGridView.CustomGridView.CustomGridView(Me.components)
        Me.Grp_LeaveDetails = New System.Windows.Forms.GroupBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.dtp_ForYear = New System.Windows.Forms.DateTimePicker()
        Me.btn_ModifyLeave = New System.Windows.Forms.Button()
        Me.btn_SaveLeave = New System.Windows.Forms.Button()
        Me.dgv_LeaveDetail = New CustomGridView.CustomGridView.CustomGridView(Me.components)
        Me.Grp_LeaveAssign = New System.Windows.Forms.GroupBox()
        Me.btn_PreMonth = New System.Windows.Forms.Button()
        Me.dtp_CalenderMonth = New System.Windows.Forms.DateTimePicker()
        Me.btn_NextMonth = New System.Windows.Forms.Button()
        Me.dgv_LeaveCalender = New CustomGridView.CustomGridView.CustomGridView(Me.components)
        Me.Grp_ShiftDtl = New System.Windows.Forms.GroupBox()
        Me.btn_ShiftMonthPre = New System.Windows.Forms.Button()
        Me.dtp_ShiftMonth = New System.Windows.Forms.DateTimePicker()
        Me.btn_ShiftMonthNext = New System.Windows.Forms.Button()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.ddl_ShiftScheduler = New CustomComboBox()
        Me.btn_Roster = New System.Windows.Forms.Button()
        Me.dgv_ShiftCalender = New CustomGridView.CustomGridView.CustomGridView(Me.components)
        Me.Grp_Qualification = New System.Windows.Forms.GroupBox()
        Me.btn_NewQ = New System.Windows.Forms.Button()
        Me.btn_ModifyQ = New System.Windows.Forms.Button()
        Me.btn_RemoveQ = New System.Windows.Forms.Button()
        Me.btn_SaveQ = New System.Windows.Forms.Button()
        Me.dgv_Qualification = New CustomGridView.CustomGridView.CustomGridView(Me.components)
        Me.Grp_Experience = New System.Windows.Forms.GroupBox()
        Me.btn_NewE = New System.Windows.Forms.Button()
        Me.btn_ModifyE = New System.Windows.Forms.Button()
        Me.btn_RemoveE = New System.Windows.Forms.Button()
        Me.btn_SaveE = New System.Windows.Forms.Button()
        Me.dgv_Experience = New CustomGridView.CustomGridView.CustomGridView(Me.components)
        Me.SuspendLayout()
        Me.ContextMenuStripLeave.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AssignShiftToolStripMenuItem, Me.AssignOnDutyToolStripMenuItem, Me.DeleteShiftToolStripMenuItem, Me.DeleteODToolStripMenuItem})
        Me.ContextMenuStripLeave.Name = "ContextMenuStripLeave"
        Me.AssignShiftToolStripMenuItem.Name = "AssignShiftToolStripMenuItem"
        Me.AssignShiftToolStripMenuItem.Text = "Assign Leave"
        Me.AssignOnDutyToolStripMenuItem.Name = "AssignOnDutyToolStripMenuItem"
        Me.AssignOnDutyToolStripMenuItem.Text = "Assign On Duty"
        Me.DeleteShiftToolStripMenuItem.Name = "DeleteShiftToolStripMenuItem"
        Me.DeleteShiftToolStripMenuItem.Text = "Delete Leave"
        Me.DeleteODToolStripMenuItem.Name = "DeleteODToolStripMenuItem"
        Me.DeleteODToolStripMenuItem.Text = "Delete On Duty"
        Me.ContextMenuStripShift.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1})
        Me.ContextMenuStripShift.Name = "ContextMenuStripShift"
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Text = "Assign Shift"
        Me.pnl_Header.Name = "pnl_Header"
        Me.pnl_Header.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl_Header.Location = New System.Drawing.Point(0, 0)
        Me.pnl_Header.Size = New System.Drawing.Size(900, 34)
        Me.pnl_Header.BackColor = System.Drawing.Color.FromArgb(64, 64, 64)
        Me.lbl_Header.Location = New System.Drawing.Point(4, 7)
        Me.lbl_Header.Name = "lbl_Header"
        Me.lbl_Header.Size = New System.Drawing.Size(220, 20)
        Me.lbl_Header.TabIndex = 0
        Me.lbl_Header.Text = "Employee Master"
        Me.lbl_Header.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lbl_Header.ForeColor = System.Drawing.Color.White
        Me.lbl_SelectedEmpLbl.Location = New System.Drawing.Point(240, 10)
        Me.lbl_SelectedEmpLbl.Name = "lbl_SelectedEmpLbl"
        Me.lbl_SelectedEmpLbl.Size = New System.Drawing.Size(70, 15)
        Me.lbl_SelectedEmpLbl.TabIndex = 1
        Me.lbl_SelectedEmpLbl.Text = "Employee :"
        Me.lbl_SelectesEmp.Location = New System.Drawing.Point(312, 10)
        Me.lbl_SelectesEmp.Name = "lbl_SelectesEmp"
        Me.lbl_SelectesEmp.Size = New System.Drawing.Size(250, 15)
        Me.lbl_SelectesEmp.TabIndex = 2
        Me.lbl_SelectesEmp.Text = ""
        Me.lbl_SelectedEmpLbl.ForeColor = System.Drawing.Color.White
        Me.lbl_SelectedEmpLbl.Visible = False
        Me.lbl_SelectesEmp.ForeColor = System.Drawing.Color.White
        Me.lbl_SelectesEmp.Visible = False
        Me.chk_AllTabs.Location = New System.Drawing.Point(580, 8)
        Me.chk_AllTabs.Name = "chk_AllTabs"
        Me.chk_AllTabs.Size = New System.Drawing.Size(130, 18)
        Me.chk_AllTabs.TabIndex = 3
        Me.chk_AllTabs.Text = "Show All Details"
        Me.chk_AllTabs.ForeColor = System.Drawing.Color.White
        Me.btn_Save.Location = New System.Drawing.Point(736, 1)
        Me.btn_Save.Name = "btn_Save"
        Me.btn_Save.Size = New System.Drawing.Size(80, 30)
        Me.btn_Save.TabIndex = 4
        Me.btn_Save.Text = "&Save"
        Me.btn_Save.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.btn_Save.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Save.ForeColor = System.Drawing.Color.White
        Me.btn_Save.Image = Global.DalraBex.My.Resources.Resources.Save_icon
        Me.btn_Save.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Save.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Exit.Location = New System.Drawing.Point(818, 1)
        Me.btn_Exit.Name = "btn_Exit"
        Me.btn_Exit.Size = New System.Drawing.Size(80, 30)
        Me.btn_Exit.TabIndex = 5
        Me.btn_Exit.Text = "E&xit"
        Me.btn_Exit.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.btn_Exit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Exit.ForeColor = System.Drawing.Color.White
        Me.btn_Exit.Image = Global.DalraBex.My.Resources.Resources.close
        Me.btn_Exit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Exit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tc_EmpDetails.Name = "tc_EmpDetails"
        Me.tc_EmpDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tc_EmpDetails.Location = New System.Drawing.Point(0, 34)
        Me.tc_EmpDetails.Size = New System.Drawing.Size(900, 566)
        Me.tc_EmpDetails.TabStop = False
        Me.Tb_Personal_Info.Name = "Tb_Personal_Info"
        Me.Tb_Personal_Info.Location = New System.Drawing.Point(4, 22)
        Me.Tb_Personal_Info.Size = New System.Drawing.Size(892, 540)
        Me.Tb_Personal_Info.Text = "Personal Info"
        Me.Tb_Personal_Info.AutoScroll = True
        Me.Tb_Personal_Info.UseVisualStyleBackColor = True
        Me.tb_EmpDtl.Name = "tb_EmpDtl"
        Me.tb_EmpDtl.Location = New System.Drawing.Point(4, 22)
        Me.tb_EmpDtl.Size = New System.Drawing.Size(892, 540)
        Me.tb_EmpDtl.Text = "Employee Details"
        Me.tb_EmpDtl.AutoScroll = True
        Me.tb_EmpDtl.UseVisualStyleBackColor = True
        Me.tb_Communication.Name = "tb_Communication"
        Me.tb_Communication.Location = New System.Drawing.Point(4, 22)
        Me.tb_Communication.Size = New System.Drawing.Size(892, 540)
        Me.tb_Communication.Text = "Communication"
        Me.tb_Communication.AutoScroll = True
        Me.tb_Communication.UseVisualStyleBackColor = True
        Me.tb_AlwDed.Name = "tb_AlwDed"
        Me.tb_AlwDed.Location = New System.Drawing.Point(4, 22)
        Me.tb_AlwDed.Size = New System.Drawing.Size(892, 540)
        Me.tb_AlwDed.Text = "Earning / Deduction"
        Me.tb_AlwDed.AutoScroll = True
        Me.tb_AlwDed.UseVisualStyleBackColor = True
        Me.tb_Leave.Name = "tb_Leave"
        Me.tb_Leave.Location = New System.Drawing.Point(4, 22)
        Me.tb_Leave.Size = New System.Drawing.Size(892, 540)
        Me.tb_Leave.Text = "Leave"
        Me.tb_Leave.AutoScroll = True
        Me.tb_Leave.UseVisualStyleBackColor = True
        Me.tb_Shift.Name = "tb_Shift"
        Me.tb_Shift.Location = New System.Drawing.Point(4, 22)
        Me.tb_Shift.Size = New System.Drawing.Size(892, 540)
        Me.tb_Shift.Text = "Shift"
        Me.tb_Shift.AutoScroll = True
        Me.tb_Shift.UseVisualStyleBackColor = True
        Me.tb_QualificationNExperience.Name = "tb_QualificationNExperience"
        Me.tb_QualificationNExperience.Location = New System.Drawing.Point(4, 22)
        Me.tb_QualificationNExperience.Size = New System.Drawing.Size(892, 540)
        Me.tb_QualificationNExperience.Text = "Qualification / Experience"
        Me.tb_QualificationNExperience.AutoScroll = True
        Me.tb_QualificationNExperience.UseVisualStyleBackColor = True
        Me.Pnl_BasicInfo.Name = "Pnl_BasicInfo"
        Me.Pnl_BasicInfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pnl_BasicInfo.Location = New System.Drawing.Point(0, 0)
        Me.Pnl_BasicInfo.Size = New System.Drawing.Size(880, 276)
        Me.Label1.Location = New System.Drawing.Point(7, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(105, 15)
        Me.Label1.Text = "Employee Code"
        Me.txt_EmpId.Location = New System.Drawing.Point(115, 8)
        Me.txt_EmpId.Name = "txt_EmpId"
        Me.txt_EmpId.Size = New System.Drawing.Size(190, 20)
        Me.txt_EmpId.TabIndex = 6
        Me.Label2.Location = New System.Drawing.Point(7, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(105, 15)
        Me.Label2.Text = "Card No"
        Me.txt_CardNo.Location = New System.Drawing.Point(115, 35)
        Me.txt_CardNo.Name = "txt_CardNo"
        Me.txt_CardNo.Size = New System.Drawing.Size(190, 20)
        Me.txt_CardNo.TabIndex = 7
        Me.Label3.Location = New System.Drawing.Point(7, 65)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(105, 15)
        Me.Label3.Text = "First Name"
        Me.txt_EmpFName.Location = New System.Drawing.Point(115, 62)
        Me.txt_EmpFName.Name = "txt_EmpFName"
        Me.txt_EmpFName.Size = New System.Drawing.Size(190, 20)
        Me.txt_EmpFName.TabIndex = 8
        Me.Label4.Location = New System.Drawing.Point(7, 92)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(105, 15)
        Me.Label4.Text = "Last Name"
        Me.txt_EmpLName.Location = New System.Drawing.Point(115, 89)
        Me.txt_EmpLName.Name = "txt_EmpLName"
        Me.txt_EmpLName.Size = New System.Drawing.Size(190, 20)
        Me.txt_EmpLName.TabIndex = 9
        Me.Label5.Location = New System.Drawing.Point(7, 119)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(105, 15)
        Me.Label5.Text = "Gender"
        Me.ddl_Gender.Location = New System.Drawing.Point(115, 116)
        Me.ddl_Gender.Name = "ddl_Gender"
        Me.ddl_Gender.Size = New System.Drawing.Size(190, 21)
        Me.ddl_Gender.TabIndex = 10
        Me.Label6.Location = New System.Drawing.Point(7, 146)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(105, 15)
        Me.Label6.Text = "Date of Birth"
        Me.dtp_DOB.Location = New System.Drawing.Point(115, 143)
        Me.dtp_DOB.Name = "dtp_DOB"
        Me.dtp_DOB.Size = New System.Drawing.Size(110, 20)
        Me.dtp_DOB.TabIndex = 11
        Me.dtp_DOB.CustomFormat = "dd/MM/yyyy"
        Me.dtp_DOB.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Label7.Location = New System.Drawing.Point(7, 173)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(105, 15)
        Me.Label7.Text = "Date of Joining"
        Me.dtp_DOJ.Location = New System.Drawing.Point(115, 170)
        Me.dtp_DOJ.Name = "dtp_DOJ"
        Me.dtp_DOJ.Size = New System.Drawing.Size(110, 20)
        Me.dtp_DOJ.TabIndex = 12
        Me.dtp_DOJ.CustomFormat = "dd/MM/yyyy"
        Me.dtp_DOJ.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Label8.Location = New System.Drawing.Point(7, 200)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(105, 15)
        Me.Label8.Text = "Employment Type"
        Me.ddl_EmploymentType.Location = New System.Drawing.Point(115, 197)
        Me.ddl_EmploymentType.Name = "ddl_EmploymentType"
        Me.ddl_EmploymentType.Size = New System.Drawing.Size(190, 21)
        Me.ddl_EmploymentType.TabIndex = 13
        Me.Label9.Location = New System.Drawing.Point(7, 227)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(105, 15)
        Me.Label9.Text = "Confirmation Date"
        Me.dtp_DOC.Location = New System.Drawing.Point(115, 224)
        Me.dtp_DOC.Name = "dtp_DOC"
        Me.dtp_DOC.Size = New System.Drawing.Size(110, 20)
        Me.dtp_DOC.TabIndex = 14
        Me.dtp_DOC.CustomFormat = "yyyy-MM-dd"
        Me.dtp_DOC.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Label10.Location = New System.Drawing.Point(7, 254)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(105, 15)
        Me.Label10.Text = "Machine No"
        Me.txt_MachineCode.Location = New System.Drawing.Point(115, 251)
        Me.txt_MachineCode.Name = "txt_MachineCode"
        Me.txt_MachineCode.Size = New System.Drawing.Size(190, 20)
        Me.txt_MachineCode.TabIndex = 15
        Me.Label11.Location = New System.Drawing.Point(317, 11)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(105, 15)
        Me.Label11.Text = "Company"
        Me.ddl_Company.Location = New System.Drawing.Point(425, 8)
        Me.ddl_Company.Name = "ddl_Company"
        Me.ddl_Company.Size = New System.Drawing.Size(190, 21)
        Me.ddl_Company.TabIndex = 16
        Me.Label12.Location = New System.Drawing.Point(317, 38)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(105, 15)
        Me.Label12.Text = "Branch"
        Me.ddl_Branch.Location = New System.Drawing.Point(425, 35)
        Me.ddl_Branch.Name = "ddl_Branch"
        Me.ddl_Branch.Size = New System.Drawing.Size(190, 21)
        Me.ddl_Branch.TabIndex = 17
        Me.Label13.Location = New System.Drawing.Point(317, 65)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(105, 15)
        Me.Label13.Text = "Department"
        Me.ddl_Department.Location = New System.Drawing.Point(425, 62)
        Me.ddl_Department.Name = "ddl_Department"
        Me.ddl_Department.Size = New System.Drawing.Size(190, 21)
        Me.ddl_Department.TabIndex = 18
        Me.Label14.Location = New System.Drawing.Point(317, 92)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(105, 15)
        Me.Label14.Text = "Designation"
        Me.ddl_Designation.Location = New System.Drawing.Point(425, 89)
        Me.ddl_Designation.Name = "ddl_Designation"
        Me.ddl_Designation.Size = New System.Drawing.Size(190, 21)
        Me.ddl_Designation.TabIndex = 19
        Me.Label15.Location = New System.Drawing.Point(317, 119)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(105, 15)
        Me.Label15.Text = "Grade"
        Me.ddl_Grade.Location = New System.Drawing.Point(425, 116)
        Me.ddl_Grade.Name = "ddl_Grade"
        Me.ddl_Grade.Size = New System.Drawing.Size(190, 21)
        Me.ddl_Grade.TabIndex = 20
        Me.Label16.Location = New System.Drawing.Point(317, 146)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(105, 15)
        Me.Label16.Text = "Employee Group"
        Me.ddl_EmpGroup.Location = New System.Drawing.Point(425, 143)
        Me.ddl_EmpGroup.Name = "ddl_EmpGroup"
        Me.ddl_EmpGroup.Size = New System.Drawing.Size(190, 21)
        Me.ddl_EmpGroup.TabIndex = 21
        Me.Label17.Location = New System.Drawing.Point(317, 173)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(105, 15)
        Me.Label17.Text = "First Weekly Off"
        Me.ddl_WeeklyOff_I.Location = New System.Drawing.Point(425, 170)
        Me.ddl_WeeklyOff_I.Name = "ddl_WeeklyOff_I"
        Me.ddl_WeeklyOff_I.Size = New System.Drawing.Size(190, 21)
        Me.ddl_WeeklyOff_I.TabIndex = 22
        Me.Label18.Location = New System.Drawing.Point(317, 200)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(105, 15)
        Me.Label18.Text = "Second Weekly Off"
        Me.ddl_WeeklyOff_II.Location = New System.Drawing.Point(425, 197)
        Me.ddl_WeeklyOff_II.Name = "ddl_WeeklyOff_II"
        Me.ddl_WeeklyOff_II.Size = New System.Drawing.Size(190, 21)
        Me.ddl_WeeklyOff_II.TabIndex = 23
        Me.chk_EmpActive.Location = New System.Drawing.Point(425, 224)
        Me.chk_EmpActive.Name = "chk_EmpActive"
        Me.chk_EmpActive.Size = New System.Drawing.Size(120, 20)
        Me.chk_EmpActive.TabIndex = 24
        Me.chk_EmpActive.Text = "Active"
        Me.pic_EmpImage.Location = New System.Drawing.Point(700, 8)
        Me.pic_EmpImage.Name = "pic_EmpImage"
        Me.pic_EmpImage.Size = New System.Drawing.Size(120, 130)
        Me.pic_EmpImage.TabIndex = 25
        Me.pic_EmpImage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pic_EmpImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LinkLbl_EMPImage.Location = New System.Drawing.Point(700, 142)
        Me.LinkLbl_EMPImage.Name = "LinkLbl_EMPImage"
        Me.LinkLbl_EMPImage.Size = New System.Drawing.Size(120, 15)
        Me.LinkLbl_EMPImage.TabIndex = 26
        Me.LinkLbl_EMPImage.Text = "Change Photo"
        Me.pnl_GroupDtl.Name = "pnl_GroupDtl"
        Me.pnl_GroupDtl.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl_GroupDtl.Location = New System.Drawing.Point(0, 276)
        Me.pnl_GroupDtl.Size = New System.Drawing.Size(880, 140)
        Me.chk_GroupDtl.Location = New System.Drawing.Point(4, 2)
        Me.chk_GroupDtl.Name = "chk_GroupDtl"
        Me.chk_GroupDtl.Size = New System.Drawing.Size(200, 20)
        Me.chk_GroupDtl.TabIndex = 27
        Me.chk_GroupDtl.Text = "Group Details(-)"
        Me.chk_GroupDtl.Checked = True
        Me.Label19.Location = New System.Drawing.Point(7, 29)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(105, 15)
        Me.Label19.Text = "Shift Group"
        Me.ddl_ShiftGroup.Location = New System.Drawing.Point(115, 26)
        Me.ddl_ShiftGroup.Name = "ddl_ShiftGroup"
        Me.ddl_ShiftGroup.Size = New System.Drawing.Size(190, 21)
        Me.ddl_ShiftGroup.TabIndex = 28
        Me.Label20.Location = New System.Drawing.Point(7, 56)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(105, 15)
        Me.Label20.Text = "Shift"
        Me.ddl_ShiftEmp.Location = New System.Drawing.Point(115, 53)
        Me.ddl_ShiftEmp.Name = "ddl_ShiftEmp"
        Me.ddl_ShiftEmp.Size = New System.Drawing.Size(190, 21)
        Me.ddl_ShiftEmp.TabIndex = 29
        Me.Label21.Location = New System.Drawing.Point(7, 83)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(105, 15)
        Me.Label21.Text = "Shift Roster"
        Me.ddl_ShiftRoster.Location = New System.Drawing.Point(115, 80)
        Me.ddl_ShiftRoster.Name = "ddl_ShiftRoster"
        Me.ddl_ShiftRoster.Size = New System.Drawing.Size(190, 21)
        Me.ddl_ShiftRoster.TabIndex = 30
        Me.Label22.Location = New System.Drawing.Point(7, 110)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(105, 15)
        Me.Label22.Text = "Holiday Group"
        Me.ddl_HolidayGroup.Location = New System.Drawing.Point(115, 107)
        Me.ddl_HolidayGroup.Name = "ddl_HolidayGroup"
        Me.ddl_HolidayGroup.Size = New System.Drawing.Size(190, 21)
        Me.ddl_HolidayGroup.TabIndex = 31
        Me.Label23.Location = New System.Drawing.Point(317, 29)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(105, 15)
        Me.Label23.Text = "OT Allowed"
        Me.ddl_OTApply.Location = New System.Drawing.Point(425, 26)
        Me.ddl_OTApply.Name = "ddl_OTApply"
        Me.ddl_OTApply.Size = New System.Drawing.Size(190, 21)
        Me.ddl_OTApply.TabIndex = 32
        Me.Label24.Location = New System.Drawing.Point(317, 56)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(105, 15)
        Me.Label24.Text = "Auto Shift"
        Me.ddl_AutoShift.Location = New System.Drawing.Point(425, 53)
        Me.ddl_AutoShift.Name = "ddl_AutoShift"
        Me.ddl_AutoShift.Size = New System.Drawing.Size(190, 21)
        Me.ddl_AutoShift.TabIndex = 33
        Me.Label25.Location = New System.Drawing.Point(317, 83)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(105, 15)
        Me.Label25.Text = "Leave Group"
        Me.ddl_LeaveGroup.Location = New System.Drawing.Point(425, 80)
        Me.ddl_LeaveGroup.Name = "ddl_LeaveGroup"
        Me.ddl_LeaveGroup.Size = New System.Drawing.Size(190, 21)
        Me.ddl_LeaveGroup.TabIndex = 34
        Me.pnl_Date.Name = "pnl_Date"
        Me.pnl_Date.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl_Date.Location = New System.Drawing.Point(0, 416)
        Me.pnl_Date.Size = New System.Drawing.Size(880, 90)
        Me.chk_DateDetails.Location = New System.Drawing.Point(4, 2)
        Me.chk_DateDetails.Name = "chk_DateDetails"
        Me.chk_DateDetails.Size = New System.Drawing.Size(200, 20)
        Me.chk_DateDetails.TabIndex = 35
        Me.chk_DateDetails.Text = "Date Details(-)"
        Me.chk_DateDetails.Checked = True
        Me.Label26.Location = New System.Drawing.Point(7, 29)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(105, 15)
        Me.Label26.Text = "Resign Date"
        Me.dtp_ResignDate.Location = New System.Drawing.Point(115, 26)
        Me.dtp_ResignDate.Name = "dtp_ResignDate"
        Me.dtp_ResignDate.Size = New System.Drawing.Size(110, 20)
        Me.dtp_ResignDate.TabIndex = 36
        Me.dtp_ResignDate.CustomFormat = "dd/MM/yyyy"
        Me.dtp_ResignDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Label27.Location = New System.Drawing.Point(7, 56)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(105, 15)
        Me.Label27.Text = "Left Date"
        Me.dtp_Left.Location = New System.Drawing.Point(115, 53)
        Me.dtp_Left.Name = "dtp_Left"
        Me.dtp_Left.Size = New System.Drawing.Size(110, 20)
        Me.dtp_Left.TabIndex = 37
        Me.dtp_Left.CustomFormat = "dd/MM/yyyy"
        Me.dtp_Left.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Label28.Location = New System.Drawing.Point(317, 29)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(105, 15)
        Me.Label28.Text = "Retire Date"
        Me.dtp_Retired.Location = New System.Drawing.Point(425, 26)
        Me.dtp_Retired.Name = "dtp_Retired"
        Me.dtp_Retired.Size = New System.Drawing.Size(110, 20)
        Me.dtp_Retired.TabIndex = 38
        Me.dtp_Retired.CustomFormat = "dd/MM/yyyy"
        Me.dtp_Retired.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Label29.Location = New System.Drawing.Point(317, 56)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(105, 15)
        Me.Label29.Text = "Reason of Leaving"
        Me.txt_ReasonResign.Location = New System.Drawing.Point(425, 53)
        Me.txt_ReasonResign.Name = "txt_ReasonResign"
        Me.txt_ReasonResign.Size = New System.Drawing.Size(190, 20)
        Me.txt_ReasonResign.TabIndex = 39
        Me.Label30.Location = New System.Drawing.Point(2, 13)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(110, 15)
        Me.Label30.Text = "Father's First Name"
        Me.txt_FathFName.Location = New System.Drawing.Point(115, 10)
        Me.txt_FathFName.Name = "txt_FathFName"
        Me.txt_FathFName.Size = New System.Drawing.Size(190, 20)
        Me.txt_FathFName.TabIndex = 40
        Me.Label31.Location = New System.Drawing.Point(2, 40)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(110, 15)
        Me.Label31.Text = "Father's Last Name"
        Me.txt_FathLName.Location = New System.Drawing.Point(115, 37)
        Me.txt_FathLName.Name = "txt_FathLName"
        Me.txt_FathLName.Size = New System.Drawing.Size(190, 20)
        Me.txt_FathLName.TabIndex = 41
        Me.Label32.Location = New System.Drawing.Point(2, 67)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(110, 15)
        Me.Label32.Text = "Mother's First Name"
        Me.txt_MothFName.Location = New System.Drawing.Point(115, 64)
        Me.txt_MothFName.Name = "txt_MothFName"
        Me.txt_MothFName.Size = New System.Drawing.Size(190, 20)
        Me.txt_MothFName.TabIndex = 42
        Me.Label33.Location = New System.Drawing.Point(2, 94)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(110, 15)
        Me.Label33.Text = "Mother's Last Name"
        Me.txt_MothLName.Location = New System.Drawing.Point(115, 91)
        Me.txt_MothLName.Name = "txt_MothLName"
        Me.txt_MothLName.Size = New System.Drawing.Size(190, 20)
        Me.txt_MothLName.TabIndex = 43
        Me.Label34.Location = New System.Drawing.Point(2, 121)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(110, 15)
        Me.Label34.Text = "Marital Status"
        Me.ddl_MaritalStatus.Location = New System.Drawing.Point(115, 118)
        Me.ddl_MaritalStatus.Name = "ddl_MaritalStatus"
        Me.ddl_MaritalStatus.Size = New System.Drawing.Size(190, 21)
        Me.ddl_MaritalStatus.TabIndex = 44
        Me.Lbl_MarriageDt.Location = New System.Drawing.Point(2, 148)
        Me.Lbl_MarriageDt.Name = "Lbl_MarriageDt"
        Me.Lbl_MarriageDt.Size = New System.Drawing.Size(110, 15)
        Me.Lbl_MarriageDt.Text = "Marriage Date"
        Me.dtp_Marriage.Location = New System.Drawing.Point(115, 145)
        Me.dtp_Marriage.Name = "dtp_Marriage"
        Me.dtp_Marriage.Size = New System.Drawing.Size(110, 20)
        Me.dtp_Marriage.TabIndex = 45
        Me.dtp_Marriage.CustomFormat = "dd/MM/yyyy"
        Me.dtp_Marriage.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Label35.Location = New System.Drawing.Point(2, 175)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(110, 15)
        Me.Label35.Text = "Spouse's First Name"
        Me.txt_SpouFName.Location = New System.Drawing.Point(115, 172)
        Me.txt_SpouFName.Name = "txt_SpouFName"
        Me.txt_SpouFName.Size = New System.Drawing.Size(190, 20)
        Me.txt_SpouFName.TabIndex = 46
        Me.Label36.Location = New System.Drawing.Point(2, 202)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(110, 15)
        Me.Label36.Text = "Spouse's Last Name"
        Me.txt_SpouLName.Location = New System.Drawing.Point(115, 199)
        Me.txt_SpouLName.Name = "txt_SpouLName"
        Me.txt_SpouLName.Size = New System.Drawing.Size(190, 20)
        Me.txt_SpouLName.TabIndex = 47
        Me.Label37.Location = New System.Drawing.Point(2, 229)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(110, 15)
        Me.Label37.Text = "Birth Place"
        Me.txt_BirthPlace.Location = New System.Drawing.Point(115, 226)
        Me.txt_BirthPlace.Name = "txt_BirthPlace"
        Me.txt_BirthPlace.Size = New System.Drawing.Size(190, 20)
        Me.txt_BirthPlace.TabIndex = 48
        Me.Label38.Location = New System.Drawing.Point(2, 256)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(110, 15)
        Me.Label38.Text = "Physical Status"
        Me.ddl_PhysicalStatus.Location = New System.Drawing.Point(115, 253)
        Me.ddl_PhysicalStatus.Name = "ddl_PhysicalStatus"
        Me.ddl_PhysicalStatus.Size = New System.Drawing.Size(190, 21)
        Me.ddl_PhysicalStatus.TabIndex = 49
        Me.Label39.Location = New System.Drawing.Point(317, 13)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(105, 15)
        Me.Label39.Text = "Blood Group"
        Me.ddl_Blood_Grp.Location = New System.Drawing.Point(425, 10)
        Me.ddl_Blood_Grp.Name = "ddl_Blood_Grp"
        Me.ddl_Blood_Grp.Size = New System.Drawing.Size(190, 21)
        Me.ddl_Blood_Grp.TabIndex = 50
        Me.Label40.Location = New System.Drawing.Point(317, 40)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(105, 15)
        Me.Label40.Text = "Religion"
        Me.ddl_Religion.Location = New System.Drawing.Point(425, 37)
        Me.ddl_Religion.Name = "ddl_Religion"
        Me.ddl_Religion.Size = New System.Drawing.Size(190, 21)
        Me.ddl_Religion.TabIndex = 51
        Me.Label41.Location = New System.Drawing.Point(317, 67)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(105, 15)
        Me.Label41.Text = "Social Status"
        Me.ddl_Social_Status.Location = New System.Drawing.Point(425, 64)
        Me.ddl_Social_Status.Name = "ddl_Social_Status"
        Me.ddl_Social_Status.Size = New System.Drawing.Size(190, 21)
        Me.ddl_Social_Status.TabIndex = 52
        Me.Label42.Location = New System.Drawing.Point(317, 94)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(105, 15)
        Me.Label42.Text = "Nationality"
        Me.ddl_Natinality.Location = New System.Drawing.Point(425, 91)
        Me.ddl_Natinality.Name = "ddl_Natinality"
        Me.ddl_Natinality.Size = New System.Drawing.Size(190, 21)
        Me.ddl_Natinality.TabIndex = 53
        Me.Label43.Location = New System.Drawing.Point(317, 121)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(105, 15)
        Me.Label43.Text = "Bank Name"
        Me.txt_BankName.Location = New System.Drawing.Point(425, 118)
        Me.txt_BankName.Name = "txt_BankName"
        Me.txt_BankName.Size = New System.Drawing.Size(190, 20)
        Me.txt_BankName.TabIndex = 54
        Me.Label44.Location = New System.Drawing.Point(317, 148)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(105, 15)
        Me.Label44.Text = "Bank A/C No"
        Me.txt_BankAC.Location = New System.Drawing.Point(425, 145)
        Me.txt_BankAC.Name = "txt_BankAC"
        Me.txt_BankAC.Size = New System.Drawing.Size(190, 20)
        Me.txt_BankAC.TabIndex = 55
        Me.Label45.Location = New System.Drawing.Point(317, 175)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(105, 15)
        Me.Label45.Text = "Bank Branch"
        Me.txt_BankBranch.Location = New System.Drawing.Point(425, 172)
        Me.txt_BankBranch.Name = "txt_BankBranch"
        Me.txt_BankBranch.Size = New System.Drawing.Size(190, 20)
        Me.txt_BankBranch.TabIndex = 56
        Me.Label46.Location = New System.Drawing.Point(317, 202)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(105, 15)
        Me.Label46.Text = "IFSC Code"
        Me.txt_IfscCode.Location = New System.Drawing.Point(425, 199)
        Me.txt_IfscCode.Name = "txt_IfscCode"
        Me.txt_IfscCode.Size = New System.Drawing.Size(190, 20)
        Me.txt_IfscCode.TabIndex = 57
        Me.Label47.Location = New System.Drawing.Point(317, 229)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(105, 15)
        Me.Label47.Text = "Mode of Payment"
        Me.ddl_PayType.Location = New System.Drawing.Point(425, 226)
        Me.ddl_PayType.Name = "ddl_PayType"
        Me.ddl_PayType.Size = New System.Drawing.Size(190, 21)
        Me.ddl_PayType.TabIndex = 58
        Me.Label48.Location = New System.Drawing.Point(627, 13)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(90, 15)
        Me.Label48.Text = "Aadhar No"
        Me.txt_AadharNo.Location = New System.Drawing.Point(720, 10)
        Me.txt_AadharNo.Name = "txt_AadharNo"
        Me.txt_AadharNo.Size = New System.Drawing.Size(150, 20)
        Me.txt_AadharNo.TabIndex = 59
        Me.Label49.Location = New System.Drawing.Point(627, 40)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(90, 15)
        Me.Label49.Text = "PAN No"
        Me.txt_PanNo.Location = New System.Drawing.Point(720, 37)
        Me.txt_PanNo.Name = "txt_PanNo"
        Me.txt_PanNo.Size = New System.Drawing.Size(150, 20)
        Me.txt_PanNo.TabIndex = 60
        Me.Label50.Location = New System.Drawing.Point(627, 67)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(90, 15)
        Me.Label50.Text = "Driving Licence"
        Me.txt_DrivingNo.Location = New System.Drawing.Point(720, 64)
        Me.txt_DrivingNo.Name = "txt_DrivingNo"
        Me.txt_DrivingNo.Size = New System.Drawing.Size(150, 20)
        Me.txt_DrivingNo.TabIndex = 61
        Me.Pnl_AddressInfo.Name = "Pnl_AddressInfo"
        Me.Pnl_AddressInfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pnl_AddressInfo.Location = New System.Drawing.Point(0, 0)
        Me.Pnl_AddressInfo.Size = New System.Drawing.Size(880, 230)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Location = New System.Drawing.Point(6, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(420, 220)
        Me.GroupBox1.Text = "Residential Address"
        Me.Label51.Location = New System.Drawing.Point(12, 25)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(95, 15)
        Me.Label51.Text = "Address 1"
        Me.txt_ResAdd1.Location = New System.Drawing.Point(110, 22)
        Me.txt_ResAdd1.Name = "txt_ResAdd1"
        Me.txt_ResAdd1.Size = New System.Drawing.Size(290, 20)
        Me.txt_ResAdd1.TabIndex = 62
        Me.Label52.Location = New System.Drawing.Point(12, 52)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(95, 15)
        Me.Label52.Text = "Address 2"
        Me.txt_ResAdd2.Location = New System.Drawing.Point(110, 49)
        Me.txt_ResAdd2.Name = "txt_ResAdd2"
        Me.txt_ResAdd2.Size = New System.Drawing.Size(290, 20)
        Me.txt_ResAdd2.TabIndex = 63
        Me.Label53.Location = New System.Drawing.Point(12, 79)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(95, 15)
        Me.Label53.Text = "Country"
        Me.ddl_Country_Res.Location = New System.Drawing.Point(110, 76)
        Me.ddl_Country_Res.Name = "ddl_Country_Res"
        Me.ddl_Country_Res.Size = New System.Drawing.Size(290, 21)
        Me.ddl_Country_Res.TabIndex = 64
        Me.Label54.Location = New System.Drawing.Point(12, 106)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(95, 15)
        Me.Label54.Text = "State"
        Me.ddl_State_Res.Location = New System.Drawing.Point(110, 103)
        Me.ddl_State_Res.Name = "ddl_State_Res"
        Me.ddl_State_Res.Size = New System.Drawing.Size(290, 21)
        Me.ddl_State_Res.TabIndex = 65
        Me.Label55.Location = New System.Drawing.Point(12, 133)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(95, 15)
        Me.Label55.Text = "City"
        Me.ddl_City_Res.Location = New System.Drawing.Point(110, 130)
        Me.ddl_City_Res.Name = "ddl_City_Res"
        Me.ddl_City_Res.Size = New System.Drawing.Size(290, 21)
        Me.ddl_City_Res.TabIndex = 66
        Me.Label56.Location = New System.Drawing.Point(12, 160)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(95, 15)
        Me.Label56.Text = "Pin Code"
        Me.txt_ResPincode.Location = New System.Drawing.Point(110, 157)
        Me.txt_ResPincode.Name = "txt_ResPincode"
        Me.txt_ResPincode.Size = New System.Drawing.Size(290, 20)
        Me.txt_ResPincode.TabIndex = 67
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Location = New System.Drawing.Point(440, 4)
        Me.GroupBox2.Size = New System.Drawing.Size(420, 220)
        Me.GroupBox2.Text = "Permanent Address"
        Me.chk_SameAddress.Location = New System.Drawing.Point(110, 16)
        Me.chk_SameAddress.Name = "chk_SameAddress"
        Me.chk_SameAddress.Size = New System.Drawing.Size(200, 20)
        Me.chk_SameAddress.TabIndex = 68
        Me.chk_SameAddress.Text = "Same as Residential"
        Me.Label57.Location = New System.Drawing.Point(12, 43)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(95, 15)
        Me.Label57.Text = "Address 1"
        Me.txt_PerAdd1.Location = New System.Drawing.Point(110, 40)
        Me.txt_PerAdd1.Name = "txt_PerAdd1"
        Me.txt_PerAdd1.Size = New System.Drawing.Size(290, 20)
        Me.txt_PerAdd1.TabIndex = 69
        Me.Label58.Location = New System.Drawing.Point(12, 72)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(95, 15)
        Me.Label58.Text = "Address 2"
        Me.txt_PerAdd2.Location = New System.Drawing.Point(110, 69)
        Me.txt_PerAdd2.Name = "txt_PerAdd2"
        Me.txt_PerAdd2.Size = New System.Drawing.Size(290, 20)
        Me.txt_PerAdd2.TabIndex = 70
        Me.Label59.Location = New System.Drawing.Point(12, 101)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(95, 15)
        Me.Label59.Text = "Country"
        Me.ddl_Country_Per.Location = New System.Drawing.Point(110, 98)
        Me.ddl_Country_Per.Name = "ddl_Country_Per"
        Me.ddl_Country_Per.Size = New System.Drawing.Size(290, 21)
        Me.ddl_Country_Per.TabIndex = 71
        Me.Label60.Location = New System.Drawing.Point(12, 130)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(95, 15)
        Me.Label60.Text = "State"
        Me.ddl_State_Per.Location = New System.Drawing.Point(110, 127)
        Me.ddl_State_Per.Name = "ddl_State_Per"
        Me.ddl_State_Per.Size = New System.Drawing.Size(290, 21)
        Me.ddl_State_Per.TabIndex = 72
        Me.Label61.Location = New System.Drawing.Point(12, 159)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(95, 15)
        Me.Label61.Text = "City"
        Me.ddl_City_Per.Location = New System.Drawing.Point(110, 156)
        Me.ddl_City_Per.Name = "ddl_City_Per"
        Me.ddl_City_Per.Size = New System.Drawing.Size(290, 21)
        Me.ddl_City_Per.TabIndex = 73
        Me.Label62.Location = New System.Drawing.Point(12, 188)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(95, 15)
        Me.Label62.Text = "Pin Code"
        Me.txt_PerPincode.Location = New System.Drawing.Point(110, 185)
        Me.txt_PerPincode.Name = "txt_PerPincode"
        Me.txt_PerPincode.Size = New System.Drawing.Size(290, 20)
        Me.txt_PerPincode.TabIndex = 74
        Me.Label63.Location = New System.Drawing.Point(7, 243)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(105, 15)
        Me.Label63.Text = "Phone No"
        Me.txt_Phone.Location = New System.Drawing.Point(115, 240)
        Me.txt_Phone.Name = "txt_Phone"
        Me.txt_Phone.Size = New System.Drawing.Size(190, 20)
        Me.txt_Phone.TabIndex = 75
        Me.Label64.Location = New System.Drawing.Point(7, 270)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(105, 15)
        Me.Label64.Text = "Mobile No"
        Me.txt_MobileNo.Location = New System.Drawing.Point(115, 267)
        Me.txt_MobileNo.Name = "txt_MobileNo"
        Me.txt_MobileNo.Size = New System.Drawing.Size(190, 20)
        Me.txt_MobileNo.TabIndex = 76
        Me.Label65.Location = New System.Drawing.Point(7, 297)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(105, 15)
        Me.Label65.Text = "Email"
        Me.txt_Email.Location = New System.Drawing.Point(115, 294)
        Me.txt_Email.Name = "txt_Email"
        Me.txt_Email.Size = New System.Drawing.Size(190, 20)
        Me.txt_Email.TabIndex = 77
        Me.Label66.Location = New System.Drawing.Point(317, 243)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(105, 15)
        Me.Label66.Text = "Emergency No"
        Me.txt_EmergencyNo.Location = New System.Drawing.Point(425, 240)
        Me.txt_EmergencyNo.Name = "txt_EmergencyNo"
        Me.txt_EmergencyNo.Size = New System.Drawing.Size(190, 20)
        Me.txt_EmergencyNo.TabIndex = 78
        Me.Label67.Location = New System.Drawing.Point(317, 270)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(105, 15)
        Me.Label67.Text = "Extension No"
        Me.txt_ExtensionNo.Location = New System.Drawing.Point(425, 267)
        Me.txt_ExtensionNo.Name = "txt_ExtensionNo"
        Me.txt_ExtensionNo.Size = New System.Drawing.Size(190, 20)
        Me.txt_ExtensionNo.TabIndex = 79
        Me.Grp_Earning.Name = "Grp_Earning"
        Me.Grp_Earning.Location = New System.Drawing.Point(6, 6)
        Me.Grp_Earning.Size = New System.Drawing.Size(430, 480)
        Me.Grp_Earning.Text = "Earning"
        Me.btn_AlwModify.Location = New System.Drawing.Point(10, 20)
        Me.btn_AlwModify.Name = "btn_AlwModify"
        Me.btn_AlwModify.Size = New System.Drawing.Size(80, 26)
        Me.btn_AlwModify.TabIndex = 80
        Me.btn_AlwModify.Text = "&Modify"
        Me.btn_AlwSave.Location = New System.Drawing.Point(94, 20)
        Me.btn_AlwSave.Name = "btn_AlwSave"
        Me.btn_AlwSave.Size = New System.Drawing.Size(80, 26)
        Me.btn_AlwSave.TabIndex = 81
        Me.btn_AlwSave.Text = "Sa&ve"
        Me.dgv_Earning.Location = New System.Drawing.Point(10, 52)
        Me.dgv_Earning.Name = "dgv_Earning"
        Me.dgv_Earning.Size = New System.Drawing.Size(410, 420)
        Me.dgv_Earning.TabIndex = 82
        Me.dgv_Earning.AllowUserToAddRows = False
        Me.dgv_Earning.AllowUserToDeleteRows = False
        Me.dgv_Earning.BackgroundColor = System.Drawing.Color.White
        Me.dgv_Earning.RowHeadersVisible = False
        Me.Grp_Deduction.Name = "Grp_Deduction"
        Me.Grp_Deduction.Location = New System.Drawing.Point(446, 6)
        Me.Grp_Deduction.Size = New System.Drawing.Size(430, 480)
        Me.Grp_Deduction.Text = "Deduction"
        Me.btn_DedModify.Location = New System.Drawing.Point(10, 20)
        Me.btn_DedModify.Name = "btn_DedModify"
        Me.btn_DedModify.Size = New System.Drawing.Size(80, 26)
        Me.btn_DedModify.TabIndex = 83
        Me.btn_DedModify.Text = "&Modify"
        Me.btnDedSave.Location = New System.Drawing.Point(94, 20)
        Me.btnDedSave.Name = "btnDedSave"
        Me.btnDedSave.Size = New System.Drawing.Size(80, 26)
        Me.btnDedSave.TabIndex = 84
        Me.btnDedSave.Text = "Sa&ve"
        Me.dgv_Deduction.Location = New System.Drawing.Point(10, 52)
        Me.dgv_Deduction.Name = "dgv_Deduction"
        Me.dgv_Deduction.Size = New System.Drawing.Size(410, 420)
        Me.dgv_Deduction.TabIndex = 85
        Me.dgv_Deduction.AllowUserToAddRows = False
        Me.dgv_Deduction.AllowUserToDeleteRows = False
        Me.dgv_Deduction.BackgroundColor = System.Drawing.Color.White
        Me.dgv_Deduction.RowHeadersVisible = False
        Me.Grp_LeaveDetails.Name = "Grp_LeaveDetails"
        Me.Grp_LeaveDetails.Location = New System.Drawing.Point(6, 6)
        Me.Grp_LeaveDetails.Size = New System.Drawing.Size(870, 200)
        Me.Grp_LeaveDetails.Text = "Leave Opening"
        Me.Label68.Location = New System.Drawing.Point(7, 23)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(80, 15)
        Me.Label68.Text = "For Year"
        Me.dtp_ForYear.Location = New System.Drawing.Point(90, 20)
        Me.dtp_ForYear.Name = "dtp_ForYear"
        Me.dtp_ForYear.Size = New System.Drawing.Size(80, 20)
        Me.dtp_ForYear.TabIndex = 86
        Me.dtp_ForYear.CustomFormat = "dd/MM/yyyy"
        Me.dtp_ForYear.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp_ForYear.CustomFormat = "yyyy"
        Me.dtp_ForYear.ShowUpDown = True
        Me.btn_ModifyLeave.Location = New System.Drawing.Point(190, 18)
        Me.btn_ModifyLeave.Name = "btn_ModifyLeave"
        Me.btn_ModifyLeave.Size = New System.Drawing.Size(80, 26)
        Me.btn_ModifyLeave.TabIndex = 87
        Me.btn_ModifyLeave.Text = "&Modify"
        Me.btn_SaveLeave.Location = New System.Drawing.Point(274, 18)
        Me.btn_SaveLeave.Name = "btn_SaveLeave"
        Me.btn_SaveLeave.Size = New System.Drawing.Size(80, 26)
        Me.btn_SaveLeave.TabIndex = 88
        Me.btn_SaveLeave.Text = "Sa&ve"
        Me.dgv_LeaveDetail.Location = New System.Drawing.Point(10, 50)
        Me.dgv_LeaveDetail.Name = "dgv_LeaveDetail"
        Me.dgv_LeaveDetail.Size = New System.Drawing.Size(850, 140)
        Me.dgv_LeaveDetail.TabIndex = 89
        Me.dgv_LeaveDetail.AllowUserToAddRows = False
        Me.dgv_LeaveDetail.AllowUserToDeleteRows = False
        Me.dgv_LeaveDetail.BackgroundColor = System.Drawing.Color.White
        Me.dgv_LeaveDetail.RowHeadersVisible = False
        Me.Grp_LeaveAssign.Name = "Grp_LeaveAssign"
        Me.Grp_LeaveAssign.Location = New System.Drawing.Point(6, 210)
        Me.Grp_LeaveAssign.Size = New System.Drawing.Size(870, 320)
        Me.Grp_LeaveAssign.Text = "Leave Calendar (right click to assign or delete)"
        Me.btn_PreMonth.Location = New System.Drawing.Point(10, 20)
        Me.btn_PreMonth.Name = "btn_PreMonth"
        Me.btn_PreMonth.Size = New System.Drawing.Size(40, 24)
        Me.btn_PreMonth.TabIndex = 90
        Me.btn_PreMonth.Text = "<"
        Me.dtp_CalenderMonth.Location = New System.Drawing.Point(54, 22)
        Me.dtp_CalenderMonth.Name = "dtp_CalenderMonth"
        Me.dtp_CalenderMonth.Size = New System.Drawing.Size(100, 20)
        Me.dtp_CalenderMonth.TabIndex = 91
        Me.dtp_CalenderMonth.CustomFormat = "dd/MM/yyyy"
        Me.dtp_CalenderMonth.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp_CalenderMonth.CustomFormat = "MMM-yyyy"
        Me.btn_NextMonth.Location = New System.Drawing.Point(158, 20)
        Me.btn_NextMonth.Name = "btn_NextMonth"
        Me.btn_NextMonth.Size = New System.Drawing.Size(40, 24)
        Me.btn_NextMonth.TabIndex = 92
        Me.btn_NextMonth.Text = ">"
        Me.dgv_LeaveCalender.Location = New System.Drawing.Point(10, 50)
        Me.dgv_LeaveCalender.Name = "dgv_LeaveCalender"
        Me.dgv_LeaveCalender.Size = New System.Drawing.Size(850, 260)
        Me.dgv_LeaveCalender.TabIndex = 93
        Me.dgv_LeaveCalender.AllowUserToAddRows = False
        Me.dgv_LeaveCalender.AllowUserToDeleteRows = False
        Me.dgv_LeaveCalender.BackgroundColor = System.Drawing.Color.White
        Me.dgv_LeaveCalender.RowHeadersVisible = False
        Me.dgv_LeaveCalender.ContextMenuStrip = Me.ContextMenuStripLeave
        Me.Grp_ShiftDtl.Name = "Grp_ShiftDtl"
        Me.Grp_ShiftDtl.Location = New System.Drawing.Point(6, 6)
        Me.Grp_ShiftDtl.Size = New System.Drawing.Size(870, 520)
        Me.Grp_ShiftDtl.Text = "Shift Calendar (right click to assign)"
        Me.btn_ShiftMonthPre.Location = New System.Drawing.Point(10, 20)
        Me.btn_ShiftMonthPre.Name = "btn_ShiftMonthPre"
        Me.btn_ShiftMonthPre.Size = New System.Drawing.Size(40, 24)
        Me.btn_ShiftMonthPre.TabIndex = 94
        Me.btn_ShiftMonthPre.Text = "<"
        Me.dtp_ShiftMonth.Location = New System.Drawing.Point(54, 22)
        Me.dtp_ShiftMonth.Name = "dtp_ShiftMonth"
        Me.dtp_ShiftMonth.Size = New System.Drawing.Size(100, 20)
        Me.dtp_ShiftMonth.TabIndex = 95
        Me.dtp_ShiftMonth.CustomFormat = "dd/MM/yyyy"
        Me.dtp_ShiftMonth.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp_ShiftMonth.CustomFormat = "MMM-yyyy"
        Me.btn_ShiftMonthNext.Location = New System.Drawing.Point(158, 20)
        Me.btn_ShiftMonthNext.Name = "btn_ShiftMonthNext"
        Me.btn_ShiftMonthNext.Size = New System.Drawing.Size(40, 24)
        Me.btn_ShiftMonthNext.TabIndex = 96
        Me.btn_ShiftMonthNext.Text = ">"
        Me.Label69.Location = New System.Drawing.Point(217, 25)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(100, 15)
        Me.Label69.Text = "Roster of Month"
        Me.ddl_ShiftScheduler.Location = New System.Drawing.Point(320, 22)
        Me.ddl_ShiftScheduler.Name = "ddl_ShiftScheduler"
        Me.ddl_ShiftScheduler.Size = New System.Drawing.Size(200, 21)
        Me.ddl_ShiftScheduler.TabIndex = 97
        Me.btn_Roster.Location = New System.Drawing.Point(530, 20)
        Me.btn_Roster.Name = "btn_Roster"
        Me.btn_Roster.Size = New System.Drawing.Size(120, 24)
        Me.btn_Roster.TabIndex = 98
        Me.btn_Roster.Text = "Apply &Roster"
        Me.dgv_ShiftCalender.Location = New System.Drawing.Point(10, 52)
        Me.dgv_ShiftCalender.Name = "dgv_ShiftCalender"
        Me.dgv_ShiftCalender.Size = New System.Drawing.Size(850, 460)
        Me.dgv_ShiftCalender.TabIndex = 99
        Me.dgv_ShiftCalender.AllowUserToAddRows = False
        Me.dgv_ShiftCalender.AllowUserToDeleteRows = False
        Me.dgv_ShiftCalender.BackgroundColor = System.Drawing.Color.White
        Me.dgv_ShiftCalender.RowHeadersVisible = False
        Me.dgv_ShiftCalender.ContextMenuStrip = Me.ContextMenuStripShift
        Me.Grp_Qualification.Name = "Grp_Qualification"
        Me.Grp_Qualification.Location = New System.Drawing.Point(6, 6)
        Me.Grp_Qualification.Size = New System.Drawing.Size(870, 254)
        Me.Grp_Qualification.Text = "Qualification"
        Me.btn_NewQ.Location = New System.Drawing.Point(10, 18)
        Me.btn_NewQ.Name = "btn_NewQ"
        Me.btn_NewQ.Size = New System.Drawing.Size(80, 26)
        Me.btn_NewQ.TabIndex = 100
        Me.btn_NewQ.Text = "&New"
        Me.btn_ModifyQ.Location = New System.Drawing.Point(94, 18)
        Me.btn_ModifyQ.Name = "btn_ModifyQ"
        Me.btn_ModifyQ.Size = New System.Drawing.Size(80, 26)
        Me.btn_ModifyQ.TabIndex = 101
        Me.btn_ModifyQ.Text = "&Modify"
        Me.btn_RemoveQ.Location = New System.Drawing.Point(178, 18)
        Me.btn_RemoveQ.Name = "btn_RemoveQ"
        Me.btn_RemoveQ.Size = New System.Drawing.Size(80, 26)
        Me.btn_RemoveQ.TabIndex = 102
        Me.btn_RemoveQ.Text = "&Remove"
        Me.btn_SaveQ.Location = New System.Drawing.Point(262, 18)
        Me.btn_SaveQ.Name = "btn_SaveQ"
        Me.btn_SaveQ.Size = New System.Drawing.Size(80, 26)
        Me.btn_SaveQ.TabIndex = 103
        Me.btn_SaveQ.Text = "Sa&ve"
        Me.dgv_Qualification.Location = New System.Drawing.Point(10, 50)
        Me.dgv_Qualification.Name = "dgv_Qualification"
        Me.dgv_Qualification.Size = New System.Drawing.Size(850, 196)
        Me.dgv_Qualification.TabIndex = 104
        Me.dgv_Qualification.AllowUserToAddRows = False
        Me.dgv_Qualification.AllowUserToDeleteRows = False
        Me.dgv_Qualification.BackgroundColor = System.Drawing.Color.White
        Me.dgv_Qualification.RowHeadersVisible = False
        Me.Grp_Experience.Name = "Grp_Experience"
        Me.Grp_Experience.Location = New System.Drawing.Point(6, 266)
        Me.Grp_Experience.Size = New System.Drawing.Size(870, 254)
        Me.Grp_Experience.Text = "Experience"
        Me.btn_NewE.Location = New System.Drawing.Point(10, 18)
        Me.btn_NewE.Name = "btn_NewE"
        Me.btn_NewE.Size = New System.Drawing.Size(80, 26)
        Me.btn_NewE.TabIndex = 105
        Me.btn_NewE.Text = "&New"
        Me.btn_ModifyE.Location = New System.Drawing.Point(94, 18)
        Me.btn_ModifyE.Name = "btn_ModifyE"
        Me.btn_ModifyE.Size = New System.Drawing.Size(80, 26)
        Me.btn_ModifyE.TabIndex = 106
        Me.btn_ModifyE.Text = "&Modify"
        Me.btn_RemoveE.Location = New System.Drawing.Point(178, 18)
        Me.btn_RemoveE.Name = "btn_RemoveE"
        Me.btn_RemoveE.Size = New System.Drawing.Size(80, 26)
        Me.btn_RemoveE.TabIndex = 107
        Me.btn_RemoveE.Text = "&Remove"
        Me.btn_SaveE.Location = New System.Drawing.Point(262, 18)
        Me.btn_SaveE.Name = "btn_SaveE"
        Me.btn_SaveE.Size = New System.Drawing.Size(80, 26)
        Me.btn_SaveE.TabIndex = 108
        Me.btn_SaveE.Text = "Sa&ve"
        Me.dgv_Experience.Location = New System.Drawing.Point(10, 50)
        Me.dgv_Experience.Name = "dgv_Experience"
        Me.dgv_Experience.Size = New System.Drawing.Size(850, 196)
        Me.dgv_Experience.TabIndex = 109
        Me.dgv_Experience.AllowUserToAddRows = False
        Me.dgv_Experience.AllowUserToDeleteRows = False
        Me.dgv_Experience.BackgroundColor = System.Drawing.Color.White
        Me.dgv_Experience.RowHeadersVisible = False
        Me.tc_EmpDetails.Controls.Add(Me.Tb_Personal_Info)
        Me.tc_EmpDetails.Controls.Add(Me.tb_EmpDtl)
        Me.tc_EmpDetails.Controls.Add(Me.tb_Communication)
        Me.tc_EmpDetails.Controls.Add(Me.tb_AlwDed)
        Me.tc_EmpDetails.Controls.Add(Me.tb_Leave)
        Me.tc_EmpDetails.Controls.Add(Me.tb_Shift)
        Me.tc_EmpDetails.Controls.Add(Me.tb_QualificationNExperience)
        Me.Grp_Experience.Controls.Add(Me.dgv_Experience)
        Me.Grp_Experience.Controls.Add(Me.btn_SaveE)
        Me.Grp_Experience.Controls.Add(Me.btn_RemoveE)
        Me.Grp_Experience.Controls.Add(Me.btn_ModifyE)
        Me.Grp_Experience.Controls.Add(Me.btn_NewE)
        Me.tb_QualificationNExperience.Controls.Add(Me.Grp_Experience)
        Me.Grp_Qualification.Controls.Add(Me.dgv_Qualification)
        Me.Grp_Qualification.Controls.Add(Me.btn_SaveQ)
        Me.Grp_Qualification.Controls.Add(Me.btn_RemoveQ)
        Me.Grp_Qualification.Controls.Add(Me.btn_ModifyQ)
        Me.Grp_Qualification.Controls.Add(Me.btn_NewQ)
        Me.tb_QualificationNExperience.Controls.Add(Me.Grp_Qualification)
        Me.Grp_ShiftDtl.Controls.Add(Me.dgv_ShiftCalender)
        Me.Grp_ShiftDtl.Controls.Add(Me.btn_Roster)
        Me.Grp_ShiftDtl.Controls.Add(Me.ddl_ShiftScheduler)
        Me.Grp_ShiftDtl.Controls.Add(Me.Label69)
        Me.Grp_ShiftDtl.Controls.Add(Me.btn_ShiftMonthNext)
        Me.Grp_ShiftDtl.Controls.Add(Me.dtp_ShiftMonth)
        Me.Grp_ShiftDtl.Controls.Add(Me.btn_ShiftMonthPre)
        Me.tb_Shift.Controls.Add(Me.Grp_ShiftDtl)
        Me.Grp_LeaveAssign.Controls.Add(Me.dgv_LeaveCalender)
        Me.Grp_LeaveAssign.Controls.Add(Me.btn_NextMonth)
        Me.Grp_LeaveAssign.Controls.Add(Me.dtp_CalenderMonth)
        Me.Grp_LeaveAssign.Controls.Add(Me.btn_PreMonth)
        Me.tb_Leave.Controls.Add(Me.Grp_LeaveAssign)
        Me.Grp_LeaveDetails.Controls.Add(Me.dgv_LeaveDetail)
        Me.Grp_LeaveDetails.Controls.Add(Me.btn_SaveLeave)
        Me.Grp_LeaveDetails.Controls.Add(Me.btn_ModifyLeave)
        Me.Grp_LeaveDetails.Controls.Add(Me.dtp_ForYear)
        Me.Grp_LeaveDetails.Controls.Add(Me.Label68)
        Me.tb_Leave.Controls.Add(Me.Grp_LeaveDetails)
        Me.Grp_Deduction.Controls.Add(Me.dgv_Deduction)
        Me.Grp_Deduction.Controls.Add(Me.btnDedSave)
        Me.Grp_Deduction.Controls.Add(Me.btn_DedModify)
        Me.tb_AlwDed.Controls.Add(Me.Grp_Deduction)
        Me.Grp_Earning.Controls.Add(Me.dgv_Earning)
        Me.Grp_Earning.Controls.Add(Me.btn_AlwSave)
        Me.Grp_Earning.Controls.Add(Me.btn_AlwModify)
        Me.tb_AlwDed.Controls.Add(Me.Grp_Earning)
        Me.tb_Communication.Controls.Add(Me.txt_ExtensionNo)
        Me.tb_Communication.Controls.Add(Me.Label67)
        Me.tb_Communication.Controls.Add(Me.txt_EmergencyNo)
        Me.tb_Communication.Controls.Add(Me.Label66)
        Me.tb_Communication.Controls.Add(Me.txt_Email)
        Me.tb_Communication.Controls.Add(Me.Label65)
        Me.tb_Communication.Controls.Add(Me.txt_MobileNo)
        Me.tb_Communication.Controls.Add(Me.Label64)
        Me.tb_Communication.Controls.Add(Me.txt_Phone)
        Me.tb_Communication.Controls.Add(Me.Label63)
        Me.GroupBox2.Controls.Add(Me.txt_PerPincode)
        Me.GroupBox2.Controls.Add(Me.Label62)
        Me.GroupBox2.Controls.Add(Me.ddl_City_Per)
        Me.GroupBox2.Controls.Add(Me.Label61)
        Me.GroupBox2.Controls.Add(Me.ddl_State_Per)
        Me.GroupBox2.Controls.Add(Me.Label60)
        Me.GroupBox2.Controls.Add(Me.ddl_Country_Per)
        Me.GroupBox2.Controls.Add(Me.Label59)
        Me.GroupBox2.Controls.Add(Me.txt_PerAdd2)
        Me.GroupBox2.Controls.Add(Me.Label58)
        Me.GroupBox2.Controls.Add(Me.txt_PerAdd1)
        Me.GroupBox2.Controls.Add(Me.Label57)
        Me.GroupBox2.Controls.Add(Me.chk_SameAddress)
        Me.Pnl_AddressInfo.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.txt_ResPincode)
        Me.GroupBox1.Controls.Add(Me.Label56)
        Me.GroupBox1.Controls.Add(Me.ddl_City_Res)
        Me.GroupBox1.Controls.Add(Me.Label55)
        Me.GroupBox1.Controls.Add(Me.ddl_State_Res)
        Me.GroupBox1.Controls.Add(Me.Label54)
        Me.GroupBox1.Controls.Add(Me.ddl_Country_Res)
        Me.GroupBox1.Controls.Add(Me.Label53)
        Me.GroupBox1.Controls.Add(Me.txt_ResAdd2)
        Me.GroupBox1.Controls.Add(Me.Label52)
        Me.GroupBox1.Controls.Add(Me.txt_ResAdd1)
        Me.GroupBox1.Controls.Add(Me.Label51)
        Me.Pnl_AddressInfo.Controls.Add(Me.GroupBox1)
        Me.tb_Communication.Controls.Add(Me.Pnl_AddressInfo)
        Me.tb_EmpDtl.Controls.Add(Me.txt_DrivingNo)
        Me.tb_EmpDtl.Controls.Add(Me.Label50)
        Me.tb_EmpDtl.Controls.Add(Me.txt_PanNo)
        Me.tb_EmpDtl.Controls.Add(Me.Label49)
        Me.tb_EmpDtl.Controls.Add(Me.txt_AadharNo)
        Me.tb_EmpDtl.Controls.Add(Me.Label48)
        Me.tb_EmpDtl.Controls.Add(Me.ddl_PayType)
        Me.tb_EmpDtl.Controls.Add(Me.Label47)
        Me.tb_EmpDtl.Controls.Add(Me.txt_IfscCode)
        Me.tb_EmpDtl.Controls.Add(Me.Label46)
        Me.tb_EmpDtl.Controls.Add(Me.txt_BankBranch)
        Me.tb_EmpDtl.Controls.Add(Me.Label45)
        Me.tb_EmpDtl.Controls.Add(Me.txt_BankAC)
        Me.tb_EmpDtl.Controls.Add(Me.Label44)
        Me.tb_EmpDtl.Controls.Add(Me.txt_BankName)
        Me.tb_EmpDtl.Controls.Add(Me.Label43)
        Me.tb_EmpDtl.Controls.Add(Me.ddl_Natinality)
        Me.tb_EmpDtl.Controls.Add(Me.Label42)
        Me.tb_EmpDtl.Controls.Add(Me.ddl_Social_Status)
        Me.tb_EmpDtl.Controls.Add(Me.Label41)
        Me.tb_EmpDtl.Controls.Add(Me.ddl_Religion)
        Me.tb_EmpDtl.Controls.Add(Me.Label40)
        Me.tb_EmpDtl.Controls.Add(Me.ddl_Blood_Grp)
        Me.tb_EmpDtl.Controls.Add(Me.Label39)
        Me.tb_EmpDtl.Controls.Add(Me.ddl_PhysicalStatus)
        Me.tb_EmpDtl.Controls.Add(Me.Label38)
        Me.tb_EmpDtl.Controls.Add(Me.txt_BirthPlace)
        Me.tb_EmpDtl.Controls.Add(Me.Label37)
        Me.tb_EmpDtl.Controls.Add(Me.txt_SpouLName)
        Me.tb_EmpDtl.Controls.Add(Me.Label36)
        Me.tb_EmpDtl.Controls.Add(Me.txt_SpouFName)
        Me.tb_EmpDtl.Controls.Add(Me.Label35)
        Me.tb_EmpDtl.Controls.Add(Me.dtp_Marriage)
        Me.tb_EmpDtl.Controls.Add(Me.Lbl_MarriageDt)
        Me.tb_EmpDtl.Controls.Add(Me.ddl_MaritalStatus)
        Me.tb_EmpDtl.Controls.Add(Me.Label34)
        Me.tb_EmpDtl.Controls.Add(Me.txt_MothLName)
        Me.tb_EmpDtl.Controls.Add(Me.Label33)
        Me.tb_EmpDtl.Controls.Add(Me.txt_MothFName)
        Me.tb_EmpDtl.Controls.Add(Me.Label32)
        Me.tb_EmpDtl.Controls.Add(Me.txt_FathLName)
        Me.tb_EmpDtl.Controls.Add(Me.Label31)
        Me.tb_EmpDtl.Controls.Add(Me.txt_FathFName)
        Me.tb_EmpDtl.Controls.Add(Me.Label30)
        Me.pnl_Date.Controls.Add(Me.txt_ReasonResign)
        Me.pnl_Date.Controls.Add(Me.Label29)
        Me.pnl_Date.Controls.Add(Me.dtp_Retired)
        Me.pnl_Date.Controls.Add(Me.Label28)
        Me.pnl_Date.Controls.Add(Me.dtp_Left)
        Me.pnl_Date.Controls.Add(Me.Label27)
        Me.pnl_Date.Controls.Add(Me.dtp_ResignDate)
        Me.pnl_Date.Controls.Add(Me.Label26)
        Me.pnl_Date.Controls.Add(Me.chk_DateDetails)
        Me.Tb_Personal_Info.Controls.Add(Me.pnl_Date)
        Me.pnl_GroupDtl.Controls.Add(Me.ddl_LeaveGroup)
        Me.pnl_GroupDtl.Controls.Add(Me.Label25)
        Me.pnl_GroupDtl.Controls.Add(Me.ddl_AutoShift)
        Me.pnl_GroupDtl.Controls.Add(Me.Label24)
        Me.pnl_GroupDtl.Controls.Add(Me.ddl_OTApply)
        Me.pnl_GroupDtl.Controls.Add(Me.Label23)
        Me.pnl_GroupDtl.Controls.Add(Me.ddl_HolidayGroup)
        Me.pnl_GroupDtl.Controls.Add(Me.Label22)
        Me.pnl_GroupDtl.Controls.Add(Me.ddl_ShiftRoster)
        Me.pnl_GroupDtl.Controls.Add(Me.Label21)
        Me.pnl_GroupDtl.Controls.Add(Me.ddl_ShiftEmp)
        Me.pnl_GroupDtl.Controls.Add(Me.Label20)
        Me.pnl_GroupDtl.Controls.Add(Me.ddl_ShiftGroup)
        Me.pnl_GroupDtl.Controls.Add(Me.Label19)
        Me.pnl_GroupDtl.Controls.Add(Me.chk_GroupDtl)
        Me.Tb_Personal_Info.Controls.Add(Me.pnl_GroupDtl)
        Me.Pnl_BasicInfo.Controls.Add(Me.LinkLbl_EMPImage)
        Me.Pnl_BasicInfo.Controls.Add(Me.pic_EmpImage)
        Me.Pnl_BasicInfo.Controls.Add(Me.chk_EmpActive)
        Me.Pnl_BasicInfo.Controls.Add(Me.ddl_WeeklyOff_II)
        Me.Pnl_BasicInfo.Controls.Add(Me.Label18)
        Me.Pnl_BasicInfo.Controls.Add(Me.ddl_WeeklyOff_I)
        Me.Pnl_BasicInfo.Controls.Add(Me.Label17)
        Me.Pnl_BasicInfo.Controls.Add(Me.ddl_EmpGroup)
        Me.Pnl_BasicInfo.Controls.Add(Me.Label16)
        Me.Pnl_BasicInfo.Controls.Add(Me.ddl_Grade)
        Me.Pnl_BasicInfo.Controls.Add(Me.Label15)
        Me.Pnl_BasicInfo.Controls.Add(Me.ddl_Designation)
        Me.Pnl_BasicInfo.Controls.Add(Me.Label14)
        Me.Pnl_BasicInfo.Controls.Add(Me.ddl_Department)
        Me.Pnl_BasicInfo.Controls.Add(Me.Label13)
        Me.Pnl_BasicInfo.Controls.Add(Me.ddl_Branch)
        Me.Pnl_BasicInfo.Controls.Add(Me.Label12)
        Me.Pnl_BasicInfo.Controls.Add(Me.ddl_Company)
        Me.Pnl_BasicInfo.Controls.Add(Me.Label11)
        Me.Pnl_BasicInfo.Controls.Add(Me.txt_MachineCode)
        Me.Pnl_BasicInfo.Controls.Add(Me.Label10)
        Me.Pnl_BasicInfo.Controls.Add(Me.dtp_DOC)
        Me.Pnl_BasicInfo.Controls.Add(Me.Label9)
        Me.Pnl_BasicInfo.Controls.Add(Me.ddl_EmploymentType)
        Me.Pnl_BasicInfo.Controls.Add(Me.Label8)
        Me.Pnl_BasicInfo.Controls.Add(Me.dtp_DOJ)
        Me.Pnl_BasicInfo.Controls.Add(Me.Label7)
        Me.Pnl_BasicInfo.Controls.Add(Me.dtp_DOB)
        Me.Pnl_BasicInfo.Controls.Add(Me.Label6)
        Me.Pnl_BasicInfo.Controls.Add(Me.ddl_Gender)
        Me.Pnl_BasicInfo.Controls.Add(Me.Label5)
        Me.Pnl_BasicInfo.Controls.Add(Me.txt_EmpLName)
        Me.Pnl_BasicInfo.Controls.Add(Me.Label4)
        Me.Pnl_BasicInfo.Controls.Add(Me.txt_EmpFName)
        Me.Pnl_BasicInfo.Controls.Add(Me.Label3)
        Me.Pnl_BasicInfo.Controls.Add(Me.txt_CardNo)
        Me.Pnl_BasicInfo.Controls.Add(Me.Label2)
        Me.Pnl_BasicInfo.Controls.Add(Me.txt_EmpId)
        Me.Pnl_BasicInfo.Controls.Add(Me.Label1)
        Me.Tb_Personal_Info.Controls.Add(Me.Pnl_BasicInfo)
        Me.pnl_Header.Controls.Add(Me.btn_Exit)
        Me.pnl_Header.Controls.Add(Me.btn_Save)
        Me.pnl_Header.Controls.Add(Me.chk_AllTabs)
        Me.pnl_Header.Controls.Add(Me.lbl_SelectesEmp)
        Me.pnl_Header.Controls.Add(Me.lbl_SelectedEmpLbl)
        Me.pnl_Header.Controls.Add(Me.lbl_Header)
        Me.Controls.Add(Me.tc_EmpDetails)
        Me.Controls.Add(Me.pnl_Header)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(900, 600)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "frm_EmployeeMaster"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Employee Master"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
