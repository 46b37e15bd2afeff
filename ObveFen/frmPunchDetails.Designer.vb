<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPunchDetails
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPunchDetails))
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnMinimise = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.btn_Go = New System.Windows.Forms.Button()
        Me.TB_ControlMain = New System.Windows.Forms.TabControl()
        Me.tp_Device = New System.Windows.Forms.TabPage()
        Me.chk_All = New System.Windows.Forms.CheckBox()
        Me.dgvDev = New CustomGridView.CustomGridView.CustomGridView(Me.components)
        Me.lbl_TotDev = New System.Windows.Forms.Label()
        Me.lbl_SearchDev = New System.Windows.Forms.Label()
        Me.txt_SearchDev = New System.Windows.Forms.TextBox()
        Me.btn_DevClear = New System.Windows.Forms.Button()
        Me.tp_Punch = New System.Windows.Forms.TabPage()
        Me.dgvPunch = New CustomGridView.CustomGridView.CustomGridView(Me.components)
        Me.lblSearchOn = New System.Windows.Forms.Label()
        Me.lblTotRecs = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.dtp_ReportDateTo = New System.Windows.Forms.DateTimePicker()
        Me.dtp_ReportDate = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlHeader.SuspendLayout()
        Me.TB_ControlMain.SuspendLayout()
        Me.tp_Device.SuspendLayout()
        CType(Me.dgvDev, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tp_Punch.SuspendLayout()
        CType(Me.dgvPunch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlHeader
        '
        Me.pnlHeader.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.pnlHeader.Controls.Add(Me.Label1)
        Me.pnlHeader.Controls.Add(Me.btnMinimise)
        Me.pnlHeader.Controls.Add(Me.btnExit)
        Me.pnlHeader.Controls.Add(Me.btnRefresh)
        Me.pnlHeader.Controls.Add(Me.btn_Go)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(1072, 34)
        Me.pnlHeader.TabIndex = 129
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.Control
        Me.Label1.Location = New System.Drawing.Point(6, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(140, 19)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Attendance Details"
        '
        'btnMinimise
        '
        Me.btnMinimise.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMinimise.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnMinimise.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMinimise.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMinimise.ForeColor = System.Drawing.Color.White
        Me.btnMinimise.Image = CType(resources.GetObject("btnMinimise.Image"), System.Drawing.Image)
        Me.btnMinimise.Location = New System.Drawing.Point(1005, 2)
        Me.btnMinimise.Name = "btnMinimise"
        Me.btnMinimise.Size = New System.Drawing.Size(31, 30)
        Me.btnMinimise.TabIndex = 4
        Me.btnMinimise.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnExit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExit.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.ForeColor = System.Drawing.Color.White
        Me.btnExit.Image = CType(resources.GetObject("btnExit.Image"), System.Drawing.Image)
        Me.btnExit.Location = New System.Drawing.Point(1038, 2)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(31, 30)
        Me.btnExit.TabIndex = 3
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'btnRefresh
        '
        Me.btnRefresh.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnRefresh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRefresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRefresh.ForeColor = System.Drawing.Color.White
        Me.btnRefresh.Image = CType(resources.GetObject("btnRefresh.Image"), System.Drawing.Image)
        Me.btnRefresh.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRefresh.Location = New System.Drawing.Point(921, 2)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(86, 30)
        Me.btnRefresh.TabIndex = 139
        Me.btnRefresh.Text = "&Refresh"
        Me.btnRefresh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRefresh.UseVisualStyleBackColor = False
        '
        'btn_Go
        '
        Me.btn_Go.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_Go.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Go.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Go.ForeColor = System.Drawing.Color.White
        Me.btn_Go.Image = CType(resources.GetObject("btn_Go.Image"), System.Drawing.Image)
        Me.btn_Go.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Go.Location = New System.Drawing.Point(833, 2)
        Me.btn_Go.Name = "btn_Go"
        Me.btn_Go.Size = New System.Drawing.Size(86, 30)
        Me.btn_Go.TabIndex = 130
        Me.btn_Go.Text = "&View"
        Me.btn_Go.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Go.UseVisualStyleBackColor = False
        '
        'TB_ControlMain
        '
        Me.TB_ControlMain.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.TB_ControlMain.Controls.Add(Me.tp_Device)
        Me.TB_ControlMain.Controls.Add(Me.tp_Punch)
        Me.TB_ControlMain.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TB_ControlMain.Location = New System.Drawing.Point(3, 67)
        Me.TB_ControlMain.Name = "TB_ControlMain"
        Me.TB_ControlMain.SelectedIndex = 0
        Me.TB_ControlMain.Size = New System.Drawing.Size(1066, 615)
        Me.TB_ControlMain.TabIndex = 152
        '
        'tp_Device
        '
        Me.tp_Device.Controls.Add(Me.chk_All)
        Me.tp_Device.Controls.Add(Me.dgvDev)
        Me.tp_Device.Controls.Add(Me.lbl_TotDev)
        Me.tp_Device.Controls.Add(Me.lbl_SearchDev)
        Me.tp_Device.Controls.Add(Me.txt_SearchDev)
        Me.tp_Device.Controls.Add(Me.btn_DevClear)
        Me.tp_Device.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tp_Device.Location = New System.Drawing.Point(4, 26)
        Me.tp_Device.Name = "tp_Device"
        Me.tp_Device.Padding = New System.Windows.Forms.Padding(3)
        Me.tp_Device.Size = New System.Drawing.Size(1058, 585)
        Me.tp_Device.TabIndex = 0
        Me.tp_Device.Text = " Device Detail     "
        Me.tp_Device.UseVisualStyleBackColor = True
        '
        'chk_All
        '
        Me.chk_All.AutoSize = True
        Me.chk_All.BackColor = System.Drawing.Color.Transparent
        Me.chk_All.Checked = True
        Me.chk_All.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_All.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_All.Location = New System.Drawing.Point(12, 39)
        Me.chk_All.Name = "chk_All"
        Me.chk_All.Size = New System.Drawing.Size(15, 14)
        Me.chk_All.TabIndex = 109
        Me.chk_All.UseVisualStyleBackColor = False
        '
        'dgvDev
        '
        Me.dgvDev.AllowUserToAddRows = False
        Me.dgvDev.AllowUserToDeleteRows = False
        Me.dgvDev.BackgroundColor = System.Drawing.Color.SeaShell
        Me.dgvDev.CellBackgroundColor = System.Drawing.Color.SeaShell
        Me.dgvDev.CellEditColorAfter = System.Drawing.Color.SeaShell
        Me.dgvDev.CellEditColorBegin = System.Drawing.Color.SeaShell
        Me.dgvDev.CellForeColor = System.Drawing.Color.White
        Me.dgvDev.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDev.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.dgvDev.GridDateFormat = Nothing
        Me.dgvDev.Location = New System.Drawing.Point(3, 34)
        Me.dgvDev.Name = "dgvDev"
        Me.dgvDev.RowHeadersVisible = False
        Me.dgvDev.Size = New System.Drawing.Size(1052, 548)
        Me.dgvDev.TabIndex = 110
        '
        'lbl_TotDev
        '
        Me.lbl_TotDev.AutoSize = True
        Me.lbl_TotDev.BackColor = System.Drawing.Color.Transparent
        Me.lbl_TotDev.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_TotDev.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbl_TotDev.Location = New System.Drawing.Point(795, 11)
        Me.lbl_TotDev.Name = "lbl_TotDev"
        Me.lbl_TotDev.Size = New System.Drawing.Size(51, 13)
        Me.lbl_TotDev.TabIndex = 108
        Me.lbl_TotDev.Text = "Tot Dev"
        '
        'lbl_SearchDev
        '
        Me.lbl_SearchDev.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_SearchDev.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_SearchDev.ForeColor = System.Drawing.Color.Black
        Me.lbl_SearchDev.Location = New System.Drawing.Point(141, 9)
        Me.lbl_SearchDev.Name = "lbl_SearchDev"
        Me.lbl_SearchDev.Size = New System.Drawing.Size(179, 14)
        Me.lbl_SearchDev.TabIndex = 107
        Me.lbl_SearchDev.Text = "Search"
        '
        'txt_SearchDev
        '
        Me.txt_SearchDev.Location = New System.Drawing.Point(35, 6)
        Me.txt_SearchDev.Name = "txt_SearchDev"
        Me.txt_SearchDev.Size = New System.Drawing.Size(100, 22)
        Me.txt_SearchDev.TabIndex = 106
        '
        'btn_DevClear
        '
        Me.btn_DevClear.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_DevClear.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_DevClear.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_DevClear.ForeColor = System.Drawing.Color.Red
        Me.btn_DevClear.Location = New System.Drawing.Point(6, 6)
        Me.btn_DevClear.Name = "btn_DevClear"
        Me.btn_DevClear.Size = New System.Drawing.Size(23, 22)
        Me.btn_DevClear.TabIndex = 105
        Me.btn_DevClear.Text = "X"
        Me.btn_DevClear.UseVisualStyleBackColor = False
        '
        'tp_Punch
        '
        Me.tp_Punch.Controls.Add(Me.dgvPunch)
        Me.tp_Punch.Controls.Add(Me.lblSearchOn)
        Me.tp_Punch.Controls.Add(Me.lblTotRecs)
        Me.tp_Punch.Controls.Add(Me.Label5)
        Me.tp_Punch.Controls.Add(Me.txtSearch)
        Me.tp_Punch.Controls.Add(Me.Button1)
        Me.tp_Punch.Location = New System.Drawing.Point(4, 26)
        Me.tp_Punch.Name = "tp_Punch"
        Me.tp_Punch.Padding = New System.Windows.Forms.Padding(3)
        Me.tp_Punch.Size = New System.Drawing.Size(1058, 585)
        Me.tp_Punch.TabIndex = 1
        Me.tp_Punch.Text = " Punch Detail     "
        Me.tp_Punch.UseVisualStyleBackColor = True
        '
        'dgvPunch
        '
        Me.dgvPunch.AllowUserToAddRows = False
        Me.dgvPunch.AllowUserToDeleteRows = False
        Me.dgvPunch.BackgroundColor = System.Drawing.Color.SeaShell
        Me.dgvPunch.CellBackgroundColor = System.Drawing.Color.RoyalBlue
        Me.dgvPunch.CellEditColorAfter = System.Drawing.Color.DarkGray
        Me.dgvPunch.CellEditColorBegin = System.Drawing.Color.Chocolate
        Me.dgvPunch.CellForeColor = System.Drawing.Color.White
        Me.dgvPunch.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPunch.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.dgvPunch.GridDateFormat = Nothing
        Me.dgvPunch.Location = New System.Drawing.Point(3, 34)
        Me.dgvPunch.Name = "dgvPunch"
        Me.dgvPunch.RowHeadersVisible = False
        Me.dgvPunch.Size = New System.Drawing.Size(1052, 548)
        Me.dgvPunch.TabIndex = 147
        '
        'lblSearchOn
        '
        Me.lblSearchOn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSearchOn.Location = New System.Drawing.Point(152, 8)
        Me.lblSearchOn.Name = "lblSearchOn"
        Me.lblSearchOn.Size = New System.Drawing.Size(228, 19)
        Me.lblSearchOn.TabIndex = 146
        Me.lblSearchOn.Text = "Search On : "
        '
        'lblTotRecs
        '
        Me.lblTotRecs.AutoSize = True
        Me.lblTotRecs.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotRecs.ForeColor = System.Drawing.Color.Green
        Me.lblTotRecs.Location = New System.Drawing.Point(855, 10)
        Me.lblTotRecs.Name = "lblTotRecs"
        Me.lblTotRecs.Size = New System.Drawing.Size(15, 15)
        Me.lblTotRecs.TabIndex = 145
        Me.lblTotRecs.Text = "0"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Green
        Me.Label5.Location = New System.Drawing.Point(755, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(108, 15)
        Me.Label5.TabIndex = 144
        Me.Label5.Text = "Total Records : "
        '
        'txtSearch
        '
        Me.txtSearch.Location = New System.Drawing.Point(35, 6)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(100, 22)
        Me.txtSearch.TabIndex = 107
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Red
        Me.Button1.Location = New System.Drawing.Point(6, 6)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(23, 22)
        Me.Button1.TabIndex = 106
        Me.Button1.Text = "X"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'dtp_ReportDateTo
        '
        Me.dtp_ReportDateTo.CustomFormat = "dd/MM/yyyy"
        Me.dtp_ReportDateTo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp_ReportDateTo.Location = New System.Drawing.Point(198, 39)
        Me.dtp_ReportDateTo.Name = "dtp_ReportDateTo"
        Me.dtp_ReportDateTo.Size = New System.Drawing.Size(104, 22)
        Me.dtp_ReportDateTo.TabIndex = 151
        '
        'dtp_ReportDate
        '
        Me.dtp_ReportDate.CustomFormat = "dd/MM/yyyy"
        Me.dtp_ReportDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp_ReportDate.Location = New System.Drawing.Point(89, 39)
        Me.dtp_ReportDate.Name = "dtp_ReportDate"
        Me.dtp_ReportDate.Size = New System.Drawing.Size(103, 22)
        Me.dtp_ReportDate.TabIndex = 150
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 15)
        Me.Label2.TabIndex = 149
        Me.Label2.Text = "Select Period"
        '
        'frmPunchDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1072, 681)
        Me.Controls.Add(Me.TB_ControlMain)
        Me.Controls.Add(Me.dtp_ReportDateTo)
        Me.Controls.Add(Me.dtp_ReportDate)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.pnlHeader)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmPunchDetails"
        Me.Text = "frmPunchDetails"
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        Me.TB_ControlMain.ResumeLayout(False)
        Me.tp_Device.ResumeLayout(False)
        Me.tp_Device.PerformLayout()
        CType(Me.dgvDev, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tp_Punch.ResumeLayout(False)
        Me.tp_Punch.PerformLayout()
        CType(Me.dgvPunch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlHeader As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnMinimise As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents btn_Go As System.Windows.Forms.Button
    Friend WithEvents TB_ControlMain As System.Windows.Forms.TabControl
    Friend WithEvents tp_Device As System.Windows.Forms.TabPage
    Friend WithEvents chk_All As System.Windows.Forms.CheckBox
    Friend WithEvents dgvDev As CustomGridView.CustomGridView.CustomGridView
    Friend WithEvents lbl_TotDev As System.Windows.Forms.Label
    Friend WithEvents lbl_SearchDev As System.Windows.Forms.Label
    Private WithEvents txt_SearchDev As System.Windows.Forms.TextBox
    Friend WithEvents btn_DevClear As System.Windows.Forms.Button
    Friend WithEvents tp_Punch As System.Windows.Forms.TabPage
    Friend WithEvents dgvPunch As CustomGridView.CustomGridView.CustomGridView
    Friend WithEvents lblSearchOn As System.Windows.Forms.Label
    Friend WithEvents lblTotRecs As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Private WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents dtp_ReportDateTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtp_ReportDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
