Partial Class UserControl_Home
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UserControl_Home))
        Me.pnl_Top = New System.Windows.Forms.Panel()
        Me.CMS_Home = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ContextEmpMaster = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModifyAltMToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteAltDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewAltVToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FlowLayoutPanelMenu5 = New System.Windows.Forms.FlowLayoutPanel()
        Me.pnl_SundryMaster = New System.Windows.Forms.Panel()
        Me.chk_Sundry = New System.Windows.Forms.CheckBox()
        Me.btn_State = New System.Windows.Forms.Button()
        Me.btn_City = New System.Windows.Forms.Button()
        Me.btn_Country = New System.Windows.Forms.Button()
        Me.btn_Social_Status = New System.Windows.Forms.Button()
        Me.btn_Nationality = New System.Windows.Forms.Button()
        Me.btn_Blood_grp = New System.Windows.Forms.Button()
        Me.btn_religion = New System.Windows.Forms.Button()
        Me.pnl_User = New System.Windows.Forms.Panel()
        Me.btn_AppMst = New System.Windows.Forms.Button()
        Me.chk_UserSetting = New System.Windows.Forms.CheckBox()
        Me.btn_RoleApplied = New System.Windows.Forms.Button()
        Me.btn_Role = New System.Windows.Forms.Button()
        Me.btn_UserMst = New System.Windows.Forms.Button()
        Me.pnl_Scheduler = New System.Windows.Forms.Panel()
        Me.btnScheduler = New System.Windows.Forms.Button()
        Me.btnReportGroupApply = New System.Windows.Forms.Button()
        Me.chk_Scheduler = New System.Windows.Forms.CheckBox()
        Me.btnReportGroup = New System.Windows.Forms.Button()
        Me.btnReportGrpConfig = New System.Windows.Forms.Button()
        Me.FlowLayoutPanelMenu4 = New System.Windows.Forms.FlowLayoutPanel()
        Me.pnl_Leave = New System.Windows.Forms.Panel()
        Me.chk_Leave = New System.Windows.Forms.CheckBox()
        Me.btn_Holiday = New System.Windows.Forms.Button()
        Me.btn_HolidayGroup = New System.Windows.Forms.Button()
        Me.btn_Leave = New System.Windows.Forms.Button()
        Me.btn_LeaveGroup = New System.Windows.Forms.Button()
        Me.btn_LeaveApproval = New System.Windows.Forms.Button()
        Me.pnl_Template = New System.Windows.Forms.Panel()
        Me.btn_SMSApi = New System.Windows.Forms.Button()
        Me.btn_SMSConfig = New System.Windows.Forms.Button()
        Me.btn_EmailConfig = New System.Windows.Forms.Button()
        Me.btn_Template = New System.Windows.Forms.Button()
        Me.Chk_Template = New System.Windows.Forms.CheckBox()
        Me.pnl_Utility2 = New System.Windows.Forms.Panel()
        Me.btnPopupConfig = New System.Windows.Forms.Button()
        Me.btn_ImportLeave = New System.Windows.Forms.Button()
        Me.btn_AccessSQL = New System.Windows.Forms.Button()
        Me.chk_Utility2 = New System.Windows.Forms.CheckBox()
        Me.FlowLayoutPanelMenu3 = New System.Windows.Forms.FlowLayoutPanel()
        Me.pnl_Master = New System.Windows.Forms.Panel()
        Me.btn_Approver = New System.Windows.Forms.Button()
        Me.chk_Master = New System.Windows.Forms.CheckBox()
        Me.btn_EmpMaster = New System.Windows.Forms.Button()
        Me.btn_Company = New System.Windows.Forms.Button()
        Me.btn_Qualification = New System.Windows.Forms.Button()
        Me.btn_Department = New System.Windows.Forms.Button()
        Me.btn_Designation = New System.Windows.Forms.Button()
        Me.btn_Grade = New System.Windows.Forms.Button()
        Me.btn_Branch = New System.Windows.Forms.Button()
        Me.btn_Category = New System.Windows.Forms.Button()
        Me.pnl_MiscReport = New System.Windows.Forms.Panel()
        Me.btn_CustomRepExcel = New System.Windows.Forms.Button()
        Me.btn_DeviceStatus = New System.Windows.Forms.Button()
        Me.btn_SchedulerRep = New System.Windows.Forms.Button()
        Me.btn_CustomReport = New System.Windows.Forms.Button()
        Me.btn_EmpReport = New System.Windows.Forms.Button()
        Me.btn_MemoReport = New System.Windows.Forms.Button()
        Me.chk_OtherReport = New System.Windows.Forms.CheckBox()
        Me.btn_GraphReport = New System.Windows.Forms.Button()
        Me.pnl_Support = New System.Windows.Forms.Panel()
        Me.btn_UpdateLic = New System.Windows.Forms.Button()
        Me.btn_CBT = New System.Windows.Forms.Button()
        Me.btnQryAnalyzer = New System.Windows.Forms.Button()
        Me.btn_About = New System.Windows.Forms.Button()
        Me.btn_Help = New System.Windows.Forms.Button()
        Me.btnLic = New System.Windows.Forms.Button()
        Me.chk_Support = New System.Windows.Forms.CheckBox()
        Me.FlowLayoutPanelMenu2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.pnl_Shift = New System.Windows.Forms.Panel()
        Me.btn_ImportRoster = New System.Windows.Forms.Button()
        Me.btnEmpRoster = New System.Windows.Forms.Button()
        Me.chk_Shift = New System.Windows.Forms.CheckBox()
        Me.btn_ShiftMaster = New System.Windows.Forms.Button()
        Me.btnSiftGrp = New System.Windows.Forms.Button()
        Me.btn_Shift_Roster = New System.Windows.Forms.Button()
        Me.pnl_Report = New System.Windows.Forms.Panel()
        Me.btnMasterReport = New System.Windows.Forms.Button()
        Me.btn_Shift = New System.Windows.Forms.Button()
        Me.btnRptOnduty = New System.Windows.Forms.Button()
        Me.btnLeave = New System.Windows.Forms.Button()
        Me.btn_EmpInfo = New System.Windows.Forms.Button()
        Me.btn_Salary_Report = New System.Windows.Forms.Button()
        Me.Chk_Report = New System.Windows.Forms.CheckBox()
        Me.btnPunch = New System.Windows.Forms.Button()
        Me.btnAttendance = New System.Windows.Forms.Button()
        Me.pnl_dbUtility = New System.Windows.Forms.Panel()
        Me.btnRestore = New System.Windows.Forms.Button()
        Me.btnBackup = New System.Windows.Forms.Button()
        Me.btnDbConfig = New System.Windows.Forms.Button()
        Me.cbxAppConfig = New System.Windows.Forms.CheckBox()
        Me.FlowLayoutPanelMenu1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.pnl_Device = New System.Windows.Forms.Panel()
        Me.btnImporttxtNew = New System.Windows.Forms.Button()
        Me.btnRestorUtil = New System.Windows.Forms.Button()
        Me.btnBakUtil = New System.Windows.Forms.Button()
        Me.btnImporttxt = New System.Windows.Forms.Button()
        Me.chk_Device = New System.Windows.Forms.CheckBox()
        Me.btn_Device = New System.Windows.Forms.Button()
        Me.btn_Downloadd_Att = New System.Windows.Forms.Button()
        Me.btn_Device_Admin = New System.Windows.Forms.Button()
        Me.pnl_Transaction = New System.Windows.Forms.Panel()
        Me.btn_TeamMgmt = New System.Windows.Forms.Button()
        Me.btn_MonthlyAttendance = New System.Windows.Forms.Button()
        Me.btn_DailyAttLog = New System.Windows.Forms.Button()
        Me.btn_AttnLogAll = New System.Windows.Forms.Button()
        Me.chk_Transaction = New System.Windows.Forms.CheckBox()
        Me.btn_leaveEntry = New System.Windows.Forms.Button()
        Me.btnOnDuty = New System.Windows.Forms.Button()
        Me.pnl_Utility = New System.Windows.Forms.Panel()
        Me.btnStandAlone = New System.Windows.Forms.Button()
        Me.btn_RepTemplate = New System.Windows.Forms.Button()
        Me.btnAppConfig = New System.Windows.Forms.Button()
        Me.btnDevEmp = New System.Windows.Forms.Button()
        Me.btn_BulkUpdate = New System.Windows.Forms.Button()
        Me.btnDoorData = New System.Windows.Forms.Button()
        Me.chk_Utility = New System.Windows.Forms.CheckBox()
        Me.btn_ImportEmployee = New System.Windows.Forms.Button()
        Me.tTipHome = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.Button24 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Chart4 = New AxMSChart20Lib.AxMSChart()
        Me.Chart1 = New AxMSChart20Lib.AxMSChart()
        Me.btn_EmpDailyTempStatus = New System.Windows.Forms.Button()
        Me.Chart3 = New AxMSChart20Lib.AxMSChart()
        Me.Chart2 = New AxMSChart20Lib.AxMSChart()
        Me.btn_EmpStatus = New System.Windows.Forms.Button()
        Me.btn_TodayPresent = New System.Windows.Forms.Button()
        Me.btn_EmpDatailsBranch = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.pnl_Top.SuspendLayout()
        Me.CMS_Home.SuspendLayout()
        Me.FlowLayoutPanelMenu5.SuspendLayout()
        Me.pnl_SundryMaster.SuspendLayout()
        Me.pnl_User.SuspendLayout()
        Me.pnl_Scheduler.SuspendLayout()
        Me.FlowLayoutPanelMenu4.SuspendLayout()
        Me.pnl_Leave.SuspendLayout()
        Me.pnl_Template.SuspendLayout()
        Me.pnl_Utility2.SuspendLayout()
        Me.FlowLayoutPanelMenu3.SuspendLayout()
        Me.pnl_Master.SuspendLayout()
        Me.pnl_MiscReport.SuspendLayout()
        Me.pnl_Support.SuspendLayout()
        Me.FlowLayoutPanelMenu2.SuspendLayout()
        Me.pnl_Shift.SuspendLayout()
        Me.pnl_Report.SuspendLayout()
        Me.pnl_dbUtility.SuspendLayout()
        Me.FlowLayoutPanelMenu1.SuspendLayout()
        Me.pnl_Device.SuspendLayout()
        Me.pnl_Transaction.SuspendLayout()
        Me.pnl_Utility.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.Chart4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'pnl_Top
        Me.pnl_Top.BackColor = System.Drawing.Color.Transparent
        Me.pnl_Top.ContextMenuStrip = Me.CMS_Home
        Me.pnl_Top.Controls.Add(Me.FlowLayoutPanelMenu5)
        Me.pnl_Top.Controls.Add(Me.FlowLayoutPanelMenu4)
        Me.pnl_Top.Controls.Add(Me.FlowLayoutPanelMenu3)
        Me.pnl_Top.Controls.Add(Me.FlowLayoutPanelMenu2)
        Me.pnl_Top.Controls.Add(Me.FlowLayoutPanelMenu1)
        Me.pnl_Top.Location = New System.Drawing.Point(2, 2)
        Me.pnl_Top.Name = "pnl_Top"
        Me.pnl_Top.Size = New System.Drawing.Size(803, 378)
        Me.pnl_Top.TabIndex = 55
        'CMS_Home
        Me.CMS_Home.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContextEmpMaster, Me.ModifyAltMToolStripMenuItem, Me.DeleteAltDToolStripMenuItem, Me.ViewAltVToolStripMenuItem})
        Me.CMS_Home.Name = "CMS_Master"
        Me.CMS_Home.Size = New System.Drawing.Size(257, 92)
        'ContextEmpMaster
        Me.ContextEmpMaster.Image = My.Resources.Resources.emp
        Me.ContextEmpMaster.Name = "ContextEmpMaster"
        Me.ContextEmpMaster.Size = New System.Drawing.Size(256, 22)
        Me.ContextEmpMaster.Text = "Employee Master"
        'ModifyAltMToolStripMenuItem
        Me.ModifyAltMToolStripMenuItem.Image = My.Resources.Resources.rowpunch
        Me.ModifyAltMToolStripMenuItem.Name = "ModifyAltMToolStripMenuItem"
        Me.ModifyAltMToolStripMenuItem.Size = New System.Drawing.Size(256, 22)
        Me.ModifyAltMToolStripMenuItem.Text = "Employee wise manual punch "
        'DeleteAltDToolStripMenuItem
        Me.DeleteAltDToolStripMenuItem.Image = My.Resources.Resources.daily
        Me.DeleteAltDToolStripMenuItem.Name = "DeleteAltDToolStripMenuItem"
        Me.DeleteAltDToolStripMenuItem.Size = New System.Drawing.Size(256, 22)
        Me.DeleteAltDToolStripMenuItem.Text = "Date wise manual punch"
        'ViewAltVToolStripMenuItem
        Me.ViewAltVToolStripMenuItem.Image = My.Resources.Resources.money_bag_icon
        Me.ViewAltVToolStripMenuItem.Name = "ViewAltVToolStripMenuItem"
        Me.ViewAltVToolStripMenuItem.Size = New System.Drawing.Size(256, 22)
        Me.ViewAltVToolStripMenuItem.Text = "Att. Process with salary calculation"
        'FlowLayoutPanelMenu5
        Me.FlowLayoutPanelMenu5.ContextMenuStrip = Me.CMS_Home
        Me.FlowLayoutPanelMenu5.Controls.Add(Me.pnl_SundryMaster)
        Me.FlowLayoutPanelMenu5.Controls.Add(Me.pnl_User)
        Me.FlowLayoutPanelMenu5.Controls.Add(Me.pnl_Scheduler)
        Me.FlowLayoutPanelMenu5.Location = New System.Drawing.Point(643, 0)
        Me.FlowLayoutPanelMenu5.Name = "FlowLayoutPanelMenu5"
        Me.FlowLayoutPanelMenu5.Size = New System.Drawing.Size(160, 376)
        Me.FlowLayoutPanelMenu5.TabIndex = 4
        'pnl_SundryMaster
        Me.pnl_SundryMaster.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl_SundryMaster.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_SundryMaster.Controls.Add(Me.chk_Sundry)
        Me.pnl_SundryMaster.Controls.Add(Me.btn_State)
        Me.pnl_SundryMaster.Controls.Add(Me.btn_City)
        Me.pnl_SundryMaster.Controls.Add(Me.btn_Country)
        Me.pnl_SundryMaster.Controls.Add(Me.btn_Social_Status)
        Me.pnl_SundryMaster.Controls.Add(Me.btn_Nationality)
        Me.pnl_SundryMaster.Controls.Add(Me.btn_Blood_grp)
        Me.pnl_SundryMaster.Controls.Add(Me.btn_religion)
        Me.pnl_SundryMaster.Location = New System.Drawing.Point(3, 3)
        Me.pnl_SundryMaster.Name = "pnl_SundryMaster"
        Me.pnl_SundryMaster.Size = New System.Drawing.Size(155, 46)
        Me.pnl_SundryMaster.TabIndex = 0
        'chk_Sundry
        Me.chk_Sundry.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chk_Sundry.Appearance = System.Windows.Forms.Appearance.Button
        Me.chk_Sundry.BackColor = System.Drawing.Color.Black
        Me.chk_Sundry.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.chk_Sundry.FlatAppearance.BorderSize = 0
        Me.chk_Sundry.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.Highlight
        Me.chk_Sundry.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.Highlight
        Me.chk_Sundry.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chk_Sundry.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Sundry.ForeColor = System.Drawing.Color.White
        Me.chk_Sundry.Image = My.Resources.Resources.category
        Me.chk_Sundry.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chk_Sundry.Location = New System.Drawing.Point(1, 3)
        Me.chk_Sundry.Name = "chk_Sundry"
        Me.chk_Sundry.Size = New System.Drawing.Size(150, 40)
        Me.chk_Sundry.TabIndex = 58
        Me.chk_Sundry.Text = "Sundry M&aster(+)"
        Me.chk_Sundry.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_Sundry.UseVisualStyleBackColor = False
        'btn_State
        Me.btn_State.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_State.BackColor = System.Drawing.Color.Black
        Me.btn_State.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_State.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_State.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_State.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_State.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_State.ForeColor = System.Drawing.Color.White
        Me.btn_State.Image = My.Resources.Resources.Letter_S_icon
        Me.btn_State.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_State.Location = New System.Drawing.Point(1, 199)
        Me.btn_State.Name = "btn_State"
        Me.btn_State.Size = New System.Drawing.Size(150, 30)
        Me.btn_State.TabIndex = 53
        Me.btn_State.Text = "State"
        Me.btn_State.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_State.UseVisualStyleBackColor = False
        'btn_City
        Me.btn_City.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_City.BackColor = System.Drawing.Color.Black
        Me.btn_City.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_City.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_City.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_City.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_City.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_City.ForeColor = System.Drawing.Color.White
        Me.btn_City.Image = My.Resources.Resources.speech_balloon_orange_c_icon
        Me.btn_City.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_City.Location = New System.Drawing.Point(1, 230)
        Me.btn_City.Name = "btn_City"
        Me.btn_City.Size = New System.Drawing.Size(150, 30)
        Me.btn_City.TabIndex = 54
        Me.btn_City.Text = "City"
        Me.btn_City.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_City.UseVisualStyleBackColor = False
        'btn_Country
        Me.btn_Country.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Country.BackColor = System.Drawing.Color.Black
        Me.btn_Country.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_Country.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Country.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Country.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Country.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Country.ForeColor = System.Drawing.Color.White
        Me.btn_Country.Image = My.Resources.Resources.Letter_C_icon
        Me.btn_Country.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Country.Location = New System.Drawing.Point(1, 168)
        Me.btn_Country.Name = "btn_Country"
        Me.btn_Country.Size = New System.Drawing.Size(150, 30)
        Me.btn_Country.TabIndex = 52
        Me.btn_Country.Text = "Country"
        Me.btn_Country.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Country.UseVisualStyleBackColor = False
        'btn_Social_Status
        Me.btn_Social_Status.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Social_Status.BackColor = System.Drawing.Color.Black
        Me.btn_Social_Status.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_Social_Status.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Social_Status.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Social_Status.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Social_Status.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Social_Status.ForeColor = System.Drawing.Color.White
        Me.btn_Social_Status.Image = My.Resources.Resources.social_myspace_box_white
        Me.btn_Social_Status.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Social_Status.Location = New System.Drawing.Point(1, 137)
        Me.btn_Social_Status.Name = "btn_Social_Status"
        Me.btn_Social_Status.Size = New System.Drawing.Size(150, 30)
        Me.btn_Social_Status.TabIndex = 30
        Me.btn_Social_Status.Text = "Social Status"
        Me.btn_Social_Status.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Social_Status.UseVisualStyleBackColor = False
        'btn_Nationality
        Me.btn_Nationality.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Nationality.BackColor = System.Drawing.Color.Black
        Me.btn_Nationality.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_Nationality.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Nationality.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Nationality.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Nationality.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Nationality.ForeColor = System.Drawing.Color.White
        Me.btn_Nationality.Image = My.Resources.Resources.Action_flag_icon
        Me.btn_Nationality.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Nationality.Location = New System.Drawing.Point(1, 106)
        Me.btn_Nationality.Name = "btn_Nationality"
        Me.btn_Nationality.Size = New System.Drawing.Size(150, 30)
        Me.btn_Nationality.TabIndex = 29
        Me.btn_Nationality.Text = "&Nationality"
        Me.btn_Nationality.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Nationality.UseVisualStyleBackColor = False
        'btn_Blood_grp
        Me.btn_Blood_grp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Blood_grp.BackColor = System.Drawing.Color.Black
        Me.btn_Blood_grp.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_Blood_grp.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Blood_grp.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Blood_grp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Blood_grp.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Blood_grp.ForeColor = System.Drawing.Color.White
        Me.btn_Blood_grp.Image = My.Resources.Resources.blood2
        Me.btn_Blood_grp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Blood_grp.Location = New System.Drawing.Point(1, 44)
        Me.btn_Blood_grp.Name = "btn_Blood_grp"
        Me.btn_Blood_grp.Size = New System.Drawing.Size(150, 30)
        Me.btn_Blood_grp.TabIndex = 38
        Me.btn_Blood_grp.Text = "Blood Group"
        Me.btn_Blood_grp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Blood_grp.UseVisualStyleBackColor = False
        'btn_religion
        Me.btn_religion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_religion.BackColor = System.Drawing.Color.Black
        Me.btn_religion.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_religion.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_religion.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_religion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_religion.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_religion.ForeColor = System.Drawing.Color.White
        Me.btn_religion.Image = My.Resources.Resources.personal_information_icon
        Me.btn_religion.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_religion.Location = New System.Drawing.Point(1, 75)
        Me.btn_religion.Name = "btn_religion"
        Me.btn_religion.Size = New System.Drawing.Size(150, 30)
        Me.btn_religion.TabIndex = 31
        Me.btn_religion.Text = "Religion"
        Me.btn_religion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_religion.UseVisualStyleBackColor = False
        'pnl_User
        Me.pnl_User.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl_User.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_User.Controls.Add(Me.btn_AppMst)
        Me.pnl_User.Controls.Add(Me.chk_UserSetting)
        Me.pnl_User.Controls.Add(Me.btn_RoleApplied)
        Me.pnl_User.Controls.Add(Me.btn_Role)
        Me.pnl_User.Controls.Add(Me.btn_UserMst)
        Me.pnl_User.Location = New System.Drawing.Point(3, 55)
        Me.pnl_User.Name = "pnl_User"
        Me.pnl_User.Size = New System.Drawing.Size(155, 46)
        Me.pnl_User.TabIndex = 1
        'btn_AppMst
        Me.btn_AppMst.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_AppMst.BackColor = System.Drawing.Color.Black
        Me.btn_AppMst.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_AppMst.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_AppMst.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_AppMst.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_AppMst.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_AppMst.ForeColor = System.Drawing.Color.White
        Me.btn_AppMst.Image = My.Resources.Resources.rolesett
        Me.btn_AppMst.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_AppMst.Location = New System.Drawing.Point(2, 141)
        Me.btn_AppMst.Name = "btn_AppMst"
        Me.btn_AppMst.Size = New System.Drawing.Size(150, 30)
        Me.btn_AppMst.TabIndex = 67
        Me.btn_AppMst.Text = "Allo&wed Master"
        Me.btn_AppMst.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_AppMst.UseVisualStyleBackColor = False
        'chk_UserSetting
        Me.chk_UserSetting.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chk_UserSetting.Appearance = System.Windows.Forms.Appearance.Button
        Me.chk_UserSetting.BackColor = System.Drawing.Color.Black
        Me.chk_UserSetting.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.chk_UserSetting.FlatAppearance.BorderSize = 0
        Me.chk_UserSetting.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.Highlight
        Me.chk_UserSetting.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.Highlight
        Me.chk_UserSetting.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chk_UserSetting.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_UserSetting.ForeColor = System.Drawing.Color.White
        Me.chk_UserSetting.Image = My.Resources.Resources.man
        Me.chk_UserSetting.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chk_UserSetting.Location = New System.Drawing.Point(1, 1)
        Me.chk_UserSetting.Name = "chk_UserSetting"
        Me.chk_UserSetting.Size = New System.Drawing.Size(150, 40)
        Me.chk_UserSetting.TabIndex = 58
        Me.chk_UserSetting.Text = "&User Setting(+)"
        Me.chk_UserSetting.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_UserSetting.UseVisualStyleBackColor = False
        'btn_RoleApplied
        Me.btn_RoleApplied.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_RoleApplied.BackColor = System.Drawing.Color.Black
        Me.btn_RoleApplied.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_RoleApplied.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_RoleApplied.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_RoleApplied.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_RoleApplied.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_RoleApplied.ForeColor = System.Drawing.Color.White
        Me.btn_RoleApplied.Image = My.Resources.Resources.role
        Me.btn_RoleApplied.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_RoleApplied.Location = New System.Drawing.Point(2, 109)
        Me.btn_RoleApplied.Name = "btn_RoleApplied"
        Me.btn_RoleApplied.Size = New System.Drawing.Size(150, 30)
        Me.btn_RoleApplied.TabIndex = 66
        Me.btn_RoleApplied.Text = "U&ser Rights"
        Me.btn_RoleApplied.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_RoleApplied.UseVisualStyleBackColor = False
        'btn_Role
        Me.btn_Role.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Role.BackColor = System.Drawing.Color.Black
        Me.btn_Role.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_Role.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Role.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Role.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Role.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Role.ForeColor = System.Drawing.Color.White
        Me.btn_Role.Image = My.Resources.Resources.rolesett
        Me.btn_Role.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Role.Location = New System.Drawing.Point(2, 77)
        Me.btn_Role.Name = "btn_Role"
        Me.btn_Role.Size = New System.Drawing.Size(150, 30)
        Me.btn_Role.TabIndex = 64
        Me.btn_Role.Text = "&Role Master"
        Me.btn_Role.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Role.UseVisualStyleBackColor = False
        'btn_UserMst
        Me.btn_UserMst.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_UserMst.BackColor = System.Drawing.Color.Black
        Me.btn_UserMst.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_UserMst.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_UserMst.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_UserMst.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_UserMst.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_UserMst.ForeColor = System.Drawing.Color.White
        Me.btn_UserMst.Image = My.Resources.Resources.sign_up_icon
        Me.btn_UserMst.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_UserMst.Location = New System.Drawing.Point(2, 45)
        Me.btn_UserMst.Name = "btn_UserMst"
        Me.btn_UserMst.Size = New System.Drawing.Size(150, 30)
        Me.btn_UserMst.TabIndex = 61
        Me.btn_UserMst.Text = "&User Info"
        Me.btn_UserMst.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_UserMst.UseVisualStyleBackColor = False
        'pnl_Scheduler
        Me.pnl_Scheduler.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl_Scheduler.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_Scheduler.Controls.Add(Me.btnScheduler)
        Me.pnl_Scheduler.Controls.Add(Me.btnReportGroupApply)
        Me.pnl_Scheduler.Controls.Add(Me.chk_Scheduler)
        Me.pnl_Scheduler.Controls.Add(Me.btnReportGroup)
        Me.pnl_Scheduler.Controls.Add(Me.btnReportGrpConfig)
        Me.pnl_Scheduler.Location = New System.Drawing.Point(3, 107)
        Me.pnl_Scheduler.Name = "pnl_Scheduler"
        Me.pnl_Scheduler.Size = New System.Drawing.Size(155, 46)
        Me.pnl_Scheduler.TabIndex = 2
        'btnScheduler
        Me.btnScheduler.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnScheduler.BackColor = System.Drawing.Color.Black
        Me.btnScheduler.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnScheduler.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btnScheduler.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btnScheduler.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnScheduler.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScheduler.ForeColor = System.Drawing.Color.White
        Me.btnScheduler.Image = My.Resources.Resources.scheduledtasks
        Me.btnScheduler.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnScheduler.Location = New System.Drawing.Point(2, 139)
        Me.btnScheduler.Name = "btnScheduler"
        Me.btnScheduler.Size = New System.Drawing.Size(150, 30)
        Me.btnScheduler.TabIndex = 67
        Me.btnScheduler.Text = "Scheduler"
        Me.btnScheduler.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnScheduler.UseVisualStyleBackColor = False
        'btnReportGroupApply
        Me.btnReportGroupApply.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReportGroupApply.BackColor = System.Drawing.Color.Black
        Me.btnReportGroupApply.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnReportGroupApply.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btnReportGroupApply.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btnReportGroupApply.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnReportGroupApply.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReportGroupApply.ForeColor = System.Drawing.Color.White
        Me.btnReportGroupApply.Image = My.Resources.Resources.rowpunch
        Me.btnReportGroupApply.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnReportGroupApply.Location = New System.Drawing.Point(2, 76)
        Me.btnReportGroupApply.Name = "btnReportGroupApply"
        Me.btnReportGroupApply.Size = New System.Drawing.Size(150, 30)
        Me.btnReportGroupApply.TabIndex = 3
        Me.btnReportGroupApply.Text = "Emp Sche Config"
        Me.btnReportGroupApply.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnReportGroupApply.UseVisualStyleBackColor = False
        'chk_Scheduler
        Me.chk_Scheduler.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chk_Scheduler.Appearance = System.Windows.Forms.Appearance.Button
        Me.chk_Scheduler.BackColor = System.Drawing.Color.Black
        Me.chk_Scheduler.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.chk_Scheduler.FlatAppearance.BorderSize = 0
        Me.chk_Scheduler.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.Highlight
        Me.chk_Scheduler.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.Highlight
        Me.chk_Scheduler.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chk_Scheduler.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Scheduler.ForeColor = System.Drawing.Color.White
        Me.chk_Scheduler.Image = My.Resources.Resources.schedule
        Me.chk_Scheduler.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chk_Scheduler.Location = New System.Drawing.Point(1, 2)
        Me.chk_Scheduler.Name = "chk_Scheduler"
        Me.chk_Scheduler.Size = New System.Drawing.Size(150, 40)
        Me.chk_Scheduler.TabIndex = 0
        Me.chk_Scheduler.Text = "Rep S&cheduler(+)"
        Me.chk_Scheduler.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_Scheduler.UseVisualStyleBackColor = False
        'btnReportGroup
        Me.btnReportGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReportGroup.BackColor = System.Drawing.Color.Black
        Me.btnReportGroup.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnReportGroup.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btnReportGroup.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btnReportGroup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnReportGroup.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReportGroup.ForeColor = System.Drawing.Color.White
        Me.btnReportGroup.Image = My.Resources.Resources.lev
        Me.btnReportGroup.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnReportGroup.Location = New System.Drawing.Point(2, 107)
        Me.btnReportGroup.Name = "btnReportGroup"
        Me.btnReportGroup.Size = New System.Drawing.Size(150, 30)
        Me.btnReportGroup.TabIndex = 1
        Me.btnReportGroup.Text = "Report Group"
        Me.btnReportGroup.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnReportGroup.UseVisualStyleBackColor = False
        'btnReportGrpConfig
        Me.btnReportGrpConfig.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReportGrpConfig.BackColor = System.Drawing.Color.Black
        Me.btnReportGrpConfig.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnReportGrpConfig.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btnReportGrpConfig.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btnReportGrpConfig.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnReportGrpConfig.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReportGrpConfig.ForeColor = System.Drawing.Color.White
        Me.btnReportGrpConfig.Image = My.Resources.Resources.schedulerconfig
        Me.btnReportGrpConfig.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnReportGrpConfig.Location = New System.Drawing.Point(2, 45)
        Me.btnReportGrpConfig.Name = "btnReportGrpConfig"
        Me.btnReportGrpConfig.Size = New System.Drawing.Size(150, 30)
        Me.btnReportGrpConfig.TabIndex = 2
        Me.btnReportGrpConfig.Text = "Rep Sche Config"
        Me.btnReportGrpConfig.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnReportGrpConfig.UseVisualStyleBackColor = False
        'FlowLayoutPanelMenu4
        Me.FlowLayoutPanelMenu4.ContextMenuStrip = Me.CMS_Home
        Me.FlowLayoutPanelMenu4.Controls.Add(Me.pnl_Leave)
        Me.FlowLayoutPanelMenu4.Controls.Add(Me.pnl_Template)
        Me.FlowLayoutPanelMenu4.Controls.Add(Me.pnl_Utility2)
        Me.FlowLayoutPanelMenu4.Location = New System.Drawing.Point(471, 0)
        Me.FlowLayoutPanelMenu4.Name = "FlowLayoutPanelMenu4"
        Me.FlowLayoutPanelMenu4.Size = New System.Drawing.Size(171, 376)
        Me.FlowLayoutPanelMenu4.TabIndex = 3
        'pnl_Leave
        Me.pnl_Leave.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl_Leave.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_Leave.Controls.Add(Me.chk_Leave)
        Me.pnl_Leave.Controls.Add(Me.btn_Holiday)
        Me.pnl_Leave.Controls.Add(Me.btn_HolidayGroup)
        Me.pnl_Leave.Controls.Add(Me.btn_Leave)
        Me.pnl_Leave.Controls.Add(Me.btn_LeaveGroup)
        Me.pnl_Leave.Controls.Add(Me.btn_LeaveApproval)
        Me.pnl_Leave.Location = New System.Drawing.Point(3, 3)
        Me.pnl_Leave.Name = "pnl_Leave"
        Me.pnl_Leave.Size = New System.Drawing.Size(166, 46)
        Me.pnl_Leave.TabIndex = 0
        'chk_Leave
        Me.chk_Leave.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chk_Leave.Appearance = System.Windows.Forms.Appearance.Button
        Me.chk_Leave.BackColor = System.Drawing.Color.Black
        Me.chk_Leave.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.chk_Leave.FlatAppearance.BorderSize = 0
        Me.chk_Leave.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.Highlight
        Me.chk_Leave.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.Highlight
        Me.chk_Leave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chk_Leave.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Leave.ForeColor = System.Drawing.Color.White
        Me.chk_Leave.Image = My.Resources.Resources.holiday__1_
        Me.chk_Leave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chk_Leave.Location = New System.Drawing.Point(1, 3)
        Me.chk_Leave.Name = "chk_Leave"
        Me.chk_Leave.Size = New System.Drawing.Size(161, 40)
        Me.chk_Leave.TabIndex = 58
        Me.chk_Leave.Text = "&Leave && Holiday(+)"
        Me.chk_Leave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_Leave.UseVisualStyleBackColor = False
        'btn_Holiday
        Me.btn_Holiday.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Holiday.BackColor = System.Drawing.Color.Black
        Me.btn_Holiday.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_Holiday.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Holiday.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Holiday.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Holiday.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Holiday.ForeColor = System.Drawing.Color.White
        Me.btn_Holiday.Image = My.Resources.Resources.holiday
        Me.btn_Holiday.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Holiday.Location = New System.Drawing.Point(2, 137)
        Me.btn_Holiday.Name = "btn_Holiday"
        Me.btn_Holiday.Size = New System.Drawing.Size(161, 30)
        Me.btn_Holiday.TabIndex = 37
        Me.btn_Holiday.Text = "Holiday"
        Me.btn_Holiday.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Holiday.UseVisualStyleBackColor = False
        'btn_HolidayGroup
        Me.btn_HolidayGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_HolidayGroup.BackColor = System.Drawing.Color.Black
        Me.btn_HolidayGroup.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_HolidayGroup.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_HolidayGroup.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_HolidayGroup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_HolidayGroup.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_HolidayGroup.ForeColor = System.Drawing.Color.White
        Me.btn_HolidayGroup.Image = My.Resources.Resources.holiday
        Me.btn_HolidayGroup.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_HolidayGroup.Location = New System.Drawing.Point(2, 168)
        Me.btn_HolidayGroup.Name = "btn_HolidayGroup"
        Me.btn_HolidayGroup.Size = New System.Drawing.Size(161, 30)
        Me.btn_HolidayGroup.TabIndex = 57
        Me.btn_HolidayGroup.Text = "Holiday Group"
        Me.btn_HolidayGroup.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_HolidayGroup.UseVisualStyleBackColor = False
        'btn_Leave
        Me.btn_Leave.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Leave.BackColor = System.Drawing.Color.Black
        Me.btn_Leave.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_Leave.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Leave.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Leave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Leave.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Leave.ForeColor = System.Drawing.Color.White
        Me.btn_Leave.Image = My.Resources.Resources.emplev
        Me.btn_Leave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Leave.Location = New System.Drawing.Point(2, 44)
        Me.btn_Leave.Name = "btn_Leave"
        Me.btn_Leave.Size = New System.Drawing.Size(161, 30)
        Me.btn_Leave.TabIndex = 33
        Me.btn_Leave.Text = "Leave Type"
        Me.btn_Leave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Leave.UseVisualStyleBackColor = False
        'btn_LeaveGroup
        Me.btn_LeaveGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_LeaveGroup.BackColor = System.Drawing.Color.Black
        Me.btn_LeaveGroup.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_LeaveGroup.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_LeaveGroup.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_LeaveGroup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_LeaveGroup.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_LeaveGroup.ForeColor = System.Drawing.Color.White
        Me.btn_LeaveGroup.Image = My.Resources.Resources.levgrp
        Me.btn_LeaveGroup.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_LeaveGroup.Location = New System.Drawing.Point(2, 75)
        Me.btn_LeaveGroup.Name = "btn_LeaveGroup"
        Me.btn_LeaveGroup.Size = New System.Drawing.Size(161, 30)
        Me.btn_LeaveGroup.TabIndex = 56
        Me.btn_LeaveGroup.Text = "Leave Group"
        Me.btn_LeaveGroup.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_LeaveGroup.UseVisualStyleBackColor = False
        'btn_LeaveApproval
        Me.btn_LeaveApproval.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_LeaveApproval.BackColor = System.Drawing.Color.Black
        Me.btn_LeaveApproval.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_LeaveApproval.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_LeaveApproval.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_LeaveApproval.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_LeaveApproval.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_LeaveApproval.ForeColor = System.Drawing.Color.White
        Me.btn_LeaveApproval.Image = My.Resources.Resources.user_icon
        Me.btn_LeaveApproval.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_LeaveApproval.Location = New System.Drawing.Point(2, 106)
        Me.btn_LeaveApproval.Name = "btn_LeaveApproval"
        Me.btn_LeaveApproval.Size = New System.Drawing.Size(161, 30)
        Me.btn_LeaveApproval.TabIndex = 58
        Me.btn_LeaveApproval.Text = "Leave Apvr."
        Me.btn_LeaveApproval.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_LeaveApproval.UseVisualStyleBackColor = False
        'pnl_Template
        Me.pnl_Template.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl_Template.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_Template.Controls.Add(Me.btn_SMSApi)
        Me.pnl_Template.Controls.Add(Me.btn_SMSConfig)
        Me.pnl_Template.Controls.Add(Me.btn_EmailConfig)
        Me.pnl_Template.Controls.Add(Me.btn_Template)
        Me.pnl_Template.Controls.Add(Me.Chk_Template)
        Me.pnl_Template.Location = New System.Drawing.Point(3, 55)
        Me.pnl_Template.Name = "pnl_Template"
        Me.pnl_Template.Size = New System.Drawing.Size(166, 46)
        Me.pnl_Template.TabIndex = 1
        'btn_SMSApi
        Me.btn_SMSApi.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_SMSApi.BackColor = System.Drawing.Color.Black
        Me.btn_SMSApi.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_SMSApi.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_SMSApi.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_SMSApi.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_SMSApi.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_SMSApi.ForeColor = System.Drawing.Color.White
        Me.btn_SMSApi.Image = My.Resources.Resources.internet_explorer
        Me.btn_SMSApi.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_SMSApi.Location = New System.Drawing.Point(2, 137)
        Me.btn_SMSApi.Name = "btn_SMSApi"
        Me.btn_SMSApi.Size = New System.Drawing.Size(161, 30)
        Me.btn_SMSApi.TabIndex = 68
        Me.btn_SMSApi.Text = "SMS API"
        Me.btn_SMSApi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_SMSApi.UseVisualStyleBackColor = False
        'btn_SMSConfig
        Me.btn_SMSConfig.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_SMSConfig.BackColor = System.Drawing.Color.Black
        Me.btn_SMSConfig.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_SMSConfig.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_SMSConfig.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_SMSConfig.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_SMSConfig.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_SMSConfig.ForeColor = System.Drawing.Color.White
        Me.btn_SMSConfig.Image = My.Resources.Resources.e_mail
        Me.btn_SMSConfig.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_SMSConfig.Location = New System.Drawing.Point(2, 106)
        Me.btn_SMSConfig.Name = "btn_SMSConfig"
        Me.btn_SMSConfig.Size = New System.Drawing.Size(161, 30)
        Me.btn_SMSConfig.TabIndex = 67
        Me.btn_SMSConfig.Text = "Email Setup"
        Me.btn_SMSConfig.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_SMSConfig.UseVisualStyleBackColor = False
        'btn_EmailConfig
        Me.btn_EmailConfig.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_EmailConfig.BackColor = System.Drawing.Color.Black
        Me.btn_EmailConfig.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_EmailConfig.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_EmailConfig.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_EmailConfig.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_EmailConfig.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_EmailConfig.ForeColor = System.Drawing.Color.White
        Me.btn_EmailConfig.Image = My.Resources.Resources.mobile
        Me.btn_EmailConfig.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_EmailConfig.Location = New System.Drawing.Point(2, 75)
        Me.btn_EmailConfig.Name = "btn_EmailConfig"
        Me.btn_EmailConfig.Size = New System.Drawing.Size(161, 30)
        Me.btn_EmailConfig.TabIndex = 66
        Me.btn_EmailConfig.Text = "Email/SMS Template"
        Me.btn_EmailConfig.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_EmailConfig.UseVisualStyleBackColor = False
        'btn_Template
        Me.btn_Template.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Template.BackColor = System.Drawing.Color.Black
        Me.btn_Template.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_Template.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Template.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Template.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Template.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Template.ForeColor = System.Drawing.Color.White
        Me.btn_Template.Image = My.Resources.Resources.report__pencil
        Me.btn_Template.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Template.Location = New System.Drawing.Point(2, 44)
        Me.btn_Template.Name = "btn_Template"
        Me.btn_Template.Size = New System.Drawing.Size(161, 30)
        Me.btn_Template.TabIndex = 65
        Me.btn_Template.Text = "Memo Template"
        Me.btn_Template.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Template.UseVisualStyleBackColor = False
        'Chk_Template
        Me.Chk_Template.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Chk_Template.Appearance = System.Windows.Forms.Appearance.Button
        Me.Chk_Template.BackColor = System.Drawing.Color.Black
        Me.Chk_Template.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Chk_Template.FlatAppearance.BorderSize = 0
        Me.Chk_Template.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.Highlight
        Me.Chk_Template.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.Highlight
        Me.Chk_Template.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Chk_Template.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chk_Template.ForeColor = System.Drawing.Color.White
        Me.Chk_Template.Image = My.Resources.Resources.antenna__1_
        Me.Chk_Template.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Chk_Template.Location = New System.Drawing.Point(1, 1)
        Me.Chk_Template.Name = "Chk_Template"
        Me.Chk_Template.Size = New System.Drawing.Size(161, 40)
        Me.Chk_Template.TabIndex = 58
        Me.Chk_Template.Text = "Messa&ge Center(+)"
        Me.Chk_Template.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Chk_Template.UseVisualStyleBackColor = False
        'pnl_Utility2
        Me.pnl_Utility2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl_Utility2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_Utility2.Controls.Add(Me.btnPopupConfig)
        Me.pnl_Utility2.Controls.Add(Me.btn_ImportLeave)
        Me.pnl_Utility2.Controls.Add(Me.btn_AccessSQL)
        Me.pnl_Utility2.Controls.Add(Me.chk_Utility2)
        Me.pnl_Utility2.Location = New System.Drawing.Point(3, 107)
        Me.pnl_Utility2.Name = "pnl_Utility2"
        Me.pnl_Utility2.Size = New System.Drawing.Size(166, 46)
        Me.pnl_Utility2.TabIndex = 3
        'btnPopupConfig
        Me.btnPopupConfig.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPopupConfig.BackColor = System.Drawing.Color.Black
        Me.btnPopupConfig.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnPopupConfig.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btnPopupConfig.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btnPopupConfig.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPopupConfig.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPopupConfig.ForeColor = System.Drawing.Color.White
        Me.btnPopupConfig.Image = My.Resources.Resources.setting
        Me.btnPopupConfig.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPopupConfig.Location = New System.Drawing.Point(2, 76)
        Me.btnPopupConfig.Name = "btnPopupConfig"
        Me.btnPopupConfig.Size = New System.Drawing.Size(161, 30)
        Me.btnPopupConfig.TabIndex = 74
        Me.btnPopupConfig.Text = "Popup Configuration"
        Me.btnPopupConfig.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPopupConfig.UseVisualStyleBackColor = False
        'btn_ImportLeave
        Me.btn_ImportLeave.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_ImportLeave.BackColor = System.Drawing.Color.Black
        Me.btn_ImportLeave.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_ImportLeave.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_ImportLeave.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_ImportLeave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_ImportLeave.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_ImportLeave.ForeColor = System.Drawing.Color.White
        Me.btn_ImportLeave.Image = My.Resources.Resources.upload_database
        Me.btn_ImportLeave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_ImportLeave.Location = New System.Drawing.Point(2, 108)
        Me.btn_ImportLeave.Name = "btn_ImportLeave"
        Me.btn_ImportLeave.Size = New System.Drawing.Size(161, 30)
        Me.btn_ImportLeave.TabIndex = 73
        Me.btn_ImportLeave.Text = "Import Leave"
        Me.btn_ImportLeave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_ImportLeave.UseVisualStyleBackColor = False
        Me.btn_ImportLeave.Visible = False
        'btn_AccessSQL
        Me.btn_AccessSQL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_AccessSQL.BackColor = System.Drawing.Color.Black
        Me.btn_AccessSQL.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_AccessSQL.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_AccessSQL.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_AccessSQL.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_AccessSQL.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_AccessSQL.ForeColor = System.Drawing.Color.White
        Me.btn_AccessSQL.Image = My.Resources.Resources.upload_database
        Me.btn_AccessSQL.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_AccessSQL.Location = New System.Drawing.Point(2, 44)
        Me.btn_AccessSQL.Name = "btn_AccessSQL"
        Me.btn_AccessSQL.Size = New System.Drawing.Size(161, 30)
        Me.btn_AccessSQL.TabIndex = 72
        Me.btn_AccessSQL.Text = "Access to SQL Migrate"
        Me.btn_AccessSQL.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_AccessSQL.UseVisualStyleBackColor = False
        'chk_Utility2
        Me.chk_Utility2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chk_Utility2.Appearance = System.Windows.Forms.Appearance.Button
        Me.chk_Utility2.BackColor = System.Drawing.Color.Black
        Me.chk_Utility2.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.chk_Utility2.FlatAppearance.BorderSize = 0
        Me.chk_Utility2.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.Highlight
        Me.chk_Utility2.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.Highlight
        Me.chk_Utility2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chk_Utility2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Utility2.ForeColor = System.Drawing.Color.White
        Me.chk_Utility2.Image = My.Resources.Resources.utility
        Me.chk_Utility2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chk_Utility2.Location = New System.Drawing.Point(1, 1)
        Me.chk_Utility2.Name = "chk_Utility2"
        Me.chk_Utility2.Size = New System.Drawing.Size(161, 40)
        Me.chk_Utility2.TabIndex = 58
        Me.chk_Utility2.Text = "Ut&ility 2(+)"
        Me.chk_Utility2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_Utility2.UseVisualStyleBackColor = False
        'FlowLayoutPanelMenu3
        Me.FlowLayoutPanelMenu3.ContextMenuStrip = Me.CMS_Home
        Me.FlowLayoutPanelMenu3.Controls.Add(Me.pnl_Master)
        Me.FlowLayoutPanelMenu3.Controls.Add(Me.pnl_MiscReport)
        Me.FlowLayoutPanelMenu3.Controls.Add(Me.pnl_Support)
        Me.FlowLayoutPanelMenu3.Location = New System.Drawing.Point(314, 0)
        Me.FlowLayoutPanelMenu3.Name = "FlowLayoutPanelMenu3"
        Me.FlowLayoutPanelMenu3.Size = New System.Drawing.Size(156, 376)
        Me.FlowLayoutPanelMenu3.TabIndex = 2
        'pnl_Master
        Me.pnl_Master.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl_Master.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_Master.Controls.Add(Me.btn_Approver)
        Me.pnl_Master.Controls.Add(Me.chk_Master)
        Me.pnl_Master.Controls.Add(Me.btn_EmpMaster)
        Me.pnl_Master.Controls.Add(Me.btn_Company)
        Me.pnl_Master.Controls.Add(Me.btn_Qualification)
        Me.pnl_Master.Controls.Add(Me.btn_Department)
        Me.pnl_Master.Controls.Add(Me.btn_Designation)
        Me.pnl_Master.Controls.Add(Me.btn_Grade)
        Me.pnl_Master.Controls.Add(Me.btn_Branch)
        Me.pnl_Master.Controls.Add(Me.btn_Category)
        Me.pnl_Master.Location = New System.Drawing.Point(3, 3)
        Me.pnl_Master.Name = "pnl_Master"
        Me.pnl_Master.Size = New System.Drawing.Size(151, 46)
        Me.pnl_Master.TabIndex = 0
        'btn_Approver
        Me.btn_Approver.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Approver.BackColor = System.Drawing.Color.Black
        Me.btn_Approver.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_Approver.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Approver.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Approver.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Approver.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Approver.ForeColor = System.Drawing.Color.White
        Me.btn_Approver.Image = My.Resources.Resources.user_icon
        Me.btn_Approver.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Approver.Location = New System.Drawing.Point(1, 263)
        Me.btn_Approver.Name = "btn_Approver"
        Me.btn_Approver.Size = New System.Drawing.Size(147, 30)
        Me.btn_Approver.TabIndex = 60
        Me.btn_Approver.Text = "Approver"
        Me.btn_Approver.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Approver.UseVisualStyleBackColor = False
        'chk_Master
        Me.chk_Master.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chk_Master.Appearance = System.Windows.Forms.Appearance.Button
        Me.chk_Master.BackColor = System.Drawing.Color.Black
        Me.chk_Master.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.chk_Master.FlatAppearance.BorderSize = 0
        Me.chk_Master.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.Highlight
        Me.chk_Master.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.Highlight
        Me.chk_Master.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chk_Master.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Master.ForeColor = System.Drawing.Color.White
        Me.chk_Master.Image = My.Resources.Resources.tran
        Me.chk_Master.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chk_Master.Location = New System.Drawing.Point(1, 3)
        Me.chk_Master.Name = "chk_Master"
        Me.chk_Master.Size = New System.Drawing.Size(147, 40)
        Me.chk_Master.TabIndex = 0
        Me.chk_Master.Text = "&Master(+)"
        Me.chk_Master.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_Master.UseVisualStyleBackColor = False
        'btn_EmpMaster
        Me.btn_EmpMaster.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_EmpMaster.BackColor = System.Drawing.Color.Black
        Me.btn_EmpMaster.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_EmpMaster.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_EmpMaster.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_EmpMaster.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_EmpMaster.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_EmpMaster.ForeColor = System.Drawing.Color.White
        Me.btn_EmpMaster.Image = My.Resources.Resources.user
        Me.btn_EmpMaster.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_EmpMaster.Location = New System.Drawing.Point(1, 295)
        Me.btn_EmpMaster.Name = "btn_EmpMaster"
        Me.btn_EmpMaster.Size = New System.Drawing.Size(147, 30)
        Me.btn_EmpMaster.TabIndex = 8
        Me.btn_EmpMaster.Text = "&Employee Master"
        Me.btn_EmpMaster.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_EmpMaster.UseVisualStyleBackColor = False
        'btn_Company
        Me.btn_Company.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Company.BackColor = System.Drawing.Color.Black
        Me.btn_Company.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_Company.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Company.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Company.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Company.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Company.ForeColor = System.Drawing.Color.White
        Me.btn_Company.Image = My.Resources.Resources.agency_icon
        Me.btn_Company.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Company.Location = New System.Drawing.Point(1, 45)
        Me.btn_Company.Name = "btn_Company"
        Me.btn_Company.Size = New System.Drawing.Size(147, 30)
        Me.btn_Company.TabIndex = 1
        Me.btn_Company.Text = "Company"
        Me.btn_Company.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Company.UseVisualStyleBackColor = False
        'btn_Qualification
        Me.btn_Qualification.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Qualification.BackColor = System.Drawing.Color.Black
        Me.btn_Qualification.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_Qualification.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Qualification.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Qualification.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Qualification.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Qualification.ForeColor = System.Drawing.Color.White
        Me.btn_Qualification.Image = My.Resources.Resources.qualification_history_icon
        Me.btn_Qualification.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Qualification.Location = New System.Drawing.Point(1, 232)
        Me.btn_Qualification.Name = "btn_Qualification"
        Me.btn_Qualification.Size = New System.Drawing.Size(147, 30)
        Me.btn_Qualification.TabIndex = 7
        Me.btn_Qualification.Text = "&Qualification"
        Me.btn_Qualification.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Qualification.UseVisualStyleBackColor = False
        'btn_Department
        Me.btn_Department.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Department.BackColor = System.Drawing.Color.Black
        Me.btn_Department.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_Department.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Department.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Department.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Department.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Department.ForeColor = System.Drawing.Color.White
        Me.btn_Department.Image = My.Resources.Resources.department16
        Me.btn_Department.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Department.Location = New System.Drawing.Point(1, 108)
        Me.btn_Department.Name = "btn_Department"
        Me.btn_Department.Size = New System.Drawing.Size(147, 30)
        Me.btn_Department.TabIndex = 3
        Me.btn_Department.Text = "Department"
        Me.btn_Department.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Department.UseVisualStyleBackColor = False
        'btn_Designation
        Me.btn_Designation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Designation.BackColor = System.Drawing.Color.Black
        Me.btn_Designation.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_Designation.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Designation.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Designation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Designation.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Designation.ForeColor = System.Drawing.Color.White
        Me.btn_Designation.Image = My.Resources.Resources.desig__2_
        Me.btn_Designation.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Designation.Location = New System.Drawing.Point(1, 139)
        Me.btn_Designation.Name = "btn_Designation"
        Me.btn_Designation.Size = New System.Drawing.Size(147, 30)
        Me.btn_Designation.TabIndex = 4
        Me.btn_Designation.Text = "Designation"
        Me.btn_Designation.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Designation.UseVisualStyleBackColor = False
        'btn_Grade
        Me.btn_Grade.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Grade.BackColor = System.Drawing.Color.Black
        Me.btn_Grade.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_Grade.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Grade.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Grade.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Grade.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Grade.ForeColor = System.Drawing.Color.White
        Me.btn_Grade.Image = My.Resources.Resources.grade
        Me.btn_Grade.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Grade.Location = New System.Drawing.Point(1, 170)
        Me.btn_Grade.Name = "btn_Grade"
        Me.btn_Grade.Size = New System.Drawing.Size(147, 30)
        Me.btn_Grade.TabIndex = 5
        Me.btn_Grade.Text = "Grade"
        Me.btn_Grade.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Grade.UseVisualStyleBackColor = False
        'btn_Branch
        Me.btn_Branch.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Branch.BackColor = System.Drawing.Color.Black
        Me.btn_Branch.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_Branch.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Branch.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Branch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Branch.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Branch.ForeColor = System.Drawing.Color.White
        Me.btn_Branch.Image = My.Resources.Resources.Branch
        Me.btn_Branch.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Branch.Location = New System.Drawing.Point(1, 201)
        Me.btn_Branch.Name = "btn_Branch"
        Me.btn_Branch.Size = New System.Drawing.Size(147, 30)
        Me.btn_Branch.TabIndex = 6
        Me.btn_Branch.Text = "&Branch"
        Me.btn_Branch.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Branch.UseVisualStyleBackColor = False
        'btn_Category
        Me.btn_Category.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Category.BackColor = System.Drawing.Color.Black
        Me.btn_Category.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_Category.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Category.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Category.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Category.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Category.ForeColor = System.Drawing.Color.White
        Me.btn_Category.Image = My.Resources.Resources.empgrp
        Me.btn_Category.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Category.Location = New System.Drawing.Point(1, 76)
        Me.btn_Category.Name = "btn_Category"
        Me.btn_Category.Size = New System.Drawing.Size(147, 30)
        Me.btn_Category.TabIndex = 2
        Me.btn_Category.Text = "Employee Group"
        Me.btn_Category.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Category.UseVisualStyleBackColor = False
        'pnl_MiscReport
        Me.pnl_MiscReport.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl_MiscReport.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_MiscReport.Controls.Add(Me.btn_CustomRepExcel)
        Me.pnl_MiscReport.Controls.Add(Me.btn_DeviceStatus)
        Me.pnl_MiscReport.Controls.Add(Me.btn_SchedulerRep)
        Me.pnl_MiscReport.Controls.Add(Me.btn_CustomReport)
        Me.pnl_MiscReport.Controls.Add(Me.btn_EmpReport)
        Me.pnl_MiscReport.Controls.Add(Me.btn_MemoReport)
        Me.pnl_MiscReport.Controls.Add(Me.chk_OtherReport)
        Me.pnl_MiscReport.Controls.Add(Me.btn_GraphReport)
        Me.pnl_MiscReport.Location = New System.Drawing.Point(3, 55)
        Me.pnl_MiscReport.Name = "pnl_MiscReport"
        Me.pnl_MiscReport.Size = New System.Drawing.Size(151, 46)
        Me.pnl_MiscReport.TabIndex = 2
        'btn_CustomRepExcel
        Me.btn_CustomRepExcel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_CustomRepExcel.BackColor = System.Drawing.Color.Black
        Me.btn_CustomRepExcel.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_CustomRepExcel.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_CustomRepExcel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_CustomRepExcel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_CustomRepExcel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_CustomRepExcel.ForeColor = System.Drawing.Color.White
        Me.btn_CustomRepExcel.Location = New System.Drawing.Point(1, 204)
        Me.btn_CustomRepExcel.Name = "btn_CustomRepExcel"
        Me.btn_CustomRepExcel.Size = New System.Drawing.Size(147, 30)
        Me.btn_CustomRepExcel.TabIndex = 64
        Me.btn_CustomRepExcel.Text = "Custom Report Excel"
        Me.btn_CustomRepExcel.UseVisualStyleBackColor = False
        Me.btn_CustomRepExcel.Visible = False
        'btn_DeviceStatus
        Me.btn_DeviceStatus.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_DeviceStatus.BackColor = System.Drawing.Color.Black
        Me.btn_DeviceStatus.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_DeviceStatus.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_DeviceStatus.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_DeviceStatus.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_DeviceStatus.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_DeviceStatus.ForeColor = System.Drawing.Color.White
        Me.btn_DeviceStatus.Location = New System.Drawing.Point(1, 173)
        Me.btn_DeviceStatus.Name = "btn_DeviceStatus"
        Me.btn_DeviceStatus.Size = New System.Drawing.Size(147, 30)
        Me.btn_DeviceStatus.TabIndex = 63
        Me.btn_DeviceStatus.Text = "Device Status"
        Me.btn_DeviceStatus.UseVisualStyleBackColor = False
        'btn_SchedulerRep
        Me.btn_SchedulerRep.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_SchedulerRep.BackColor = System.Drawing.Color.Black
        Me.btn_SchedulerRep.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_SchedulerRep.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_SchedulerRep.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_SchedulerRep.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_SchedulerRep.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_SchedulerRep.ForeColor = System.Drawing.Color.White
        Me.btn_SchedulerRep.Location = New System.Drawing.Point(1, 235)
        Me.btn_SchedulerRep.Name = "btn_SchedulerRep"
        Me.btn_SchedulerRep.Size = New System.Drawing.Size(147, 30)
        Me.btn_SchedulerRep.TabIndex = 62
        Me.btn_SchedulerRep.Text = "Scheduler Report"
        Me.btn_SchedulerRep.UseVisualStyleBackColor = False
        Me.btn_SchedulerRep.Visible = False
        'btn_CustomReport
        Me.btn_CustomReport.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_CustomReport.BackColor = System.Drawing.Color.Black
        Me.btn_CustomReport.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_CustomReport.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_CustomReport.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_CustomReport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_CustomReport.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_CustomReport.ForeColor = System.Drawing.Color.White
        Me.btn_CustomReport.Location = New System.Drawing.Point(1, 141)
        Me.btn_CustomReport.Name = "btn_CustomReport"
        Me.btn_CustomReport.Size = New System.Drawing.Size(147, 30)
        Me.btn_CustomReport.TabIndex = 61
        Me.btn_CustomReport.Text = "Custom Report"
        Me.btn_CustomReport.UseVisualStyleBackColor = False
        'btn_EmpReport
        Me.btn_EmpReport.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_EmpReport.BackColor = System.Drawing.Color.Black
        Me.btn_EmpReport.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_EmpReport.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_EmpReport.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_EmpReport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_EmpReport.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_EmpReport.ForeColor = System.Drawing.Color.White
        Me.btn_EmpReport.Location = New System.Drawing.Point(1, 46)
        Me.btn_EmpReport.Name = "btn_EmpReport"
        Me.btn_EmpReport.Size = New System.Drawing.Size(147, 30)
        Me.btn_EmpReport.TabIndex = 59
        Me.btn_EmpReport.Text = "Employee Report"
        Me.btn_EmpReport.UseVisualStyleBackColor = False
        'btn_MemoReport
        Me.btn_MemoReport.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_MemoReport.BackColor = System.Drawing.Color.Black
        Me.btn_MemoReport.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_MemoReport.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_MemoReport.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_MemoReport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_MemoReport.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_MemoReport.ForeColor = System.Drawing.Color.White
        Me.btn_MemoReport.Location = New System.Drawing.Point(1, 109)
        Me.btn_MemoReport.Name = "btn_MemoReport"
        Me.btn_MemoReport.Size = New System.Drawing.Size(147, 30)
        Me.btn_MemoReport.TabIndex = 28
        Me.btn_MemoReport.Text = "Memo"
        Me.btn_MemoReport.UseVisualStyleBackColor = False
        'chk_OtherReport
        Me.chk_OtherReport.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chk_OtherReport.Appearance = System.Windows.Forms.Appearance.Button
        Me.chk_OtherReport.BackColor = System.Drawing.Color.Black
        Me.chk_OtherReport.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.chk_OtherReport.FlatAppearance.BorderSize = 0
        Me.chk_OtherReport.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.Highlight
        Me.chk_OtherReport.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.Highlight
        Me.chk_OtherReport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chk_OtherReport.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_OtherReport.ForeColor = System.Drawing.Color.White
        Me.chk_OtherReport.Image = My.Resources.Resources.report_icon
        Me.chk_OtherReport.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chk_OtherReport.Location = New System.Drawing.Point(0, 4)
        Me.chk_OtherReport.Name = "chk_OtherReport"
        Me.chk_OtherReport.Size = New System.Drawing.Size(147, 37)
        Me.chk_OtherReport.TabIndex = 58
        Me.chk_OtherReport.Text = "Misc. Rep&ort(+)"
        Me.chk_OtherReport.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_OtherReport.UseVisualStyleBackColor = False
        'btn_GraphReport
        Me.btn_GraphReport.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_GraphReport.BackColor = System.Drawing.Color.Black
        Me.btn_GraphReport.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_GraphReport.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_GraphReport.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_GraphReport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_GraphReport.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_GraphReport.ForeColor = System.Drawing.Color.White
        Me.btn_GraphReport.Location = New System.Drawing.Point(1, 77)
        Me.btn_GraphReport.Name = "btn_GraphReport"
        Me.btn_GraphReport.Size = New System.Drawing.Size(147, 30)
        Me.btn_GraphReport.TabIndex = 30
        Me.btn_GraphReport.Text = "Graph Report"
        Me.btn_GraphReport.UseVisualStyleBackColor = False
        'pnl_Support
        Me.pnl_Support.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl_Support.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_Support.Controls.Add(Me.btn_UpdateLic)
        Me.pnl_Support.Controls.Add(Me.btn_CBT)
        Me.pnl_Support.Controls.Add(Me.btnQryAnalyzer)
        Me.pnl_Support.Controls.Add(Me.btn_About)
        Me.pnl_Support.Controls.Add(Me.btn_Help)
        Me.pnl_Support.Controls.Add(Me.btnLic)
        Me.pnl_Support.Controls.Add(Me.chk_Support)
        Me.pnl_Support.Location = New System.Drawing.Point(3, 107)
        Me.pnl_Support.Name = "pnl_Support"
        Me.pnl_Support.Size = New System.Drawing.Size(151, 46)
        Me.pnl_Support.TabIndex = 2
        'btn_UpdateLic
        Me.btn_UpdateLic.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_UpdateLic.BackColor = System.Drawing.Color.Black
        Me.btn_UpdateLic.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_UpdateLic.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_UpdateLic.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_UpdateLic.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_UpdateLic.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_UpdateLic.ForeColor = System.Drawing.Color.White
        Me.btn_UpdateLic.Image = My.Resources.Resources.Save_icon
        Me.btn_UpdateLic.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_UpdateLic.Location = New System.Drawing.Point(2, 138)
        Me.btn_UpdateLic.Name = "btn_UpdateLic"
        Me.btn_UpdateLic.Size = New System.Drawing.Size(146, 30)
        Me.btn_UpdateLic.TabIndex = 67
        Me.btn_UpdateLic.Text = "&Update License"
        Me.btn_UpdateLic.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_UpdateLic.UseVisualStyleBackColor = False
        'btn_CBT
        Me.btn_CBT.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_CBT.BackColor = System.Drawing.Color.Black
        Me.btn_CBT.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_CBT.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_CBT.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_CBT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_CBT.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_CBT.ForeColor = System.Drawing.Color.White
        Me.btn_CBT.Image = My.Resources.Resources.Help_icon
        Me.btn_CBT.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_CBT.Location = New System.Drawing.Point(2, 76)
        Me.btn_CBT.Name = "btn_CBT"
        Me.btn_CBT.Size = New System.Drawing.Size(146, 30)
        Me.btn_CBT.TabIndex = 66
        Me.btn_CBT.Text = "&CBT Help"
        Me.btn_CBT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_CBT.UseVisualStyleBackColor = False
        'btnQryAnalyzer
        Me.btnQryAnalyzer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnQryAnalyzer.BackColor = System.Drawing.Color.Black
        Me.btnQryAnalyzer.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnQryAnalyzer.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btnQryAnalyzer.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btnQryAnalyzer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnQryAnalyzer.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnQryAnalyzer.ForeColor = System.Drawing.Color.White
        Me.btnQryAnalyzer.Image = My.Resources.Resources.sqlQry
        Me.btnQryAnalyzer.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnQryAnalyzer.Location = New System.Drawing.Point(2, 202)
        Me.btnQryAnalyzer.Name = "btnQryAnalyzer"
        Me.btnQryAnalyzer.Size = New System.Drawing.Size(146, 30)
        Me.btnQryAnalyzer.TabIndex = 65
        Me.btnQryAnalyzer.Text = "Query Analyzer"
        Me.btnQryAnalyzer.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnQryAnalyzer.UseVisualStyleBackColor = False
        'btn_About
        Me.btn_About.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_About.BackColor = System.Drawing.Color.Black
        Me.btn_About.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_About.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_About.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_About.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_About.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_About.ForeColor = System.Drawing.Color.White
        Me.btn_About.Image = My.Resources.Resources.info_about_icon
        Me.btn_About.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_About.Location = New System.Drawing.Point(2, 170)
        Me.btn_About.Name = "btn_About"
        Me.btn_About.Size = New System.Drawing.Size(146, 30)
        Me.btn_About.TabIndex = 64
        Me.btn_About.Text = "About"
        Me.btn_About.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_About.UseVisualStyleBackColor = False
        'btn_Help
        Me.btn_Help.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Help.BackColor = System.Drawing.Color.Black
        Me.btn_Help.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_Help.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Help.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Help.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Help.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Help.ForeColor = System.Drawing.Color.White
        Me.btn_Help.Image = My.Resources.Resources.Help_icon
        Me.btn_Help.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Help.Location = New System.Drawing.Point(2, 45)
        Me.btn_Help.Name = "btn_Help"
        Me.btn_Help.Size = New System.Drawing.Size(146, 30)
        Me.btn_Help.TabIndex = 62
        Me.btn_Help.Text = "&Help"
        Me.btn_Help.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Help.UseVisualStyleBackColor = False
        'btnLic
        Me.btnLic.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLic.BackColor = System.Drawing.Color.Black
        Me.btnLic.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnLic.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btnLic.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btnLic.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLic.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLic.ForeColor = System.Drawing.Color.White
        Me.btnLic.Image = My.Resources.Resources.application_key
        Me.btnLic.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnLic.Location = New System.Drawing.Point(2, 107)
        Me.btnLic.Name = "btnLic"
        Me.btnLic.Size = New System.Drawing.Size(146, 30)
        Me.btnLic.TabIndex = 63
        Me.btnLic.Text = "&Product License"
        Me.btnLic.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnLic.UseVisualStyleBackColor = False
        'chk_Support
        Me.chk_Support.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chk_Support.Appearance = System.Windows.Forms.Appearance.Button
        Me.chk_Support.BackColor = System.Drawing.Color.Black
        Me.chk_Support.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.chk_Support.FlatAppearance.BorderSize = 0
        Me.chk_Support.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.Highlight
        Me.chk_Support.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.Highlight
        Me.chk_Support.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chk_Support.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Support.ForeColor = System.Drawing.Color.White
        Me.chk_Support.Image = My.Resources.Resources.Notice_Support_icon
        Me.chk_Support.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chk_Support.Location = New System.Drawing.Point(1, 1)
        Me.chk_Support.Name = "chk_Support"
        Me.chk_Support.Size = New System.Drawing.Size(147, 40)
        Me.chk_Support.TabIndex = 58
        Me.chk_Support.Text = "Su&pport(+)"
        Me.chk_Support.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_Support.UseVisualStyleBackColor = False
        'FlowLayoutPanelMenu2
        Me.FlowLayoutPanelMenu2.ContextMenuStrip = Me.CMS_Home
        Me.FlowLayoutPanelMenu2.Controls.Add(Me.pnl_Shift)
        Me.FlowLayoutPanelMenu2.Controls.Add(Me.pnl_Report)
        Me.FlowLayoutPanelMenu2.Controls.Add(Me.pnl_dbUtility)
        Me.FlowLayoutPanelMenu2.Location = New System.Drawing.Point(166, 0)
        Me.FlowLayoutPanelMenu2.Name = "FlowLayoutPanelMenu2"
        Me.FlowLayoutPanelMenu2.Size = New System.Drawing.Size(147, 376)
        Me.FlowLayoutPanelMenu2.TabIndex = 1
        'pnl_Shift
        Me.pnl_Shift.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl_Shift.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_Shift.Controls.Add(Me.btn_ImportRoster)
        Me.pnl_Shift.Controls.Add(Me.btnEmpRoster)
        Me.pnl_Shift.Controls.Add(Me.chk_Shift)
        Me.pnl_Shift.Controls.Add(Me.btn_ShiftMaster)
        Me.pnl_Shift.Controls.Add(Me.btnSiftGrp)
        Me.pnl_Shift.Controls.Add(Me.btn_Shift_Roster)
        Me.pnl_Shift.Location = New System.Drawing.Point(3, 3)
        Me.pnl_Shift.Name = "pnl_Shift"
        Me.pnl_Shift.Size = New System.Drawing.Size(144, 46)
        Me.pnl_Shift.TabIndex = 0
        'btn_ImportRoster
        Me.btn_ImportRoster.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_ImportRoster.BackColor = System.Drawing.Color.Black
        Me.btn_ImportRoster.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_ImportRoster.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_ImportRoster.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_ImportRoster.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_ImportRoster.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_ImportRoster.ForeColor = System.Drawing.Color.White
        Me.btn_ImportRoster.Image = My.Resources.Resources.Roster__2_
        Me.btn_ImportRoster.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_ImportRoster.Location = New System.Drawing.Point(2, 169)
        Me.btn_ImportRoster.Name = "btn_ImportRoster"
        Me.btn_ImportRoster.Size = New System.Drawing.Size(139, 30)
        Me.btn_ImportRoster.TabIndex = 65
        Me.btn_ImportRoster.Text = "Import Roster"
        Me.btn_ImportRoster.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_ImportRoster.UseVisualStyleBackColor = False
        'btnEmpRoster
        Me.btnEmpRoster.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEmpRoster.BackColor = System.Drawing.Color.Black
        Me.btnEmpRoster.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnEmpRoster.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btnEmpRoster.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btnEmpRoster.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEmpRoster.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEmpRoster.ForeColor = System.Drawing.Color.White
        Me.btnEmpRoster.Image = My.Resources.Resources.Roster__2_
        Me.btnEmpRoster.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEmpRoster.Location = New System.Drawing.Point(2, 138)
        Me.btnEmpRoster.Name = "btnEmpRoster"
        Me.btnEmpRoster.Size = New System.Drawing.Size(139, 30)
        Me.btnEmpRoster.TabIndex = 64
        Me.btnEmpRoster.Text = "Roster Scheduler"
        Me.btnEmpRoster.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnEmpRoster.UseVisualStyleBackColor = False
        'chk_Shift
        Me.chk_Shift.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chk_Shift.Appearance = System.Windows.Forms.Appearance.Button
        Me.chk_Shift.BackColor = System.Drawing.Color.Black
        Me.chk_Shift.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.chk_Shift.FlatAppearance.BorderSize = 0
        Me.chk_Shift.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.Highlight
        Me.chk_Shift.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.Highlight
        Me.chk_Shift.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chk_Shift.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Shift.ForeColor = System.Drawing.Color.White
        Me.chk_Shift.Image = My.Resources.Resources.sift
        Me.chk_Shift.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chk_Shift.Location = New System.Drawing.Point(1, 3)
        Me.chk_Shift.Name = "chk_Shift"
        Me.chk_Shift.Size = New System.Drawing.Size(142, 40)
        Me.chk_Shift.TabIndex = 58
        Me.chk_Shift.Text = "&Shift Setting(+)"
        Me.chk_Shift.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_Shift.UseVisualStyleBackColor = False
        'btn_ShiftMaster
        Me.btn_ShiftMaster.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_ShiftMaster.BackColor = System.Drawing.Color.Black
        Me.btn_ShiftMaster.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_ShiftMaster.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_ShiftMaster.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_ShiftMaster.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_ShiftMaster.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_ShiftMaster.ForeColor = System.Drawing.Color.White
        Me.btn_ShiftMaster.Image = My.Resources.Resources.sftgrp
        Me.btn_ShiftMaster.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_ShiftMaster.Location = New System.Drawing.Point(2, 45)
        Me.btn_ShiftMaster.Name = "btn_ShiftMaster"
        Me.btn_ShiftMaster.Size = New System.Drawing.Size(139, 30)
        Me.btn_ShiftMaster.TabIndex = 55
        Me.btn_ShiftMaster.Text = "Shift Master"
        Me.btn_ShiftMaster.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_ShiftMaster.UseVisualStyleBackColor = False
        'btnSiftGrp
        Me.btnSiftGrp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSiftGrp.BackColor = System.Drawing.Color.Black
        Me.btnSiftGrp.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnSiftGrp.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btnSiftGrp.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btnSiftGrp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSiftGrp.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSiftGrp.ForeColor = System.Drawing.Color.White
        Me.btnSiftGrp.Image = My.Resources.Resources.sGrp
        Me.btnSiftGrp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSiftGrp.Location = New System.Drawing.Point(2, 76)
        Me.btnSiftGrp.Name = "btnSiftGrp"
        Me.btnSiftGrp.Size = New System.Drawing.Size(139, 30)
        Me.btnSiftGrp.TabIndex = 63
        Me.btnSiftGrp.Text = "Shift Group"
        Me.btnSiftGrp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSiftGrp.UseVisualStyleBackColor = False
        'btn_Shift_Roster
        Me.btn_Shift_Roster.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Shift_Roster.BackColor = System.Drawing.Color.Black
        Me.btn_Shift_Roster.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_Shift_Roster.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Shift_Roster.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Shift_Roster.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Shift_Roster.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Shift_Roster.ForeColor = System.Drawing.Color.White
        Me.btn_Shift_Roster.Image = My.Resources.Resources.Roster__2_
        Me.btn_Shift_Roster.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Shift_Roster.Location = New System.Drawing.Point(2, 107)
        Me.btn_Shift_Roster.Name = "btn_Shift_Roster"
        Me.btn_Shift_Roster.Size = New System.Drawing.Size(139, 30)
        Me.btn_Shift_Roster.TabIndex = 36
        Me.btn_Shift_Roster.Text = "Shift Roster"
        Me.btn_Shift_Roster.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Shift_Roster.UseVisualStyleBackColor = False
        'pnl_Report
        Me.pnl_Report.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl_Report.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_Report.Controls.Add(Me.btnMasterReport)
        Me.pnl_Report.Controls.Add(Me.btn_Shift)
        Me.pnl_Report.Controls.Add(Me.btnRptOnduty)
        Me.pnl_Report.Controls.Add(Me.btnLeave)
        Me.pnl_Report.Controls.Add(Me.btn_EmpInfo)
        Me.pnl_Report.Controls.Add(Me.btn_Salary_Report)
        Me.pnl_Report.Controls.Add(Me.Chk_Report)
        Me.pnl_Report.Controls.Add(Me.btnPunch)
        Me.pnl_Report.Controls.Add(Me.btnAttendance)
        Me.pnl_Report.Location = New System.Drawing.Point(3, 55)
        Me.pnl_Report.Name = "pnl_Report"
        Me.pnl_Report.Size = New System.Drawing.Size(144, 46)
        Me.pnl_Report.TabIndex = 1
        'btnMasterReport
        Me.btnMasterReport.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMasterReport.BackColor = System.Drawing.Color.Black
        Me.btnMasterReport.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnMasterReport.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btnMasterReport.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btnMasterReport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMasterReport.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMasterReport.ForeColor = System.Drawing.Color.White
        Me.btnMasterReport.Location = New System.Drawing.Point(2, 269)
        Me.btnMasterReport.Name = "btnMasterReport"
        Me.btnMasterReport.Size = New System.Drawing.Size(139, 30)
        Me.btnMasterReport.TabIndex = 63
        Me.btnMasterReport.Text = "Master Report"
        Me.btnMasterReport.UseVisualStyleBackColor = False
        'btn_Shift
        Me.btn_Shift.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Shift.BackColor = System.Drawing.Color.Black
        Me.btn_Shift.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_Shift.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Shift.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Shift.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Shift.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Shift.ForeColor = System.Drawing.Color.White
        Me.btn_Shift.Location = New System.Drawing.Point(2, 237)
        Me.btn_Shift.Name = "btn_Shift"
        Me.btn_Shift.Size = New System.Drawing.Size(139, 30)
        Me.btn_Shift.TabIndex = 62
        Me.btn_Shift.Text = "Shift Report"
        Me.btn_Shift.UseVisualStyleBackColor = False
        'btnRptOnduty
        Me.btnRptOnduty.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRptOnduty.BackColor = System.Drawing.Color.Black
        Me.btnRptOnduty.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnRptOnduty.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btnRptOnduty.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btnRptOnduty.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRptOnduty.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRptOnduty.ForeColor = System.Drawing.Color.White
        Me.btnRptOnduty.Location = New System.Drawing.Point(2, 205)
        Me.btnRptOnduty.Name = "btnRptOnduty"
        Me.btnRptOnduty.Size = New System.Drawing.Size(139, 30)
        Me.btnRptOnduty.TabIndex = 61
        Me.btnRptOnduty.Text = "On-Duty Report"
        Me.btnRptOnduty.UseVisualStyleBackColor = False
        'btnLeave
        Me.btnLeave.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLeave.BackColor = System.Drawing.Color.Black
        Me.btnLeave.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnLeave.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btnLeave.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btnLeave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLeave.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLeave.ForeColor = System.Drawing.Color.White
        Me.btnLeave.Location = New System.Drawing.Point(2, 173)
        Me.btnLeave.Name = "btnLeave"
        Me.btnLeave.Size = New System.Drawing.Size(139, 30)
        Me.btnLeave.TabIndex = 60
        Me.btnLeave.Text = "Leave Report"
        Me.btnLeave.UseVisualStyleBackColor = False
        'btn_EmpInfo
        Me.btn_EmpInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_EmpInfo.BackColor = System.Drawing.Color.Black
        Me.btn_EmpInfo.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_EmpInfo.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_EmpInfo.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_EmpInfo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_EmpInfo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_EmpInfo.ForeColor = System.Drawing.Color.White
        Me.btn_EmpInfo.Location = New System.Drawing.Point(2, 141)
        Me.btn_EmpInfo.Name = "btn_EmpInfo"
        Me.btn_EmpInfo.Size = New System.Drawing.Size(139, 30)
        Me.btn_EmpInfo.TabIndex = 59
        Me.btn_EmpInfo.Text = "Employee Info"
        Me.btn_EmpInfo.UseVisualStyleBackColor = False
        'btn_Salary_Report
        Me.btn_Salary_Report.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Salary_Report.BackColor = System.Drawing.Color.Black
        Me.btn_Salary_Report.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_Salary_Report.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Salary_Report.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Salary_Report.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Salary_Report.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Salary_Report.ForeColor = System.Drawing.Color.White
        Me.btn_Salary_Report.Location = New System.Drawing.Point(2, 109)
        Me.btn_Salary_Report.Name = "btn_Salary_Report"
        Me.btn_Salary_Report.Size = New System.Drawing.Size(139, 30)
        Me.btn_Salary_Report.TabIndex = 29
        Me.btn_Salary_Report.Text = "Salary Report"
        Me.btn_Salary_Report.UseVisualStyleBackColor = False
        'Chk_Report
        Me.Chk_Report.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Chk_Report.Appearance = System.Windows.Forms.Appearance.Button
        Me.Chk_Report.BackColor = System.Drawing.Color.Black
        Me.Chk_Report.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Chk_Report.FlatAppearance.BorderSize = 0
        Me.Chk_Report.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.Highlight
        Me.Chk_Report.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.Highlight
        Me.Chk_Report.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Chk_Report.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chk_Report.ForeColor = System.Drawing.Color.White
        Me.Chk_Report.Image = My.Resources.Resources.report_icon
        Me.Chk_Report.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Chk_Report.Location = New System.Drawing.Point(1, 1)
        Me.Chk_Report.Name = "Chk_Report"
        Me.Chk_Report.Size = New System.Drawing.Size(139, 40)
        Me.Chk_Report.TabIndex = 58
        Me.Chk_Report.Text = "&Report(+)"
        Me.Chk_Report.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Chk_Report.UseVisualStyleBackColor = False
        'btnPunch
        Me.btnPunch.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPunch.BackColor = System.Drawing.Color.Black
        Me.btnPunch.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnPunch.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btnPunch.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btnPunch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPunch.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPunch.ForeColor = System.Drawing.Color.White
        Me.btnPunch.Location = New System.Drawing.Point(2, 45)
        Me.btnPunch.Name = "btnPunch"
        Me.btnPunch.Size = New System.Drawing.Size(139, 30)
        Me.btnPunch.TabIndex = 28
        Me.btnPunch.Text = "Daily Report"
        Me.btnPunch.UseVisualStyleBackColor = False
        'btnAttendance
        Me.btnAttendance.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAttendance.BackColor = System.Drawing.Color.Black
        Me.btnAttendance.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnAttendance.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btnAttendance.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btnAttendance.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAttendance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAttendance.ForeColor = System.Drawing.Color.White
        Me.btnAttendance.Location = New System.Drawing.Point(2, 77)
        Me.btnAttendance.Name = "btnAttendance"
        Me.btnAttendance.Size = New System.Drawing.Size(139, 30)
        Me.btnAttendance.TabIndex = 30
        Me.btnAttendance.Text = "Monthly Report"
        Me.btnAttendance.UseVisualStyleBackColor = False
        'pnl_dbUtility
        Me.pnl_dbUtility.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl_dbUtility.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_dbUtility.Controls.Add(Me.btnRestore)
        Me.pnl_dbUtility.Controls.Add(Me.btnBackup)
        Me.pnl_dbUtility.Controls.Add(Me.btnDbConfig)
        Me.pnl_dbUtility.Controls.Add(Me.cbxAppConfig)
        Me.pnl_dbUtility.Location = New System.Drawing.Point(3, 107)
        Me.pnl_dbUtility.Name = "pnl_dbUtility"
        Me.pnl_dbUtility.Size = New System.Drawing.Size(144, 46)
        Me.pnl_dbUtility.TabIndex = 2
        'btnRestore
        Me.btnRestore.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRestore.BackColor = System.Drawing.Color.Black
        Me.btnRestore.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnRestore.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btnRestore.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btnRestore.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRestore.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRestore.ForeColor = System.Drawing.Color.White
        Me.btnRestore.Image = My.Resources.Resources.upload_database
        Me.btnRestore.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRestore.Location = New System.Drawing.Point(2, 108)
        Me.btnRestore.Name = "btnRestore"
        Me.btnRestore.Size = New System.Drawing.Size(139, 30)
        Me.btnRestore.TabIndex = 72
        Me.btnRestore.Text = "Restore Database"
        Me.btnRestore.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRestore.UseVisualStyleBackColor = False
        'btnBackup
        Me.btnBackup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBackup.BackColor = System.Drawing.Color.Black
        Me.btnBackup.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnBackup.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btnBackup.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btnBackup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBackup.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBackup.ForeColor = System.Drawing.Color.White
        Me.btnBackup.Image = My.Resources.Resources.database_backup
        Me.btnBackup.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBackup.Location = New System.Drawing.Point(2, 76)
        Me.btnBackup.Name = "btnBackup"
        Me.btnBackup.Size = New System.Drawing.Size(139, 30)
        Me.btnBackup.TabIndex = 71
        Me.btnBackup.Text = "Backup Database"
        Me.btnBackup.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnBackup.UseVisualStyleBackColor = False
        'btnDbConfig
        Me.btnDbConfig.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDbConfig.BackColor = System.Drawing.Color.Black
        Me.btnDbConfig.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnDbConfig.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btnDbConfig.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btnDbConfig.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDbConfig.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDbConfig.ForeColor = System.Drawing.Color.White
        Me.btnDbConfig.Image = My.Resources.Resources.database_process_icon
        Me.btnDbConfig.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDbConfig.Location = New System.Drawing.Point(2, 44)
        Me.btnDbConfig.Name = "btnDbConfig"
        Me.btnDbConfig.Size = New System.Drawing.Size(139, 30)
        Me.btnDbConfig.TabIndex = 70
        Me.btnDbConfig.Text = "DB Configuration"
        Me.btnDbConfig.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDbConfig.UseVisualStyleBackColor = False
        'cbxAppConfig
        Me.cbxAppConfig.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbxAppConfig.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbxAppConfig.BackColor = System.Drawing.Color.Black
        Me.cbxAppConfig.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cbxAppConfig.FlatAppearance.BorderSize = 0
        Me.cbxAppConfig.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.Highlight
        Me.cbxAppConfig.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.Highlight
        Me.cbxAppConfig.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxAppConfig.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxAppConfig.ForeColor = System.Drawing.Color.White
        Me.cbxAppConfig.Image = My.Resources.Resources.utility
        Me.cbxAppConfig.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cbxAppConfig.Location = New System.Drawing.Point(1, 1)
        Me.cbxAppConfig.Name = "cbxAppConfig"
        Me.cbxAppConfig.Size = New System.Drawing.Size(139, 40)
        Me.cbxAppConfig.TabIndex = 58
        Me.cbxAppConfig.Text = "DB Uti&lity(+)"
        Me.cbxAppConfig.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cbxAppConfig.UseVisualStyleBackColor = False
        'FlowLayoutPanelMenu1
        Me.FlowLayoutPanelMenu1.ContextMenuStrip = Me.CMS_Home
        Me.FlowLayoutPanelMenu1.Controls.Add(Me.pnl_Device)
        Me.FlowLayoutPanelMenu1.Controls.Add(Me.pnl_Transaction)
        Me.FlowLayoutPanelMenu1.Controls.Add(Me.pnl_Utility)
        Me.FlowLayoutPanelMenu1.Location = New System.Drawing.Point(2, 0)
        Me.FlowLayoutPanelMenu1.Name = "FlowLayoutPanelMenu1"
        Me.FlowLayoutPanelMenu1.Size = New System.Drawing.Size(162, 376)
        Me.FlowLayoutPanelMenu1.TabIndex = 0
        'pnl_Device
        Me.pnl_Device.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl_Device.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_Device.Controls.Add(Me.btnImporttxtNew)
        Me.pnl_Device.Controls.Add(Me.btnRestorUtil)
        Me.pnl_Device.Controls.Add(Me.btnBakUtil)
        Me.pnl_Device.Controls.Add(Me.btnImporttxt)
        Me.pnl_Device.Controls.Add(Me.chk_Device)
        Me.pnl_Device.Controls.Add(Me.btn_Device)
        Me.pnl_Device.Controls.Add(Me.btn_Downloadd_Att)
        Me.pnl_Device.Controls.Add(Me.btn_Device_Admin)
        Me.pnl_Device.Location = New System.Drawing.Point(3, 3)
        Me.pnl_Device.Name = "pnl_Device"
        Me.pnl_Device.Size = New System.Drawing.Size(158, 46)
        Me.pnl_Device.TabIndex = 0
        'btnImporttxtNew
        Me.btnImporttxtNew.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnImporttxtNew.BackColor = System.Drawing.Color.Black
        Me.btnImporttxtNew.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnImporttxtNew.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btnImporttxtNew.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btnImporttxtNew.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImporttxtNew.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImporttxtNew.ForeColor = System.Drawing.Color.White
        Me.btnImporttxtNew.Image = My.Resources.Resources.Button_Download_icon
        Me.btnImporttxtNew.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnImporttxtNew.Location = New System.Drawing.Point(2, 226)
        Me.btnImporttxtNew.Name = "btnImporttxtNew"
        Me.btnImporttxtNew.Size = New System.Drawing.Size(153, 29)
        Me.btnImporttxtNew.TabIndex = 7
        Me.btnImporttxtNew.Text = "Import AGL Log"
        Me.btnImporttxtNew.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnImporttxtNew.UseVisualStyleBackColor = False
        'btnRestorUtil
        Me.btnRestorUtil.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRestorUtil.BackColor = System.Drawing.Color.Black
        Me.btnRestorUtil.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnRestorUtil.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btnRestorUtil.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btnRestorUtil.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRestorUtil.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRestorUtil.ForeColor = System.Drawing.Color.White
        Me.btnRestorUtil.Image = My.Resources.Resources.Restore
        Me.btnRestorUtil.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRestorUtil.Location = New System.Drawing.Point(2, 135)
        Me.btnRestorUtil.Name = "btnRestorUtil"
        Me.btnRestorUtil.Size = New System.Drawing.Size(153, 29)
        Me.btnRestorUtil.TabIndex = 6
        Me.btnRestorUtil.Text = "Restore && Utility"
        Me.btnRestorUtil.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRestorUtil.UseVisualStyleBackColor = False
        'btnBakUtil
        Me.btnBakUtil.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBakUtil.BackColor = System.Drawing.Color.Black
        Me.btnBakUtil.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnBakUtil.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btnBakUtil.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btnBakUtil.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBakUtil.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBakUtil.ForeColor = System.Drawing.Color.White
        Me.btnBakUtil.Image = My.Resources.Resources.Backup
        Me.btnBakUtil.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBakUtil.Location = New System.Drawing.Point(2, 105)
        Me.btnBakUtil.Name = "btnBakUtil"
        Me.btnBakUtil.Size = New System.Drawing.Size(153, 29)
        Me.btnBakUtil.TabIndex = 5
        Me.btnBakUtil.Text = "Backup && Utility"
        Me.btnBakUtil.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnBakUtil.UseVisualStyleBackColor = False
        'btnImporttxt
        Me.btnImporttxt.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnImporttxt.BackColor = System.Drawing.Color.Black
        Me.btnImporttxt.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnImporttxt.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btnImporttxt.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btnImporttxt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImporttxt.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImporttxt.ForeColor = System.Drawing.Color.White
        Me.btnImporttxt.Image = My.Resources.Resources.Button_Download_icon
        Me.btnImporttxt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnImporttxt.Location = New System.Drawing.Point(2, 195)
        Me.btnImporttxt.Name = "btnImporttxt"
        Me.btnImporttxt.Size = New System.Drawing.Size(153, 29)
        Me.btnImporttxt.TabIndex = 4
        Me.btnImporttxt.Text = "Punch from file"
        Me.btnImporttxt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnImporttxt.UseVisualStyleBackColor = False
        'chk_Device
        Me.chk_Device.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chk_Device.Appearance = System.Windows.Forms.Appearance.Button
        Me.chk_Device.BackColor = System.Drawing.Color.Black
        Me.chk_Device.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.chk_Device.FlatAppearance.BorderSize = 0
        Me.chk_Device.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.Highlight
        Me.chk_Device.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.Highlight
        Me.chk_Device.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chk_Device.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Device.ForeColor = System.Drawing.Color.White
        Me.chk_Device.Image = My.Resources.Resources.fingerprint
        Me.chk_Device.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chk_Device.Location = New System.Drawing.Point(2, 3)
        Me.chk_Device.Name = "chk_Device"
        Me.chk_Device.Size = New System.Drawing.Size(153, 40)
        Me.chk_Device.TabIndex = 0
        Me.chk_Device.Text = "&Device Setting(+)"
        Me.chk_Device.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_Device.UseVisualStyleBackColor = False
        'btn_Device
        Me.btn_Device.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Device.BackColor = System.Drawing.Color.Black
        Me.btn_Device.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_Device.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Device.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Device.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Device.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Device.ForeColor = System.Drawing.Color.White
        Me.btn_Device.Image = My.Resources.Resources.fingr
        Me.btn_Device.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Device.Location = New System.Drawing.Point(2, 45)
        Me.btn_Device.Name = "btn_Device"
        Me.btn_Device.Size = New System.Drawing.Size(153, 29)
        Me.btn_Device.TabIndex = 1
        Me.btn_Device.Text = "Device"
        Me.btn_Device.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Device.UseVisualStyleBackColor = False
        'btn_Downloadd_Att
        Me.btn_Downloadd_Att.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Downloadd_Att.BackColor = System.Drawing.Color.Black
        Me.btn_Downloadd_Att.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_Downloadd_Att.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Downloadd_Att.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Downloadd_Att.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Downloadd_Att.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Downloadd_Att.ForeColor = System.Drawing.Color.White
        Me.btn_Downloadd_Att.Image = My.Resources.Resources.Button_Download_icon
        Me.btn_Downloadd_Att.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Downloadd_Att.Location = New System.Drawing.Point(2, 165)
        Me.btn_Downloadd_Att.Name = "btn_Downloadd_Att"
        Me.btn_Downloadd_Att.Size = New System.Drawing.Size(153, 29)
        Me.btn_Downloadd_Att.TabIndex = 3
        Me.btn_Downloadd_Att.Text = "Punch Down."
        Me.btn_Downloadd_Att.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Downloadd_Att.UseVisualStyleBackColor = False
        'btn_Device_Admin
        Me.btn_Device_Admin.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Device_Admin.BackColor = System.Drawing.Color.Black
        Me.btn_Device_Admin.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_Device_Admin.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Device_Admin.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Device_Admin.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Device_Admin.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Device_Admin.ForeColor = System.Drawing.Color.White
        Me.btn_Device_Admin.Image = My.Resources.Resources.devadmin__2_
        Me.btn_Device_Admin.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Device_Admin.Location = New System.Drawing.Point(2, 75)
        Me.btn_Device_Admin.Name = "btn_Device_Admin"
        Me.btn_Device_Admin.Size = New System.Drawing.Size(153, 29)
        Me.btn_Device_Admin.TabIndex = 2
        Me.btn_Device_Admin.Text = "Device Admin"
        Me.btn_Device_Admin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Device_Admin.UseVisualStyleBackColor = False
        'pnl_Transaction
        Me.pnl_Transaction.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl_Transaction.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_Transaction.Controls.Add(Me.btn_TeamMgmt)
        Me.pnl_Transaction.Controls.Add(Me.btn_MonthlyAttendance)
        Me.pnl_Transaction.Controls.Add(Me.btn_DailyAttLog)
        Me.pnl_Transaction.Controls.Add(Me.btn_AttnLogAll)
        Me.pnl_Transaction.Controls.Add(Me.chk_Transaction)
        Me.pnl_Transaction.Controls.Add(Me.btn_leaveEntry)
        Me.pnl_Transaction.Controls.Add(Me.btnOnDuty)
        Me.pnl_Transaction.Location = New System.Drawing.Point(3, 55)
        Me.pnl_Transaction.Name = "pnl_Transaction"
        Me.pnl_Transaction.Size = New System.Drawing.Size(158, 46)
        Me.pnl_Transaction.TabIndex = 1
        'btn_TeamMgmt
        Me.btn_TeamMgmt.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_TeamMgmt.BackColor = System.Drawing.Color.Black
        Me.btn_TeamMgmt.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_TeamMgmt.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_TeamMgmt.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_TeamMgmt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_TeamMgmt.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_TeamMgmt.ForeColor = System.Drawing.Color.White
        Me.btn_TeamMgmt.Image = My.Resources.Resources.lev
        Me.btn_TeamMgmt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_TeamMgmt.Location = New System.Drawing.Point(1, 107)
        Me.btn_TeamMgmt.Name = "btn_TeamMgmt"
        Me.btn_TeamMgmt.Size = New System.Drawing.Size(153, 30)
        Me.btn_TeamMgmt.TabIndex = 68
        Me.btn_TeamMgmt.Text = "Team Management"
        Me.btn_TeamMgmt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_TeamMgmt.UseVisualStyleBackColor = False
        'btn_MonthlyAttendance
        Me.btn_MonthlyAttendance.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_MonthlyAttendance.BackColor = System.Drawing.Color.Black
        Me.btn_MonthlyAttendance.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_MonthlyAttendance.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_MonthlyAttendance.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_MonthlyAttendance.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_MonthlyAttendance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_MonthlyAttendance.ForeColor = System.Drawing.Color.White
        Me.btn_MonthlyAttendance.Image = My.Resources.Resources.monthly
        Me.btn_MonthlyAttendance.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_MonthlyAttendance.Location = New System.Drawing.Point(1, 200)
        Me.btn_MonthlyAttendance.Name = "btn_MonthlyAttendance"
        Me.btn_MonthlyAttendance.Size = New System.Drawing.Size(153, 30)
        Me.btn_MonthlyAttendance.TabIndex = 67
        Me.btn_MonthlyAttendance.Text = "Att. && Sal. &Process"
        Me.btn_MonthlyAttendance.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_MonthlyAttendance.UseVisualStyleBackColor = False
        'btn_DailyAttLog
        Me.btn_DailyAttLog.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_DailyAttLog.BackColor = System.Drawing.Color.Black
        Me.btn_DailyAttLog.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_DailyAttLog.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_DailyAttLog.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_DailyAttLog.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_DailyAttLog.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_DailyAttLog.ForeColor = System.Drawing.Color.White
        Me.btn_DailyAttLog.Image = My.Resources.Resources.daily
        Me.btn_DailyAttLog.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_DailyAttLog.Location = New System.Drawing.Point(1, 169)
        Me.btn_DailyAttLog.Name = "btn_DailyAttLog"
        Me.btn_DailyAttLog.Size = New System.Drawing.Size(153, 30)
        Me.btn_DailyAttLog.TabIndex = 66
        Me.btn_DailyAttLog.Text = "Date Wise Punc&h"
        Me.btn_DailyAttLog.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_DailyAttLog.UseVisualStyleBackColor = False
        'btn_AttnLogAll
        Me.btn_AttnLogAll.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_AttnLogAll.BackColor = System.Drawing.Color.Black
        Me.btn_AttnLogAll.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_AttnLogAll.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_AttnLogAll.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_AttnLogAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_AttnLogAll.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_AttnLogAll.ForeColor = System.Drawing.Color.White
        Me.btn_AttnLogAll.Image = My.Resources.Resources.rowpunch
        Me.btn_AttnLogAll.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_AttnLogAll.Location = New System.Drawing.Point(1, 138)
        Me.btn_AttnLogAll.Name = "btn_AttnLogAll"
        Me.btn_AttnLogAll.Size = New System.Drawing.Size(153, 30)
        Me.btn_AttnLogAll.TabIndex = 3
        Me.btn_AttnLogAll.Text = "Emp. &Wise Punch"
        Me.btn_AttnLogAll.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_AttnLogAll.UseVisualStyleBackColor = False
        'chk_Transaction
        Me.chk_Transaction.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chk_Transaction.Appearance = System.Windows.Forms.Appearance.Button
        Me.chk_Transaction.BackColor = System.Drawing.Color.Black
        Me.chk_Transaction.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.chk_Transaction.FlatAppearance.BorderSize = 0
        Me.chk_Transaction.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.Highlight
        Me.chk_Transaction.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.Highlight
        Me.chk_Transaction.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chk_Transaction.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Transaction.ForeColor = System.Drawing.Color.White
        Me.chk_Transaction.Image = My.Resources.Resources.mst
        Me.chk_Transaction.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chk_Transaction.Location = New System.Drawing.Point(1, 1)
        Me.chk_Transaction.Name = "chk_Transaction"
        Me.chk_Transaction.Size = New System.Drawing.Size(153, 40)
        Me.chk_Transaction.TabIndex = 0
        Me.chk_Transaction.Text = "&Transaction(+)"
        Me.chk_Transaction.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_Transaction.UseVisualStyleBackColor = False
        'btn_leaveEntry
        Me.btn_leaveEntry.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_leaveEntry.BackColor = System.Drawing.Color.Black
        Me.btn_leaveEntry.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_leaveEntry.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_leaveEntry.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_leaveEntry.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_leaveEntry.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_leaveEntry.ForeColor = System.Drawing.Color.White
        Me.btn_leaveEntry.Image = My.Resources.Resources.lev
        Me.btn_leaveEntry.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_leaveEntry.Location = New System.Drawing.Point(1, 45)
        Me.btn_leaveEntry.Name = "btn_leaveEntry"
        Me.btn_leaveEntry.Size = New System.Drawing.Size(153, 30)
        Me.btn_leaveEntry.TabIndex = 1
        Me.btn_leaveEntry.Text = "Lea&ve Entry"
        Me.btn_leaveEntry.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_leaveEntry.UseVisualStyleBackColor = False
        'btnOnDuty
        Me.btnOnDuty.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOnDuty.BackColor = System.Drawing.Color.Black
        Me.btnOnDuty.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnOnDuty.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btnOnDuty.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btnOnDuty.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOnDuty.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOnDuty.ForeColor = System.Drawing.Color.White
        Me.btnOnDuty.Image = My.Resources.Resources.onduty
        Me.btnOnDuty.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOnDuty.Location = New System.Drawing.Point(1, 76)
        Me.btnOnDuty.Name = "btnOnDuty"
        Me.btnOnDuty.Size = New System.Drawing.Size(153, 30)
        Me.btnOnDuty.TabIndex = 2
        Me.btnOnDuty.Text = "On Duty Entry"
        Me.btnOnDuty.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnOnDuty.UseVisualStyleBackColor = False
        'pnl_Utility
        Me.pnl_Utility.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl_Utility.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_Utility.Controls.Add(Me.btnStandAlone)
        Me.pnl_Utility.Controls.Add(Me.btn_RepTemplate)
        Me.pnl_Utility.Controls.Add(Me.btnAppConfig)
        Me.pnl_Utility.Controls.Add(Me.btnDevEmp)
        Me.pnl_Utility.Controls.Add(Me.btn_BulkUpdate)
        Me.pnl_Utility.Controls.Add(Me.btnDoorData)
        Me.pnl_Utility.Controls.Add(Me.chk_Utility)
        Me.pnl_Utility.Controls.Add(Me.btn_ImportEmployee)
        Me.pnl_Utility.Location = New System.Drawing.Point(3, 107)
        Me.pnl_Utility.Name = "pnl_Utility"
        Me.pnl_Utility.Size = New System.Drawing.Size(158, 46)
        Me.pnl_Utility.TabIndex = 2
        'btnStandAlone
        Me.btnStandAlone.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStandAlone.BackColor = System.Drawing.Color.Black
        Me.btnStandAlone.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnStandAlone.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btnStandAlone.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btnStandAlone.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStandAlone.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStandAlone.ForeColor = System.Drawing.Color.White
        Me.btnStandAlone.Image = My.Resources.Resources.button_upload_01
        Me.btnStandAlone.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnStandAlone.Location = New System.Drawing.Point(2, 237)
        Me.btnStandAlone.Name = "btnStandAlone"
        Me.btnStandAlone.Size = New System.Drawing.Size(153, 30)
        Me.btnStandAlone.TabIndex = 72
        Me.btnStandAlone.Text = "Import  Stand Alone"
        Me.btnStandAlone.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnStandAlone.UseVisualStyleBackColor = False
        'btn_RepTemplate
        Me.btn_RepTemplate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_RepTemplate.BackColor = System.Drawing.Color.Black
        Me.btn_RepTemplate.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_RepTemplate.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_RepTemplate.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_RepTemplate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_RepTemplate.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_RepTemplate.ForeColor = System.Drawing.Color.White
        Me.btn_RepTemplate.Image = My.Resources.Resources.reports_stack
        Me.btn_RepTemplate.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_RepTemplate.Location = New System.Drawing.Point(2, 205)
        Me.btn_RepTemplate.Name = "btn_RepTemplate"
        Me.btn_RepTemplate.Size = New System.Drawing.Size(153, 30)
        Me.btn_RepTemplate.TabIndex = 71
        Me.btn_RepTemplate.Text = "Report Template"
        Me.btn_RepTemplate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_RepTemplate.UseVisualStyleBackColor = False
        'btnAppConfig
        Me.btnAppConfig.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAppConfig.BackColor = System.Drawing.Color.Black
        Me.btnAppConfig.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnAppConfig.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btnAppConfig.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btnAppConfig.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAppConfig.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAppConfig.ForeColor = System.Drawing.Color.White
        Me.btnAppConfig.Image = My.Resources.Resources.setting
        Me.btnAppConfig.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAppConfig.Location = New System.Drawing.Point(2, 173)
        Me.btnAppConfig.Name = "btnAppConfig"
        Me.btnAppConfig.Size = New System.Drawing.Size(153, 30)
        Me.btnAppConfig.TabIndex = 70
        Me.btnAppConfig.Text = "App. Configuration"
        Me.btnAppConfig.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAppConfig.UseVisualStyleBackColor = False
        'btnDevEmp
        Me.btnDevEmp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDevEmp.BackColor = System.Drawing.Color.Black
        Me.btnDevEmp.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnDevEmp.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btnDevEmp.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btnDevEmp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDevEmp.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDevEmp.ForeColor = System.Drawing.Color.White
        Me.btnDevEmp.Image = My.Resources.Resources.button_upload_01
        Me.btnDevEmp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDevEmp.Location = New System.Drawing.Point(2, 77)
        Me.btnDevEmp.Name = "btnDevEmp"
        Me.btnDevEmp.Size = New System.Drawing.Size(153, 30)
        Me.btnDevEmp.TabIndex = 69
        Me.btnDevEmp.Text = "&Import Dev. Emp."
        Me.btnDevEmp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDevEmp.UseVisualStyleBackColor = False
        'btn_BulkUpdate
        Me.btn_BulkUpdate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_BulkUpdate.BackColor = System.Drawing.Color.Black
        Me.btn_BulkUpdate.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_BulkUpdate.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_BulkUpdate.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_BulkUpdate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_BulkUpdate.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_BulkUpdate.ForeColor = System.Drawing.Color.White
        Me.btn_BulkUpdate.Image = CType(resources.GetObject("btn_BulkUpdate.Image"), System.Drawing.Image)
        Me.btn_BulkUpdate.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_BulkUpdate.Location = New System.Drawing.Point(2, 141)
        Me.btn_BulkUpdate.Name = "btn_BulkUpdate"
        Me.btn_BulkUpdate.Size = New System.Drawing.Size(153, 30)
        Me.btn_BulkUpdate.TabIndex = 68
        Me.btn_BulkUpdate.Text = "Bulk Update"
        Me.btn_BulkUpdate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_BulkUpdate.UseVisualStyleBackColor = False
        'btnDoorData
        Me.btnDoorData.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDoorData.BackColor = System.Drawing.Color.Black
        Me.btnDoorData.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnDoorData.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btnDoorData.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btnDoorData.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDoorData.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDoorData.ForeColor = System.Drawing.Color.White
        Me.btnDoorData.Image = My.Resources.Resources.button_upload_01
        Me.btnDoorData.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDoorData.Location = New System.Drawing.Point(2, 109)
        Me.btnDoorData.Name = "btnDoorData"
        Me.btnDoorData.Size = New System.Drawing.Size(153, 30)
        Me.btnDoorData.TabIndex = 63
        Me.btnDoorData.Text = "Import U&HF Data"
        Me.btnDoorData.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDoorData.UseVisualStyleBackColor = False
        'chk_Utility
        Me.chk_Utility.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chk_Utility.Appearance = System.Windows.Forms.Appearance.Button
        Me.chk_Utility.BackColor = System.Drawing.Color.Black
        Me.chk_Utility.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.chk_Utility.FlatAppearance.BorderSize = 0
        Me.chk_Utility.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.Highlight
        Me.chk_Utility.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.Highlight
        Me.chk_Utility.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chk_Utility.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Utility.ForeColor = System.Drawing.Color.White
        Me.chk_Utility.Image = My.Resources.Resources.utility
        Me.chk_Utility.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chk_Utility.Location = New System.Drawing.Point(1, 1)
        Me.chk_Utility.Name = "chk_Utility"
        Me.chk_Utility.Size = New System.Drawing.Size(153, 40)
        Me.chk_Utility.TabIndex = 58
        Me.chk_Utility.Text = "Utilit&y(+)"
        Me.chk_Utility.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_Utility.UseVisualStyleBackColor = False
        'btn_ImportEmployee
        Me.btn_ImportEmployee.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_ImportEmployee.BackColor = System.Drawing.Color.Black
        Me.btn_ImportEmployee.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_ImportEmployee.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_ImportEmployee.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_ImportEmployee.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_ImportEmployee.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_ImportEmployee.ForeColor = System.Drawing.Color.White
        Me.btn_ImportEmployee.Image = My.Resources.Resources.button_upload_01
        Me.btn_ImportEmployee.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_ImportEmployee.Location = New System.Drawing.Point(2, 45)
        Me.btn_ImportEmployee.Name = "btn_ImportEmployee"
        Me.btn_ImportEmployee.Size = New System.Drawing.Size(153, 30)
        Me.btn_ImportEmployee.TabIndex = 62
        Me.btn_ImportEmployee.Text = "&Import Employee"
        Me.btn_ImportEmployee.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_ImportEmployee.UseVisualStyleBackColor = False
        'btnRefresh
        Me.btnRefresh.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnRefresh.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnRefresh.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnRefresh.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Olive
        Me.btnRefresh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRefresh.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRefresh.ForeColor = System.Drawing.Color.White
        Me.btnRefresh.Image = CType(resources.GetObject("btnRefresh.Image"), System.Drawing.Image)
        Me.btnRefresh.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRefresh.Location = New System.Drawing.Point(1027, 3)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(35, 26)
        Me.btnRefresh.TabIndex = 3
        Me.btnRefresh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tTipHome.SetToolTip(Me.btnRefresh, "Refresh")
        Me.btnRefresh.UseVisualStyleBackColor = False
        'Button24
        Me.Button24.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button24.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button24.Location = New System.Drawing.Point(-136, 165)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(119, 70)
        Me.Button24.TabIndex = 42
        Me.Button24.Text = "Grade"
        Me.Button24.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button24.UseVisualStyleBackColor = True
        'Button1
        Me.Button1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button1.Location = New System.Drawing.Point(-137, 21)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(119, 70)
        Me.Button1.TabIndex = 26
        Me.Button1.Text = "Company master"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button1.UseVisualStyleBackColor = True
        'Panel1
        Me.Panel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.Chart4)
        Me.Panel1.Controls.Add(Me.Chart1)
        Me.Panel1.Controls.Add(Me.btn_EmpDailyTempStatus)
        Me.Panel1.Controls.Add(Me.Chart3)
        Me.Panel1.Controls.Add(Me.Chart2)
        Me.Panel1.Controls.Add(Me.btnRefresh)
        Me.Panel1.Controls.Add(Me.btn_EmpStatus)
        Me.Panel1.Controls.Add(Me.btn_TodayPresent)
        Me.Panel1.Controls.Add(Me.btn_EmpDatailsBranch)
        Me.Panel1.ForeColor = System.Drawing.Color.White
        Me.Panel1.Location = New System.Drawing.Point(1, 383)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1062, 189)
        Me.Panel1.TabIndex = 56
        'Chart4
        Me.Chart4.DataSource = Nothing
        Me.Chart4.Location = New System.Drawing.Point(806, 35)
        Me.Chart4.Name = "Chart4"
        Me.Chart4.OcxState = CType(resources.GetObject("Chart4.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Chart4.Size = New System.Drawing.Size(264, 151)
        Me.Chart4.TabIndex = 59
        'Chart1
        Me.Chart1.DataSource = Nothing
        Me.Chart1.Location = New System.Drawing.Point(1, 35)
        Me.Chart1.Name = "Chart1"
        Me.Chart1.OcxState = CType(resources.GetObject("Chart1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Chart1.Size = New System.Drawing.Size(264, 151)
        Me.Chart1.TabIndex = 7
        'btn_EmpDailyTempStatus
        Me.btn_EmpDailyTempStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_EmpDailyTempStatus.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_EmpDailyTempStatus.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btn_EmpDailyTempStatus.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.Highlight
        Me.btn_EmpDailyTempStatus.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.Highlight
        Me.btn_EmpDailyTempStatus.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_EmpDailyTempStatus.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_EmpDailyTempStatus.ForeColor = System.Drawing.Color.White
        Me.btn_EmpDailyTempStatus.Image = My.Resources.Resources.SEO
        Me.btn_EmpDailyTempStatus.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_EmpDailyTempStatus.Location = New System.Drawing.Point(806, 3)
        Me.btn_EmpDailyTempStatus.Name = "btn_EmpDailyTempStatus"
        Me.btn_EmpDailyTempStatus.Size = New System.Drawing.Size(221, 26)
        Me.btn_EmpDailyTempStatus.TabIndex = 58
        Me.btn_EmpDailyTempStatus.Text = " Daily Temperature Status"
        Me.btn_EmpDailyTempStatus.UseVisualStyleBackColor = False
        'Chart3
        Me.Chart3.DataSource = Nothing
        Me.Chart3.Location = New System.Drawing.Point(536, 35)
        Me.Chart3.Name = "Chart3"
        Me.Chart3.OcxState = CType(resources.GetObject("Chart3.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Chart3.Size = New System.Drawing.Size(264, 151)
        Me.Chart3.TabIndex = 6
        'Chart2
        Me.Chart2.DataSource = Nothing
        Me.Chart2.Location = New System.Drawing.Point(269, 35)
        Me.Chart2.Name = "Chart2"
        Me.Chart2.OcxState = CType(resources.GetObject("Chart2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Chart2.Size = New System.Drawing.Size(264, 151)
        Me.Chart2.TabIndex = 5
        'btn_EmpStatus
        Me.btn_EmpStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_EmpStatus.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_EmpStatus.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btn_EmpStatus.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.Highlight
        Me.btn_EmpStatus.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.Highlight
        Me.btn_EmpStatus.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_EmpStatus.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_EmpStatus.ForeColor = System.Drawing.Color.White
        Me.btn_EmpStatus.Image = My.Resources.Resources.SEO
        Me.btn_EmpStatus.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_EmpStatus.Location = New System.Drawing.Point(536, 3)
        Me.btn_EmpStatus.Name = "btn_EmpStatus"
        Me.btn_EmpStatus.Size = New System.Drawing.Size(268, 26)
        Me.btn_EmpStatus.TabIndex = 2
        Me.btn_EmpStatus.Text = "Total Employee Status"
        Me.btn_EmpStatus.UseVisualStyleBackColor = False
        'btn_TodayPresent
        Me.btn_TodayPresent.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_TodayPresent.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_TodayPresent.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btn_TodayPresent.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.Highlight
        Me.btn_TodayPresent.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.Highlight
        Me.btn_TodayPresent.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_TodayPresent.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_TodayPresent.ForeColor = System.Drawing.Color.White
        Me.btn_TodayPresent.Image = My.Resources.Resources.SEO
        Me.btn_TodayPresent.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_TodayPresent.Location = New System.Drawing.Point(270, 3)
        Me.btn_TodayPresent.Name = "btn_TodayPresent"
        Me.btn_TodayPresent.Size = New System.Drawing.Size(262, 26)
        Me.btn_TodayPresent.TabIndex = 1
        Me.btn_TodayPresent.Text = "Today Present/Absent"
        Me.btn_TodayPresent.UseVisualStyleBackColor = False
        'btn_EmpDatailsBranch
        Me.btn_EmpDatailsBranch.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_EmpDatailsBranch.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_EmpDatailsBranch.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btn_EmpDatailsBranch.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.Highlight
        Me.btn_EmpDatailsBranch.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.Highlight
        Me.btn_EmpDatailsBranch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_EmpDatailsBranch.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_EmpDatailsBranch.ForeColor = System.Drawing.Color.White
        Me.btn_EmpDatailsBranch.Image = My.Resources.Resources.SEO
        Me.btn_EmpDatailsBranch.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_EmpDatailsBranch.Location = New System.Drawing.Point(3, 3)
        Me.btn_EmpDatailsBranch.Name = "btn_EmpDatailsBranch"
        Me.btn_EmpDatailsBranch.Size = New System.Drawing.Size(262, 26)
        Me.btn_EmpDatailsBranch.TabIndex = 0
        Me.btn_EmpDatailsBranch.Text = "Branch Wise Employee Details"
        Me.btn_EmpDatailsBranch.UseVisualStyleBackColor = False
        'Button16
        Me.Button16.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button16.Image = My.Resources.Resources.hitchhikeguidetogalaxy3_clock__3_
        Me.Button16.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button16.Location = New System.Drawing.Point(-136, 94)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(119, 70)
        Me.Button16.TabIndex = 34
        Me.Button16.Text = "Shift"
        Me.Button16.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button16.UseVisualStyleBackColor = True
        'UserControl_Home
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(16, Byte), Integer), CType(CType(16, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ContextMenuStrip = Me.CMS_Home
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pnl_Top)
        Me.Controls.Add(Me.Button24)
        Me.Controls.Add(Me.Button16)
        Me.Controls.Add(Me.Button1)
        Me.DoubleBuffered = True
        Me.Name = "UserControl_Home"
        Me.Size = New System.Drawing.Size(1075, 575)
        Me.pnl_Top.ResumeLayout(False)
        Me.CMS_Home.ResumeLayout(False)
        Me.FlowLayoutPanelMenu5.ResumeLayout(False)
        Me.pnl_SundryMaster.ResumeLayout(False)
        Me.pnl_User.ResumeLayout(False)
        Me.pnl_Scheduler.ResumeLayout(False)
        Me.FlowLayoutPanelMenu4.ResumeLayout(False)
        Me.pnl_Leave.ResumeLayout(False)
        Me.pnl_Template.ResumeLayout(False)
        Me.pnl_Utility2.ResumeLayout(False)
        Me.FlowLayoutPanelMenu3.ResumeLayout(False)
        Me.pnl_Master.ResumeLayout(False)
        Me.pnl_MiscReport.ResumeLayout(False)
        Me.pnl_Support.ResumeLayout(False)
        Me.FlowLayoutPanelMenu2.ResumeLayout(False)
        Me.pnl_Shift.ResumeLayout(False)
        Me.pnl_Report.ResumeLayout(False)
        Me.pnl_dbUtility.ResumeLayout(False)
        Me.FlowLayoutPanelMenu1.ResumeLayout(False)
        Me.pnl_Device.ResumeLayout(False)
        Me.pnl_Transaction.ResumeLayout(False)
        Me.pnl_Utility.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.Chart4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
