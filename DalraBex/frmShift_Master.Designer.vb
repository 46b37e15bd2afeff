<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmShift_Master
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
        Me.lbl_DispName = New System.Windows.Forms.Label()
        Me.txt_DispName = New CustomTextBox.CustomTextBox(Me.components)
        Me.lbl_Start = New System.Windows.Forms.Label()
        Me.dtp_Start = New System.Windows.Forms.DateTimePicker()
        Me.lbl_End = New System.Windows.Forms.Label()
        Me.dtp_End = New System.Windows.Forms.DateTimePicker()
        Me.lbl_ExpMinute = New System.Windows.Forms.Label()
        Me.txt_ExpMinute = New CustomTextBox.CustomTextBox(Me.components)
        Me.lbl_Breaks = New System.Windows.Forms.Label()
        Me.txt_Breaks = New CustomTextBox.CustomTextBox(Me.components)
        Me.lbl_Status = New System.Windows.Forms.Label()
        Me.ddl_Status = New CustomComboBox()
        Me.lbl_ApplyMonth = New System.Windows.Forms.Label()
        Me.dtp_ApplyMonth = New System.Windows.Forms.DateTimePicker()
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
        Me.lbl_Header.Text = "Shift Master"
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
        Me.lbl_Name.Text = "Shift Name"
        '
        'txt_Name
        '
        Me.txt_Name.Location = New System.Drawing.Point(130, 48)
        Me.txt_Name.Name = "txt_Name"
        Me.txt_Name.Size = New System.Drawing.Size(210, 20)
        Me.txt_Name.TabIndex = 0
        Me.txt_Name.MaxLength = 100
        '
        'lbl_DispName
        '
        Me.lbl_DispName.Location = New System.Drawing.Point(366, 51)
        Me.lbl_DispName.Name = "lbl_DispName"
        Me.lbl_DispName.Size = New System.Drawing.Size(110, 17)
        Me.lbl_DispName.Text = "Display Name"
        '
        'txt_DispName
        '
        Me.txt_DispName.Location = New System.Drawing.Point(480, 48)
        Me.txt_DispName.Name = "txt_DispName"
        Me.txt_DispName.Size = New System.Drawing.Size(210, 20)
        Me.txt_DispName.TabIndex = 1
        Me.txt_DispName.MaxLength = 100
        '
        'lbl_Start
        '
        Me.lbl_Start.Location = New System.Drawing.Point(16, 79)
        Me.lbl_Start.Name = "lbl_Start"
        Me.lbl_Start.Size = New System.Drawing.Size(110, 17)
        Me.lbl_Start.Text = "Shift Start"
        '
        'dtp_Start
        '
        Me.dtp_Start.Location = New System.Drawing.Point(130, 76)
        Me.dtp_Start.Name = "dtp_Start"
        Me.dtp_Start.Size = New System.Drawing.Size(110, 20)
        Me.dtp_Start.TabIndex = 2
        Me.dtp_Start.CustomFormat = "HH:mm"
        Me.dtp_Start.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp_Start.ShowUpDown = True
        '
        'lbl_End
        '
        Me.lbl_End.Location = New System.Drawing.Point(366, 79)
        Me.lbl_End.Name = "lbl_End"
        Me.lbl_End.Size = New System.Drawing.Size(110, 17)
        Me.lbl_End.Text = "Shift End"
        '
        'dtp_End
        '
        Me.dtp_End.Location = New System.Drawing.Point(480, 76)
        Me.dtp_End.Name = "dtp_End"
        Me.dtp_End.Size = New System.Drawing.Size(110, 20)
        Me.dtp_End.TabIndex = 3
        Me.dtp_End.CustomFormat = "HH:mm"
        Me.dtp_End.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp_End.ShowUpDown = True
        '
        'lbl_ExpMinute
        '
        Me.lbl_ExpMinute.Location = New System.Drawing.Point(16, 107)
        Me.lbl_ExpMinute.Name = "lbl_ExpMinute"
        Me.lbl_ExpMinute.Size = New System.Drawing.Size(110, 17)
        Me.lbl_ExpMinute.Text = "Expected Minutes"
        '
        'txt_ExpMinute
        '
        Me.txt_ExpMinute.Location = New System.Drawing.Point(130, 104)
        Me.txt_ExpMinute.Name = "txt_ExpMinute"
        Me.txt_ExpMinute.Size = New System.Drawing.Size(210, 20)
        Me.txt_ExpMinute.TabIndex = 4
        Me.txt_ExpMinute.MaxLength = 5
        '
        'lbl_Breaks
        '
        Me.lbl_Breaks.Location = New System.Drawing.Point(366, 107)
        Me.lbl_Breaks.Name = "lbl_Breaks"
        Me.lbl_Breaks.Size = New System.Drawing.Size(110, 17)
        Me.lbl_Breaks.Text = "No. of Breaks"
        '
        'txt_Breaks
        '
        Me.txt_Breaks.Location = New System.Drawing.Point(480, 104)
        Me.txt_Breaks.Name = "txt_Breaks"
        Me.txt_Breaks.Size = New System.Drawing.Size(210, 20)
        Me.txt_Breaks.TabIndex = 5
        Me.txt_Breaks.MaxLength = 2
        '
        'lbl_Status
        '
        Me.lbl_Status.Location = New System.Drawing.Point(16, 135)
        Me.lbl_Status.Name = "lbl_Status"
        Me.lbl_Status.Size = New System.Drawing.Size(110, 17)
        Me.lbl_Status.Text = "Shift Type"
        '
        'ddl_Status
        '
        Me.ddl_Status.Location = New System.Drawing.Point(130, 132)
        Me.ddl_Status.Name = "ddl_Status"
        Me.ddl_Status.Size = New System.Drawing.Size(210, 21)
        Me.ddl_Status.TabIndex = 6
        Me.ddl_Status.DropDownStyle = CustomComboBox.CustomDropDownStyle.DropDownList
        '
        'lbl_ApplyMonth
        '
        Me.lbl_ApplyMonth.Location = New System.Drawing.Point(366, 135)
        Me.lbl_ApplyMonth.Name = "lbl_ApplyMonth"
        Me.lbl_ApplyMonth.Size = New System.Drawing.Size(110, 17)
        Me.lbl_ApplyMonth.Text = "Apply From"
        '
        'dtp_ApplyMonth
        '
        Me.dtp_ApplyMonth.Location = New System.Drawing.Point(480, 132)
        Me.dtp_ApplyMonth.Name = "dtp_ApplyMonth"
        Me.dtp_ApplyMonth.Size = New System.Drawing.Size(110, 20)
        Me.dtp_ApplyMonth.TabIndex = 7
        Me.dtp_ApplyMonth.CustomFormat = "dd/MM/yyyy"
        Me.dtp_ApplyMonth.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        '
        'frmShift_Master
        '
        Me.pnl_Header.Controls.Add(Me.btn_Exit)
        Me.pnl_Header.Controls.Add(Me.btn_Save)
        Me.pnl_Header.Controls.Add(Me.lbl_Header)
        Me.Controls.Add(Me.dtp_ApplyMonth)
        Me.Controls.Add(Me.lbl_ApplyMonth)
        Me.Controls.Add(Me.ddl_Status)
        Me.Controls.Add(Me.lbl_Status)
        Me.Controls.Add(Me.txt_Breaks)
        Me.Controls.Add(Me.lbl_Breaks)
        Me.Controls.Add(Me.txt_ExpMinute)
        Me.Controls.Add(Me.lbl_ExpMinute)
        Me.Controls.Add(Me.dtp_End)
        Me.Controls.Add(Me.lbl_End)
        Me.Controls.Add(Me.dtp_Start)
        Me.Controls.Add(Me.lbl_Start)
        Me.Controls.Add(Me.txt_DispName)
        Me.Controls.Add(Me.lbl_DispName)
        Me.Controls.Add(Me.txt_Name)
        Me.Controls.Add(Me.lbl_Name)
        Me.Controls.Add(Me.pnl_Header)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(720, 200)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmShift_Master"
        Me.Name = "frmShift_Master"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnl_Header As System.Windows.Forms.Panel
    Friend WithEvents lbl_Header As System.Windows.Forms.Label
    Friend WithEvents btn_Save As System.Windows.Forms.Button
    Friend WithEvents btn_Exit As System.Windows.Forms.Button
    Friend WithEvents lbl_Name As System.Windows.Forms.Label
    Friend WithEvents txt_Name As CustomTextBox.CustomTextBox
    Friend WithEvents lbl_DispName As System.Windows.Forms.Label
    Friend WithEvents txt_DispName As CustomTextBox.CustomTextBox
    Friend WithEvents lbl_Start As System.Windows.Forms.Label
    Friend WithEvents dtp_Start As System.Windows.Forms.DateTimePicker
    Friend WithEvents lbl_End As System.Windows.Forms.Label
    Friend WithEvents dtp_End As System.Windows.Forms.DateTimePicker
    Friend WithEvents lbl_ExpMinute As System.Windows.Forms.Label
    Friend WithEvents txt_ExpMinute As CustomTextBox.CustomTextBox
    Friend WithEvents lbl_Breaks As System.Windows.Forms.Label
    Friend WithEvents txt_Breaks As CustomTextBox.CustomTextBox
    Friend WithEvents lbl_Status As System.Windows.Forms.Label
    Friend WithEvents ddl_Status As CustomComboBox
    Friend WithEvents lbl_ApplyMonth As System.Windows.Forms.Label
    Friend WithEvents dtp_ApplyMonth As System.Windows.Forms.DateTimePicker
    Friend WithEvents ep As System.Windows.Forms.ErrorProvider
End Class
