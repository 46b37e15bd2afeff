Partial Class TimeMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TimeMain))
        Me.imlNavigation = New System.Windows.Forms.ImageList(Me.components)
        Me.selectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.aboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.AxFP_CLOCK = New AxFP_CLOCKLib.AxFP_CLOCK()
        Me.pnlShortKey = New System.Windows.Forms.Panel()
        Me.chk_ShortKey = New System.Windows.Forms.CheckBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pnlNavigationBackground = New System.Windows.Forms.Panel()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.pnl_autodownload = New System.Windows.Forms.Panel()
        Me.btnAutoDown = New System.Windows.Forms.Button()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.pnl_OracleConfig = New System.Windows.Forms.Panel()
        Me.btn_OracleConfig = New System.Windows.Forms.Button()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.pnl_FTPConfig = New System.Windows.Forms.Panel()
        Me.btn_FTPConfig = New System.Windows.Forms.Button()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Pnl_ManualOracle = New System.Windows.Forms.Panel()
        Me.btn_ManualPunchDownload = New System.Windows.Forms.Button()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Pnl_ManualFtp = New System.Windows.Forms.Panel()
        Me.btn_ManualFTP = New System.Windows.Forms.Button()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.Pnl_Espalier = New System.Windows.Forms.Panel()
        Me.btn_Spalier = New System.Windows.Forms.Button()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.Label105 = New System.Windows.Forms.Label()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.pnlHome = New System.Windows.Forms.Panel()
        Me.btn_Home = New System.Windows.Forms.Button()
        Me.pnl_MonthlyAttendanceProcess = New System.Windows.Forms.Panel()
        Me.btn_MonthlyAttendance = New System.Windows.Forms.Button()
        Me.pnl_Download_Att = New System.Windows.Forms.Panel()
        Me.btn_Downloadd_Att = New System.Windows.Forms.Button()
        Me.pnl_Att_Log = New System.Windows.Forms.Panel()
        Me.btn_AttnLogAll = New System.Windows.Forms.Button()
        Me.pnlDailyattLog = New System.Windows.Forms.Panel()
        Me.btn_DailyAttLog = New System.Windows.Forms.Button()
        Me.pnlEmployee = New System.Windows.Forms.Panel()
        Me.btn_EmpMaster = New System.Windows.Forms.Button()
        Me.pnlEmpGroup = New System.Windows.Forms.Panel()
        Me.btn_Category = New System.Windows.Forms.Button()
        Me.pnl_Release = New System.Windows.Forms.Panel()
        Me.btn_VideoHelp = New System.Windows.Forms.Button()
        Me.lnkLblRenew = New System.Windows.Forms.LinkLabel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.lblDaysLeft = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.lbl_Version = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.lbl_Subscription = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.lbl_SerialNo = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.pnl_Login = New System.Windows.Forms.TableLayoutPanel()
        Me.lbl_login_Time = New System.Windows.Forms.Label()
        Me.Lnk_LogOut = New System.Windows.Forms.LinkLabel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lbl_User_Name = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.LinkLabel_newRelease = New System.Windows.Forms.LinkLabel()
        Me.btn_ShowHide = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ProjectsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupProjectsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RolesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UsersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.pasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.copyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.newToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.undoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PopupNotifier_release = New NotificationWindow.PopupNotifier()
        Me.BWLic = New System.ComponentModel.BackgroundWorker()
        Me.Timer_VidoHelp = New System.Windows.Forms.Timer(Me.components)
        Me.pnlMain.SuspendLayout()
        CType(Me.AxFP_CLOCK, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlShortKey.SuspendLayout()
        Me.pnlNavigationBackground.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.pnl_autodownload.SuspendLayout()
        Me.pnl_OracleConfig.SuspendLayout()
        Me.pnl_FTPConfig.SuspendLayout()
        Me.Pnl_ManualOracle.SuspendLayout()
        Me.Pnl_ManualFtp.SuspendLayout()
        Me.Pnl_Espalier.SuspendLayout()
        Me.pnlHome.SuspendLayout()
        Me.pnl_MonthlyAttendanceProcess.SuspendLayout()
        Me.pnl_Download_Att.SuspendLayout()
        Me.pnl_Att_Log.SuspendLayout()
        Me.pnlDailyattLog.SuspendLayout()
        Me.pnlEmployee.SuspendLayout()
        Me.pnlEmpGroup.SuspendLayout()
        Me.pnl_Release.SuspendLayout()
        Me.pnlTop.SuspendLayout()
        Me.pnl_Login.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlBottom.SuspendLayout()
        Me.SuspendLayout()
        'imlNavigation
        Me.imlNavigation.ImageStream = CType(resources.GetObject("imlNavigation.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlNavigation.TransparentColor = System.Drawing.Color.Transparent
        Me.imlNavigation.Images.SetKeyName(0, "Selection Bar Selected.bmp")
        Me.imlNavigation.Images.SetKeyName(1, "Selection Bar Unselected.bmp")
        Me.imlNavigation.Images.SetKeyName(2, "Selection Bar Highlighted.bmp")
        'selectAllToolStripMenuItem
        Me.selectAllToolStripMenuItem.Name = "selectAllToolStripMenuItem"
        Me.selectAllToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.selectAllToolStripMenuItem.Text = "Select &All"
        'toolStripSeparator4
        Me.toolStripSeparator4.Name = "toolStripSeparator4"
        Me.toolStripSeparator4.Size = New System.Drawing.Size(147, 6)
        'toolStripSeparator
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(142, 6)
        'ToolStripMenuItem1
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(145, 22)
        Me.ToolStripMenuItem1.Text = "E&xit"
        'toolStripSeparator3
        Me.toolStripSeparator3.Name = "toolStripSeparator3"
        Me.toolStripSeparator3.Size = New System.Drawing.Size(147, 6)
        'aboutToolStripMenuItem
        Me.aboutToolStripMenuItem.Name = "aboutToolStripMenuItem"
        Me.aboutToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.aboutToolStripMenuItem.Text = "&About..."
        'pnlMain
        Me.pnlMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(16, Byte), Integer), CType(CType(16, Byte), Integer))
        Me.pnlMain.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlMain.Controls.Add(Me.AxFP_CLOCK)
        Me.pnlMain.Location = New System.Drawing.Point(188, 48)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(804, 556)
        Me.pnlMain.TabIndex = 1
        'AxFP_CLOCK
        Me.AxFP_CLOCK.Enabled = True
        Me.AxFP_CLOCK.Location = New System.Drawing.Point(624, 491)
        Me.AxFP_CLOCK.Name = "AxFP_CLOCK"
        Me.AxFP_CLOCK.OcxState = CType(resources.GetObject("AxFP_CLOCK.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxFP_CLOCK.Size = New System.Drawing.Size(100, 50)
        Me.AxFP_CLOCK.TabIndex = 0
        Me.AxFP_CLOCK.Visible = False
        'pnlShortKey
        Me.pnlShortKey.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlShortKey.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlShortKey.Controls.Add(Me.chk_ShortKey)
        Me.pnlShortKey.Controls.Add(Me.Label17)
        Me.pnlShortKey.Controls.Add(Me.Label16)
        Me.pnlShortKey.Controls.Add(Me.Label15)
        Me.pnlShortKey.Controls.Add(Me.Label14)
        Me.pnlShortKey.Controls.Add(Me.Label13)
        Me.pnlShortKey.Controls.Add(Me.Label12)
        Me.pnlShortKey.Controls.Add(Me.Label11)
        Me.pnlShortKey.Controls.Add(Me.Label10)
        Me.pnlShortKey.Controls.Add(Me.Label9)
        Me.pnlShortKey.Controls.Add(Me.Label8)
        Me.pnlShortKey.Controls.Add(Me.Label7)
        Me.pnlShortKey.Controls.Add(Me.Label6)
        Me.pnlShortKey.Controls.Add(Me.Label4)
        Me.pnlShortKey.Controls.Add(Me.Label3)
        Me.pnlShortKey.Location = New System.Drawing.Point(3, 3)
        Me.pnlShortKey.Name = "pnlShortKey"
        Me.pnlShortKey.Size = New System.Drawing.Size(181, 46)
        Me.pnlShortKey.TabIndex = 1
        'chk_ShortKey
        Me.chk_ShortKey.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chk_ShortKey.Appearance = System.Windows.Forms.Appearance.Button
        Me.chk_ShortKey.BackColor = System.Drawing.Color.Black
        Me.chk_ShortKey.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.chk_ShortKey.FlatAppearance.BorderSize = 0
        Me.chk_ShortKey.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.Highlight
        Me.chk_ShortKey.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.Highlight
        Me.chk_ShortKey.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chk_ShortKey.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_ShortKey.ForeColor = System.Drawing.Color.White
        Me.chk_ShortKey.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chk_ShortKey.Location = New System.Drawing.Point(3, 0)
        Me.chk_ShortKey.Name = "chk_ShortKey"
        Me.chk_ShortKey.Size = New System.Drawing.Size(177, 41)
        Me.chk_ShortKey.TabIndex = 58
        Me.chk_ShortKey.Text = "Shortcut Keys                    (+)"
        Me.chk_ShortKey.UseVisualStyleBackColor = False
        'Label17
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(146, 146)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(33, 17)
        Me.Label17.TabIndex = 72
        Me.Label17.Text = "F8"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label16
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Location = New System.Drawing.Point(146, 129)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(33, 17)
        Me.Label16.TabIndex = 71
        Me.Label16.Text = "F7"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label15
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Location = New System.Drawing.Point(146, 112)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(33, 17)
        Me.Label15.TabIndex = 70
        Me.Label15.Text = "F6"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label14
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(146, 95)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(33, 17)
        Me.Label14.TabIndex = 69
        Me.Label14.Text = "F5"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label13
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(146, 78)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(33, 17)
        Me.Label13.TabIndex = 68
        Me.Label13.Text = "F4"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label12
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(146, 61)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(33, 17)
        Me.Label12.TabIndex = 67
        Me.Label12.Text = "F3"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label11
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(146, 44)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(33, 17)
        Me.Label11.TabIndex = 66
        Me.Label11.Text = "F1"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label10
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Teal
        Me.Label10.Location = New System.Drawing.Point(2, 44)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(144, 17)
        Me.Label10.TabIndex = 65
        Me.Label10.Text = "Help                                F1"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label9
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Teal
        Me.Label9.Location = New System.Drawing.Point(2, 146)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(144, 17)
        Me.Label9.TabIndex = 64
        Me.Label9.Text = "Device Master"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label8
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Teal
        Me.Label8.Location = New System.Drawing.Point(2, 129)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(144, 17)
        Me.Label8.TabIndex = 63
        Me.Label8.Text = "Daily Attendance Report"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label7
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Teal
        Me.Label7.Location = New System.Drawing.Point(2, 112)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(144, 17)
        Me.Label7.TabIndex = 62
        Me.Label7.Text = "Leave Entry"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label6
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Teal
        Me.Label6.Location = New System.Drawing.Point(2, 95)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(144, 17)
        Me.Label6.TabIndex = 61
        Me.Label6.Text = "Salary Processing"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label4
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Teal
        Me.Label4.Location = New System.Drawing.Point(2, 78)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(144, 17)
        Me.Label4.TabIndex = 60
        Me.Label4.Text = "Add Manual Punch"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label3
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Teal
        Me.Label3.Location = New System.Drawing.Point(2, 61)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(144, 17)
        Me.Label3.TabIndex = 59
        Me.Label3.Text = "Employee Master "
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'pnlNavigationBackground
        Me.pnlNavigationBackground.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlNavigationBackground.BackColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(16, Byte), Integer), CType(CType(16, Byte), Integer))
        Me.pnlNavigationBackground.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlNavigationBackground.Controls.Add(Me.FlowLayoutPanel1)
        Me.pnlNavigationBackground.Controls.Add(Me.pnlHome)
        Me.pnlNavigationBackground.Controls.Add(Me.pnl_MonthlyAttendanceProcess)
        Me.pnlNavigationBackground.Controls.Add(Me.pnl_Download_Att)
        Me.pnlNavigationBackground.Controls.Add(Me.pnl_Att_Log)
        Me.pnlNavigationBackground.Controls.Add(Me.pnlDailyattLog)
        Me.pnlNavigationBackground.Controls.Add(Me.pnlEmployee)
        Me.pnlNavigationBackground.Controls.Add(Me.pnlEmpGroup)
        Me.pnlNavigationBackground.Location = New System.Drawing.Point(0, 0)
        Me.pnlNavigationBackground.Name = "pnlNavigationBackground"
        Me.pnlNavigationBackground.Size = New System.Drawing.Size(186, 604)
        Me.pnlNavigationBackground.TabIndex = 5
        'FlowLayoutPanel1
        Me.FlowLayoutPanel1.Controls.Add(Me.pnlShortKey)
        Me.FlowLayoutPanel1.Controls.Add(Me.pnl_autodownload)
        Me.FlowLayoutPanel1.Controls.Add(Me.pnl_OracleConfig)
        Me.FlowLayoutPanel1.Controls.Add(Me.pnl_FTPConfig)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pnl_ManualOracle)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pnl_ManualFtp)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pnl_Espalier)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(-1, 2)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(184, 371)
        Me.FlowLayoutPanel1.TabIndex = 60
        'pnl_autodownload
        Me.pnl_autodownload.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl_autodownload.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_autodownload.Controls.Add(Me.btnAutoDown)
        Me.pnl_autodownload.Controls.Add(Me.Label24)
        Me.pnl_autodownload.Controls.Add(Me.Label25)
        Me.pnl_autodownload.Controls.Add(Me.Label26)
        Me.pnl_autodownload.Controls.Add(Me.Label27)
        Me.pnl_autodownload.Controls.Add(Me.Label28)
        Me.pnl_autodownload.Controls.Add(Me.Label29)
        Me.pnl_autodownload.Controls.Add(Me.Label30)
        Me.pnl_autodownload.Controls.Add(Me.Label31)
        Me.pnl_autodownload.Controls.Add(Me.Label32)
        Me.pnl_autodownload.Controls.Add(Me.Label33)
        Me.pnl_autodownload.Controls.Add(Me.Label34)
        Me.pnl_autodownload.Controls.Add(Me.Label35)
        Me.pnl_autodownload.Controls.Add(Me.Label36)
        Me.pnl_autodownload.Controls.Add(Me.Label37)
        Me.pnl_autodownload.Location = New System.Drawing.Point(3, 55)
        Me.pnl_autodownload.Name = "pnl_autodownload"
        Me.pnl_autodownload.Size = New System.Drawing.Size(181, 35)
        Me.pnl_autodownload.TabIndex = 61
        'btnAutoDown
        Me.btnAutoDown.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAutoDown.BackColor = System.Drawing.Color.Black
        Me.btnAutoDown.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnAutoDown.FlatAppearance.BorderSize = 0
        Me.btnAutoDown.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btnAutoDown.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btnAutoDown.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAutoDown.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAutoDown.ForeColor = System.Drawing.Color.White
        Me.btnAutoDown.Image = My.Resources.Resources.Button_Download_icon
        Me.btnAutoDown.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAutoDown.Location = New System.Drawing.Point(-3, -4)
        Me.btnAutoDown.Name = "btnAutoDown"
        Me.btnAutoDown.Size = New System.Drawing.Size(179, 34)
        Me.btnAutoDown.TabIndex = 73
        Me.btnAutoDown.Text = "Auto Download Config."
        Me.btnAutoDown.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAutoDown.UseVisualStyleBackColor = False
        'Label24
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label24.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.White
        Me.Label24.Location = New System.Drawing.Point(146, 146)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(33, 17)
        Me.Label24.TabIndex = 72
        Me.Label24.Text = "F8"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label25
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.White
        Me.Label25.Location = New System.Drawing.Point(146, 129)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(33, 17)
        Me.Label25.TabIndex = 71
        Me.Label25.Text = "F7"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label26
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.White
        Me.Label26.Location = New System.Drawing.Point(146, 112)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(33, 17)
        Me.Label26.TabIndex = 70
        Me.Label26.Text = "F6"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label27
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.White
        Me.Label27.Location = New System.Drawing.Point(146, 95)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(33, 17)
        Me.Label27.TabIndex = 69
        Me.Label27.Text = "F5"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label28
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label28.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.White
        Me.Label28.Location = New System.Drawing.Point(146, 78)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(33, 17)
        Me.Label28.TabIndex = 68
        Me.Label28.Text = "F4"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label29
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.White
        Me.Label29.Location = New System.Drawing.Point(146, 61)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(33, 17)
        Me.Label29.TabIndex = 67
        Me.Label29.Text = "F3"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label30
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.White
        Me.Label30.Location = New System.Drawing.Point(146, 44)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(33, 17)
        Me.Label30.TabIndex = 66
        Me.Label30.Text = "F1"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label31
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label31.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label31.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Teal
        Me.Label31.Location = New System.Drawing.Point(2, 44)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(144, 17)
        Me.Label31.TabIndex = 65
        Me.Label31.Text = "Help                                F1"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label32
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label32.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label32.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Teal
        Me.Label32.Location = New System.Drawing.Point(2, 146)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(144, 17)
        Me.Label32.TabIndex = 64
        Me.Label32.Text = "Device Master"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label33
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label33.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label33.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Teal
        Me.Label33.Location = New System.Drawing.Point(2, 129)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(144, 17)
        Me.Label33.TabIndex = 63
        Me.Label33.Text = "Daily Attendance Report"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label34
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label34.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label34.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Teal
        Me.Label34.Location = New System.Drawing.Point(2, 112)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(144, 17)
        Me.Label34.TabIndex = 62
        Me.Label34.Text = "Leave Entry"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label35
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label35.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label35.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Teal
        Me.Label35.Location = New System.Drawing.Point(2, 95)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(144, 17)
        Me.Label35.TabIndex = 61
        Me.Label35.Text = "Salary Processing"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label36
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label36.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label36.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Teal
        Me.Label36.Location = New System.Drawing.Point(2, 78)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(144, 17)
        Me.Label36.TabIndex = 60
        Me.Label36.Text = "Add Manual Punch"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label37
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label37.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label37.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.Teal
        Me.Label37.Location = New System.Drawing.Point(2, 61)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(144, 17)
        Me.Label37.TabIndex = 59
        Me.Label37.Text = "Employee Master "
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'pnl_OracleConfig
        Me.pnl_OracleConfig.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl_OracleConfig.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_OracleConfig.Controls.Add(Me.btn_OracleConfig)
        Me.pnl_OracleConfig.Controls.Add(Me.Label38)
        Me.pnl_OracleConfig.Controls.Add(Me.Label39)
        Me.pnl_OracleConfig.Controls.Add(Me.Label40)
        Me.pnl_OracleConfig.Controls.Add(Me.Label41)
        Me.pnl_OracleConfig.Controls.Add(Me.Label42)
        Me.pnl_OracleConfig.Controls.Add(Me.Label43)
        Me.pnl_OracleConfig.Controls.Add(Me.Label44)
        Me.pnl_OracleConfig.Controls.Add(Me.Label45)
        Me.pnl_OracleConfig.Controls.Add(Me.Label46)
        Me.pnl_OracleConfig.Controls.Add(Me.Label47)
        Me.pnl_OracleConfig.Controls.Add(Me.Label48)
        Me.pnl_OracleConfig.Controls.Add(Me.Label49)
        Me.pnl_OracleConfig.Controls.Add(Me.Label50)
        Me.pnl_OracleConfig.Controls.Add(Me.Label51)
        Me.pnl_OracleConfig.Location = New System.Drawing.Point(3, 96)
        Me.pnl_OracleConfig.Name = "pnl_OracleConfig"
        Me.pnl_OracleConfig.Size = New System.Drawing.Size(181, 35)
        Me.pnl_OracleConfig.TabIndex = 62
        Me.pnl_OracleConfig.Visible = False
        'btn_OracleConfig
        Me.btn_OracleConfig.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_OracleConfig.BackColor = System.Drawing.Color.Black
        Me.btn_OracleConfig.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_OracleConfig.FlatAppearance.BorderSize = 0
        Me.btn_OracleConfig.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_OracleConfig.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_OracleConfig.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_OracleConfig.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_OracleConfig.ForeColor = System.Drawing.Color.White
        Me.btn_OracleConfig.Image = My.Resources.Resources.database_process_icon
        Me.btn_OracleConfig.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_OracleConfig.Location = New System.Drawing.Point(0, -1)
        Me.btn_OracleConfig.Name = "btn_OracleConfig"
        Me.btn_OracleConfig.Size = New System.Drawing.Size(179, 34)
        Me.btn_OracleConfig.TabIndex = 74
        Me.btn_OracleConfig.Text = "Oracle Configuration"
        Me.btn_OracleConfig.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_OracleConfig.UseVisualStyleBackColor = False
        'Label38
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label38.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label38.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.White
        Me.Label38.Location = New System.Drawing.Point(146, 146)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(33, 17)
        Me.Label38.TabIndex = 72
        Me.Label38.Text = "F8"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label39
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label39.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label39.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.White
        Me.Label39.Location = New System.Drawing.Point(146, 129)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(33, 17)
        Me.Label39.TabIndex = 71
        Me.Label39.Text = "F7"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label40
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label40.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label40.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.White
        Me.Label40.Location = New System.Drawing.Point(146, 112)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(33, 17)
        Me.Label40.TabIndex = 70
        Me.Label40.Text = "F6"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label41
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label41.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label41.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.White
        Me.Label41.Location = New System.Drawing.Point(146, 95)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(33, 17)
        Me.Label41.TabIndex = 69
        Me.Label41.Text = "F5"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label42
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label42.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label42.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.White
        Me.Label42.Location = New System.Drawing.Point(146, 78)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(33, 17)
        Me.Label42.TabIndex = 68
        Me.Label42.Text = "F4"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label43
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label43.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label43.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.White
        Me.Label43.Location = New System.Drawing.Point(146, 61)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(33, 17)
        Me.Label43.TabIndex = 67
        Me.Label43.Text = "F3"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label44
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label44.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label44.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.White
        Me.Label44.Location = New System.Drawing.Point(146, 44)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(33, 17)
        Me.Label44.TabIndex = 66
        Me.Label44.Text = "F1"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label45
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label45.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label45.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.Teal
        Me.Label45.Location = New System.Drawing.Point(2, 44)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(144, 17)
        Me.Label45.TabIndex = 65
        Me.Label45.Text = "Help                                F1"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label46
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label46.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label46.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.Teal
        Me.Label46.Location = New System.Drawing.Point(2, 146)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(144, 17)
        Me.Label46.TabIndex = 64
        Me.Label46.Text = "Device Master"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label47
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label47.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label47.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.Teal
        Me.Label47.Location = New System.Drawing.Point(2, 129)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(144, 17)
        Me.Label47.TabIndex = 63
        Me.Label47.Text = "Daily Attendance Report"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label48
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label48.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label48.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.Teal
        Me.Label48.Location = New System.Drawing.Point(2, 112)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(144, 17)
        Me.Label48.TabIndex = 62
        Me.Label48.Text = "Leave Entry"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label49
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label49.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label49.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.Teal
        Me.Label49.Location = New System.Drawing.Point(2, 95)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(144, 17)
        Me.Label49.TabIndex = 61
        Me.Label49.Text = "Salary Processing"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label50
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label50.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label50.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.Teal
        Me.Label50.Location = New System.Drawing.Point(2, 78)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(144, 17)
        Me.Label50.TabIndex = 60
        Me.Label50.Text = "Add Manual Punch"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label51
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label51.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label51.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.Color.Teal
        Me.Label51.Location = New System.Drawing.Point(2, 61)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(144, 17)
        Me.Label51.TabIndex = 59
        Me.Label51.Text = "Employee Master "
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'pnl_FTPConfig
        Me.pnl_FTPConfig.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl_FTPConfig.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_FTPConfig.Controls.Add(Me.btn_FTPConfig)
        Me.pnl_FTPConfig.Controls.Add(Me.Label52)
        Me.pnl_FTPConfig.Controls.Add(Me.Label53)
        Me.pnl_FTPConfig.Controls.Add(Me.Label54)
        Me.pnl_FTPConfig.Controls.Add(Me.Label55)
        Me.pnl_FTPConfig.Controls.Add(Me.Label56)
        Me.pnl_FTPConfig.Controls.Add(Me.Label57)
        Me.pnl_FTPConfig.Controls.Add(Me.Label58)
        Me.pnl_FTPConfig.Controls.Add(Me.Label59)
        Me.pnl_FTPConfig.Controls.Add(Me.Label60)
        Me.pnl_FTPConfig.Controls.Add(Me.Label61)
        Me.pnl_FTPConfig.Controls.Add(Me.Label62)
        Me.pnl_FTPConfig.Controls.Add(Me.Label63)
        Me.pnl_FTPConfig.Controls.Add(Me.Label64)
        Me.pnl_FTPConfig.Controls.Add(Me.Label65)
        Me.pnl_FTPConfig.Location = New System.Drawing.Point(3, 137)
        Me.pnl_FTPConfig.Name = "pnl_FTPConfig"
        Me.pnl_FTPConfig.Size = New System.Drawing.Size(181, 35)
        Me.pnl_FTPConfig.TabIndex = 63
        Me.pnl_FTPConfig.Visible = False
        'btn_FTPConfig
        Me.btn_FTPConfig.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_FTPConfig.BackColor = System.Drawing.Color.Black
        Me.btn_FTPConfig.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_FTPConfig.FlatAppearance.BorderSize = 0
        Me.btn_FTPConfig.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_FTPConfig.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_FTPConfig.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_FTPConfig.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_FTPConfig.ForeColor = System.Drawing.Color.White
        Me.btn_FTPConfig.Image = My.Resources.Resources.database_process_icon
        Me.btn_FTPConfig.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_FTPConfig.Location = New System.Drawing.Point(1, -1)
        Me.btn_FTPConfig.Name = "btn_FTPConfig"
        Me.btn_FTPConfig.Size = New System.Drawing.Size(179, 34)
        Me.btn_FTPConfig.TabIndex = 73
        Me.btn_FTPConfig.Text = "FTP Configuration"
        Me.btn_FTPConfig.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_FTPConfig.UseVisualStyleBackColor = False
        'Label52
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label52.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label52.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.Color.White
        Me.Label52.Location = New System.Drawing.Point(146, 146)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(33, 17)
        Me.Label52.TabIndex = 72
        Me.Label52.Text = "F8"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label53
        Me.Label53.BackColor = System.Drawing.Color.Transparent
        Me.Label53.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label53.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label53.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.Color.White
        Me.Label53.Location = New System.Drawing.Point(146, 129)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(33, 17)
        Me.Label53.TabIndex = 71
        Me.Label53.Text = "F7"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label54
        Me.Label54.BackColor = System.Drawing.Color.Transparent
        Me.Label54.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label54.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label54.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.White
        Me.Label54.Location = New System.Drawing.Point(146, 112)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(33, 17)
        Me.Label54.TabIndex = 70
        Me.Label54.Text = "F6"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label55
        Me.Label55.BackColor = System.Drawing.Color.Transparent
        Me.Label55.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label55.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label55.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.White
        Me.Label55.Location = New System.Drawing.Point(146, 95)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(33, 17)
        Me.Label55.TabIndex = 69
        Me.Label55.Text = "F5"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label56
        Me.Label56.BackColor = System.Drawing.Color.Transparent
        Me.Label56.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label56.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label56.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.White
        Me.Label56.Location = New System.Drawing.Point(146, 78)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(33, 17)
        Me.Label56.TabIndex = 68
        Me.Label56.Text = "F4"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label57
        Me.Label57.BackColor = System.Drawing.Color.Transparent
        Me.Label57.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label57.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label57.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.Color.White
        Me.Label57.Location = New System.Drawing.Point(146, 61)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(33, 17)
        Me.Label57.TabIndex = 67
        Me.Label57.Text = "F3"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label58
        Me.Label58.BackColor = System.Drawing.Color.Transparent
        Me.Label58.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label58.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label58.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.Color.White
        Me.Label58.Location = New System.Drawing.Point(146, 44)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(33, 17)
        Me.Label58.TabIndex = 66
        Me.Label58.Text = "F1"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label59
        Me.Label59.BackColor = System.Drawing.Color.Transparent
        Me.Label59.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label59.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label59.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.Teal
        Me.Label59.Location = New System.Drawing.Point(2, 44)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(144, 17)
        Me.Label59.TabIndex = 65
        Me.Label59.Text = "Help                                F1"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label60
        Me.Label60.BackColor = System.Drawing.Color.Transparent
        Me.Label60.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label60.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label60.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.Color.Teal
        Me.Label60.Location = New System.Drawing.Point(2, 146)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(144, 17)
        Me.Label60.TabIndex = 64
        Me.Label60.Text = "Device Master"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label61
        Me.Label61.BackColor = System.Drawing.Color.Transparent
        Me.Label61.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label61.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label61.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.Color.Teal
        Me.Label61.Location = New System.Drawing.Point(2, 129)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(144, 17)
        Me.Label61.TabIndex = 63
        Me.Label61.Text = "Daily Attendance Report"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label62
        Me.Label62.BackColor = System.Drawing.Color.Transparent
        Me.Label62.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label62.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label62.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.ForeColor = System.Drawing.Color.Teal
        Me.Label62.Location = New System.Drawing.Point(2, 112)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(144, 17)
        Me.Label62.TabIndex = 62
        Me.Label62.Text = "Leave Entry"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label63
        Me.Label63.BackColor = System.Drawing.Color.Transparent
        Me.Label63.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label63.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label63.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.ForeColor = System.Drawing.Color.Teal
        Me.Label63.Location = New System.Drawing.Point(2, 95)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(144, 17)
        Me.Label63.TabIndex = 61
        Me.Label63.Text = "Salary Processing"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label64
        Me.Label64.BackColor = System.Drawing.Color.Transparent
        Me.Label64.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label64.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label64.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.ForeColor = System.Drawing.Color.Teal
        Me.Label64.Location = New System.Drawing.Point(2, 78)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(144, 17)
        Me.Label64.TabIndex = 60
        Me.Label64.Text = "Add Manual Punch"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label65
        Me.Label65.BackColor = System.Drawing.Color.Transparent
        Me.Label65.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label65.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label65.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.ForeColor = System.Drawing.Color.Teal
        Me.Label65.Location = New System.Drawing.Point(2, 61)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(144, 17)
        Me.Label65.TabIndex = 59
        Me.Label65.Text = "Employee Master "
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Pnl_ManualOracle
        Me.Pnl_ManualOracle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pnl_ManualOracle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pnl_ManualOracle.Controls.Add(Me.btn_ManualPunchDownload)
        Me.Pnl_ManualOracle.Controls.Add(Me.Label66)
        Me.Pnl_ManualOracle.Controls.Add(Me.Label67)
        Me.Pnl_ManualOracle.Controls.Add(Me.Label68)
        Me.Pnl_ManualOracle.Controls.Add(Me.Label69)
        Me.Pnl_ManualOracle.Controls.Add(Me.Label70)
        Me.Pnl_ManualOracle.Controls.Add(Me.Label71)
        Me.Pnl_ManualOracle.Controls.Add(Me.Label72)
        Me.Pnl_ManualOracle.Controls.Add(Me.Label73)
        Me.Pnl_ManualOracle.Controls.Add(Me.Label74)
        Me.Pnl_ManualOracle.Controls.Add(Me.Label75)
        Me.Pnl_ManualOracle.Controls.Add(Me.Label76)
        Me.Pnl_ManualOracle.Controls.Add(Me.Label77)
        Me.Pnl_ManualOracle.Controls.Add(Me.Label78)
        Me.Pnl_ManualOracle.Controls.Add(Me.Label79)
        Me.Pnl_ManualOracle.Location = New System.Drawing.Point(3, 178)
        Me.Pnl_ManualOracle.Name = "Pnl_ManualOracle"
        Me.Pnl_ManualOracle.Size = New System.Drawing.Size(181, 35)
        Me.Pnl_ManualOracle.TabIndex = 64
        Me.Pnl_ManualOracle.Visible = False
        'btn_ManualPunchDownload
        Me.btn_ManualPunchDownload.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_ManualPunchDownload.BackColor = System.Drawing.Color.Black
        Me.btn_ManualPunchDownload.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_ManualPunchDownload.FlatAppearance.BorderSize = 0
        Me.btn_ManualPunchDownload.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_ManualPunchDownload.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_ManualPunchDownload.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_ManualPunchDownload.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_ManualPunchDownload.ForeColor = System.Drawing.Color.White
        Me.btn_ManualPunchDownload.Image = My.Resources.Resources.database_process_icon
        Me.btn_ManualPunchDownload.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_ManualPunchDownload.Location = New System.Drawing.Point(0, -1)
        Me.btn_ManualPunchDownload.Name = "btn_ManualPunchDownload"
        Me.btn_ManualPunchDownload.Size = New System.Drawing.Size(179, 34)
        Me.btn_ManualPunchDownload.TabIndex = 74
        Me.btn_ManualPunchDownload.Text = "Manual Push to Oracle"
        Me.btn_ManualPunchDownload.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_ManualPunchDownload.UseVisualStyleBackColor = False
        'Label66
        Me.Label66.BackColor = System.Drawing.Color.Transparent
        Me.Label66.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label66.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label66.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.ForeColor = System.Drawing.Color.White
        Me.Label66.Location = New System.Drawing.Point(146, 146)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(33, 17)
        Me.Label66.TabIndex = 72
        Me.Label66.Text = "F8"
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label67
        Me.Label67.BackColor = System.Drawing.Color.Transparent
        Me.Label67.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label67.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label67.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.ForeColor = System.Drawing.Color.White
        Me.Label67.Location = New System.Drawing.Point(146, 129)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(33, 17)
        Me.Label67.TabIndex = 71
        Me.Label67.Text = "F7"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label68
        Me.Label68.BackColor = System.Drawing.Color.Transparent
        Me.Label68.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label68.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label68.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.ForeColor = System.Drawing.Color.White
        Me.Label68.Location = New System.Drawing.Point(146, 112)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(33, 17)
        Me.Label68.TabIndex = 70
        Me.Label68.Text = "F6"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label69
        Me.Label69.BackColor = System.Drawing.Color.Transparent
        Me.Label69.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label69.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label69.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.ForeColor = System.Drawing.Color.White
        Me.Label69.Location = New System.Drawing.Point(146, 95)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(33, 17)
        Me.Label69.TabIndex = 69
        Me.Label69.Text = "F5"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label70
        Me.Label70.BackColor = System.Drawing.Color.Transparent
        Me.Label70.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label70.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label70.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.ForeColor = System.Drawing.Color.White
        Me.Label70.Location = New System.Drawing.Point(146, 78)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(33, 17)
        Me.Label70.TabIndex = 68
        Me.Label70.Text = "F4"
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label71
        Me.Label71.BackColor = System.Drawing.Color.Transparent
        Me.Label71.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label71.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label71.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.ForeColor = System.Drawing.Color.White
        Me.Label71.Location = New System.Drawing.Point(146, 61)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(33, 17)
        Me.Label71.TabIndex = 67
        Me.Label71.Text = "F3"
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label72
        Me.Label72.BackColor = System.Drawing.Color.Transparent
        Me.Label72.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label72.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label72.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.ForeColor = System.Drawing.Color.White
        Me.Label72.Location = New System.Drawing.Point(146, 44)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(33, 17)
        Me.Label72.TabIndex = 66
        Me.Label72.Text = "F1"
        Me.Label72.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label73
        Me.Label73.BackColor = System.Drawing.Color.Transparent
        Me.Label73.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label73.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label73.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.ForeColor = System.Drawing.Color.Teal
        Me.Label73.Location = New System.Drawing.Point(2, 44)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(144, 17)
        Me.Label73.TabIndex = 65
        Me.Label73.Text = "Help                                F1"
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label74
        Me.Label74.BackColor = System.Drawing.Color.Transparent
        Me.Label74.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label74.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label74.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.ForeColor = System.Drawing.Color.Teal
        Me.Label74.Location = New System.Drawing.Point(2, 146)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(144, 17)
        Me.Label74.TabIndex = 64
        Me.Label74.Text = "Device Master"
        Me.Label74.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label75
        Me.Label75.BackColor = System.Drawing.Color.Transparent
        Me.Label75.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label75.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label75.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.ForeColor = System.Drawing.Color.Teal
        Me.Label75.Location = New System.Drawing.Point(2, 129)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(144, 17)
        Me.Label75.TabIndex = 63
        Me.Label75.Text = "Daily Attendance Report"
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label76
        Me.Label76.BackColor = System.Drawing.Color.Transparent
        Me.Label76.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label76.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label76.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.ForeColor = System.Drawing.Color.Teal
        Me.Label76.Location = New System.Drawing.Point(2, 112)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(144, 17)
        Me.Label76.TabIndex = 62
        Me.Label76.Text = "Leave Entry"
        Me.Label76.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label77
        Me.Label77.BackColor = System.Drawing.Color.Transparent
        Me.Label77.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label77.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label77.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.ForeColor = System.Drawing.Color.Teal
        Me.Label77.Location = New System.Drawing.Point(2, 95)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(144, 17)
        Me.Label77.TabIndex = 61
        Me.Label77.Text = "Salary Processing"
        Me.Label77.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label78
        Me.Label78.BackColor = System.Drawing.Color.Transparent
        Me.Label78.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label78.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label78.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.ForeColor = System.Drawing.Color.Teal
        Me.Label78.Location = New System.Drawing.Point(2, 78)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(144, 17)
        Me.Label78.TabIndex = 60
        Me.Label78.Text = "Add Manual Punch"
        Me.Label78.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label79
        Me.Label79.BackColor = System.Drawing.Color.Transparent
        Me.Label79.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label79.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label79.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.ForeColor = System.Drawing.Color.Teal
        Me.Label79.Location = New System.Drawing.Point(2, 61)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(144, 17)
        Me.Label79.TabIndex = 59
        Me.Label79.Text = "Employee Master "
        Me.Label79.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Pnl_ManualFtp
        Me.Pnl_ManualFtp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pnl_ManualFtp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pnl_ManualFtp.Controls.Add(Me.btn_ManualFTP)
        Me.Pnl_ManualFtp.Controls.Add(Me.Label80)
        Me.Pnl_ManualFtp.Controls.Add(Me.Label81)
        Me.Pnl_ManualFtp.Controls.Add(Me.Label82)
        Me.Pnl_ManualFtp.Controls.Add(Me.Label83)
        Me.Pnl_ManualFtp.Controls.Add(Me.Label84)
        Me.Pnl_ManualFtp.Controls.Add(Me.Label85)
        Me.Pnl_ManualFtp.Controls.Add(Me.Label86)
        Me.Pnl_ManualFtp.Controls.Add(Me.Label87)
        Me.Pnl_ManualFtp.Controls.Add(Me.Label88)
        Me.Pnl_ManualFtp.Controls.Add(Me.Label89)
        Me.Pnl_ManualFtp.Controls.Add(Me.Label90)
        Me.Pnl_ManualFtp.Controls.Add(Me.Label91)
        Me.Pnl_ManualFtp.Controls.Add(Me.Label92)
        Me.Pnl_ManualFtp.Controls.Add(Me.Label93)
        Me.Pnl_ManualFtp.Location = New System.Drawing.Point(3, 219)
        Me.Pnl_ManualFtp.Name = "Pnl_ManualFtp"
        Me.Pnl_ManualFtp.Size = New System.Drawing.Size(181, 35)
        Me.Pnl_ManualFtp.TabIndex = 65
        Me.Pnl_ManualFtp.Visible = False
        'btn_ManualFTP
        Me.btn_ManualFTP.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_ManualFTP.BackColor = System.Drawing.Color.Black
        Me.btn_ManualFTP.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_ManualFTP.FlatAppearance.BorderSize = 0
        Me.btn_ManualFTP.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_ManualFTP.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_ManualFTP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_ManualFTP.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_ManualFTP.ForeColor = System.Drawing.Color.White
        Me.btn_ManualFTP.Image = My.Resources.Resources.database_process_icon
        Me.btn_ManualFTP.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_ManualFTP.Location = New System.Drawing.Point(-2, -2)
        Me.btn_ManualFTP.Name = "btn_ManualFTP"
        Me.btn_ManualFTP.Size = New System.Drawing.Size(179, 34)
        Me.btn_ManualFTP.TabIndex = 73
        Me.btn_ManualFTP.Text = "Manual Push to FTP"
        Me.btn_ManualFTP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_ManualFTP.UseVisualStyleBackColor = False
        'Label80
        Me.Label80.BackColor = System.Drawing.Color.Transparent
        Me.Label80.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label80.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label80.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.ForeColor = System.Drawing.Color.White
        Me.Label80.Location = New System.Drawing.Point(146, 146)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(33, 17)
        Me.Label80.TabIndex = 72
        Me.Label80.Text = "F8"
        Me.Label80.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label81
        Me.Label81.BackColor = System.Drawing.Color.Transparent
        Me.Label81.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label81.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label81.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label81.ForeColor = System.Drawing.Color.White
        Me.Label81.Location = New System.Drawing.Point(146, 129)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(33, 17)
        Me.Label81.TabIndex = 71
        Me.Label81.Text = "F7"
        Me.Label81.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label82
        Me.Label82.BackColor = System.Drawing.Color.Transparent
        Me.Label82.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label82.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label82.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label82.ForeColor = System.Drawing.Color.White
        Me.Label82.Location = New System.Drawing.Point(146, 112)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(33, 17)
        Me.Label82.TabIndex = 70
        Me.Label82.Text = "F6"
        Me.Label82.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label83
        Me.Label83.BackColor = System.Drawing.Color.Transparent
        Me.Label83.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label83.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label83.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label83.ForeColor = System.Drawing.Color.White
        Me.Label83.Location = New System.Drawing.Point(146, 95)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(33, 17)
        Me.Label83.TabIndex = 69
        Me.Label83.Text = "F5"
        Me.Label83.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label84
        Me.Label84.BackColor = System.Drawing.Color.Transparent
        Me.Label84.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label84.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label84.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label84.ForeColor = System.Drawing.Color.White
        Me.Label84.Location = New System.Drawing.Point(146, 78)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(33, 17)
        Me.Label84.TabIndex = 68
        Me.Label84.Text = "F4"
        Me.Label84.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label85
        Me.Label85.BackColor = System.Drawing.Color.Transparent
        Me.Label85.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label85.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label85.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label85.ForeColor = System.Drawing.Color.White
        Me.Label85.Location = New System.Drawing.Point(146, 61)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(33, 17)
        Me.Label85.TabIndex = 67
        Me.Label85.Text = "F3"
        Me.Label85.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label86
        Me.Label86.BackColor = System.Drawing.Color.Transparent
        Me.Label86.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label86.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label86.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label86.ForeColor = System.Drawing.Color.White
        Me.Label86.Location = New System.Drawing.Point(146, 44)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(33, 17)
        Me.Label86.TabIndex = 66
        Me.Label86.Text = "F1"
        Me.Label86.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label87
        Me.Label87.BackColor = System.Drawing.Color.Transparent
        Me.Label87.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label87.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label87.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label87.ForeColor = System.Drawing.Color.Teal
        Me.Label87.Location = New System.Drawing.Point(2, 44)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(144, 17)
        Me.Label87.TabIndex = 65
        Me.Label87.Text = "Help                                F1"
        Me.Label87.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label88
        Me.Label88.BackColor = System.Drawing.Color.Transparent
        Me.Label88.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label88.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label88.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label88.ForeColor = System.Drawing.Color.Teal
        Me.Label88.Location = New System.Drawing.Point(2, 146)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(144, 17)
        Me.Label88.TabIndex = 64
        Me.Label88.Text = "Device Master"
        Me.Label88.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label89
        Me.Label89.BackColor = System.Drawing.Color.Transparent
        Me.Label89.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label89.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label89.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label89.ForeColor = System.Drawing.Color.Teal
        Me.Label89.Location = New System.Drawing.Point(2, 129)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(144, 17)
        Me.Label89.TabIndex = 63
        Me.Label89.Text = "Daily Attendance Report"
        Me.Label89.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label90
        Me.Label90.BackColor = System.Drawing.Color.Transparent
        Me.Label90.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label90.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label90.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label90.ForeColor = System.Drawing.Color.Teal
        Me.Label90.Location = New System.Drawing.Point(2, 112)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(144, 17)
        Me.Label90.TabIndex = 62
        Me.Label90.Text = "Leave Entry"
        Me.Label90.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label91
        Me.Label91.BackColor = System.Drawing.Color.Transparent
        Me.Label91.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label91.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label91.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label91.ForeColor = System.Drawing.Color.Teal
        Me.Label91.Location = New System.Drawing.Point(2, 95)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(144, 17)
        Me.Label91.TabIndex = 61
        Me.Label91.Text = "Salary Processing"
        Me.Label91.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label92
        Me.Label92.BackColor = System.Drawing.Color.Transparent
        Me.Label92.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label92.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label92.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label92.ForeColor = System.Drawing.Color.Teal
        Me.Label92.Location = New System.Drawing.Point(2, 78)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(144, 17)
        Me.Label92.TabIndex = 60
        Me.Label92.Text = "Add Manual Punch"
        Me.Label92.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label93
        Me.Label93.BackColor = System.Drawing.Color.Transparent
        Me.Label93.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label93.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label93.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label93.ForeColor = System.Drawing.Color.Teal
        Me.Label93.Location = New System.Drawing.Point(2, 61)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(144, 17)
        Me.Label93.TabIndex = 59
        Me.Label93.Text = "Employee Master "
        Me.Label93.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Pnl_Espalier
        Me.Pnl_Espalier.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pnl_Espalier.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pnl_Espalier.Controls.Add(Me.btn_Spalier)
        Me.Pnl_Espalier.Controls.Add(Me.Label94)
        Me.Pnl_Espalier.Controls.Add(Me.Label95)
        Me.Pnl_Espalier.Controls.Add(Me.Label96)
        Me.Pnl_Espalier.Controls.Add(Me.Label97)
        Me.Pnl_Espalier.Controls.Add(Me.Label98)
        Me.Pnl_Espalier.Controls.Add(Me.Label99)
        Me.Pnl_Espalier.Controls.Add(Me.Label100)
        Me.Pnl_Espalier.Controls.Add(Me.Label101)
        Me.Pnl_Espalier.Controls.Add(Me.Label102)
        Me.Pnl_Espalier.Controls.Add(Me.Label103)
        Me.Pnl_Espalier.Controls.Add(Me.Label104)
        Me.Pnl_Espalier.Controls.Add(Me.Label105)
        Me.Pnl_Espalier.Controls.Add(Me.Label106)
        Me.Pnl_Espalier.Controls.Add(Me.Label107)
        Me.Pnl_Espalier.Location = New System.Drawing.Point(3, 260)
        Me.Pnl_Espalier.Name = "Pnl_Espalier"
        Me.Pnl_Espalier.Size = New System.Drawing.Size(181, 35)
        Me.Pnl_Espalier.TabIndex = 66
        Me.Pnl_Espalier.Visible = False
        'btn_Spalier
        Me.btn_Spalier.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Spalier.BackColor = System.Drawing.Color.Black
        Me.btn_Spalier.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_Spalier.FlatAppearance.BorderSize = 0
        Me.btn_Spalier.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Spalier.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Spalier.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Spalier.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Spalier.ForeColor = System.Drawing.Color.White
        Me.btn_Spalier.Image = My.Resources.Resources.database_process_icon
        Me.btn_Spalier.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Spalier.Location = New System.Drawing.Point(-4, 0)
        Me.btn_Spalier.Name = "btn_Spalier"
        Me.btn_Spalier.Size = New System.Drawing.Size(179, 34)
        Me.btn_Spalier.TabIndex = 73
        Me.btn_Spalier.Text = "Get Data for Cloud"
        Me.btn_Spalier.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Spalier.UseVisualStyleBackColor = False
        'Label94
        Me.Label94.BackColor = System.Drawing.Color.Transparent
        Me.Label94.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label94.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label94.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label94.ForeColor = System.Drawing.Color.White
        Me.Label94.Location = New System.Drawing.Point(146, 146)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(33, 17)
        Me.Label94.TabIndex = 72
        Me.Label94.Text = "F8"
        Me.Label94.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label95
        Me.Label95.BackColor = System.Drawing.Color.Transparent
        Me.Label95.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label95.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label95.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label95.ForeColor = System.Drawing.Color.White
        Me.Label95.Location = New System.Drawing.Point(146, 129)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(33, 17)
        Me.Label95.TabIndex = 71
        Me.Label95.Text = "F7"
        Me.Label95.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label96
        Me.Label96.BackColor = System.Drawing.Color.Transparent
        Me.Label96.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label96.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label96.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label96.ForeColor = System.Drawing.Color.White
        Me.Label96.Location = New System.Drawing.Point(146, 112)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(33, 17)
        Me.Label96.TabIndex = 70
        Me.Label96.Text = "F6"
        Me.Label96.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label97
        Me.Label97.BackColor = System.Drawing.Color.Transparent
        Me.Label97.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label97.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label97.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label97.ForeColor = System.Drawing.Color.White
        Me.Label97.Location = New System.Drawing.Point(146, 95)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(33, 17)
        Me.Label97.TabIndex = 69
        Me.Label97.Text = "F5"
        Me.Label97.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label98
        Me.Label98.BackColor = System.Drawing.Color.Transparent
        Me.Label98.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label98.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label98.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label98.ForeColor = System.Drawing.Color.White
        Me.Label98.Location = New System.Drawing.Point(146, 78)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(33, 17)
        Me.Label98.TabIndex = 68
        Me.Label98.Text = "F4"
        Me.Label98.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label99
        Me.Label99.BackColor = System.Drawing.Color.Transparent
        Me.Label99.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label99.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label99.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label99.ForeColor = System.Drawing.Color.White
        Me.Label99.Location = New System.Drawing.Point(146, 61)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(33, 17)
        Me.Label99.TabIndex = 67
        Me.Label99.Text = "F3"
        Me.Label99.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label100
        Me.Label100.BackColor = System.Drawing.Color.Transparent
        Me.Label100.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label100.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label100.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label100.ForeColor = System.Drawing.Color.White
        Me.Label100.Location = New System.Drawing.Point(146, 44)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(33, 17)
        Me.Label100.TabIndex = 66
        Me.Label100.Text = "F1"
        Me.Label100.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label101
        Me.Label101.BackColor = System.Drawing.Color.Transparent
        Me.Label101.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label101.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label101.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label101.ForeColor = System.Drawing.Color.Teal
        Me.Label101.Location = New System.Drawing.Point(2, 44)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(144, 17)
        Me.Label101.TabIndex = 65
        Me.Label101.Text = "Help                                F1"
        Me.Label101.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label102
        Me.Label102.BackColor = System.Drawing.Color.Transparent
        Me.Label102.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label102.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label102.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label102.ForeColor = System.Drawing.Color.Teal
        Me.Label102.Location = New System.Drawing.Point(2, 146)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(144, 17)
        Me.Label102.TabIndex = 64
        Me.Label102.Text = "Device Master"
        Me.Label102.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label103
        Me.Label103.BackColor = System.Drawing.Color.Transparent
        Me.Label103.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label103.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label103.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label103.ForeColor = System.Drawing.Color.Teal
        Me.Label103.Location = New System.Drawing.Point(2, 129)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(144, 17)
        Me.Label103.TabIndex = 63
        Me.Label103.Text = "Daily Attendance Report"
        Me.Label103.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label104
        Me.Label104.BackColor = System.Drawing.Color.Transparent
        Me.Label104.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label104.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label104.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label104.ForeColor = System.Drawing.Color.Teal
        Me.Label104.Location = New System.Drawing.Point(2, 112)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(144, 17)
        Me.Label104.TabIndex = 62
        Me.Label104.Text = "Leave Entry"
        Me.Label104.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label105
        Me.Label105.BackColor = System.Drawing.Color.Transparent
        Me.Label105.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label105.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label105.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label105.ForeColor = System.Drawing.Color.Teal
        Me.Label105.Location = New System.Drawing.Point(2, 95)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(144, 17)
        Me.Label105.TabIndex = 61
        Me.Label105.Text = "Salary Processing"
        Me.Label105.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label106
        Me.Label106.BackColor = System.Drawing.Color.Transparent
        Me.Label106.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label106.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label106.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label106.ForeColor = System.Drawing.Color.Teal
        Me.Label106.Location = New System.Drawing.Point(2, 78)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(144, 17)
        Me.Label106.TabIndex = 60
        Me.Label106.Text = "Add Manual Punch"
        Me.Label106.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label107
        Me.Label107.BackColor = System.Drawing.Color.Transparent
        Me.Label107.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label107.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label107.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label107.ForeColor = System.Drawing.Color.Teal
        Me.Label107.Location = New System.Drawing.Point(2, 61)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(144, 17)
        Me.Label107.TabIndex = 59
        Me.Label107.Text = "Employee Master "
        Me.Label107.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'pnlHome
        Me.pnlHome.BackColor = System.Drawing.Color.Black
        Me.pnlHome.BackgroundImage = My.Resources.Resources.gradientSmallBlack
        Me.pnlHome.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlHome.Controls.Add(Me.btn_Home)
        Me.pnlHome.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pnlHome.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlHome.Location = New System.Drawing.Point(0, 376)
        Me.pnlHome.Name = "pnlHome"
        Me.pnlHome.Size = New System.Drawing.Size(184, 34)
        Me.pnlHome.TabIndex = 27
        'btn_Home
        Me.btn_Home.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Home.BackColor = System.Drawing.Color.Black
        Me.btn_Home.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_Home.FlatAppearance.BorderSize = 0
        Me.btn_Home.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Home.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Home.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Home.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Home.ForeColor = System.Drawing.Color.White
        Me.btn_Home.Image = My.Resources.Resources.Home_icon__1_
        Me.btn_Home.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Home.Location = New System.Drawing.Point(0, 2)
        Me.btn_Home.Name = "btn_Home"
        Me.btn_Home.Size = New System.Drawing.Size(184, 30)
        Me.btn_Home.TabIndex = 71
        Me.btn_Home.Text = "&Home"
        Me.btn_Home.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Home.UseVisualStyleBackColor = False
        'pnl_MonthlyAttendanceProcess
        Me.pnl_MonthlyAttendanceProcess.BackColor = System.Drawing.Color.Transparent
        Me.pnl_MonthlyAttendanceProcess.BackgroundImage = My.Resources.Resources.gradientSmallBlack
        Me.pnl_MonthlyAttendanceProcess.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnl_MonthlyAttendanceProcess.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_MonthlyAttendanceProcess.Controls.Add(Me.btn_MonthlyAttendance)
        Me.pnl_MonthlyAttendanceProcess.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pnl_MonthlyAttendanceProcess.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnl_MonthlyAttendanceProcess.Location = New System.Drawing.Point(0, 410)
        Me.pnl_MonthlyAttendanceProcess.Name = "pnl_MonthlyAttendanceProcess"
        Me.pnl_MonthlyAttendanceProcess.Size = New System.Drawing.Size(184, 32)
        Me.pnl_MonthlyAttendanceProcess.TabIndex = 26
        'btn_MonthlyAttendance
        Me.btn_MonthlyAttendance.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_MonthlyAttendance.BackColor = System.Drawing.Color.Black
        Me.btn_MonthlyAttendance.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_MonthlyAttendance.FlatAppearance.BorderSize = 0
        Me.btn_MonthlyAttendance.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_MonthlyAttendance.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_MonthlyAttendance.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_MonthlyAttendance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_MonthlyAttendance.ForeColor = System.Drawing.Color.White
        Me.btn_MonthlyAttendance.Image = My.Resources.Resources.monthly
        Me.btn_MonthlyAttendance.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_MonthlyAttendance.Location = New System.Drawing.Point(0, -1)
        Me.btn_MonthlyAttendance.Name = "btn_MonthlyAttendance"
        Me.btn_MonthlyAttendance.Size = New System.Drawing.Size(184, 30)
        Me.btn_MonthlyAttendance.TabIndex = 70
        Me.btn_MonthlyAttendance.Text = "Att. &Process with Salary"
        Me.btn_MonthlyAttendance.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_MonthlyAttendance.UseVisualStyleBackColor = False
        'pnl_Download_Att
        Me.pnl_Download_Att.BackColor = System.Drawing.Color.Transparent
        Me.pnl_Download_Att.BackgroundImage = My.Resources.Resources.gradientSmallBlack
        Me.pnl_Download_Att.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnl_Download_Att.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_Download_Att.Controls.Add(Me.btn_Downloadd_Att)
        Me.pnl_Download_Att.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pnl_Download_Att.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnl_Download_Att.Location = New System.Drawing.Point(0, 442)
        Me.pnl_Download_Att.Name = "pnl_Download_Att"
        Me.pnl_Download_Att.Size = New System.Drawing.Size(184, 32)
        Me.pnl_Download_Att.TabIndex = 20
        'btn_Downloadd_Att
        Me.btn_Downloadd_Att.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Downloadd_Att.BackColor = System.Drawing.Color.Black
        Me.btn_Downloadd_Att.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_Downloadd_Att.FlatAppearance.BorderSize = 0
        Me.btn_Downloadd_Att.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Downloadd_Att.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Downloadd_Att.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Downloadd_Att.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Downloadd_Att.ForeColor = System.Drawing.Color.White
        Me.btn_Downloadd_Att.Image = My.Resources.Resources.Button_Download_icon
        Me.btn_Downloadd_Att.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Downloadd_Att.Location = New System.Drawing.Point(0, -1)
        Me.btn_Downloadd_Att.Name = "btn_Downloadd_Att"
        Me.btn_Downloadd_Att.Size = New System.Drawing.Size(184, 30)
        Me.btn_Downloadd_Att.TabIndex = 4
        Me.btn_Downloadd_Att.Text = "Down&load Punch"
        Me.btn_Downloadd_Att.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Downloadd_Att.UseVisualStyleBackColor = False
        'pnl_Att_Log
        Me.pnl_Att_Log.BackColor = System.Drawing.Color.Black
        Me.pnl_Att_Log.BackgroundImage = CType(resources.GetObject("pnl_Att_Log.BackgroundImage"), System.Drawing.Image)
        Me.pnl_Att_Log.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnl_Att_Log.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_Att_Log.Controls.Add(Me.btn_AttnLogAll)
        Me.pnl_Att_Log.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pnl_Att_Log.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnl_Att_Log.ForeColor = System.Drawing.Color.White
        Me.pnl_Att_Log.Location = New System.Drawing.Point(0, 474)
        Me.pnl_Att_Log.Name = "pnl_Att_Log"
        Me.pnl_Att_Log.Size = New System.Drawing.Size(184, 32)
        Me.pnl_Att_Log.TabIndex = 19
        'btn_AttnLogAll
        Me.btn_AttnLogAll.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_AttnLogAll.BackColor = System.Drawing.Color.Black
        Me.btn_AttnLogAll.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_AttnLogAll.FlatAppearance.BorderSize = 0
        Me.btn_AttnLogAll.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_AttnLogAll.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_AttnLogAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_AttnLogAll.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_AttnLogAll.ForeColor = System.Drawing.Color.White
        Me.btn_AttnLogAll.Image = My.Resources.Resources.rowpunch
        Me.btn_AttnLogAll.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_AttnLogAll.Location = New System.Drawing.Point(0, -1)
        Me.btn_AttnLogAll.Name = "btn_AttnLogAll"
        Me.btn_AttnLogAll.Size = New System.Drawing.Size(184, 30)
        Me.btn_AttnLogAll.TabIndex = 68
        Me.btn_AttnLogAll.Text = "Emp. Wise Manual Pun&ch"
        Me.btn_AttnLogAll.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_AttnLogAll.UseVisualStyleBackColor = False
        'pnlDailyattLog
        Me.pnlDailyattLog.BackColor = System.Drawing.Color.Black
        Me.pnlDailyattLog.BackgroundImage = CType(resources.GetObject("pnlDailyattLog.BackgroundImage"), System.Drawing.Image)
        Me.pnlDailyattLog.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlDailyattLog.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlDailyattLog.Controls.Add(Me.btn_DailyAttLog)
        Me.pnlDailyattLog.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pnlDailyattLog.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlDailyattLog.ForeColor = System.Drawing.Color.White
        Me.pnlDailyattLog.Location = New System.Drawing.Point(0, 506)
        Me.pnlDailyattLog.Name = "pnlDailyattLog"
        Me.pnlDailyattLog.Size = New System.Drawing.Size(184, 32)
        Me.pnlDailyattLog.TabIndex = 18
        'btn_DailyAttLog
        Me.btn_DailyAttLog.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_DailyAttLog.BackColor = System.Drawing.Color.Black
        Me.btn_DailyAttLog.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_DailyAttLog.FlatAppearance.BorderSize = 0
        Me.btn_DailyAttLog.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_DailyAttLog.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_DailyAttLog.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_DailyAttLog.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_DailyAttLog.ForeColor = System.Drawing.Color.White
        Me.btn_DailyAttLog.Image = My.Resources.Resources.daily
        Me.btn_DailyAttLog.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_DailyAttLog.Location = New System.Drawing.Point(0, -1)
        Me.btn_DailyAttLog.Name = "btn_DailyAttLog"
        Me.btn_DailyAttLog.Size = New System.Drawing.Size(184, 30)
        Me.btn_DailyAttLog.TabIndex = 69
        Me.btn_DailyAttLog.Text = "Da&te Wise Manual Punch"
        Me.btn_DailyAttLog.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_DailyAttLog.UseVisualStyleBackColor = False
        'pnlEmployee
        Me.pnlEmployee.BackColor = System.Drawing.Color.Black
        Me.pnlEmployee.BackgroundImage = CType(resources.GetObject("pnlEmployee.BackgroundImage"), System.Drawing.Image)
        Me.pnlEmployee.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlEmployee.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlEmployee.Controls.Add(Me.btn_EmpMaster)
        Me.pnlEmployee.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pnlEmployee.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlEmployee.ForeColor = System.Drawing.Color.White
        Me.pnlEmployee.Location = New System.Drawing.Point(0, 538)
        Me.pnlEmployee.Name = "pnlEmployee"
        Me.pnlEmployee.Size = New System.Drawing.Size(184, 32)
        Me.pnlEmployee.TabIndex = 14
        'btn_EmpMaster
        Me.btn_EmpMaster.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_EmpMaster.BackColor = System.Drawing.Color.Black
        Me.btn_EmpMaster.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_EmpMaster.FlatAppearance.BorderSize = 0
        Me.btn_EmpMaster.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_EmpMaster.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_EmpMaster.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_EmpMaster.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_EmpMaster.ForeColor = System.Drawing.Color.White
        Me.btn_EmpMaster.Image = My.Resources.Resources.user
        Me.btn_EmpMaster.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_EmpMaster.Location = New System.Drawing.Point(0, -1)
        Me.btn_EmpMaster.Name = "btn_EmpMaster"
        Me.btn_EmpMaster.Size = New System.Drawing.Size(184, 30)
        Me.btn_EmpMaster.TabIndex = 66
        Me.btn_EmpMaster.Text = "&Employee Master"
        Me.btn_EmpMaster.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_EmpMaster.UseVisualStyleBackColor = False
        'pnlEmpGroup
        Me.pnlEmpGroup.BackColor = System.Drawing.Color.Black
        Me.pnlEmpGroup.BackgroundImage = CType(resources.GetObject("pnlEmpGroup.BackgroundImage"), System.Drawing.Image)
        Me.pnlEmpGroup.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlEmpGroup.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlEmpGroup.Controls.Add(Me.btn_Category)
        Me.pnlEmpGroup.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pnlEmpGroup.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlEmpGroup.ForeColor = System.Drawing.Color.White
        Me.pnlEmpGroup.Location = New System.Drawing.Point(0, 570)
        Me.pnlEmpGroup.Name = "pnlEmpGroup"
        Me.pnlEmpGroup.Size = New System.Drawing.Size(184, 32)
        Me.pnlEmpGroup.TabIndex = 13
        'btn_Category
        Me.btn_Category.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Category.BackColor = System.Drawing.Color.Black
        Me.btn_Category.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_Category.FlatAppearance.BorderSize = 0
        Me.btn_Category.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Category.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Category.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Category.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Category.ForeColor = System.Drawing.Color.White
        Me.btn_Category.Image = My.Resources.Resources.empgrp
        Me.btn_Category.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Category.Location = New System.Drawing.Point(0, -1)
        Me.btn_Category.Name = "btn_Category"
        Me.btn_Category.Size = New System.Drawing.Size(184, 30)
        Me.btn_Category.TabIndex = 3
        Me.btn_Category.Text = "Employee Group"
        Me.btn_Category.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Category.UseVisualStyleBackColor = False
        'pnl_Release
        Me.pnl_Release.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl_Release.BackColor = System.Drawing.Color.LightSlateGray
        Me.pnl_Release.BackgroundImage = My.Resources.Resources.black_gradient___index
        Me.pnl_Release.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnl_Release.Controls.Add(Me.btn_VideoHelp)
        Me.pnl_Release.Controls.Add(Me.lnkLblRenew)
        Me.pnl_Release.Controls.Add(Me.Label18)
        Me.pnl_Release.Controls.Add(Me.lblDaysLeft)
        Me.pnl_Release.Controls.Add(Me.Label19)
        Me.pnl_Release.Controls.Add(Me.Label22)
        Me.pnl_Release.Controls.Add(Me.lbl_Version)
        Me.pnl_Release.Controls.Add(Me.Label21)
        Me.pnl_Release.Controls.Add(Me.lbl_Subscription)
        Me.pnl_Release.Controls.Add(Me.Label23)
        Me.pnl_Release.Controls.Add(Me.lbl_SerialNo)
        Me.pnl_Release.Controls.Add(Me.Label20)
        Me.pnl_Release.Location = New System.Drawing.Point(1, 607)
        Me.pnl_Release.Name = "pnl_Release"
        Me.pnl_Release.Size = New System.Drawing.Size(992, 42)
        Me.pnl_Release.TabIndex = 257
        Me.pnl_Release.Visible = False
        'btn_VideoHelp
        Me.btn_VideoHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_VideoHelp.BackColor = System.Drawing.Color.Transparent
        Me.btn_VideoHelp.FlatAppearance.BorderSize = 0
        Me.btn_VideoHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_VideoHelp.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_VideoHelp.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btn_VideoHelp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_VideoHelp.Location = New System.Drawing.Point(573, 0)
        Me.btn_VideoHelp.Name = "btn_VideoHelp"
        Me.btn_VideoHelp.Size = New System.Drawing.Size(133, 30)
        Me.btn_VideoHelp.TabIndex = 258
        Me.btn_VideoHelp.Text = "Video Tutorial"
        Me.btn_VideoHelp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_VideoHelp.UseVisualStyleBackColor = False
        Me.btn_VideoHelp.Visible = False
        'lnkLblRenew
        Me.lnkLblRenew.ActiveLinkColor = System.Drawing.Color.DodgerBlue
        Me.lnkLblRenew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnkLblRenew.AutoSize = True
        Me.lnkLblRenew.BackColor = System.Drawing.Color.Transparent
        Me.lnkLblRenew.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkLblRenew.LinkColor = System.Drawing.Color.Yellow
        Me.lnkLblRenew.Location = New System.Drawing.Point(196, 22)
        Me.lnkLblRenew.Name = "lnkLblRenew"
        Me.lnkLblRenew.Size = New System.Drawing.Size(130, 14)
        Me.lnkLblRenew.TabIndex = 256
        Me.lnkLblRenew.TabStop = True
        Me.lnkLblRenew.Text = "Renew Support Pack :"
        'Label18
        Me.Label18.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.Label18.Location = New System.Drawing.Point(3, 2)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(100, 14)
        Me.Label18.TabIndex = 7
        Me.Label18.Text = "Current Version :"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'lblDaysLeft
        Me.lblDaysLeft.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblDaysLeft.AutoSize = True
        Me.lblDaysLeft.BackColor = System.Drawing.Color.Transparent
        Me.lblDaysLeft.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDaysLeft.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblDaysLeft.Location = New System.Drawing.Point(323, 22)
        Me.lblDaysLeft.Name = "lblDaysLeft"
        Me.lblDaysLeft.Size = New System.Drawing.Size(98, 14)
        Me.lblDaysLeft.TabIndex = 244
        Me.lblDaysLeft.Text = "Expires in 0 Days"
        Me.lblDaysLeft.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'Label19
        Me.Label19.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.Label19.Location = New System.Drawing.Point(3, 22)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(99, 14)
        Me.Label19.TabIndex = 242
        Me.Label19.Text = "Software Sr No :"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'Label22
        Me.Label22.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.White
        Me.Label22.Location = New System.Drawing.Point(799, 20)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(182, 14)
        Me.Label22.TabIndex = 253
        Me.Label22.Text = "support@vendor.example"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'lbl_Version
        Me.lbl_Version.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_Version.AutoSize = True
        Me.lbl_Version.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Version.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Version.ForeColor = System.Drawing.Color.White
        Me.lbl_Version.Location = New System.Drawing.Point(103, 2)
        Me.lbl_Version.Name = "lbl_Version"
        Me.lbl_Version.Size = New System.Drawing.Size(25, 14)
        Me.lbl_Version.TabIndex = 241
        Me.lbl_Version.Text = "1.0"
        Me.lbl_Version.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'Label21
        Me.Label21.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.White
        Me.Label21.Location = New System.Drawing.Point(799, 3)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(190, 14)
        Me.Label21.TabIndex = 251
        Me.Label21.Text = "5550100100, 5550100101"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'lbl_Subscription
        Me.lbl_Subscription.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_Subscription.AutoSize = True
        Me.lbl_Subscription.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Subscription.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Subscription.ForeColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.lbl_Subscription.Location = New System.Drawing.Point(196, 2)
        Me.lbl_Subscription.Name = "lbl_Subscription"
        Me.lbl_Subscription.Size = New System.Drawing.Size(346, 14)
        Me.lbl_Subscription.TabIndex = 243
        Me.lbl_Subscription.Text = "Subscription Status :  Perpetual (Valid to use till life of device)"
        Me.lbl_Subscription.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'Label23
        Me.Label23.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.Label23.Location = New System.Drawing.Point(719, 21)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(77, 14)
        Me.Label23.TabIndex = 252
        Me.Label23.Text = "Email Id      :"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'lbl_SerialNo
        Me.lbl_SerialNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_SerialNo.AutoSize = True
        Me.lbl_SerialNo.BackColor = System.Drawing.Color.Transparent
        Me.lbl_SerialNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_SerialNo.ForeColor = System.Drawing.Color.White
        Me.lbl_SerialNo.Location = New System.Drawing.Point(103, 22)
        Me.lbl_SerialNo.Name = "lbl_SerialNo"
        Me.lbl_SerialNo.Size = New System.Drawing.Size(39, 14)
        Me.lbl_SerialNo.TabIndex = 243
        Me.lbl_SerialNo.Text = "Demo"
        Me.lbl_SerialNo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'Label20
        Me.Label20.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.Label20.Location = New System.Drawing.Point(719, 3)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(80, 14)
        Me.Label20.TabIndex = 245
        Me.Label20.Text = "Support Call :"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'pnlTop
        Me.pnlTop.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlTop.BackColor = System.Drawing.Color.Black
        Me.pnlTop.BackgroundImage = My.Resources.Resources.black_gradient___index
        Me.pnlTop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlTop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTop.Controls.Add(Me.pnl_Login)
        Me.pnlTop.Controls.Add(Me.PictureBox1)
        Me.pnlTop.Location = New System.Drawing.Point(185, 1)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(808, 46)
        Me.pnlTop.TabIndex = 7
        'pnl_Login
        Me.pnl_Login.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl_Login.BackColor = System.Drawing.Color.Transparent
        Me.pnl_Login.ColumnCount = 5
        Me.pnl_Login.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.pnl_Login.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.pnl_Login.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.pnl_Login.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.pnl_Login.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 95.0!))
        Me.pnl_Login.Controls.Add(Me.lbl_login_Time, 3, 0)
        Me.pnl_Login.Controls.Add(Me.Lnk_LogOut, 4, 0)
        Me.pnl_Login.Controls.Add(Me.Label2, 0, 0)
        Me.pnl_Login.Controls.Add(Me.Label5, 2, 0)
        Me.pnl_Login.Controls.Add(Me.lbl_User_Name, 1, 0)
        Me.pnl_Login.Location = New System.Drawing.Point(364, 14)
        Me.pnl_Login.Name = "pnl_Login"
        Me.pnl_Login.RowCount = 1
        Me.pnl_Login.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.pnl_Login.Size = New System.Drawing.Size(428, 24)
        Me.pnl_Login.TabIndex = 5
        'lbl_login_Time
        Me.lbl_login_Time.AutoSize = True
        Me.lbl_login_Time.BackColor = System.Drawing.Color.Transparent
        Me.lbl_login_Time.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_login_Time.ForeColor = System.Drawing.Color.Green
        Me.lbl_login_Time.Location = New System.Drawing.Point(259, 0)
        Me.lbl_login_Time.Name = "lbl_login_Time"
        Me.lbl_login_Time.Size = New System.Drawing.Size(71, 14)
        Me.lbl_login_Time.TabIndex = 4
        Me.lbl_login_Time.Text = "Login  Time"
        Me.lbl_login_Time.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Lnk_LogOut
        Me.Lnk_LogOut.AutoSize = True
        Me.Lnk_LogOut.BackColor = System.Drawing.Color.Transparent
        Me.Lnk_LogOut.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lnk_LogOut.LinkColor = System.Drawing.Color.Red
        Me.Lnk_LogOut.Location = New System.Drawing.Point(336, 0)
        Me.Lnk_LogOut.Name = "Lnk_LogOut"
        Me.Lnk_LogOut.Size = New System.Drawing.Size(60, 18)
        Me.Lnk_LogOut.TabIndex = 4
        Me.Lnk_LogOut.TabStop = True
        Me.Lnk_LogOut.Text = "Log Out"
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 14)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Login User:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label5
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(182, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(71, 14)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Login Time:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'lbl_User_Name
        Me.lbl_User_Name.AutoSize = True
        Me.lbl_User_Name.BackColor = System.Drawing.Color.Transparent
        Me.lbl_User_Name.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_User_Name.ForeColor = System.Drawing.Color.Green
        Me.lbl_User_Name.Location = New System.Drawing.Point(77, 0)
        Me.lbl_User_Name.Name = "lbl_User_Name"
        Me.lbl_User_Name.Size = New System.Drawing.Size(99, 14)
        Me.lbl_User_Name.TabIndex = 2
        Me.lbl_User_Name.Text = "Login User Name"
        Me.lbl_User_Name.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'PictureBox1
        Me.PictureBox1.Image = My.Resources.Resources.DalrabexLogo
        Me.PictureBox1.Location = New System.Drawing.Point(4, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(196, 42)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 3
        Me.PictureBox1.TabStop = False
        'pnlBottom
        Me.pnlBottom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlBottom.BackColor = System.Drawing.Color.LightSlateGray
        Me.pnlBottom.BackgroundImage = My.Resources.Resources.black_gradient___index
        Me.pnlBottom.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlBottom.Controls.Add(Me.LinkLabel_newRelease)
        Me.pnlBottom.Controls.Add(Me.btn_ShowHide)
        Me.pnlBottom.Controls.Add(Me.Label1)
        Me.pnlBottom.Location = New System.Drawing.Point(1, 650)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(992, 23)
        Me.pnlBottom.TabIndex = 6
        'LinkLabel_newRelease
        Me.LinkLabel_newRelease.ActiveLinkColor = System.Drawing.Color.DodgerBlue
        Me.LinkLabel_newRelease.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel_newRelease.AutoSize = True
        Me.LinkLabel_newRelease.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel_newRelease.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel_newRelease.LinkColor = System.Drawing.SystemColors.Highlight
        Me.LinkLabel_newRelease.Location = New System.Drawing.Point(723, 4)
        Me.LinkLabel_newRelease.Name = "LinkLabel_newRelease"
        Me.LinkLabel_newRelease.Size = New System.Drawing.Size(160, 14)
        Me.LinkLabel_newRelease.TabIndex = 255
        Me.LinkLabel_newRelease.TabStop = True
        Me.LinkLabel_newRelease.Text = "Click here to update version"
        Me.LinkLabel_newRelease.Visible = False
        'btn_ShowHide
        Me.btn_ShowHide.BackColor = System.Drawing.Color.Transparent
        Me.btn_ShowHide.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_ShowHide.FlatAppearance.BorderSize = 0
        Me.btn_ShowHide.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
        Me.btn_ShowHide.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
        Me.btn_ShowHide.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_ShowHide.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_ShowHide.ForeColor = System.Drawing.Color.CadetBlue
        Me.btn_ShowHide.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_ShowHide.Location = New System.Drawing.Point(-1, -1)
        Me.btn_ShowHide.Name = "btn_ShowHide"
        Me.btn_ShowHide.Size = New System.Drawing.Size(152, 21)
        Me.btn_ShowHide.TabIndex = 3
        Me.btn_ShowHide.Text = "Hide Quick Link <<"
        Me.btn_ShowHide.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_ShowHide.UseVisualStyleBackColor = False
        'Label1
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(5, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(983, 15)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Copyright © 2012-2013 Northwind Systems. All rights reserved"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'ProjectsToolStripMenuItem
        Me.ProjectsToolStripMenuItem.Image = CType(resources.GetObject("ProjectsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ProjectsToolStripMenuItem.Name = "ProjectsToolStripMenuItem"
        Me.ProjectsToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.ProjectsToolStripMenuItem.Text = "&Projects"
        'GroupsToolStripMenuItem
        Me.GroupsToolStripMenuItem.Image = CType(resources.GetObject("GroupsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.GroupsToolStripMenuItem.Name = "GroupsToolStripMenuItem"
        Me.GroupsToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.GroupsToolStripMenuItem.Text = "&Groups"
        'GroupProjectsToolStripMenuItem
        Me.GroupProjectsToolStripMenuItem.Image = CType(resources.GetObject("GroupProjectsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.GroupProjectsToolStripMenuItem.Name = "GroupProjectsToolStripMenuItem"
        Me.GroupProjectsToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.GroupProjectsToolStripMenuItem.Text = "Group Project&s"
        'RolesToolStripMenuItem
        Me.RolesToolStripMenuItem.Image = CType(resources.GetObject("RolesToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RolesToolStripMenuItem.Name = "RolesToolStripMenuItem"
        Me.RolesToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.RolesToolStripMenuItem.Text = "&Roles"
        'UsersToolStripMenuItem
        Me.UsersToolStripMenuItem.Image = CType(resources.GetObject("UsersToolStripMenuItem.Image"), System.Drawing.Image)
        Me.UsersToolStripMenuItem.Name = "UsersToolStripMenuItem"
        Me.UsersToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.UsersToolStripMenuItem.Text = "&Users"
        'pasteToolStripMenuItem
        Me.pasteToolStripMenuItem.Image = CType(resources.GetObject("pasteToolStripMenuItem.Image"), System.Drawing.Image)
        Me.pasteToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.pasteToolStripMenuItem.Name = "pasteToolStripMenuItem"
        Me.pasteToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.pasteToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.pasteToolStripMenuItem.Text = "&Paste"
        'copyToolStripMenuItem
        Me.copyToolStripMenuItem.Image = CType(resources.GetObject("copyToolStripMenuItem.Image"), System.Drawing.Image)
        Me.copyToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.copyToolStripMenuItem.Name = "copyToolStripMenuItem"
        Me.copyToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.copyToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.copyToolStripMenuItem.Text = "&Copy"
        'newToolStripMenuItem
        Me.newToolStripMenuItem.Image = CType(resources.GetObject("newToolStripMenuItem.Image"), System.Drawing.Image)
        Me.newToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.newToolStripMenuItem.Name = "newToolStripMenuItem"
        Me.newToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.newToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.newToolStripMenuItem.Text = "&New"
        'cutToolStripMenuItem
        Me.cutToolStripMenuItem.Image = CType(resources.GetObject("cutToolStripMenuItem.Image"), System.Drawing.Image)
        Me.cutToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cutToolStripMenuItem.Name = "cutToolStripMenuItem"
        Me.cutToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.cutToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.cutToolStripMenuItem.Text = "Cu&t"
        'undoToolStripMenuItem
        Me.undoToolStripMenuItem.Image = CType(resources.GetObject("undoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.undoToolStripMenuItem.Name = "undoToolStripMenuItem"
        Me.undoToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.undoToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.undoToolStripMenuItem.Text = "&Undo"
        'AddToolStripMenuItem
        Me.AddToolStripMenuItem.Image = CType(resources.GetObject("AddToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AddToolStripMenuItem.Name = "AddToolStripMenuItem"
        Me.AddToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.AddToolStripMenuItem.Text = "&Add"
        'UpdateToolStripMenuItem
        Me.UpdateToolStripMenuItem.Image = CType(resources.GetObject("UpdateToolStripMenuItem.Image"), System.Drawing.Image)
        Me.UpdateToolStripMenuItem.Name = "UpdateToolStripMenuItem"
        Me.UpdateToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.UpdateToolStripMenuItem.Text = "&Update"
        'DeleteToolStripMenuItem
        Me.DeleteToolStripMenuItem.Image = CType(resources.GetObject("DeleteToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.DeleteToolStripMenuItem.Text = "&Delete"
        'PopupNotifier_release
        Me.PopupNotifier_release.BodyColor = System.Drawing.Color.Black
        Me.PopupNotifier_release.ContentColor = System.Drawing.Color.Green
        Me.PopupNotifier_release.ContentFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PopupNotifier_release.ContentText = Nothing
        Me.PopupNotifier_release.HeaderColor = System.Drawing.Color.Silver
        Me.PopupNotifier_release.HeaderHeight = 20
        Me.PopupNotifier_release.Image = CType(resources.GetObject("PopupNotifier_release.Image"), System.Drawing.Image)
        Me.PopupNotifier_release.OptionsMenu = Nothing
        Me.PopupNotifier_release.Size = New System.Drawing.Size(310, 120)
        Me.PopupNotifier_release.TitleFont = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PopupNotifier_release.TitleText = "A new update is available for DalraBex’s which contained bug fixes and performance " & _
            "improvements and also new features functionality."
        'Timer_VidoHelp
        Me.Timer_VidoHelp.Enabled = True
        Me.Timer_VidoHelp.Interval = 700
        'TimeMain
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(16, Byte), Integer), CType(CType(16, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(994, 672)
        Me.Controls.Add(Me.pnl_Release)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.pnlNavigationBackground)
        Me.Controls.Add(Me.pnlMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "TimeMain"
        Me.Opacity = 0.97R
        Me.Text = "DalraBex Attendance"
        Me.TransparencyKey = System.Drawing.Color.WhiteSmoke
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlMain.ResumeLayout(False)
        CType(Me.AxFP_CLOCK, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlShortKey.ResumeLayout(False)
        Me.pnlNavigationBackground.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.pnl_autodownload.ResumeLayout(False)
        Me.pnl_OracleConfig.ResumeLayout(False)
        Me.pnl_FTPConfig.ResumeLayout(False)
        Me.Pnl_ManualOracle.ResumeLayout(False)
        Me.Pnl_ManualFtp.ResumeLayout(False)
        Me.Pnl_Espalier.ResumeLayout(False)
        Me.pnlHome.ResumeLayout(False)
        Me.pnl_MonthlyAttendanceProcess.ResumeLayout(False)
        Me.pnl_Download_Att.ResumeLayout(False)
        Me.pnl_Att_Log.ResumeLayout(False)
        Me.pnlDailyattLog.ResumeLayout(False)
        Me.pnlEmployee.ResumeLayout(False)
        Me.pnlEmpGroup.ResumeLayout(False)
        Me.pnl_Release.ResumeLayout(False)
        Me.pnl_Release.PerformLayout()
        Me.pnlTop.ResumeLayout(False)
        Me.pnl_Login.ResumeLayout(False)
        Me.pnl_Login.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlBottom.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
