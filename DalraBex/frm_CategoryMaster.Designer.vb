<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_CategoryMaster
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
        Me.btn_Exit = New System.Windows.Forms.Button()
        Me.lbl_Name = New System.Windows.Forms.Label()
        Me.txt_Name = New CustomTextBox.CustomTextBox(Me.components)
        Me.lbl_Remarks = New System.Windows.Forms.Label()
        Me.txt_Remarks = New CustomTextBox.CustomTextBox(Me.components)
        Me.lbl_Applicable = New System.Windows.Forms.Label()
        Me.dtp_Applicable = New System.Windows.Forms.DateTimePicker()
        Me.lbl_AttStart = New System.Windows.Forms.Label()
        Me.dtp_AttStart = New System.Windows.Forms.DateTimePicker()
        Me.lbl_WeeklyOff_I = New System.Windows.Forms.Label()
        Me.ddl_WeeklyOff_I = New CustomComboBox()
        Me.lbl_WeeklyOff_II = New System.Windows.Forms.Label()
        Me.ddl_WeeklyOff_II = New CustomComboBox()
        Me.dgv_Rules = New CustomGridView.CustomGridView.CustomGridView(Me.components)
        Me.ep = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.SuspendLayout()
        '
        'pnl_Header
        '
        Me.pnl_Header.BackColor = System.Drawing.Color.FromArgb(64, 64, 64)
        Me.pnl_Header.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_Header.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl_Header.Name = "pnl_Header"
        Me.pnl_Header.Size = New System.Drawing.Size(720, 32)
        Me.pnl_Header.TabIndex = 90
        Me.lbl_Header.AutoSize = True
        Me.lbl_Header.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lbl_Header.ForeColor = System.Drawing.Color.White
        Me.lbl_Header.Location = New System.Drawing.Point(3, 5)
        Me.lbl_Header.Name = "lbl_Header"
        Me.lbl_Header.Text = "Employee Group Master"
        '
        'btn_Save
        '
        Me.btn_Save.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.btn_Save.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Save.ForeColor = System.Drawing.Color.White
        Me.btn_Save.Image = Global.DalraBex.My.Resources.Resources.Save_icon
        Me.btn_Save.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Save.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Save.Location = New System.Drawing.Point(556, 0)
        Me.btn_Save.Name = "btn_Save"
        Me.btn_Save.Size = New System.Drawing.Size(80, 30)
        Me.btn_Save.TabIndex = 80
        Me.btn_Save.Text = "&Save"
        '
        'btn_Exit
        '
        Me.btn_Exit.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.btn_Exit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Exit.ForeColor = System.Drawing.Color.White
        Me.btn_Exit.Image = Global.DalraBex.My.Resources.Resources.close
        Me.btn_Exit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Exit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Exit.Location = New System.Drawing.Point(638, 0)
        Me.btn_Exit.Name = "btn_Exit"
        Me.btn_Exit.Size = New System.Drawing.Size(80, 30)
        Me.btn_Exit.TabIndex = 81
        Me.btn_Exit.Text = "E&xit"
        '
        'lbl_Name
        '
        Me.lbl_Name.Location = New System.Drawing.Point(16, 51)
        Me.lbl_Name.Name = "lbl_Name"
        Me.lbl_Name.Size = New System.Drawing.Size(110, 17)
        Me.lbl_Name.Text = "Group Name"
        '
        'txt_Name
        '
        Me.txt_Name.Location = New System.Drawing.Point(130, 48)
        Me.txt_Name.Name = "txt_Name"
        Me.txt_Name.Size = New System.Drawing.Size(210, 20)
        Me.txt_Name.TabIndex = 0
        Me.txt_Name.MaxLength = 100
        '
        'lbl_Remarks
        '
        Me.lbl_Remarks.Location = New System.Drawing.Point(366, 51)
        Me.lbl_Remarks.Name = "lbl_Remarks"
        Me.lbl_Remarks.Size = New System.Drawing.Size(110, 17)
        Me.lbl_Remarks.Text = "Remarks"
        '
        'txt_Remarks
        '
        Me.txt_Remarks.Location = New System.Drawing.Point(480, 48)
        Me.txt_Remarks.Name = "txt_Remarks"
        Me.txt_Remarks.Size = New System.Drawing.Size(210, 20)
        Me.txt_Remarks.TabIndex = 1
        Me.txt_Remarks.MaxLength = 200
        '
        'lbl_Applicable
        '
        Me.lbl_Applicable.Location = New System.Drawing.Point(16, 79)
        Me.lbl_Applicable.Name = "lbl_Applicable"
        Me.lbl_Applicable.Size = New System.Drawing.Size(110, 17)
        Me.lbl_Applicable.Text = "Applicable From"
        '
        'dtp_Applicable
        '
        Me.dtp_Applicable.Location = New System.Drawing.Point(130, 76)
        Me.dtp_Applicable.Name = "dtp_Applicable"
        Me.dtp_Applicable.Size = New System.Drawing.Size(110, 20)
        Me.dtp_Applicable.TabIndex = 2
        Me.dtp_Applicable.CustomFormat = "dd/MM/yyyy"
        Me.dtp_Applicable.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        '
        'lbl_AttStart
        '
        Me.lbl_AttStart.Location = New System.Drawing.Point(366, 79)
        Me.lbl_AttStart.Name = "lbl_AttStart"
        Me.lbl_AttStart.Size = New System.Drawing.Size(110, 17)
        Me.lbl_AttStart.Text = "Attendance Start"
        '
        'dtp_AttStart
        '
        Me.dtp_AttStart.Location = New System.Drawing.Point(480, 76)
        Me.dtp_AttStart.Name = "dtp_AttStart"
        Me.dtp_AttStart.Size = New System.Drawing.Size(110, 20)
        Me.dtp_AttStart.TabIndex = 3
        Me.dtp_AttStart.CustomFormat = "dd/MM/yyyy"
        Me.dtp_AttStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        '
        'lbl_WeeklyOff_I
        '
        Me.lbl_WeeklyOff_I.Location = New System.Drawing.Point(16, 107)
        Me.lbl_WeeklyOff_I.Name = "lbl_WeeklyOff_I"
        Me.lbl_WeeklyOff_I.Size = New System.Drawing.Size(110, 17)
        Me.lbl_WeeklyOff_I.Text = "First Weekly Off"
        '
        'ddl_WeeklyOff_I
        '
        Me.ddl_WeeklyOff_I.Location = New System.Drawing.Point(130, 104)
        Me.ddl_WeeklyOff_I.Name = "ddl_WeeklyOff_I"
        Me.ddl_WeeklyOff_I.Size = New System.Drawing.Size(210, 21)
        Me.ddl_WeeklyOff_I.TabIndex = 4
        Me.ddl_WeeklyOff_I.DropDownStyle = CustomComboBox.CustomDropDownStyle.DropDownList
        '
        'lbl_WeeklyOff_II
        '
        Me.lbl_WeeklyOff_II.Location = New System.Drawing.Point(366, 107)
        Me.lbl_WeeklyOff_II.Name = "lbl_WeeklyOff_II"
        Me.lbl_WeeklyOff_II.Size = New System.Drawing.Size(110, 17)
        Me.lbl_WeeklyOff_II.Text = "Second Weekly Off"
        '
        'ddl_WeeklyOff_II
        '
        Me.ddl_WeeklyOff_II.Location = New System.Drawing.Point(480, 104)
        Me.ddl_WeeklyOff_II.Name = "ddl_WeeklyOff_II"
        Me.ddl_WeeklyOff_II.Size = New System.Drawing.Size(210, 21)
        Me.ddl_WeeklyOff_II.TabIndex = 5
        Me.ddl_WeeklyOff_II.DropDownStyle = CustomComboBox.CustomDropDownStyle.DropDownList
        '
        'dgv_Rules
        '
        Me.dgv_Rules.Location = New System.Drawing.Point(10, 140)
        Me.dgv_Rules.Name = "dgv_Rules"
        Me.dgv_Rules.Size = New System.Drawing.Size(700, 250)
        Me.dgv_Rules.TabIndex = 6
        Me.dgv_Rules.AllowUserToAddRows = False
        Me.dgv_Rules.AllowUserToDeleteRows = False
        Me.dgv_Rules.BackgroundColor = System.Drawing.Color.White
        Me.dgv_Rules.RowHeadersVisible = False
        '
        'frm_CategoryMaster
        '
        Me.pnl_Header.Controls.Add(Me.btn_Exit)
        Me.pnl_Header.Controls.Add(Me.btn_Save)
        Me.pnl_Header.Controls.Add(Me.lbl_Header)
        Me.Controls.Add(Me.dgv_Rules)
        Me.Controls.Add(Me.ddl_WeeklyOff_II)
        Me.Controls.Add(Me.lbl_WeeklyOff_II)
        Me.Controls.Add(Me.ddl_WeeklyOff_I)
        Me.Controls.Add(Me.lbl_WeeklyOff_I)
        Me.Controls.Add(Me.dtp_AttStart)
        Me.Controls.Add(Me.lbl_AttStart)
        Me.Controls.Add(Me.dtp_Applicable)
        Me.Controls.Add(Me.lbl_Applicable)
        Me.Controls.Add(Me.txt_Remarks)
        Me.Controls.Add(Me.lbl_Remarks)
        Me.Controls.Add(Me.txt_Name)
        Me.Controls.Add(Me.lbl_Name)
        Me.Controls.Add(Me.pnl_Header)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(720, 400)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frm_CategoryMaster"
        Me.Name = "frm_CategoryMaster"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnl_Header As System.Windows.Forms.Panel
    Friend WithEvents lbl_Header As System.Windows.Forms.Label
    Friend WithEvents btn_Save As System.Windows.Forms.Button
    Friend WithEvents btn_Exit As System.Windows.Forms.Button
    Friend WithEvents lbl_Name As System.Windows.Forms.Label
    Friend WithEvents txt_Name As CustomTextBox.CustomTextBox
    Friend WithEvents lbl_Remarks As System.Windows.Forms.Label
    Friend WithEvents txt_Remarks As CustomTextBox.CustomTextBox
    Friend WithEvents lbl_Applicable As System.Windows.Forms.Label
    Friend WithEvents dtp_Applicable As System.Windows.Forms.DateTimePicker
    Friend WithEvents lbl_AttStart As System.Windows.Forms.Label
    Friend WithEvents dtp_AttStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents lbl_WeeklyOff_I As System.Windows.Forms.Label
    Friend WithEvents ddl_WeeklyOff_I As CustomComboBox
    Friend WithEvents lbl_WeeklyOff_II As System.Windows.Forms.Label
    Friend WithEvents ddl_WeeklyOff_II As CustomComboBox
    Friend WithEvents dgv_Rules As CustomGridView.CustomGridView.CustomGridView
    Friend WithEvents ep As System.Windows.Forms.ErrorProvider
End Class
