Partial Class frm_CustomRepExcel
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_CustomRepExcel))
        Me.TC_Filteration = New System.Windows.Forms.TabControl
        Me.tp_Main = New System.Windows.Forms.TabPage
        Me.btn_down = New System.Windows.Forms.Button
        Me.btn_up = New System.Windows.Forms.Button
        Me.pnl_Export = New System.Windows.Forms.Panel
        Me.pro_Export = New System.Windows.Forms.ProgressBar
        Me.lbl_proPer = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Cmb_Order = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Lbl_DateTill = New System.Windows.Forms.Label
        Me.ddl_Report = New System.Windows.Forms.ComboBox
        Me.ddl_FilterBy = New System.Windows.Forms.ComboBox
        Me.Lbl_FromDate = New System.Windows.Forms.Label
        Me.Lbl_FilterBy = New System.Windows.Forms.Label
        Me.dtp_Till = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.dtp_From = New System.Windows.Forms.DateTimePicker
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txt_reporthead = New System.Windows.Forms.TextBox
        Me.txt_template = New System.Windows.Forms.TextBox
        Me.lbl_reortHead = New System.Windows.Forms.Label
        Me.Btn_save = New System.Windows.Forms.Button
        Me.LlbTemp = New System.Windows.Forms.Label
        Me.Grp_Seltemplate = New System.Windows.Forms.GroupBox
        Me.Cmb_template = New CustomComboBox
        Me.Bthn_delete = New System.Windows.Forms.Button
        Me.Btn_modify = New System.Windows.Forms.Button
        Me.lbl_template = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txt_DispFields = New System.Windows.Forms.TextBox
        Me.txt_ContinueDays = New CustomTextBox.CustomTextBox(Me.components)
        Me.chk_AllField = New System.Windows.Forms.CheckBox
        Me.dgv_PrintOption = New CustomGridView.CustomGridView.CustomGridView(Me.components)
        Me.tp_Company = New System.Windows.Forms.TabPage
        Me.Lbl_SearchComp = New System.Windows.Forms.Label
        Me.btn_ClearComp = New System.Windows.Forms.Button
        Me.txt_SearchComp = New CustomTextBox.CustomTextBox(Me.components)
        Me.chk_AllComp = New System.Windows.Forms.CheckBox
        Me.dgv_Company = New CustomGridView.CustomGridView.CustomGridView(Me.components)
        Me.Pnl_Company = New System.Windows.Forms.Panel
        Me.Chk_PrintOptionComp = New System.Windows.Forms.CheckBox
        Me.ddl_CompAlign = New System.Windows.Forms.ComboBox
        Me.chk_CompNew_Page = New System.Windows.Forms.CheckBox
        Me.Lbl_CompAlign = New System.Windows.Forms.Label
        Me.chk_CompAddress = New System.Windows.Forms.CheckBox
        Me.tp_Branch = New System.Windows.Forms.TabPage
        Me.Lbl_SearchBranch = New System.Windows.Forms.Label
        Me.btn_ClearBranch = New System.Windows.Forms.Button
        Me.txt_SearchBranch = New CustomTextBox.CustomTextBox(Me.components)
        Me.chk_AllBranch = New System.Windows.Forms.CheckBox
        Me.dgv_Branch = New CustomGridView.CustomGridView.CustomGridView(Me.components)
        Me.tp_Department = New System.Windows.Forms.TabPage
        Me.Lbl_SearchDept = New System.Windows.Forms.Label
        Me.btn_ClarDept = New System.Windows.Forms.Button
        Me.txt_SearchDept = New CustomTextBox.CustomTextBox(Me.components)
        Me.chk_AllDept = New System.Windows.Forms.CheckBox
        Me.dgv_Department = New CustomGridView.CustomGridView.CustomGridView(Me.components)
        Me.tp_Designation = New System.Windows.Forms.TabPage
        Me.Lbl_SearchDesig = New System.Windows.Forms.Label
        Me.btn_ClearDesig = New System.Windows.Forms.Button
        Me.txt_SearchDesig = New CustomTextBox.CustomTextBox(Me.components)
        Me.chk_AllDesig = New System.Windows.Forms.CheckBox
        Me.dgv_Designation = New CustomGridView.CustomGridView.CustomGridView(Me.components)
        Me.tp_Grade = New System.Windows.Forms.TabPage
        Me.Lbl_SearchGrade = New System.Windows.Forms.Label
        Me.btn_ClearGrade = New System.Windows.Forms.Button
        Me.txt_SearchGrade = New CustomTextBox.CustomTextBox(Me.components)
        Me.chk_AllGrade = New System.Windows.Forms.CheckBox
        Me.dgv_Grade = New CustomGridView.CustomGridView.CustomGridView(Me.components)
        Me.tp_Shift = New System.Windows.Forms.TabPage
        Me.btn_ClearShift = New System.Windows.Forms.Button
        Me.txt_SearchShift = New CustomTextBox.CustomTextBox(Me.components)
        Me.chk_AllShift = New System.Windows.Forms.CheckBox
        Me.dgv_Shift = New CustomGridView.CustomGridView.CustomGridView(Me.components)
        Me.btn_ClearShiftGroup = New System.Windows.Forms.Button
        Me.txt_SearchShiftGroup = New CustomTextBox.CustomTextBox(Me.components)
        Me.chk_AllShiftGroup = New System.Windows.Forms.CheckBox
        Me.dgv_ShiftGroup = New CustomGridView.CustomGridView.CustomGridView(Me.components)
        Me.tp_Employee = New System.Windows.Forms.TabPage
        Me.chk_AllEmp = New System.Windows.Forms.CheckBox
        Me.lblNoOfEmp = New System.Windows.Forms.Label
        Me.lbl_Search = New System.Windows.Forms.Label
        Me.btn_Clear = New System.Windows.Forms.Button
        Me.txt_Search = New CustomTextBox.CustomTextBox(Me.components)
        Me.dgv_EmpList = New CustomGridView.CustomGridView.CustomGridView(Me.components)
        Me.tp_list = New System.Windows.Forms.TabPage
        Me.Lbl_SearchEmplist = New System.Windows.Forms.Label
        Me.btn_ClearEmpList = New System.Windows.Forms.Button
        Me.txt_serarchList = New CustomTextBox.CustomTextBox(Me.components)
        Me.Dgv_list = New CustomGridView.CustomGridView.CustomGridView(Me.components)
        Me.pnl_Header = New System.Windows.Forms.Panel
        Me.Btn_Gen = New System.Windows.Forms.Button
        Me.Lbl_Header = New System.Windows.Forms.Label
        Me.btn_Exit = New System.Windows.Forms.Button
        Me.btn_Generate = New System.Windows.Forms.Button
        Me.ddl_Branch = New CustomComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.BackgroundWorker_Attendance = New System.ComponentModel.BackgroundWorker
        Me.ep = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTipupdown = New System.Windows.Forms.ToolTip(Me.components)
        Me.TC_Filteration.SuspendLayout()
        Me.tp_Main.SuspendLayout()
        Me.pnl_Export.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Grp_Seltemplate.SuspendLayout()
        CType(Me.dgv_PrintOption, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tp_Company.SuspendLayout()
        CType(Me.dgv_Company, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Pnl_Company.SuspendLayout()
        Me.tp_Branch.SuspendLayout()
        CType(Me.dgv_Branch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tp_Department.SuspendLayout()
        CType(Me.dgv_Department, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tp_Designation.SuspendLayout()
        CType(Me.dgv_Designation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tp_Grade.SuspendLayout()
        CType(Me.dgv_Grade, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tp_Shift.SuspendLayout()
        CType(Me.dgv_Shift, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv_ShiftGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tp_Employee.SuspendLayout()
        CType(Me.dgv_EmpList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tp_list.SuspendLayout()
        CType(Me.Dgv_list, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl_Header.SuspendLayout()
        CType(Me.ep, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TC_Filteration
        '
        Me.TC_Filteration.Controls.Add(Me.tp_Main)
        Me.TC_Filteration.Controls.Add(Me.tp_Company)
        Me.TC_Filteration.Controls.Add(Me.tp_Branch)
        Me.TC_Filteration.Controls.Add(Me.tp_Department)
        Me.TC_Filteration.Controls.Add(Me.tp_Designation)
        Me.TC_Filteration.Controls.Add(Me.tp_Grade)
        Me.TC_Filteration.Controls.Add(Me.tp_Shift)
        Me.TC_Filteration.Controls.Add(Me.tp_Employee)
        Me.TC_Filteration.Controls.Add(Me.tp_list)
        Me.TC_Filteration.Location = New System.Drawing.Point(6, 65)
        Me.TC_Filteration.Name = "TC_Filteration"
        Me.TC_Filteration.SelectedIndex = 0
        Me.TC_Filteration.Size = New System.Drawing.Size(739, 402)
        Me.TC_Filteration.TabIndex = 0
        Me.TC_Filteration.Tag = "S"
        '
        'tp_Main
        '
        Me.tp_Main.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tp_Main.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tp_Main.Controls.Add(Me.btn_down)
        Me.tp_Main.Controls.Add(Me.btn_up)
        Me.tp_Main.Controls.Add(Me.pnl_Export)
        Me.tp_Main.Controls.Add(Me.GroupBox3)
        Me.tp_Main.Controls.Add(Me.GroupBox2)
        Me.tp_Main.Controls.Add(Me.Grp_Seltemplate)
        Me.tp_Main.Controls.Add(Me.Label4)
        Me.tp_Main.Controls.Add(Me.txt_DispFields)
        Me.tp_Main.Controls.Add(Me.txt_ContinueDays)
        Me.tp_Main.Controls.Add(Me.chk_AllField)
        Me.tp_Main.Controls.Add(Me.dgv_PrintOption)
        Me.tp_Main.Location = New System.Drawing.Point(4, 23)
        Me.tp_Main.Name = "tp_Main"
        Me.tp_Main.Padding = New System.Windows.Forms.Padding(3)
        Me.tp_Main.Size = New System.Drawing.Size(731, 375)
        Me.tp_Main.TabIndex = 0
        Me.tp_Main.Text = " Report Selection"
        '
        'btn_down
        '
        Me.btn_down.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btn_down.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_down.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_down.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_down.Image = CType(resources.GetObject("btn_down.Image"), System.Drawing.Image)
        Me.btn_down.Location = New System.Drawing.Point(702, 6)
        Me.btn_down.Name = "btn_down"
        Me.btn_down.Size = New System.Drawing.Size(24, 21)
        Me.btn_down.TabIndex = 76
        Me.btn_down.UseVisualStyleBackColor = True
        '
        'btn_up
        '
        Me.btn_up.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btn_up.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_up.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_up.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_up.Image = CType(resources.GetObject("btn_up.Image"), System.Drawing.Image)
        Me.btn_up.Location = New System.Drawing.Point(677, 6)
        Me.btn_up.Name = "btn_up"
        Me.btn_up.Size = New System.Drawing.Size(24, 21)
        Me.btn_up.TabIndex = 75
        Me.btn_up.UseVisualStyleBackColor = True
        '
        'pnl_Export
        '
        Me.pnl_Export.BackColor = System.Drawing.Color.Transparent
        Me.pnl_Export.Controls.Add(Me.pro_Export)
        Me.pnl_Export.Controls.Add(Me.lbl_proPer)
        Me.pnl_Export.Location = New System.Drawing.Point(6, 326)
        Me.pnl_Export.Name = "pnl_Export"
        Me.pnl_Export.Size = New System.Drawing.Size(311, 44)
        Me.pnl_Export.TabIndex = 60
        Me.pnl_Export.Visible = False
        '
        'pro_Export
        '
        Me.pro_Export.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pro_Export.ForeColor = System.Drawing.Color.Green
        Me.pro_Export.Location = New System.Drawing.Point(11, 16)
        Me.pro_Export.Name = "pro_Export"
        Me.pro_Export.Size = New System.Drawing.Size(229, 19)
        Me.pro_Export.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.pro_Export.TabIndex = 21
        Me.pro_Export.Visible = False
        '
        'lbl_proPer
        '
        Me.lbl_proPer.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_proPer.AutoSize = True
        Me.lbl_proPer.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_proPer.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbl_proPer.Location = New System.Drawing.Point(267, 17)
        Me.lbl_proPer.Name = "lbl_proPer"
        Me.lbl_proPer.Size = New System.Drawing.Size(20, 16)
        Me.lbl_proPer.TabIndex = 22
        Me.lbl_proPer.Text = "%"
        Me.lbl_proPer.Visible = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Cmb_Order)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Lbl_DateTill)
        Me.GroupBox3.Controls.Add(Me.ddl_Report)
        Me.GroupBox3.Controls.Add(Me.ddl_FilterBy)
        Me.GroupBox3.Controls.Add(Me.Lbl_FromDate)
        Me.GroupBox3.Controls.Add(Me.Lbl_FilterBy)
        Me.GroupBox3.Controls.Add(Me.dtp_Till)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.dtp_From)
        Me.GroupBox3.ForeColor = System.Drawing.Color.White
        Me.GroupBox3.Location = New System.Drawing.Point(3, 12)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(399, 144)
        Me.GroupBox3.TabIndex = 74
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Report Type"
        '
        'Cmb_Order
        '
        Me.Cmb_Order.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Cmb_Order.BackColor = System.Drawing.Color.White
        Me.Cmb_Order.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_Order.FormattingEnabled = True
        Me.Cmb_Order.Location = New System.Drawing.Point(85, 116)
        Me.Cmb_Order.Name = "Cmb_Order"
        Me.Cmb_Order.Size = New System.Drawing.Size(244, 22)
        Me.Cmb_Order.TabIndex = 11
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(6, 116)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 14)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Order By"
        '
        'Lbl_DateTill
        '
        Me.Lbl_DateTill.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lbl_DateTill.AutoSize = True
        Me.Lbl_DateTill.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_DateTill.ForeColor = System.Drawing.Color.White
        Me.Lbl_DateTill.Location = New System.Drawing.Point(184, 84)
        Me.Lbl_DateTill.Name = "Lbl_DateTill"
        Me.Lbl_DateTill.Size = New System.Drawing.Size(51, 14)
        Me.Lbl_DateTill.TabIndex = 7
        Me.Lbl_DateTill.Text = "Till Date"
        '
        'ddl_Report
        '
        Me.ddl_Report.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ddl_Report.BackColor = System.Drawing.Color.White
        Me.ddl_Report.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddl_Report.FormattingEnabled = True
        Me.ddl_Report.Location = New System.Drawing.Point(85, 23)
        Me.ddl_Report.Name = "ddl_Report"
        Me.ddl_Report.Size = New System.Drawing.Size(244, 22)
        Me.ddl_Report.TabIndex = 1
        '
        'ddl_FilterBy
        '
        Me.ddl_FilterBy.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ddl_FilterBy.BackColor = System.Drawing.Color.White
        Me.ddl_FilterBy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddl_FilterBy.FormattingEnabled = True
        Me.ddl_FilterBy.Location = New System.Drawing.Point(85, 54)
        Me.ddl_FilterBy.Name = "ddl_FilterBy"
        Me.ddl_FilterBy.Size = New System.Drawing.Size(244, 22)
        Me.ddl_FilterBy.TabIndex = 2
        '
        'Lbl_FromDate
        '
        Me.Lbl_FromDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lbl_FromDate.AutoSize = True
        Me.Lbl_FromDate.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_FromDate.ForeColor = System.Drawing.Color.White
        Me.Lbl_FromDate.Location = New System.Drawing.Point(6, 84)
        Me.Lbl_FromDate.Name = "Lbl_FromDate"
        Me.Lbl_FromDate.Size = New System.Drawing.Size(64, 14)
        Me.Lbl_FromDate.TabIndex = 6
        Me.Lbl_FromDate.Text = "Date From"
        '
        'Lbl_FilterBy
        '
        Me.Lbl_FilterBy.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lbl_FilterBy.AutoSize = True
        Me.Lbl_FilterBy.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_FilterBy.ForeColor = System.Drawing.Color.White
        Me.Lbl_FilterBy.Location = New System.Drawing.Point(6, 56)
        Me.Lbl_FilterBy.Name = "Lbl_FilterBy"
        Me.Lbl_FilterBy.Size = New System.Drawing.Size(50, 14)
        Me.Lbl_FilterBy.TabIndex = 10
        Me.Lbl_FilterBy.Text = "Filter By"
        '
        'dtp_Till
        '
        Me.dtp_Till.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtp_Till.CustomFormat = "dd/MM/yyyy"
        Me.dtp_Till.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp_Till.Location = New System.Drawing.Point(240, 82)
        Me.dtp_Till.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.dtp_Till.Name = "dtp_Till"
        Me.dtp_Till.Size = New System.Drawing.Size(89, 22)
        Me.dtp_Till.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(6, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 14)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Report"
        '
        'dtp_From
        '
        Me.dtp_From.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtp_From.CustomFormat = "dd/MM/yyyy"
        Me.dtp_From.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp_From.Location = New System.Drawing.Point(85, 82)
        Me.dtp_From.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.dtp_From.Name = "dtp_From"
        Me.dtp_From.Size = New System.Drawing.Size(93, 22)
        Me.dtp_From.TabIndex = 3
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txt_reporthead)
        Me.GroupBox2.Controls.Add(Me.txt_template)
        Me.GroupBox2.Controls.Add(Me.lbl_reortHead)
        Me.GroupBox2.Controls.Add(Me.Btn_save)
        Me.GroupBox2.Controls.Add(Me.LlbTemp)
        Me.GroupBox2.ForeColor = System.Drawing.Color.White
        Me.GroupBox2.Location = New System.Drawing.Point(3, 159)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(399, 87)
        Me.GroupBox2.TabIndex = 74
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Set Template"
        '
        'txt_reporthead
        '
        Me.txt_reporthead.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_reporthead.BackColor = System.Drawing.Color.White
        Me.txt_reporthead.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_reporthead.Location = New System.Drawing.Point(102, 26)
        Me.txt_reporthead.Name = "txt_reporthead"
        Me.txt_reporthead.Size = New System.Drawing.Size(293, 22)
        Me.txt_reporthead.TabIndex = 2
        '
        'txt_template
        '
        Me.txt_template.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_template.BackColor = System.Drawing.Color.White
        Me.txt_template.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_template.Location = New System.Drawing.Point(102, 51)
        Me.txt_template.Name = "txt_template"
        Me.txt_template.Size = New System.Drawing.Size(126, 22)
        Me.txt_template.TabIndex = 3
        '
        'lbl_reortHead
        '
        Me.lbl_reortHead.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_reortHead.AutoSize = True
        Me.lbl_reortHead.BackColor = System.Drawing.Color.Transparent
        Me.lbl_reortHead.ForeColor = System.Drawing.Color.White
        Me.lbl_reortHead.Location = New System.Drawing.Point(6, 28)
        Me.lbl_reortHead.Name = "lbl_reortHead"
        Me.lbl_reortHead.Size = New System.Drawing.Size(87, 14)
        Me.lbl_reortHead.TabIndex = 69
        Me.lbl_reortHead.Text = "Report Header"
        '
        'Btn_save
        '
        Me.Btn_save.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_save.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Btn_save.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_save.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_save.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_save.ForeColor = System.Drawing.Color.White
        Me.Btn_save.Image = CType(resources.GetObject("Btn_save.Image"), System.Drawing.Image)
        Me.Btn_save.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_save.Location = New System.Drawing.Point(235, 52)
        Me.Btn_save.Name = "Btn_save"
        Me.Btn_save.Size = New System.Drawing.Size(67, 23)
        Me.Btn_save.TabIndex = 4
        Me.Btn_save.Text = "&Save"
        Me.Btn_save.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Btn_save.UseVisualStyleBackColor = False
        '
        'LlbTemp
        '
        Me.LlbTemp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LlbTemp.AutoSize = True
        Me.LlbTemp.BackColor = System.Drawing.Color.Transparent
        Me.LlbTemp.ForeColor = System.Drawing.Color.White
        Me.LlbTemp.Location = New System.Drawing.Point(6, 54)
        Me.LlbTemp.Name = "LlbTemp"
        Me.LlbTemp.Size = New System.Drawing.Size(94, 14)
        Me.LlbTemp.TabIndex = 65
        Me.LlbTemp.Text = "Template Name"
        '
        'Grp_Seltemplate
        '
        Me.Grp_Seltemplate.Controls.Add(Me.Cmb_template)
        Me.Grp_Seltemplate.Controls.Add(Me.Bthn_delete)
        Me.Grp_Seltemplate.Controls.Add(Me.Btn_modify)
        Me.Grp_Seltemplate.Controls.Add(Me.lbl_template)
        Me.Grp_Seltemplate.ForeColor = System.Drawing.Color.White
        Me.Grp_Seltemplate.Location = New System.Drawing.Point(3, 257)
        Me.Grp_Seltemplate.Name = "Grp_Seltemplate"
        Me.Grp_Seltemplate.Size = New System.Drawing.Size(399, 65)
        Me.Grp_Seltemplate.TabIndex = 73
        Me.Grp_Seltemplate.TabStop = False
        Me.Grp_Seltemplate.Text = "Select Template"
        '
        'Cmb_template
        '
        Me.Cmb_template.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Cmb_template.ArrowBoxColor = System.Drawing.SystemColors.Control
        Me.Cmb_template.ArrowColor = System.Drawing.Color.Black
        Me.Cmb_template.BindedControl = CType(resources.GetObject("Cmb_template.BindedControl"), CustomComboBox.ControlloAssociato)
        Me.Cmb_template.BorderStyle = CustomComboBox.TipiBordi.Standard
        Me.Cmb_template.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.Cmb_template.ColumnNum = 1
        Me.Cmb_template.ColumnWidth = "121"
        Me.Cmb_template.DisabledArrowBoxColor = System.Drawing.SystemColors.Control
        Me.Cmb_template.DisabledArrowColor = System.Drawing.Color.LightGray
        Me.Cmb_template.DisabledBackColor = System.Drawing.Color.White
        Me.Cmb_template.DisabledBorderColor = System.Drawing.SystemColors.InactiveBorder
        Me.Cmb_template.DisabledForeColor = System.Drawing.Color.Black
        Me.Cmb_template.DisplayMember = "Text"
        Me.Cmb_template.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.Cmb_template.DropDownArrowBackColor = System.Drawing.Color.FromArgb(CType(CType(136, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.Cmb_template.DropDownBackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Cmb_template.DropDownForeColor = System.Drawing.Color.Black
        Me.Cmb_template.DropDownHeight = 110
        Me.Cmb_template.DropDownStyle = CustomComboBox.CustomDropDownStyle.Standard
        Me.Cmb_template.DropDownWidth = 180
        Me.Cmb_template.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmb_template.GridLineColor = System.Drawing.Color.LightGray
        Me.Cmb_template.GridLineHorizontal = True
        Me.Cmb_template.GridLineVertical = True
        Me.Cmb_template.HighlightBorderColor = System.Drawing.Color.Blue
        Me.Cmb_template.HighlightBorderOnMouseEvents = True
        Me.Cmb_template.IntegralHeight = False
        Me.Cmb_template.LoadingType = CustomComboBox.CaricamentoCombo.Manual
        Me.Cmb_template.Location = New System.Drawing.Point(62, 24)
        Me.Cmb_template.ManagingFastMouseMoving = True
        Me.Cmb_template.ManagingFastMouseMovingInterval = 30
        Me.Cmb_template.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Cmb_template.Name = "Cmb_template"
        Me.Cmb_template.NormalBorderColor = System.Drawing.Color.Black
        Me.Cmb_template.SelectedItem = Nothing
        Me.Cmb_template.SelectedValue = Nothing
        Me.Cmb_template.Size = New System.Drawing.Size(186, 23)
        Me.Cmb_template.TabIndex = 1
        '
        'Bthn_delete
        '
        Me.Bthn_delete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Bthn_delete.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Bthn_delete.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.Bthn_delete.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Bthn_delete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Bthn_delete.ForeColor = System.Drawing.Color.White
        Me.Bthn_delete.Image = CType(resources.GetObject("Bthn_delete.Image"), System.Drawing.Image)
        Me.Bthn_delete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bthn_delete.Location = New System.Drawing.Point(326, 24)
        Me.Bthn_delete.Name = "Bthn_delete"
        Me.Bthn_delete.Size = New System.Drawing.Size(67, 23)
        Me.Bthn_delete.TabIndex = 3
        Me.Bthn_delete.Text = "&Delete"
        Me.Bthn_delete.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Bthn_delete.UseVisualStyleBackColor = False
        '
        'Btn_modify
        '
        Me.Btn_modify.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_modify.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Btn_modify.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_modify.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_modify.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_modify.ForeColor = System.Drawing.Color.White
        Me.Btn_modify.Image = CType(resources.GetObject("Btn_modify.Image"), System.Drawing.Image)
        Me.Btn_modify.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_modify.Location = New System.Drawing.Point(253, 24)
        Me.Btn_modify.Name = "Btn_modify"
        Me.Btn_modify.Size = New System.Drawing.Size(67, 23)
        Me.Btn_modify.TabIndex = 2
        Me.Btn_modify.Text = "&Modify"
        Me.Btn_modify.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Btn_modify.UseVisualStyleBackColor = False
        '
        'lbl_template
        '
        Me.lbl_template.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_template.AutoSize = True
        Me.lbl_template.BackColor = System.Drawing.Color.Transparent
        Me.lbl_template.ForeColor = System.Drawing.Color.White
        Me.lbl_template.Location = New System.Drawing.Point(6, 26)
        Me.lbl_template.Name = "lbl_template"
        Me.lbl_template.Size = New System.Drawing.Size(59, 14)
        Me.lbl_template.TabIndex = 66
        Me.lbl_template.Text = "Template"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(406, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(104, 14)
        Me.Label4.TabIndex = 63
        Me.Label4.Text = "Select Field Name"
        '
        'txt_DispFields
        '
        Me.txt_DispFields.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_DispFields.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_DispFields.Location = New System.Drawing.Point(707, 352)
        Me.txt_DispFields.Multiline = True
        Me.txt_DispFields.Name = "txt_DispFields"
        Me.txt_DispFields.ReadOnly = True
        Me.txt_DispFields.Size = New System.Drawing.Size(20, 18)
        Me.txt_DispFields.TabIndex = 56
        Me.txt_DispFields.Visible = False
        '
        'txt_ContinueDays
        '
        Me.txt_ContinueDays.AutoFormat = CustomTextBox.CustomTextBox.KTB_AUTOFORMAT_SETTINGS.KTB_AUTOFORMAT_SETTING_NONE
        Me.txt_ContinueDays.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_ContinueDays.CustomInputTypeString = Nothing
        Me.txt_ContinueDays.DisabledBackColor = System.Drawing.SystemColors.Control
        Me.txt_ContinueDays.DisabledForeColor = System.Drawing.SystemColors.GrayText
        Me.txt_ContinueDays.EnterFocusColor = System.Drawing.Color.Empty
        Me.txt_ContinueDays.ForeColor = System.Drawing.Color.Black
        Me.txt_ContinueDays.InputType = CustomTextBox.CustomTextBox.KTB_INPUTTYPES_SETTINGS.KTB_INPUTTYPE_SETTING_NUMERIC
        Me.txt_ContinueDays.IsValidated = False
        Me.txt_ContinueDays.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txt_ContinueDays.Location = New System.Drawing.Point(789, 65)
        Me.txt_ContinueDays.MandatoryColor = System.Drawing.Color.Empty
        Me.txt_ContinueDays.MandatoryField = False
        Me.txt_ContinueDays.MaxLength = 2
        Me.txt_ContinueDays.Name = "txt_ContinueDays"
        Me.txt_ContinueDays.Precision = CustomTextBox.CustomTextBox.KTB_PRECISION_SETTINGS.KTB_PRECISION_SETTING_DECIMAL0
        Me.txt_ContinueDays.RegularExpression = Nothing
        Me.txt_ContinueDays.RegularExpressionErrorMessage = Nothing
        Me.txt_ContinueDays.ShowMessage = True
        Me.txt_ContinueDays.Size = New System.Drawing.Size(60, 22)
        Me.txt_ContinueDays.TabIndex = 53
        Me.txt_ContinueDays.Visible = False
        '
        'chk_AllField
        '
        Me.chk_AllField.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chk_AllField.BackColor = System.Drawing.SystemColors.Control
        Me.chk_AllField.ForeColor = System.Drawing.Color.White
        Me.chk_AllField.Location = New System.Drawing.Point(411, 32)
        Me.chk_AllField.Name = "chk_AllField"
        Me.chk_AllField.Size = New System.Drawing.Size(15, 15)
        Me.chk_AllField.TabIndex = 43
        Me.chk_AllField.UseVisualStyleBackColor = False
        '
        'dgv_PrintOption
        '
        Me.dgv_PrintOption.AllowUserToAddRows = False
        Me.dgv_PrintOption.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv_PrintOption.BackgroundColor = System.Drawing.Color.Bisque
        Me.dgv_PrintOption.CellBackgroundColor = System.Drawing.Color.Bisque
        Me.dgv_PrintOption.CellEditColorAfter = System.Drawing.Color.Bisque
        Me.dgv_PrintOption.CellEditColorBegin = System.Drawing.Color.Bisque
        Me.dgv_PrintOption.CellForeColor = System.Drawing.Color.Black
        Me.dgv_PrintOption.GridDateFormat = Nothing
        Me.dgv_PrintOption.Location = New System.Drawing.Point(404, 28)
        Me.dgv_PrintOption.Name = "dgv_PrintOption"
        Me.dgv_PrintOption.RowHeadersVisible = False
        Me.dgv_PrintOption.Size = New System.Drawing.Size(324, 343)
        Me.dgv_PrintOption.TabIndex = 42
        '
        'tp_Company
        '
        Me.tp_Company.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tp_Company.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tp_Company.Controls.Add(Me.Lbl_SearchComp)
        Me.tp_Company.Controls.Add(Me.btn_ClearComp)
        Me.tp_Company.Controls.Add(Me.txt_SearchComp)
        Me.tp_Company.Controls.Add(Me.chk_AllComp)
        Me.tp_Company.Controls.Add(Me.dgv_Company)
        Me.tp_Company.Controls.Add(Me.Pnl_Company)
        Me.tp_Company.Location = New System.Drawing.Point(4, 23)
        Me.tp_Company.Name = "tp_Company"
        Me.tp_Company.Padding = New System.Windows.Forms.Padding(3)
        Me.tp_Company.Size = New System.Drawing.Size(731, 375)
        Me.tp_Company.TabIndex = 1
        Me.tp_Company.Text = " Company  "
        Me.tp_Company.ToolTipText = "Select Company"
        Me.tp_Company.UseVisualStyleBackColor = True
        '
        'Lbl_SearchComp
        '
        Me.Lbl_SearchComp.AutoSize = True
        Me.Lbl_SearchComp.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_SearchComp.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_SearchComp.ForeColor = System.Drawing.Color.White
        Me.Lbl_SearchComp.Location = New System.Drawing.Point(190, 9)
        Me.Lbl_SearchComp.Name = "Lbl_SearchComp"
        Me.Lbl_SearchComp.Size = New System.Drawing.Size(44, 14)
        Me.Lbl_SearchComp.TabIndex = 30
        Me.Lbl_SearchComp.Text = "Search"
        Me.Lbl_SearchComp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_ClearComp
        '
        Me.btn_ClearComp.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_ClearComp.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_ClearComp.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_ClearComp.ForeColor = System.Drawing.Color.White
        Me.btn_ClearComp.Image = CType(resources.GetObject("btn_ClearComp.Image"), System.Drawing.Image)
        Me.btn_ClearComp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_ClearComp.Location = New System.Drawing.Point(2, 7)
        Me.btn_ClearComp.Name = "btn_ClearComp"
        Me.btn_ClearComp.Size = New System.Drawing.Size(26, 20)
        Me.btn_ClearComp.TabIndex = 29
        Me.btn_ClearComp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_ClearComp.UseVisualStyleBackColor = False
        '
        'txt_SearchComp
        '
        Me.txt_SearchComp.AutoFormat = CustomTextBox.CustomTextBox.KTB_AUTOFORMAT_SETTINGS.KTB_AUTOFORMAT_SETTING_NONE
        Me.txt_SearchComp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_SearchComp.CustomInputTypeString = Nothing
        Me.txt_SearchComp.DisabledBackColor = System.Drawing.SystemColors.Control
        Me.txt_SearchComp.DisabledForeColor = System.Drawing.SystemColors.GrayText
        Me.txt_SearchComp.EnterFocusColor = System.Drawing.Color.Empty
        Me.txt_SearchComp.ForeColor = System.Drawing.Color.Black
        Me.txt_SearchComp.InputType = CustomTextBox.CustomTextBox.KTB_INPUTTYPES_SETTINGS.KTB_INPUTTYPE_SETTING_ANYTHING
        Me.txt_SearchComp.IsValidated = False
        Me.txt_SearchComp.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txt_SearchComp.Location = New System.Drawing.Point(29, 6)
        Me.txt_SearchComp.MandatoryColor = System.Drawing.Color.Empty
        Me.txt_SearchComp.MandatoryField = False
        Me.txt_SearchComp.MaxLength = 20
        Me.txt_SearchComp.Name = "txt_SearchComp"
        Me.txt_SearchComp.Precision = CustomTextBox.CustomTextBox.KTB_PRECISION_SETTINGS.KTB_PRECISION_SETTING_DECIMAL0
        Me.txt_SearchComp.RegularExpression = Nothing
        Me.txt_SearchComp.RegularExpressionErrorMessage = Nothing
        Me.txt_SearchComp.ShowMessage = True
        Me.txt_SearchComp.Size = New System.Drawing.Size(155, 22)
        Me.txt_SearchComp.TabIndex = 28
        '
        'chk_AllComp
        '
        Me.chk_AllComp.BackColor = System.Drawing.SystemColors.Control
        Me.chk_AllComp.Checked = True
        Me.chk_AllComp.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_AllComp.ForeColor = System.Drawing.Color.Black
        Me.chk_AllComp.Location = New System.Drawing.Point(9, 35)
        Me.chk_AllComp.Name = "chk_AllComp"
        Me.chk_AllComp.Size = New System.Drawing.Size(15, 18)
        Me.chk_AllComp.TabIndex = 18
        Me.chk_AllComp.UseVisualStyleBackColor = False
        '
        'dgv_Company
        '
        Me.dgv_Company.AllowUserToAddRows = False
        Me.dgv_Company.BackgroundColor = System.Drawing.Color.White
        Me.dgv_Company.CellBackgroundColor = System.Drawing.Color.White
        Me.dgv_Company.CellEditColorAfter = System.Drawing.Color.White
        Me.dgv_Company.CellEditColorBegin = System.Drawing.Color.White
        Me.dgv_Company.CellForeColor = System.Drawing.Color.Black
        Me.dgv_Company.GridDateFormat = Nothing
        Me.dgv_Company.Location = New System.Drawing.Point(-1, 31)
        Me.dgv_Company.Name = "dgv_Company"
        Me.dgv_Company.RowHeadersVisible = False
        Me.dgv_Company.Size = New System.Drawing.Size(728, 337)
        Me.dgv_Company.TabIndex = 17
        '
        'Pnl_Company
        '
        Me.Pnl_Company.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pnl_Company.Controls.Add(Me.Chk_PrintOptionComp)
        Me.Pnl_Company.Controls.Add(Me.ddl_CompAlign)
        Me.Pnl_Company.Controls.Add(Me.chk_CompNew_Page)
        Me.Pnl_Company.Controls.Add(Me.Lbl_CompAlign)
        Me.Pnl_Company.Controls.Add(Me.chk_CompAddress)
        Me.Pnl_Company.Location = New System.Drawing.Point(5, 319)
        Me.Pnl_Company.Name = "Pnl_Company"
        Me.Pnl_Company.Size = New System.Drawing.Size(119, 35)
        Me.Pnl_Company.TabIndex = 31
        Me.Pnl_Company.Visible = False
        '
        'Chk_PrintOptionComp
        '
        Me.Chk_PrintOptionComp.Appearance = System.Windows.Forms.Appearance.Button
        Me.Chk_PrintOptionComp.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Chk_PrintOptionComp.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.Highlight
        Me.Chk_PrintOptionComp.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.Highlight
        Me.Chk_PrintOptionComp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Chk_PrintOptionComp.ForeColor = System.Drawing.Color.White
        Me.Chk_PrintOptionComp.Location = New System.Drawing.Point(0, 0)
        Me.Chk_PrintOptionComp.Name = "Chk_PrintOptionComp"
        Me.Chk_PrintOptionComp.Size = New System.Drawing.Size(116, 33)
        Me.Chk_PrintOptionComp.TabIndex = 34
        Me.Chk_PrintOptionComp.Text = "Print Option (>>)"
        Me.Chk_PrintOptionComp.UseVisualStyleBackColor = False
        '
        'ddl_CompAlign
        '
        Me.ddl_CompAlign.FormattingEnabled = True
        Me.ddl_CompAlign.Items.AddRange(New Object() {"Left", "Right", "Center"})
        Me.ddl_CompAlign.Location = New System.Drawing.Point(510, 19)
        Me.ddl_CompAlign.Name = "ddl_CompAlign"
        Me.ddl_CompAlign.Size = New System.Drawing.Size(83, 22)
        Me.ddl_CompAlign.TabIndex = 32
        '
        'chk_CompNew_Page
        '
        Me.chk_CompNew_Page.AutoSize = True
        Me.chk_CompNew_Page.Location = New System.Drawing.Point(289, 1)
        Me.chk_CompNew_Page.Name = "chk_CompNew_Page"
        Me.chk_CompNew_Page.Size = New System.Drawing.Size(184, 18)
        Me.chk_CompNew_Page.TabIndex = 0
        Me.chk_CompNew_Page.Text = "Each Company on New Page"
        Me.chk_CompNew_Page.UseVisualStyleBackColor = True
        '
        'Lbl_CompAlign
        '
        Me.Lbl_CompAlign.AutoSize = True
        Me.Lbl_CompAlign.BackColor = System.Drawing.SystemColors.Control
        Me.Lbl_CompAlign.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_CompAlign.ForeColor = System.Drawing.Color.Black
        Me.Lbl_CompAlign.Location = New System.Drawing.Point(507, 3)
        Me.Lbl_CompAlign.Name = "Lbl_CompAlign"
        Me.Lbl_CompAlign.Size = New System.Drawing.Size(119, 14)
        Me.Lbl_CompAlign.TabIndex = 31
        Me.Lbl_CompAlign.Text = "Horizontal Alignment"
        Me.Lbl_CompAlign.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chk_CompAddress
        '
        Me.chk_CompAddress.AutoSize = True
        Me.chk_CompAddress.Location = New System.Drawing.Point(289, 21)
        Me.chk_CompAddress.Name = "chk_CompAddress"
        Me.chk_CompAddress.Size = New System.Drawing.Size(172, 18)
        Me.chk_CompAddress.TabIndex = 1
        Me.chk_CompAddress.Text = "Print Communication Detail"
        Me.chk_CompAddress.UseVisualStyleBackColor = True
        '
        'tp_Branch
        '
        Me.tp_Branch.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tp_Branch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tp_Branch.Controls.Add(Me.Lbl_SearchBranch)
        Me.tp_Branch.Controls.Add(Me.btn_ClearBranch)
        Me.tp_Branch.Controls.Add(Me.txt_SearchBranch)
        Me.tp_Branch.Controls.Add(Me.chk_AllBranch)
        Me.tp_Branch.Controls.Add(Me.dgv_Branch)
        Me.tp_Branch.Location = New System.Drawing.Point(4, 23)
        Me.tp_Branch.Name = "tp_Branch"
        Me.tp_Branch.Size = New System.Drawing.Size(731, 375)
        Me.tp_Branch.TabIndex = 2
        Me.tp_Branch.Text = " Location/Branch  "
        Me.tp_Branch.ToolTipText = "Select Location/Branch"
        Me.tp_Branch.UseVisualStyleBackColor = True
        '
        'Lbl_SearchBranch
        '
        Me.Lbl_SearchBranch.AutoSize = True
        Me.Lbl_SearchBranch.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_SearchBranch.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_SearchBranch.ForeColor = System.Drawing.Color.White
        Me.Lbl_SearchBranch.Location = New System.Drawing.Point(190, 9)
        Me.Lbl_SearchBranch.Name = "Lbl_SearchBranch"
        Me.Lbl_SearchBranch.Size = New System.Drawing.Size(44, 14)
        Me.Lbl_SearchBranch.TabIndex = 33
        Me.Lbl_SearchBranch.Text = "Search"
        Me.Lbl_SearchBranch.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_ClearBranch
        '
        Me.btn_ClearBranch.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_ClearBranch.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_ClearBranch.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_ClearBranch.ForeColor = System.Drawing.Color.White
        Me.btn_ClearBranch.Image = CType(resources.GetObject("btn_ClearBranch.Image"), System.Drawing.Image)
        Me.btn_ClearBranch.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_ClearBranch.Location = New System.Drawing.Point(2, 7)
        Me.btn_ClearBranch.Name = "btn_ClearBranch"
        Me.btn_ClearBranch.Size = New System.Drawing.Size(26, 20)
        Me.btn_ClearBranch.TabIndex = 32
        Me.btn_ClearBranch.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_ClearBranch.UseVisualStyleBackColor = False
        '
        'txt_SearchBranch
        '
        Me.txt_SearchBranch.AutoFormat = CustomTextBox.CustomTextBox.KTB_AUTOFORMAT_SETTINGS.KTB_AUTOFORMAT_SETTING_NONE
        Me.txt_SearchBranch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_SearchBranch.CustomInputTypeString = Nothing
        Me.txt_SearchBranch.DisabledBackColor = System.Drawing.SystemColors.Control
        Me.txt_SearchBranch.DisabledForeColor = System.Drawing.SystemColors.GrayText
        Me.txt_SearchBranch.EnterFocusColor = System.Drawing.Color.Empty
        Me.txt_SearchBranch.ForeColor = System.Drawing.Color.Black
        Me.txt_SearchBranch.InputType = CustomTextBox.CustomTextBox.KTB_INPUTTYPES_SETTINGS.KTB_INPUTTYPE_SETTING_ANYTHING
        Me.txt_SearchBranch.IsValidated = False
        Me.txt_SearchBranch.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txt_SearchBranch.Location = New System.Drawing.Point(29, 6)
        Me.txt_SearchBranch.MandatoryColor = System.Drawing.Color.Empty
        Me.txt_SearchBranch.MandatoryField = False
        Me.txt_SearchBranch.MaxLength = 20
        Me.txt_SearchBranch.Name = "txt_SearchBranch"
        Me.txt_SearchBranch.Precision = CustomTextBox.CustomTextBox.KTB_PRECISION_SETTINGS.KTB_PRECISION_SETTING_DECIMAL0
        Me.txt_SearchBranch.RegularExpression = Nothing
        Me.txt_SearchBranch.RegularExpressionErrorMessage = Nothing
        Me.txt_SearchBranch.ShowMessage = True
        Me.txt_SearchBranch.Size = New System.Drawing.Size(155, 22)
        Me.txt_SearchBranch.TabIndex = 31
        '
        'chk_AllBranch
        '
        Me.chk_AllBranch.BackColor = System.Drawing.SystemColors.Control
        Me.chk_AllBranch.Checked = True
        Me.chk_AllBranch.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_AllBranch.ForeColor = System.Drawing.Color.Black
        Me.chk_AllBranch.Location = New System.Drawing.Point(9, 35)
        Me.chk_AllBranch.Name = "chk_AllBranch"
        Me.chk_AllBranch.Size = New System.Drawing.Size(15, 18)
        Me.chk_AllBranch.TabIndex = 16
        Me.chk_AllBranch.UseVisualStyleBackColor = False
        '
        'dgv_Branch
        '
        Me.dgv_Branch.AllowUserToAddRows = False
        Me.dgv_Branch.BackgroundColor = System.Drawing.Color.White
        Me.dgv_Branch.CellBackgroundColor = System.Drawing.Color.White
        Me.dgv_Branch.CellEditColorAfter = System.Drawing.Color.White
        Me.dgv_Branch.CellEditColorBegin = System.Drawing.Color.White
        Me.dgv_Branch.CellForeColor = System.Drawing.Color.Black
        Me.dgv_Branch.GridDateFormat = Nothing
        Me.dgv_Branch.Location = New System.Drawing.Point(-1, 31)
        Me.dgv_Branch.Name = "dgv_Branch"
        Me.dgv_Branch.RowHeadersVisible = False
        Me.dgv_Branch.Size = New System.Drawing.Size(728, 339)
        Me.dgv_Branch.TabIndex = 15
        '
        'tp_Department
        '
        Me.tp_Department.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tp_Department.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tp_Department.Controls.Add(Me.Lbl_SearchDept)
        Me.tp_Department.Controls.Add(Me.btn_ClarDept)
        Me.tp_Department.Controls.Add(Me.txt_SearchDept)
        Me.tp_Department.Controls.Add(Me.chk_AllDept)
        Me.tp_Department.Controls.Add(Me.dgv_Department)
        Me.tp_Department.Location = New System.Drawing.Point(4, 23)
        Me.tp_Department.Name = "tp_Department"
        Me.tp_Department.Size = New System.Drawing.Size(731, 375)
        Me.tp_Department.TabIndex = 3
        Me.tp_Department.Text = " Department  "
        Me.tp_Department.ToolTipText = "Select Department"
        Me.tp_Department.UseVisualStyleBackColor = True
        '
        'Lbl_SearchDept
        '
        Me.Lbl_SearchDept.AutoSize = True
        Me.Lbl_SearchDept.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_SearchDept.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_SearchDept.ForeColor = System.Drawing.Color.White
        Me.Lbl_SearchDept.Location = New System.Drawing.Point(190, 9)
        Me.Lbl_SearchDept.Name = "Lbl_SearchDept"
        Me.Lbl_SearchDept.Size = New System.Drawing.Size(44, 14)
        Me.Lbl_SearchDept.TabIndex = 33
        Me.Lbl_SearchDept.Text = "Search"
        Me.Lbl_SearchDept.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_ClarDept
        '
        Me.btn_ClarDept.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_ClarDept.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_ClarDept.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_ClarDept.ForeColor = System.Drawing.Color.White
        Me.btn_ClarDept.Image = CType(resources.GetObject("btn_ClarDept.Image"), System.Drawing.Image)
        Me.btn_ClarDept.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_ClarDept.Location = New System.Drawing.Point(2, 7)
        Me.btn_ClarDept.Name = "btn_ClarDept"
        Me.btn_ClarDept.Size = New System.Drawing.Size(26, 20)
        Me.btn_ClarDept.TabIndex = 32
        Me.btn_ClarDept.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_ClarDept.UseVisualStyleBackColor = False
        '
        'txt_SearchDept
        '
        Me.txt_SearchDept.AutoFormat = CustomTextBox.CustomTextBox.KTB_AUTOFORMAT_SETTINGS.KTB_AUTOFORMAT_SETTING_NONE
        Me.txt_SearchDept.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_SearchDept.CustomInputTypeString = Nothing
        Me.txt_SearchDept.DisabledBackColor = System.Drawing.SystemColors.Control
        Me.txt_SearchDept.DisabledForeColor = System.Drawing.SystemColors.GrayText
        Me.txt_SearchDept.EnterFocusColor = System.Drawing.Color.Empty
        Me.txt_SearchDept.ForeColor = System.Drawing.Color.Black
        Me.txt_SearchDept.InputType = CustomTextBox.CustomTextBox.KTB_INPUTTYPES_SETTINGS.KTB_INPUTTYPE_SETTING_ANYTHING
        Me.txt_SearchDept.IsValidated = False
        Me.txt_SearchDept.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txt_SearchDept.Location = New System.Drawing.Point(29, 6)
        Me.txt_SearchDept.MandatoryColor = System.Drawing.Color.Empty
        Me.txt_SearchDept.MandatoryField = False
        Me.txt_SearchDept.MaxLength = 20
        Me.txt_SearchDept.Name = "txt_SearchDept"
        Me.txt_SearchDept.Precision = CustomTextBox.CustomTextBox.KTB_PRECISION_SETTINGS.KTB_PRECISION_SETTING_DECIMAL0
        Me.txt_SearchDept.RegularExpression = Nothing
        Me.txt_SearchDept.RegularExpressionErrorMessage = Nothing
        Me.txt_SearchDept.ShowMessage = True
        Me.txt_SearchDept.Size = New System.Drawing.Size(155, 22)
        Me.txt_SearchDept.TabIndex = 31
        '
        'chk_AllDept
        '
        Me.chk_AllDept.BackColor = System.Drawing.SystemColors.Control
        Me.chk_AllDept.Checked = True
        Me.chk_AllDept.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_AllDept.ForeColor = System.Drawing.Color.Black
        Me.chk_AllDept.Location = New System.Drawing.Point(9, 35)
        Me.chk_AllDept.Name = "chk_AllDept"
        Me.chk_AllDept.Size = New System.Drawing.Size(15, 18)
        Me.chk_AllDept.TabIndex = 17
        Me.chk_AllDept.UseVisualStyleBackColor = False
        '
        'dgv_Department
        '
        Me.dgv_Department.AllowUserToAddRows = False
        Me.dgv_Department.BackgroundColor = System.Drawing.Color.White
        Me.dgv_Department.CellBackgroundColor = System.Drawing.Color.White
        Me.dgv_Department.CellEditColorAfter = System.Drawing.Color.White
        Me.dgv_Department.CellEditColorBegin = System.Drawing.Color.White
        Me.dgv_Department.CellForeColor = System.Drawing.Color.Black
        Me.dgv_Department.GridDateFormat = Nothing
        Me.dgv_Department.Location = New System.Drawing.Point(-1, 31)
        Me.dgv_Department.Name = "dgv_Department"
        Me.dgv_Department.RowHeadersVisible = False
        Me.dgv_Department.Size = New System.Drawing.Size(727, 339)
        Me.dgv_Department.TabIndex = 16
        '
        'tp_Designation
        '
        Me.tp_Designation.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tp_Designation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tp_Designation.Controls.Add(Me.Lbl_SearchDesig)
        Me.tp_Designation.Controls.Add(Me.btn_ClearDesig)
        Me.tp_Designation.Controls.Add(Me.txt_SearchDesig)
        Me.tp_Designation.Controls.Add(Me.chk_AllDesig)
        Me.tp_Designation.Controls.Add(Me.dgv_Designation)
        Me.tp_Designation.Location = New System.Drawing.Point(4, 23)
        Me.tp_Designation.Name = "tp_Designation"
        Me.tp_Designation.Size = New System.Drawing.Size(731, 375)
        Me.tp_Designation.TabIndex = 4
        Me.tp_Designation.Text = " Designation  "
        Me.tp_Designation.ToolTipText = "Select Designation"
        Me.tp_Designation.UseVisualStyleBackColor = True
        '
        'Lbl_SearchDesig
        '
        Me.Lbl_SearchDesig.AutoSize = True
        Me.Lbl_SearchDesig.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_SearchDesig.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_SearchDesig.ForeColor = System.Drawing.Color.White
        Me.Lbl_SearchDesig.Location = New System.Drawing.Point(190, 9)
        Me.Lbl_SearchDesig.Name = "Lbl_SearchDesig"
        Me.Lbl_SearchDesig.Size = New System.Drawing.Size(44, 14)
        Me.Lbl_SearchDesig.TabIndex = 38
        Me.Lbl_SearchDesig.Text = "Search"
        Me.Lbl_SearchDesig.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_ClearDesig
        '
        Me.btn_ClearDesig.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_ClearDesig.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_ClearDesig.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_ClearDesig.ForeColor = System.Drawing.Color.White
        Me.btn_ClearDesig.Image = CType(resources.GetObject("btn_ClearDesig.Image"), System.Drawing.Image)
        Me.btn_ClearDesig.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_ClearDesig.Location = New System.Drawing.Point(2, 7)
        Me.btn_ClearDesig.Name = "btn_ClearDesig"
        Me.btn_ClearDesig.Size = New System.Drawing.Size(26, 20)
        Me.btn_ClearDesig.TabIndex = 37
        Me.btn_ClearDesig.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_ClearDesig.UseVisualStyleBackColor = False
        '
        'txt_SearchDesig
        '
        Me.txt_SearchDesig.AutoFormat = CustomTextBox.CustomTextBox.KTB_AUTOFORMAT_SETTINGS.KTB_AUTOFORMAT_SETTING_NONE
        Me.txt_SearchDesig.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_SearchDesig.CustomInputTypeString = Nothing
        Me.txt_SearchDesig.DisabledBackColor = System.Drawing.SystemColors.Control
        Me.txt_SearchDesig.DisabledForeColor = System.Drawing.SystemColors.GrayText
        Me.txt_SearchDesig.EnterFocusColor = System.Drawing.Color.Empty
        Me.txt_SearchDesig.ForeColor = System.Drawing.Color.Black
        Me.txt_SearchDesig.InputType = CustomTextBox.CustomTextBox.KTB_INPUTTYPES_SETTINGS.KTB_INPUTTYPE_SETTING_ANYTHING
        Me.txt_SearchDesig.IsValidated = False
        Me.txt_SearchDesig.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txt_SearchDesig.Location = New System.Drawing.Point(29, 6)
        Me.txt_SearchDesig.MandatoryColor = System.Drawing.Color.Empty
        Me.txt_SearchDesig.MandatoryField = False
        Me.txt_SearchDesig.MaxLength = 20
        Me.txt_SearchDesig.Name = "txt_SearchDesig"
        Me.txt_SearchDesig.Precision = CustomTextBox.CustomTextBox.KTB_PRECISION_SETTINGS.KTB_PRECISION_SETTING_DECIMAL0
        Me.txt_SearchDesig.RegularExpression = Nothing
        Me.txt_SearchDesig.RegularExpressionErrorMessage = Nothing
        Me.txt_SearchDesig.ShowMessage = True
        Me.txt_SearchDesig.Size = New System.Drawing.Size(155, 22)
        Me.txt_SearchDesig.TabIndex = 36
        '
        'chk_AllDesig
        '
        Me.chk_AllDesig.BackColor = System.Drawing.SystemColors.Control
        Me.chk_AllDesig.Checked = True
        Me.chk_AllDesig.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_AllDesig.ForeColor = System.Drawing.Color.Black
        Me.chk_AllDesig.Location = New System.Drawing.Point(9, 35)
        Me.chk_AllDesig.Name = "chk_AllDesig"
        Me.chk_AllDesig.Size = New System.Drawing.Size(15, 18)
        Me.chk_AllDesig.TabIndex = 35
        Me.chk_AllDesig.UseVisualStyleBackColor = False
        '
        'dgv_Designation
        '
        Me.dgv_Designation.AllowUserToAddRows = False
        Me.dgv_Designation.BackgroundColor = System.Drawing.Color.White
        Me.dgv_Designation.CellBackgroundColor = System.Drawing.Color.White
        Me.dgv_Designation.CellEditColorAfter = System.Drawing.Color.White
        Me.dgv_Designation.CellEditColorBegin = System.Drawing.Color.White
        Me.dgv_Designation.CellForeColor = System.Drawing.Color.Black
        Me.dgv_Designation.GridDateFormat = Nothing
        Me.dgv_Designation.Location = New System.Drawing.Point(-1, 31)
        Me.dgv_Designation.Name = "dgv_Designation"
        Me.dgv_Designation.RowHeadersVisible = False
        Me.dgv_Designation.Size = New System.Drawing.Size(727, 339)
        Me.dgv_Designation.TabIndex = 34
        '
        'tp_Grade
        '
        Me.tp_Grade.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tp_Grade.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tp_Grade.Controls.Add(Me.Lbl_SearchGrade)
        Me.tp_Grade.Controls.Add(Me.btn_ClearGrade)
        Me.tp_Grade.Controls.Add(Me.txt_SearchGrade)
        Me.tp_Grade.Controls.Add(Me.chk_AllGrade)
        Me.tp_Grade.Controls.Add(Me.dgv_Grade)
        Me.tp_Grade.Location = New System.Drawing.Point(4, 23)
        Me.tp_Grade.Name = "tp_Grade"
        Me.tp_Grade.Size = New System.Drawing.Size(731, 375)
        Me.tp_Grade.TabIndex = 5
        Me.tp_Grade.Text = " Grade  "
        Me.tp_Grade.ToolTipText = "Select Grade"
        Me.tp_Grade.UseVisualStyleBackColor = True
        '
        'Lbl_SearchGrade
        '
        Me.Lbl_SearchGrade.AutoSize = True
        Me.Lbl_SearchGrade.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_SearchGrade.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_SearchGrade.ForeColor = System.Drawing.Color.White
        Me.Lbl_SearchGrade.Location = New System.Drawing.Point(190, 9)
        Me.Lbl_SearchGrade.Name = "Lbl_SearchGrade"
        Me.Lbl_SearchGrade.Size = New System.Drawing.Size(44, 14)
        Me.Lbl_SearchGrade.TabIndex = 38
        Me.Lbl_SearchGrade.Text = "Search"
        Me.Lbl_SearchGrade.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_ClearGrade
        '
        Me.btn_ClearGrade.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_ClearGrade.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_ClearGrade.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_ClearGrade.ForeColor = System.Drawing.Color.White
        Me.btn_ClearGrade.Image = CType(resources.GetObject("btn_ClearGrade.Image"), System.Drawing.Image)
        Me.btn_ClearGrade.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_ClearGrade.Location = New System.Drawing.Point(2, 7)
        Me.btn_ClearGrade.Name = "btn_ClearGrade"
        Me.btn_ClearGrade.Size = New System.Drawing.Size(26, 20)
        Me.btn_ClearGrade.TabIndex = 37
        Me.btn_ClearGrade.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_ClearGrade.UseVisualStyleBackColor = False
        '
        'txt_SearchGrade
        '
        Me.txt_SearchGrade.AutoFormat = CustomTextBox.CustomTextBox.KTB_AUTOFORMAT_SETTINGS.KTB_AUTOFORMAT_SETTING_NONE
        Me.txt_SearchGrade.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_SearchGrade.CustomInputTypeString = Nothing
        Me.txt_SearchGrade.DisabledBackColor = System.Drawing.SystemColors.Control
        Me.txt_SearchGrade.DisabledForeColor = System.Drawing.SystemColors.GrayText
        Me.txt_SearchGrade.EnterFocusColor = System.Drawing.Color.Empty
        Me.txt_SearchGrade.ForeColor = System.Drawing.Color.Black
        Me.txt_SearchGrade.InputType = CustomTextBox.CustomTextBox.KTB_INPUTTYPES_SETTINGS.KTB_INPUTTYPE_SETTING_ANYTHING
        Me.txt_SearchGrade.IsValidated = False
        Me.txt_SearchGrade.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txt_SearchGrade.Location = New System.Drawing.Point(29, 6)
        Me.txt_SearchGrade.MandatoryColor = System.Drawing.Color.Empty
        Me.txt_SearchGrade.MandatoryField = False
        Me.txt_SearchGrade.MaxLength = 20
        Me.txt_SearchGrade.Name = "txt_SearchGrade"
        Me.txt_SearchGrade.Precision = CustomTextBox.CustomTextBox.KTB_PRECISION_SETTINGS.KTB_PRECISION_SETTING_DECIMAL0
        Me.txt_SearchGrade.RegularExpression = Nothing
        Me.txt_SearchGrade.RegularExpressionErrorMessage = Nothing
        Me.txt_SearchGrade.ShowMessage = True
        Me.txt_SearchGrade.Size = New System.Drawing.Size(155, 22)
        Me.txt_SearchGrade.TabIndex = 36
        '
        'chk_AllGrade
        '
        Me.chk_AllGrade.BackColor = System.Drawing.SystemColors.Control
        Me.chk_AllGrade.Checked = True
        Me.chk_AllGrade.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_AllGrade.ForeColor = System.Drawing.Color.Black
        Me.chk_AllGrade.Location = New System.Drawing.Point(9, 35)
        Me.chk_AllGrade.Name = "chk_AllGrade"
        Me.chk_AllGrade.Size = New System.Drawing.Size(15, 18)
        Me.chk_AllGrade.TabIndex = 35
        Me.chk_AllGrade.UseVisualStyleBackColor = False
        '
        'dgv_Grade
        '
        Me.dgv_Grade.AllowUserToAddRows = False
        Me.dgv_Grade.BackgroundColor = System.Drawing.Color.White
        Me.dgv_Grade.CellBackgroundColor = System.Drawing.Color.White
        Me.dgv_Grade.CellEditColorAfter = System.Drawing.Color.White
        Me.dgv_Grade.CellEditColorBegin = System.Drawing.Color.White
        Me.dgv_Grade.CellForeColor = System.Drawing.Color.Black
        Me.dgv_Grade.GridDateFormat = Nothing
        Me.dgv_Grade.Location = New System.Drawing.Point(-1, 31)
        Me.dgv_Grade.Name = "dgv_Grade"
        Me.dgv_Grade.RowHeadersVisible = False
        Me.dgv_Grade.Size = New System.Drawing.Size(728, 339)
        Me.dgv_Grade.TabIndex = 34
        '
        'tp_Shift
        '
        Me.tp_Shift.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tp_Shift.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tp_Shift.Controls.Add(Me.btn_ClearShift)
        Me.tp_Shift.Controls.Add(Me.txt_SearchShift)
        Me.tp_Shift.Controls.Add(Me.chk_AllShift)
        Me.tp_Shift.Controls.Add(Me.dgv_Shift)
        Me.tp_Shift.Controls.Add(Me.btn_ClearShiftGroup)
        Me.tp_Shift.Controls.Add(Me.txt_SearchShiftGroup)
        Me.tp_Shift.Controls.Add(Me.chk_AllShiftGroup)
        Me.tp_Shift.Controls.Add(Me.dgv_ShiftGroup)
        Me.tp_Shift.Location = New System.Drawing.Point(4, 23)
        Me.tp_Shift.Name = "tp_Shift"
        Me.tp_Shift.Size = New System.Drawing.Size(731, 375)
        Me.tp_Shift.TabIndex = 6
        Me.tp_Shift.Text = " Shift  "
        Me.tp_Shift.ToolTipText = "Select Shift & Shift Group"
        Me.tp_Shift.UseVisualStyleBackColor = True
        '
        'btn_ClearShift
        '
        Me.btn_ClearShift.BackColor = System.Drawing.Color.Black
        Me.btn_ClearShift.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_ClearShift.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_ClearShift.ForeColor = System.Drawing.Color.White
        Me.btn_ClearShift.Image = CType(resources.GetObject("btn_ClearShift.Image"), System.Drawing.Image)
        Me.btn_ClearShift.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_ClearShift.Location = New System.Drawing.Point(499, 7)
        Me.btn_ClearShift.Name = "btn_ClearShift"
        Me.btn_ClearShift.Size = New System.Drawing.Size(26, 20)
        Me.btn_ClearShift.TabIndex = 42
        Me.btn_ClearShift.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_ClearShift.UseVisualStyleBackColor = False
        '
        'txt_SearchShift
        '
        Me.txt_SearchShift.AutoFormat = CustomTextBox.CustomTextBox.KTB_AUTOFORMAT_SETTINGS.KTB_AUTOFORMAT_SETTING_NONE
        Me.txt_SearchShift.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_SearchShift.CustomInputTypeString = Nothing
        Me.txt_SearchShift.DisabledBackColor = System.Drawing.SystemColors.Control
        Me.txt_SearchShift.DisabledForeColor = System.Drawing.SystemColors.GrayText
        Me.txt_SearchShift.EnterFocusColor = System.Drawing.Color.Empty
        Me.txt_SearchShift.ForeColor = System.Drawing.Color.Black
        Me.txt_SearchShift.InputType = CustomTextBox.CustomTextBox.KTB_INPUTTYPES_SETTINGS.KTB_INPUTTYPE_SETTING_ANYTHING
        Me.txt_SearchShift.IsValidated = False
        Me.txt_SearchShift.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txt_SearchShift.Location = New System.Drawing.Point(526, 6)
        Me.txt_SearchShift.MandatoryColor = System.Drawing.Color.Empty
        Me.txt_SearchShift.MandatoryField = False
        Me.txt_SearchShift.MaxLength = 20
        Me.txt_SearchShift.Name = "txt_SearchShift"
        Me.txt_SearchShift.Precision = CustomTextBox.CustomTextBox.KTB_PRECISION_SETTINGS.KTB_PRECISION_SETTING_DECIMAL0
        Me.txt_SearchShift.RegularExpression = Nothing
        Me.txt_SearchShift.RegularExpressionErrorMessage = Nothing
        Me.txt_SearchShift.ShowMessage = True
        Me.txt_SearchShift.Size = New System.Drawing.Size(145, 22)
        Me.txt_SearchShift.TabIndex = 41
        '
        'chk_AllShift
        '
        Me.chk_AllShift.BackColor = System.Drawing.SystemColors.Control
        Me.chk_AllShift.Checked = True
        Me.chk_AllShift.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_AllShift.ForeColor = System.Drawing.Color.Black
        Me.chk_AllShift.Location = New System.Drawing.Point(332, 35)
        Me.chk_AllShift.Name = "chk_AllShift"
        Me.chk_AllShift.Size = New System.Drawing.Size(15, 18)
        Me.chk_AllShift.TabIndex = 40
        Me.chk_AllShift.UseVisualStyleBackColor = False
        '
        'dgv_Shift
        '
        Me.dgv_Shift.AllowUserToAddRows = False
        Me.dgv_Shift.BackgroundColor = System.Drawing.Color.White
        Me.dgv_Shift.CellBackgroundColor = System.Drawing.Color.White
        Me.dgv_Shift.CellEditColorAfter = System.Drawing.Color.White
        Me.dgv_Shift.CellEditColorBegin = System.Drawing.Color.White
        Me.dgv_Shift.CellForeColor = System.Drawing.Color.Black
        Me.dgv_Shift.GridDateFormat = Nothing
        Me.dgv_Shift.Location = New System.Drawing.Point(323, 31)
        Me.dgv_Shift.Name = "dgv_Shift"
        Me.dgv_Shift.RowHeadersVisible = False
        Me.dgv_Shift.Size = New System.Drawing.Size(405, 339)
        Me.dgv_Shift.TabIndex = 39
        '
        'btn_ClearShiftGroup
        '
        Me.btn_ClearShiftGroup.BackColor = System.Drawing.Color.Black
        Me.btn_ClearShiftGroup.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_ClearShiftGroup.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_ClearShiftGroup.ForeColor = System.Drawing.Color.White
        Me.btn_ClearShiftGroup.Image = CType(resources.GetObject("btn_ClearShiftGroup.Image"), System.Drawing.Image)
        Me.btn_ClearShiftGroup.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_ClearShiftGroup.Location = New System.Drawing.Point(2, 7)
        Me.btn_ClearShiftGroup.Name = "btn_ClearShiftGroup"
        Me.btn_ClearShiftGroup.Size = New System.Drawing.Size(26, 20)
        Me.btn_ClearShiftGroup.TabIndex = 37
        Me.btn_ClearShiftGroup.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_ClearShiftGroup.UseVisualStyleBackColor = False
        '
        'txt_SearchShiftGroup
        '
        Me.txt_SearchShiftGroup.AutoFormat = CustomTextBox.CustomTextBox.KTB_AUTOFORMAT_SETTINGS.KTB_AUTOFORMAT_SETTING_NONE
        Me.txt_SearchShiftGroup.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_SearchShiftGroup.CustomInputTypeString = Nothing
        Me.txt_SearchShiftGroup.DisabledBackColor = System.Drawing.SystemColors.Control
        Me.txt_SearchShiftGroup.DisabledForeColor = System.Drawing.SystemColors.GrayText
        Me.txt_SearchShiftGroup.EnterFocusColor = System.Drawing.Color.Empty
        Me.txt_SearchShiftGroup.ForeColor = System.Drawing.Color.Black
        Me.txt_SearchShiftGroup.InputType = CustomTextBox.CustomTextBox.KTB_INPUTTYPES_SETTINGS.KTB_INPUTTYPE_SETTING_ANYTHING
        Me.txt_SearchShiftGroup.IsValidated = False
        Me.txt_SearchShiftGroup.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txt_SearchShiftGroup.Location = New System.Drawing.Point(29, 6)
        Me.txt_SearchShiftGroup.MandatoryColor = System.Drawing.Color.Empty
        Me.txt_SearchShiftGroup.MandatoryField = False
        Me.txt_SearchShiftGroup.MaxLength = 20
        Me.txt_SearchShiftGroup.Name = "txt_SearchShiftGroup"
        Me.txt_SearchShiftGroup.Precision = CustomTextBox.CustomTextBox.KTB_PRECISION_SETTINGS.KTB_PRECISION_SETTING_DECIMAL0
        Me.txt_SearchShiftGroup.RegularExpression = Nothing
        Me.txt_SearchShiftGroup.RegularExpressionErrorMessage = Nothing
        Me.txt_SearchShiftGroup.ShowMessage = True
        Me.txt_SearchShiftGroup.Size = New System.Drawing.Size(145, 22)
        Me.txt_SearchShiftGroup.TabIndex = 36
        '
        'chk_AllShiftGroup
        '
        Me.chk_AllShiftGroup.BackColor = System.Drawing.SystemColors.Control
        Me.chk_AllShiftGroup.Checked = True
        Me.chk_AllShiftGroup.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_AllShiftGroup.ForeColor = System.Drawing.Color.Black
        Me.chk_AllShiftGroup.Location = New System.Drawing.Point(9, 35)
        Me.chk_AllShiftGroup.Name = "chk_AllShiftGroup"
        Me.chk_AllShiftGroup.Size = New System.Drawing.Size(15, 18)
        Me.chk_AllShiftGroup.TabIndex = 35
        Me.chk_AllShiftGroup.UseVisualStyleBackColor = False
        '
        'dgv_ShiftGroup
        '
        Me.dgv_ShiftGroup.AllowUserToAddRows = False
        Me.dgv_ShiftGroup.BackgroundColor = System.Drawing.Color.White
        Me.dgv_ShiftGroup.CellBackgroundColor = System.Drawing.Color.White
        Me.dgv_ShiftGroup.CellEditColorAfter = System.Drawing.Color.White
        Me.dgv_ShiftGroup.CellEditColorBegin = System.Drawing.Color.White
        Me.dgv_ShiftGroup.CellForeColor = System.Drawing.Color.Black
        Me.dgv_ShiftGroup.GridDateFormat = Nothing
        Me.dgv_ShiftGroup.Location = New System.Drawing.Point(-1, 31)
        Me.dgv_ShiftGroup.Name = "dgv_ShiftGroup"
        Me.dgv_ShiftGroup.RowHeadersVisible = False
        Me.dgv_ShiftGroup.Size = New System.Drawing.Size(326, 339)
        Me.dgv_ShiftGroup.TabIndex = 34
        '
        'tp_Employee
        '
        Me.tp_Employee.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tp_Employee.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tp_Employee.Controls.Add(Me.chk_AllEmp)
        Me.tp_Employee.Controls.Add(Me.lblNoOfEmp)
        Me.tp_Employee.Controls.Add(Me.lbl_Search)
        Me.tp_Employee.Controls.Add(Me.btn_Clear)
        Me.tp_Employee.Controls.Add(Me.txt_Search)
        Me.tp_Employee.Controls.Add(Me.dgv_EmpList)
        Me.tp_Employee.Location = New System.Drawing.Point(4, 23)
        Me.tp_Employee.Name = "tp_Employee"
        Me.tp_Employee.Size = New System.Drawing.Size(731, 375)
        Me.tp_Employee.TabIndex = 7
        Me.tp_Employee.Text = " Employee  "
        Me.tp_Employee.ToolTipText = "Select Employee"
        Me.tp_Employee.UseVisualStyleBackColor = True
        '
        'chk_AllEmp
        '
        Me.chk_AllEmp.BackColor = System.Drawing.SystemColors.Control
        Me.chk_AllEmp.Checked = True
        Me.chk_AllEmp.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_AllEmp.ForeColor = System.Drawing.Color.Black
        Me.chk_AllEmp.Location = New System.Drawing.Point(296, 6)
        Me.chk_AllEmp.Name = "chk_AllEmp"
        Me.chk_AllEmp.Size = New System.Drawing.Size(17, 19)
        Me.chk_AllEmp.TabIndex = 29
        Me.chk_AllEmp.UseVisualStyleBackColor = False
        '
        'lblNoOfEmp
        '
        Me.lblNoOfEmp.AutoSize = True
        Me.lblNoOfEmp.BackColor = System.Drawing.Color.Transparent
        Me.lblNoOfEmp.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNoOfEmp.ForeColor = System.Drawing.Color.White
        Me.lblNoOfEmp.Location = New System.Drawing.Point(500, 10)
        Me.lblNoOfEmp.Name = "lblNoOfEmp"
        Me.lblNoOfEmp.Size = New System.Drawing.Size(35, 14)
        Me.lblNoOfEmp.TabIndex = 28
        Me.lblNoOfEmp.Text = "Total"
        Me.lblNoOfEmp.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl_Search
        '
        Me.lbl_Search.AutoSize = True
        Me.lbl_Search.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Search.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Search.ForeColor = System.Drawing.Color.White
        Me.lbl_Search.Location = New System.Drawing.Point(180, 11)
        Me.lbl_Search.Name = "lbl_Search"
        Me.lbl_Search.Size = New System.Drawing.Size(44, 14)
        Me.lbl_Search.TabIndex = 27
        Me.lbl_Search.Text = "Search"
        Me.lbl_Search.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btn_Clear
        '
        Me.btn_Clear.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_Clear.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_Clear.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Clear.ForeColor = System.Drawing.Color.White
        Me.btn_Clear.Image = CType(resources.GetObject("btn_Clear.Image"), System.Drawing.Image)
        Me.btn_Clear.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Clear.Location = New System.Drawing.Point(2, 7)
        Me.btn_Clear.Name = "btn_Clear"
        Me.btn_Clear.Size = New System.Drawing.Size(26, 20)
        Me.btn_Clear.TabIndex = 25
        Me.btn_Clear.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Clear.UseVisualStyleBackColor = False
        '
        'txt_Search
        '
        Me.txt_Search.AutoFormat = CustomTextBox.CustomTextBox.KTB_AUTOFORMAT_SETTINGS.KTB_AUTOFORMAT_SETTING_NONE
        Me.txt_Search.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_Search.CustomInputTypeString = Nothing
        Me.txt_Search.DisabledBackColor = System.Drawing.SystemColors.Control
        Me.txt_Search.DisabledForeColor = System.Drawing.SystemColors.GrayText
        Me.txt_Search.EnterFocusColor = System.Drawing.Color.Empty
        Me.txt_Search.ForeColor = System.Drawing.Color.Black
        Me.txt_Search.InputType = CustomTextBox.CustomTextBox.KTB_INPUTTYPES_SETTINGS.KTB_INPUTTYPE_SETTING_ANYTHING
        Me.txt_Search.IsValidated = False
        Me.txt_Search.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txt_Search.Location = New System.Drawing.Point(29, 6)
        Me.txt_Search.MandatoryColor = System.Drawing.Color.Empty
        Me.txt_Search.MandatoryField = False
        Me.txt_Search.MaxLength = 20
        Me.txt_Search.Name = "txt_Search"
        Me.txt_Search.Precision = CustomTextBox.CustomTextBox.KTB_PRECISION_SETTINGS.KTB_PRECISION_SETTING_DECIMAL0
        Me.txt_Search.RegularExpression = Nothing
        Me.txt_Search.RegularExpressionErrorMessage = Nothing
        Me.txt_Search.ShowMessage = True
        Me.txt_Search.Size = New System.Drawing.Size(149, 22)
        Me.txt_Search.TabIndex = 24
        '
        'dgv_EmpList
        '
        Me.dgv_EmpList.AllowUserToAddRows = False
        Me.dgv_EmpList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv_EmpList.BackgroundColor = System.Drawing.Color.White
        Me.dgv_EmpList.CellBackgroundColor = System.Drawing.Color.White
        Me.dgv_EmpList.CellEditColorAfter = System.Drawing.Color.White
        Me.dgv_EmpList.CellEditColorBegin = System.Drawing.Color.White
        Me.dgv_EmpList.CellForeColor = System.Drawing.Color.Black
        Me.dgv_EmpList.GridDateFormat = Nothing
        Me.dgv_EmpList.Location = New System.Drawing.Point(-1, 31)
        Me.dgv_EmpList.Name = "dgv_EmpList"
        Me.dgv_EmpList.RowHeadersVisible = False
        Me.dgv_EmpList.Size = New System.Drawing.Size(730, 339)
        Me.dgv_EmpList.TabIndex = 23
        '
        'tp_list
        '
        Me.tp_list.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tp_list.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tp_list.Controls.Add(Me.Lbl_SearchEmplist)
        Me.tp_list.Controls.Add(Me.btn_ClearEmpList)
        Me.tp_list.Controls.Add(Me.txt_serarchList)
        Me.tp_list.Controls.Add(Me.Dgv_list)
        Me.tp_list.Location = New System.Drawing.Point(4, 23)
        Me.tp_list.Name = "tp_list"
        Me.tp_list.Padding = New System.Windows.Forms.Padding(3)
        Me.tp_list.Size = New System.Drawing.Size(731, 375)
        Me.tp_list.TabIndex = 8
        Me.tp_list.Text = "Report"
        Me.tp_list.ToolTipText = "Select EmployeeList"
        Me.tp_list.UseVisualStyleBackColor = True
        '
        'Lbl_SearchEmplist
        '
        Me.Lbl_SearchEmplist.AutoSize = True
        Me.Lbl_SearchEmplist.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_SearchEmplist.ForeColor = System.Drawing.Color.White
        Me.Lbl_SearchEmplist.Location = New System.Drawing.Point(252, 6)
        Me.Lbl_SearchEmplist.Name = "Lbl_SearchEmplist"
        Me.Lbl_SearchEmplist.Size = New System.Drawing.Size(48, 14)
        Me.Lbl_SearchEmplist.TabIndex = 60
        Me.Lbl_SearchEmplist.Text = "Search "
        '
        'btn_ClearEmpList
        '
        Me.btn_ClearEmpList.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_ClearEmpList.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_ClearEmpList.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_ClearEmpList.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_ClearEmpList.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_ClearEmpList.ForeColor = System.Drawing.Color.White
        Me.btn_ClearEmpList.Image = CType(resources.GetObject("btn_ClearEmpList.Image"), System.Drawing.Image)
        Me.btn_ClearEmpList.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_ClearEmpList.Location = New System.Drawing.Point(6, 2)
        Me.btn_ClearEmpList.Name = "btn_ClearEmpList"
        Me.btn_ClearEmpList.Size = New System.Drawing.Size(28, 23)
        Me.btn_ClearEmpList.TabIndex = 45
        Me.btn_ClearEmpList.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_ClearEmpList.UseVisualStyleBackColor = False
        '
        'txt_serarchList
        '
        Me.txt_serarchList.AutoFormat = CustomTextBox.CustomTextBox.KTB_AUTOFORMAT_SETTINGS.KTB_AUTOFORMAT_SETTING_NONE
        Me.txt_serarchList.CustomInputTypeString = Nothing
        Me.txt_serarchList.DisabledBackColor = System.Drawing.Color.White
        Me.txt_serarchList.DisabledForeColor = System.Drawing.Color.Black
        Me.txt_serarchList.EnterFocusColor = System.Drawing.Color.Empty
        Me.txt_serarchList.InputType = CustomTextBox.CustomTextBox.KTB_INPUTTYPES_SETTINGS.KTB_INPUTTYPE_SETTING_ANYTHING
        Me.txt_serarchList.IsValidated = False
        Me.txt_serarchList.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txt_serarchList.Location = New System.Drawing.Point(40, 2)
        Me.txt_serarchList.MandatoryColor = System.Drawing.Color.Empty
        Me.txt_serarchList.MandatoryField = False
        Me.txt_serarchList.MaxLength = 50
        Me.txt_serarchList.Name = "txt_serarchList"
        Me.txt_serarchList.Precision = CustomTextBox.CustomTextBox.KTB_PRECISION_SETTINGS.KTB_PRECISION_SETTING_DECIMAL0
        Me.txt_serarchList.RegularExpression = Nothing
        Me.txt_serarchList.RegularExpressionErrorMessage = Nothing
        Me.txt_serarchList.ShowMessage = True
        Me.txt_serarchList.Size = New System.Drawing.Size(202, 22)
        Me.txt_serarchList.TabIndex = 44
        '
        'Dgv_list
        '
        Me.Dgv_list.AllowUserToAddRows = False
        Me.Dgv_list.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Dgv_list.BackgroundColor = System.Drawing.Color.White
        Me.Dgv_list.CellBackgroundColor = System.Drawing.Color.White
        Me.Dgv_list.CellEditColorAfter = System.Drawing.Color.White
        Me.Dgv_list.CellEditColorBegin = System.Drawing.Color.White
        Me.Dgv_list.CellForeColor = System.Drawing.Color.Black
        Me.Dgv_list.GridDateFormat = Nothing
        Me.Dgv_list.Location = New System.Drawing.Point(0, 30)
        Me.Dgv_list.Name = "Dgv_list"
        Me.Dgv_list.RowHeadersVisible = False
        Me.Dgv_list.Size = New System.Drawing.Size(729, 339)
        Me.Dgv_list.TabIndex = 24
        '
        'pnl_Header
        '
        Me.pnl_Header.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.pnl_Header.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnl_Header.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_Header.Controls.Add(Me.Btn_Gen)
        Me.pnl_Header.Controls.Add(Me.Lbl_Header)
        Me.pnl_Header.Controls.Add(Me.btn_Exit)
        Me.pnl_Header.Controls.Add(Me.btn_Generate)
        Me.pnl_Header.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl_Header.Location = New System.Drawing.Point(0, 0)
        Me.pnl_Header.Name = "pnl_Header"
        Me.pnl_Header.Size = New System.Drawing.Size(747, 36)
        Me.pnl_Header.TabIndex = 0
        '
        'Btn_Gen
        '
        Me.Btn_Gen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Gen.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Btn_Gen.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Gen.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Gen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Gen.ForeColor = System.Drawing.Color.White
        Me.Btn_Gen.Image = CType(resources.GetObject("Btn_Gen.Image"), System.Drawing.Image)
        Me.Btn_Gen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Gen.Location = New System.Drawing.Point(454, 1)
        Me.Btn_Gen.Name = "Btn_Gen"
        Me.Btn_Gen.Size = New System.Drawing.Size(118, 30)
        Me.Btn_Gen.TabIndex = 1
        Me.Btn_Gen.Text = "Export to Excel"
        Me.Btn_Gen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Btn_Gen.UseVisualStyleBackColor = False
        '
        'Lbl_Header
        '
        Me.Lbl_Header.AutoSize = True
        Me.Lbl_Header.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Header.ForeColor = System.Drawing.Color.White
        Me.Lbl_Header.Location = New System.Drawing.Point(5, 9)
        Me.Lbl_Header.Name = "Lbl_Header"
        Me.Lbl_Header.Size = New System.Drawing.Size(56, 19)
        Me.Lbl_Header.TabIndex = 12
        Me.Lbl_Header.Text = "Report"
        '
        'btn_Exit
        '
        Me.btn_Exit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Exit.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.btn_Exit.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Exit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Exit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Exit.ForeColor = System.Drawing.Color.White
        Me.btn_Exit.Image = CType(resources.GetObject("btn_Exit.Image"), System.Drawing.Image)
        Me.btn_Exit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Exit.Location = New System.Drawing.Point(680, 1)
        Me.btn_Exit.Name = "btn_Exit"
        Me.btn_Exit.Size = New System.Drawing.Size(64, 30)
        Me.btn_Exit.TabIndex = 3
        Me.btn_Exit.Text = "E&xit"
        Me.btn_Exit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Exit.UseVisualStyleBackColor = False
        '
        'btn_Generate
        '
        Me.btn_Generate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Generate.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.btn_Generate.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Generate.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Generate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Generate.ForeColor = System.Drawing.Color.White
        Me.btn_Generate.Image = CType(resources.GetObject("btn_Generate.Image"), System.Drawing.Image)
        Me.btn_Generate.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Generate.Location = New System.Drawing.Point(575, 1)
        Me.btn_Generate.Name = "btn_Generate"
        Me.btn_Generate.Size = New System.Drawing.Size(102, 30)
        Me.btn_Generate.TabIndex = 2
        Me.btn_Generate.Text = "View Report"
        Me.btn_Generate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Generate.UseVisualStyleBackColor = False
        '
        'ddl_Branch
        '
        Me.ddl_Branch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ddl_Branch.ArrowBoxColor = System.Drawing.SystemColors.Control
        Me.ddl_Branch.ArrowColor = System.Drawing.Color.Black
        Me.ddl_Branch.BindedControl = CType(resources.GetObject("ddl_Branch.BindedControl"), CustomComboBox.ControlloAssociato)
        Me.ddl_Branch.BorderStyle = CustomComboBox.TipiBordi.Standard
        Me.ddl_Branch.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.ddl_Branch.ColumnNum = 2
        Me.ddl_Branch.ColumnWidth = "121;0"
        Me.ddl_Branch.DisabledArrowBoxColor = System.Drawing.SystemColors.Control
        Me.ddl_Branch.DisabledArrowColor = System.Drawing.Color.LightGray
        Me.ddl_Branch.DisabledBackColor = System.Drawing.Color.White
        Me.ddl_Branch.DisabledBorderColor = System.Drawing.SystemColors.InactiveBorder
        Me.ddl_Branch.DisabledForeColor = System.Drawing.Color.Black
        Me.ddl_Branch.DisplayMember = "Text"
        Me.ddl_Branch.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ddl_Branch.DropDownArrowBackColor = System.Drawing.Color.FromArgb(CType(CType(136, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.ddl_Branch.DropDownBackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.ddl_Branch.DropDownForeColor = System.Drawing.Color.Black
        Me.ddl_Branch.DropDownStyle = CustomComboBox.CustomDropDownStyle.Standard
        Me.ddl_Branch.DropDownWidth = 141
        Me.ddl_Branch.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddl_Branch.GridLineColor = System.Drawing.Color.LightGray
        Me.ddl_Branch.GridLineHorizontal = False
        Me.ddl_Branch.GridLineVertical = False
        Me.ddl_Branch.HighlightBorderColor = System.Drawing.Color.Blue
        Me.ddl_Branch.HighlightBorderOnMouseEvents = True
        Me.ddl_Branch.LoadingType = CustomComboBox.CaricamentoCombo.Manual
        Me.ddl_Branch.Location = New System.Drawing.Point(153, 40)
        Me.ddl_Branch.ManagingFastMouseMoving = True
        Me.ddl_Branch.ManagingFastMouseMovingInterval = 30
        Me.ddl_Branch.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ddl_Branch.Name = "ddl_Branch"
        Me.ddl_Branch.NormalBorderColor = System.Drawing.Color.Black
        Me.ddl_Branch.SelectedItem = Nothing
        Me.ddl_Branch.SelectedValue = Nothing
        Me.ddl_Branch.Size = New System.Drawing.Size(239, 23)
        Me.ddl_Branch.TabIndex = 40
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(68, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 14)
        Me.Label1.TabIndex = 39
        Me.Label1.Text = "Select Branch"
        '
        'ep
        '
        Me.ep.ContainerControl = Me
        '
        'frm_CustomRepExcel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(747, 472)
        Me.Controls.Add(Me.ddl_Branch)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.pnl_Header)
        Me.Controls.Add(Me.TC_Filteration)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frm_CustomRepExcel"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TC_Filteration.ResumeLayout(False)
        Me.tp_Main.ResumeLayout(False)
        Me.tp_Main.PerformLayout()
        Me.pnl_Export.ResumeLayout(False)
        Me.pnl_Export.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Grp_Seltemplate.ResumeLayout(False)
        Me.Grp_Seltemplate.PerformLayout()
        CType(Me.dgv_PrintOption, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tp_Company.ResumeLayout(False)
        Me.tp_Company.PerformLayout()
        CType(Me.dgv_Company, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Pnl_Company.ResumeLayout(False)
        Me.Pnl_Company.PerformLayout()
        Me.tp_Branch.ResumeLayout(False)
        Me.tp_Branch.PerformLayout()
        CType(Me.dgv_Branch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tp_Department.ResumeLayout(False)
        Me.tp_Department.PerformLayout()
        CType(Me.dgv_Department, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tp_Designation.ResumeLayout(False)
        Me.tp_Designation.PerformLayout()
        CType(Me.dgv_Designation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tp_Grade.ResumeLayout(False)
        Me.tp_Grade.PerformLayout()
        CType(Me.dgv_Grade, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tp_Shift.ResumeLayout(False)
        Me.tp_Shift.PerformLayout()
        CType(Me.dgv_Shift, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv_ShiftGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tp_Employee.ResumeLayout(False)
        Me.tp_Employee.PerformLayout()
        CType(Me.dgv_EmpList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tp_list.ResumeLayout(False)
        Me.tp_list.PerformLayout()
        CType(Me.Dgv_list, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_Header.ResumeLayout(False)
        Me.pnl_Header.PerformLayout()
        CType(Me.ep, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
