<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_RosterAssign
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.pnl_Header = New System.Windows.Forms.Panel()
        Me.lbl_Header = New System.Windows.Forms.Label()
        Me.btn_Save = New System.Windows.Forms.Button()
        Me.btn_Apply = New System.Windows.Forms.Button()
        Me.btn_Exit = New System.Windows.Forms.Button()
        Me.lbl_Roster = New System.Windows.Forms.Label()
        Me.ddl_Roster = New CustomComboBox()
        Me.lbl_Name = New System.Windows.Forms.Label()
        Me.txt_Name = New CustomTextBox.CustomTextBox(Me.components)
        Me.lbl_EmpGroup = New System.Windows.Forms.Label()
        Me.ddl_EmpGroup = New CustomComboBox()
        Me.lbl_ShiftGroup = New System.Windows.Forms.Label()
        Me.ddl_ShiftGroup = New CustomComboBox()
        Me.lbl_Start = New System.Windows.Forms.Label()
        Me.dtp_Start = New System.Windows.Forms.DateTimePicker()
        Me.lbl_End = New System.Windows.Forms.Label()
        Me.dtp_End = New System.Windows.Forms.DateTimePicker()
        Me.lbl_WeeklyOff_I = New System.Windows.Forms.Label()
        Me.ddl_WeeklyOff_I = New CustomComboBox()
        Me.lbl_WeeklyOff_II = New System.Windows.Forms.Label()
        Me.ddl_WeeklyOff_II = New CustomComboBox()
        Me.lbl_Pattern = New System.Windows.Forms.Label()
        Me.ddl_Pattern = New CustomComboBox()
        Me.lbl_OnDays = New System.Windows.Forms.Label()
        Me.txt_OnDays = New CustomTextBox.CustomTextBox(Me.components)
        Me.chk_All = New System.Windows.Forms.CheckBox()
        Me.dgv_Employee = New CustomGridView.CustomGridView.CustomGridView(Me.components)
        Me.ep = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.SuspendLayout()
        '
        'pnl_Header
        '
        Me.pnl_Header.BackColor = System.Drawing.Color.FromArgb(64, 64, 64)
        Me.pnl_Header.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_Header.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl_Header.Name = "pnl_Header"
        Me.pnl_Header.Size = New System.Drawing.Size(760, 32)
        Me.pnl_Header.TabIndex = 90
        Me.lbl_Header.AutoSize = True
        Me.lbl_Header.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lbl_Header.ForeColor = System.Drawing.Color.White
        Me.lbl_Header.Location = New System.Drawing.Point(3, 5)
        Me.lbl_Header.Name = "lbl_Header"
        Me.lbl_Header.Text = "Roster Scheduler"
        '
        'btn_Save
        '
        Me.btn_Save.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.btn_Save.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Save.ForeColor = System.Drawing.Color.White
        Me.btn_Save.Image = Global.DalraBex.My.Resources.Resources.Save_icon
        Me.btn_Save.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Save.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Save.Location = New System.Drawing.Point(514, 0)
        Me.btn_Save.Name = "btn_Save"
        Me.btn_Save.Size = New System.Drawing.Size(80, 30)
        Me.btn_Save.TabIndex = 80
        Me.btn_Save.Text = "&Save Roster"
        '
        'btn_Apply
        '
        Me.btn_Apply.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.btn_Apply.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Apply.ForeColor = System.Drawing.Color.White
        Me.btn_Apply.Image = Global.DalraBex.My.Resources.Resources.Ok_icon
        Me.btn_Apply.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Apply.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Apply.Location = New System.Drawing.Point(596, 0)
        Me.btn_Apply.Name = "btn_Apply"
        Me.btn_Apply.Size = New System.Drawing.Size(80, 30)
        Me.btn_Apply.TabIndex = 81
        Me.btn_Apply.Text = "&Apply"
        '
        'btn_Exit
        '
        Me.btn_Exit.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.btn_Exit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Exit.ForeColor = System.Drawing.Color.White
        Me.btn_Exit.Image = Global.DalraBex.My.Resources.Resources.close
        Me.btn_Exit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Exit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Exit.Location = New System.Drawing.Point(678, 0)
        Me.btn_Exit.Name = "btn_Exit"
        Me.btn_Exit.Size = New System.Drawing.Size(80, 30)
        Me.btn_Exit.TabIndex = 82
        Me.btn_Exit.Text = "E&xit"
        '
        'lbl_Roster
        '
        Me.lbl_Roster.Location = New System.Drawing.Point(16, 51)
        Me.lbl_Roster.Name = "lbl_Roster"
        Me.lbl_Roster.Size = New System.Drawing.Size(110, 17)
        Me.lbl_Roster.Text = "Roster"
        '
        'ddl_Roster
        '
        Me.ddl_Roster.Location = New System.Drawing.Point(130, 48)
        Me.ddl_Roster.Name = "ddl_Roster"
        Me.ddl_Roster.Size = New System.Drawing.Size(210, 21)
        Me.ddl_Roster.TabIndex = 0
        Me.ddl_Roster.DropDownStyle = CustomComboBox.CustomDropDownStyle.DropDownList
        '
        'lbl_Name
        '
        Me.lbl_Name.Location = New System.Drawing.Point(386, 51)
        Me.lbl_Name.Name = "lbl_Name"
        Me.lbl_Name.Size = New System.Drawing.Size(110, 17)
        Me.lbl_Name.Text = "Roster Name"
        '
        'txt_Name
        '
        Me.txt_Name.Location = New System.Drawing.Point(500, 48)
        Me.txt_Name.Name = "txt_Name"
        Me.txt_Name.Size = New System.Drawing.Size(210, 20)
        Me.txt_Name.TabIndex = 1
        Me.txt_Name.MaxLength = 100
        '
        'lbl_EmpGroup
        '
        Me.lbl_EmpGroup.Location = New System.Drawing.Point(16, 79)
        Me.lbl_EmpGroup.Name = "lbl_EmpGroup"
        Me.lbl_EmpGroup.Size = New System.Drawing.Size(110, 17)
        Me.lbl_EmpGroup.Text = "Employee Group"
        '
        'ddl_EmpGroup
        '
        Me.ddl_EmpGroup.Location = New System.Drawing.Point(130, 76)
        Me.ddl_EmpGroup.Name = "ddl_EmpGroup"
        Me.ddl_EmpGroup.Size = New System.Drawing.Size(210, 21)
        Me.ddl_EmpGroup.TabIndex = 2
        Me.ddl_EmpGroup.DropDownStyle = CustomComboBox.CustomDropDownStyle.DropDownList
        '
        'lbl_ShiftGroup
        '
        Me.lbl_ShiftGroup.Location = New System.Drawing.Point(386, 79)
        Me.lbl_ShiftGroup.Name = "lbl_ShiftGroup"
        Me.lbl_ShiftGroup.Size = New System.Drawing.Size(110, 17)
        Me.lbl_ShiftGroup.Text = "Shift Group"
        '
        'ddl_ShiftGroup
        '
        Me.ddl_ShiftGroup.Location = New System.Drawing.Point(500, 76)
        Me.ddl_ShiftGroup.Name = "ddl_ShiftGroup"
        Me.ddl_ShiftGroup.Size = New System.Drawing.Size(210, 21)
        Me.ddl_ShiftGroup.TabIndex = 3
        Me.ddl_ShiftGroup.DropDownStyle = CustomComboBox.CustomDropDownStyle.DropDownList
        '
        'lbl_Start
        '
        Me.lbl_Start.Location = New System.Drawing.Point(16, 107)
        Me.lbl_Start.Name = "lbl_Start"
        Me.lbl_Start.Size = New System.Drawing.Size(110, 17)
        Me.lbl_Start.Text = "Start Date"
        '
        'dtp_Start
        '
        Me.dtp_Start.Location = New System.Drawing.Point(130, 104)
        Me.dtp_Start.Name = "dtp_Start"
        Me.dtp_Start.Size = New System.Drawing.Size(110, 20)
        Me.dtp_Start.TabIndex = 4
        Me.dtp_Start.CustomFormat = "dd/MM/yyyy"
        Me.dtp_Start.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        '
        'lbl_End
        '
        Me.lbl_End.Location = New System.Drawing.Point(386, 107)
        Me.lbl_End.Name = "lbl_End"
        Me.lbl_End.Size = New System.Drawing.Size(110, 17)
        Me.lbl_End.Text = "End Date"
        '
        'dtp_End
        '
        Me.dtp_End.Location = New System.Drawing.Point(500, 104)
        Me.dtp_End.Name = "dtp_End"
        Me.dtp_End.Size = New System.Drawing.Size(110, 20)
        Me.dtp_End.TabIndex = 5
        Me.dtp_End.CustomFormat = "dd/MM/yyyy"
        Me.dtp_End.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        '
        'lbl_WeeklyOff_I
        '
        Me.lbl_WeeklyOff_I.Location = New System.Drawing.Point(16, 135)
        Me.lbl_WeeklyOff_I.Name = "lbl_WeeklyOff_I"
        Me.lbl_WeeklyOff_I.Size = New System.Drawing.Size(110, 17)
        Me.lbl_WeeklyOff_I.Text = "First Weekly Off"
        '
        'ddl_WeeklyOff_I
        '
        Me.ddl_WeeklyOff_I.Location = New System.Drawing.Point(130, 132)
        Me.ddl_WeeklyOff_I.Name = "ddl_WeeklyOff_I"
        Me.ddl_WeeklyOff_I.Size = New System.Drawing.Size(210, 21)
        Me.ddl_WeeklyOff_I.TabIndex = 6
        Me.ddl_WeeklyOff_I.DropDownStyle = CustomComboBox.CustomDropDownStyle.DropDownList
        '
        'lbl_WeeklyOff_II
        '
        Me.lbl_WeeklyOff_II.Location = New System.Drawing.Point(386, 135)
        Me.lbl_WeeklyOff_II.Name = "lbl_WeeklyOff_II"
        Me.lbl_WeeklyOff_II.Size = New System.Drawing.Size(110, 17)
        Me.lbl_WeeklyOff_II.Text = "Second Weekly Off"
        '
        'ddl_WeeklyOff_II
        '
        Me.ddl_WeeklyOff_II.Location = New System.Drawing.Point(500, 132)
        Me.ddl_WeeklyOff_II.Name = "ddl_WeeklyOff_II"
        Me.ddl_WeeklyOff_II.Size = New System.Drawing.Size(210, 21)
        Me.ddl_WeeklyOff_II.TabIndex = 7
        Me.ddl_WeeklyOff_II.DropDownStyle = CustomComboBox.CustomDropDownStyle.DropDownList
        '
        'lbl_Pattern
        '
        Me.lbl_Pattern.Location = New System.Drawing.Point(16, 163)
        Me.lbl_Pattern.Name = "lbl_Pattern"
        Me.lbl_Pattern.Size = New System.Drawing.Size(110, 17)
        Me.lbl_Pattern.Text = "Pattern"
        '
        'ddl_Pattern
        '
        Me.ddl_Pattern.Location = New System.Drawing.Point(130, 160)
        Me.ddl_Pattern.Name = "ddl_Pattern"
        Me.ddl_Pattern.Size = New System.Drawing.Size(210, 21)
        Me.ddl_Pattern.TabIndex = 8
        Me.ddl_Pattern.DropDownStyle = CustomComboBox.CustomDropDownStyle.DropDownList
        '
        'lbl_OnDays
        '
        Me.lbl_OnDays.Location = New System.Drawing.Point(386, 163)
        Me.lbl_OnDays.Name = "lbl_OnDays"
        Me.lbl_OnDays.Size = New System.Drawing.Size(110, 17)
        Me.lbl_OnDays.Text = "Days a Shift"
        '
        'txt_OnDays
        '
        Me.txt_OnDays.Location = New System.Drawing.Point(500, 160)
        Me.txt_OnDays.Name = "txt_OnDays"
        Me.txt_OnDays.Size = New System.Drawing.Size(210, 20)
        Me.txt_OnDays.TabIndex = 9
        Me.txt_OnDays.MaxLength = 3
        '
        'chk_All
        '
        Me.chk_All.Location = New System.Drawing.Point(10, 190)
        Me.chk_All.Name = "chk_All"
        Me.chk_All.Size = New System.Drawing.Size(200, 20)
        Me.chk_All.TabIndex = 10
        Me.chk_All.Text = "All Employees of the Group"
        '
        'dgv_Employee
        '
        Me.dgv_Employee.Location = New System.Drawing.Point(10, 214)
        Me.dgv_Employee.Name = "dgv_Employee"
        Me.dgv_Employee.Size = New System.Drawing.Size(740, 336)
        Me.dgv_Employee.TabIndex = 11
        Me.dgv_Employee.AllowUserToAddRows = False
        Me.dgv_Employee.AllowUserToDeleteRows = False
        Me.dgv_Employee.BackgroundColor = System.Drawing.Color.White
        Me.dgv_Employee.RowHeadersVisible = False
        '
        'frm_RosterAssign
        '
        Me.pnl_Header.Controls.Add(Me.btn_Exit)
        Me.pnl_Header.Controls.Add(Me.btn_Apply)
        Me.pnl_Header.Controls.Add(Me.btn_Save)
        Me.pnl_Header.Controls.Add(Me.lbl_Header)
        Me.Controls.Add(Me.dgv_Employee)
        Me.Controls.Add(Me.chk_All)
        Me.Controls.Add(Me.txt_OnDays)
        Me.Controls.Add(Me.lbl_OnDays)
        Me.Controls.Add(Me.ddl_Pattern)
        Me.Controls.Add(Me.lbl_Pattern)
        Me.Controls.Add(Me.ddl_WeeklyOff_II)
        Me.Controls.Add(Me.lbl_WeeklyOff_II)
        Me.Controls.Add(Me.ddl_WeeklyOff_I)
        Me.Controls.Add(Me.lbl_WeeklyOff_I)
        Me.Controls.Add(Me.dtp_End)
        Me.Controls.Add(Me.lbl_End)
        Me.Controls.Add(Me.dtp_Start)
        Me.Controls.Add(Me.lbl_Start)
        Me.Controls.Add(Me.ddl_ShiftGroup)
        Me.Controls.Add(Me.lbl_ShiftGroup)
        Me.Controls.Add(Me.ddl_EmpGroup)
        Me.Controls.Add(Me.lbl_EmpGroup)
        Me.Controls.Add(Me.txt_Name)
        Me.Controls.Add(Me.lbl_Name)
        Me.Controls.Add(Me.ddl_Roster)
        Me.Controls.Add(Me.lbl_Roster)
        Me.Controls.Add(Me.pnl_Header)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(760, 560)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frm_RosterAssign"
        Me.Name = "frm_RosterAssign"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnl_Header As System.Windows.Forms.Panel
    Friend WithEvents lbl_Header As System.Windows.Forms.Label
    Friend WithEvents btn_Save As System.Windows.Forms.Button
    Friend WithEvents btn_Apply As System.Windows.Forms.Button
    Friend WithEvents btn_Exit As System.Windows.Forms.Button
    Friend WithEvents lbl_Roster As System.Windows.Forms.Label
    Friend WithEvents ddl_Roster As CustomComboBox
    Friend WithEvents lbl_Name As System.Windows.Forms.Label
    Friend WithEvents txt_Name As CustomTextBox.CustomTextBox
    Friend WithEvents lbl_EmpGroup As System.Windows.Forms.Label
    Friend WithEvents ddl_EmpGroup As CustomComboBox
    Friend WithEvents lbl_ShiftGroup As System.Windows.Forms.Label
    Friend WithEvents ddl_ShiftGroup As CustomComboBox
    Friend WithEvents lbl_Start As System.Windows.Forms.Label
    Friend WithEvents dtp_Start As System.Windows.Forms.DateTimePicker
    Friend WithEvents lbl_End As System.Windows.Forms.Label
    Friend WithEvents dtp_End As System.Windows.Forms.DateTimePicker
    Friend WithEvents lbl_WeeklyOff_I As System.Windows.Forms.Label
    Friend WithEvents ddl_WeeklyOff_I As CustomComboBox
    Friend WithEvents lbl_WeeklyOff_II As System.Windows.Forms.Label
    Friend WithEvents ddl_WeeklyOff_II As CustomComboBox
    Friend WithEvents lbl_Pattern As System.Windows.Forms.Label
    Friend WithEvents ddl_Pattern As CustomComboBox
    Friend WithEvents lbl_OnDays As System.Windows.Forms.Label
    Friend WithEvents txt_OnDays As CustomTextBox.CustomTextBox
    Friend WithEvents chk_All As System.Windows.Forms.CheckBox
    Friend WithEvents dgv_Employee As CustomGridView.CustomGridView.CustomGridView
    Friend WithEvents ep As System.Windows.Forms.ErrorProvider
End Class
