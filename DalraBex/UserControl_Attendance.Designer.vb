<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserControl_Attendance
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.pnl_Button = New System.Windows.Forms.FlowLayoutPanel()
        Me.lbl_From = New System.Windows.Forms.Label()
        Me.dtp_From = New System.Windows.Forms.DateTimePicker()
        Me.lbl_To = New System.Windows.Forms.Label()
        Me.dtp_To = New System.Windows.Forms.DateTimePicker()
        Me.btn_Show = New System.Windows.Forms.Button()
        Me.btn_Process = New System.Windows.Forms.Button()
        Me.lbl_PunchTime = New System.Windows.Forms.Label()
        Me.dtp_PunchTime = New System.Windows.Forms.DateTimePicker()
        Me.btn_New = New System.Windows.Forms.Button()
        Me.btn_Modify = New System.Windows.Forms.Button()
        Me.btn_Delete = New System.Windows.Forms.Button()
        Me.btn_Exit = New System.Windows.Forms.Button()
        Me.pnl_Emp = New System.Windows.Forms.Panel()
        Me.chk_All = New System.Windows.Forms.CheckBox()
        Me.dgv_Emp = New CustomGridView.CustomGridView.CustomGridView(Me.components)
        Me.dgv_Punch = New CustomGridView.CustomGridView.CustomGridView(Me.components)
        Me.pnl_Header.SuspendLayout()
        Me.pnl_Button.SuspendLayout()
        Me.pnl_Emp.SuspendLayout()
        CType(Me.dgv_Emp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv_Punch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnl_Header
        '
        Me.pnl_Header.BackColor = System.Drawing.Color.FromArgb(64, 64, 64)
        Me.pnl_Header.Controls.Add(Me.lbl_Header)
        Me.pnl_Header.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl_Header.Name = "pnl_Header"
        Me.pnl_Header.Size = New System.Drawing.Size(900, 32)
        '
        'lbl_Header
        '
        Me.lbl_Header.AutoSize = True
        Me.lbl_Header.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lbl_Header.ForeColor = System.Drawing.Color.White
        Me.lbl_Header.Location = New System.Drawing.Point(3, 6)
        Me.lbl_Header.Name = "lbl_Header"
        Me.lbl_Header.Text = "Attendance"
        '
        'pnl_Button
        '
        Me.pnl_Button.Controls.Add(Me.lbl_From)
        Me.pnl_Button.Controls.Add(Me.dtp_From)
        Me.pnl_Button.Controls.Add(Me.lbl_To)
        Me.pnl_Button.Controls.Add(Me.dtp_To)
        Me.pnl_Button.Controls.Add(Me.btn_Show)
        Me.pnl_Button.Controls.Add(Me.btn_Process)
        Me.pnl_Button.Controls.Add(Me.lbl_PunchTime)
        Me.pnl_Button.Controls.Add(Me.dtp_PunchTime)
        Me.pnl_Button.Controls.Add(Me.btn_New)
        Me.pnl_Button.Controls.Add(Me.btn_Modify)
        Me.pnl_Button.Controls.Add(Me.btn_Delete)
        Me.pnl_Button.Controls.Add(Me.btn_Exit)
        Me.pnl_Button.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl_Button.Name = "pnl_Button"
        Me.pnl_Button.Size = New System.Drawing.Size(900, 34)
        '
        'lbl_From
        '
        Me.lbl_From.Name = "lbl_From"
        Me.lbl_From.Size = New System.Drawing.Size(40, 26)
        Me.lbl_From.Text = "From"
        Me.lbl_From.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtp_From
        '
        Me.dtp_From.CustomFormat = "dd/MM/yyyy"
        Me.dtp_From.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp_From.Name = "dtp_From"
        Me.dtp_From.Size = New System.Drawing.Size(95, 20)
        '
        'lbl_To
        '
        Me.lbl_To.Name = "lbl_To"
        Me.lbl_To.Size = New System.Drawing.Size(25, 26)
        Me.lbl_To.Text = "To"
        Me.lbl_To.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtp_To
        '
        Me.dtp_To.CustomFormat = "dd/MM/yyyy"
        Me.dtp_To.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp_To.Name = "dtp_To"
        Me.dtp_To.Size = New System.Drawing.Size(95, 20)
        '
        'btn_Show
        '
        Me.btn_Show.Name = "btn_Show"
        Me.btn_Show.Size = New System.Drawing.Size(75, 26)
        Me.btn_Show.Text = "&Show"
        '
        'btn_Process
        '
        Me.btn_Process.Name = "btn_Process"
        Me.btn_Process.Size = New System.Drawing.Size(90, 26)
        Me.btn_Process.Text = "&Process"
        '
        'lbl_PunchTime
        '
        Me.lbl_PunchTime.Name = "lbl_PunchTime"
        Me.lbl_PunchTime.Size = New System.Drawing.Size(75, 26)
        Me.lbl_PunchTime.Text = "Punch Time"
        Me.lbl_PunchTime.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtp_PunchTime
        '
        Me.dtp_PunchTime.CustomFormat = "dd/MM/yyyy HH:mm"
        Me.dtp_PunchTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp_PunchTime.Name = "dtp_PunchTime"
        Me.dtp_PunchTime.Size = New System.Drawing.Size(125, 20)
        '
        'btn_New
        '
        Me.btn_New.Name = "btn_New"
        Me.btn_New.Size = New System.Drawing.Size(75, 26)
        Me.btn_New.Text = "&New"
        '
        'btn_Modify
        '
        Me.btn_Modify.Name = "btn_Modify"
        Me.btn_Modify.Size = New System.Drawing.Size(75, 26)
        Me.btn_Modify.Text = "&Modify"
        '
        'btn_Delete
        '
        Me.btn_Delete.Name = "btn_Delete"
        Me.btn_Delete.Size = New System.Drawing.Size(75, 26)
        Me.btn_Delete.Text = "&Delete"
        '
        'btn_Exit
        '
        Me.btn_Exit.Name = "btn_Exit"
        Me.btn_Exit.Size = New System.Drawing.Size(75, 26)
        Me.btn_Exit.Text = "E&xit"
        '
        'pnl_Emp
        '
        Me.pnl_Emp.Controls.Add(Me.dgv_Emp)
        Me.pnl_Emp.Controls.Add(Me.chk_All)
        Me.pnl_Emp.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnl_Emp.Name = "pnl_Emp"
        Me.pnl_Emp.Size = New System.Drawing.Size(400, 400)
        '
        'chk_All
        '
        Me.chk_All.Dock = System.Windows.Forms.DockStyle.Top
        Me.chk_All.Name = "chk_All"
        Me.chk_All.Size = New System.Drawing.Size(400, 22)
        Me.chk_All.Text = "Select All"
        '
        'dgv_Emp
        '
        Me.dgv_Emp.AllowUserToAddRows = False
        Me.dgv_Emp.AllowUserToDeleteRows = False
        Me.dgv_Emp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv_Emp.Name = "dgv_Emp"
        Me.dgv_Emp.RowHeadersVisible = False
        Me.dgv_Emp.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'dgv_Punch
        '
        Me.dgv_Punch.AllowUserToAddRows = False
        Me.dgv_Punch.AllowUserToDeleteRows = False
        Me.dgv_Punch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv_Punch.Name = "dgv_Punch"
        Me.dgv_Punch.ReadOnly = True
        Me.dgv_Punch.RowHeadersVisible = False
        Me.dgv_Punch.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'UserControl_Attendance
        '
        Me.Controls.Add(Me.dgv_Punch)
        Me.Controls.Add(Me.pnl_Emp)
        Me.Controls.Add(Me.pnl_Button)
        Me.Controls.Add(Me.pnl_Header)
        Me.Name = "UserControl_Attendance"
        Me.Size = New System.Drawing.Size(900, 500)
        Me.pnl_Header.ResumeLayout(False)
        Me.pnl_Header.PerformLayout()
        Me.pnl_Button.ResumeLayout(False)
        Me.pnl_Emp.ResumeLayout(False)
        CType(Me.dgv_Emp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv_Punch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents pnl_Header As System.Windows.Forms.Panel
    Friend WithEvents lbl_Header As System.Windows.Forms.Label
    Friend WithEvents pnl_Button As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents lbl_From As System.Windows.Forms.Label
    Friend WithEvents dtp_From As System.Windows.Forms.DateTimePicker
    Friend WithEvents lbl_To As System.Windows.Forms.Label
    Friend WithEvents dtp_To As System.Windows.Forms.DateTimePicker
    Friend WithEvents btn_Show As System.Windows.Forms.Button
    Friend WithEvents btn_Process As System.Windows.Forms.Button
    Friend WithEvents lbl_PunchTime As System.Windows.Forms.Label
    Friend WithEvents dtp_PunchTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents btn_New As System.Windows.Forms.Button
    Friend WithEvents btn_Modify As System.Windows.Forms.Button
    Friend WithEvents btn_Delete As System.Windows.Forms.Button
    Friend WithEvents btn_Exit As System.Windows.Forms.Button
    Friend WithEvents pnl_Emp As System.Windows.Forms.Panel
    Friend WithEvents chk_All As System.Windows.Forms.CheckBox
    Friend WithEvents dgv_Emp As CustomGridView.CustomGridView.CustomGridView
    Friend WithEvents dgv_Punch As CustomGridView.CustomGridView.CustomGridView
End Class
