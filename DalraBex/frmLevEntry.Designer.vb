<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLevEntry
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
        Me.pnl_Entry = New System.Windows.Forms.FlowLayoutPanel()
        Me.lbl_Emp = New System.Windows.Forms.Label()
        Me.lbl_EmpName = New System.Windows.Forms.Label()
        Me.lbl_Leave = New System.Windows.Forms.Label()
        Me.cbo_Leave = New System.Windows.Forms.ComboBox()
        Me.lbl_From = New System.Windows.Forms.Label()
        Me.dtp_From = New System.Windows.Forms.DateTimePicker()
        Me.lbl_To = New System.Windows.Forms.Label()
        Me.dtp_To = New System.Windows.Forms.DateTimePicker()
        Me.lbl_Reason = New System.Windows.Forms.Label()
        Me.txt_Reason = New System.Windows.Forms.TextBox()
        Me.pnl_Button = New System.Windows.Forms.FlowLayoutPanel()
        Me.btn_Save = New System.Windows.Forms.Button()
        Me.btn_Delete = New System.Windows.Forms.Button()
        Me.btn_Exit = New System.Windows.Forms.Button()
        Me.dgv_Leave = New CustomGridView.CustomGridView.CustomGridView(Me.components)
        Me.pnl_Header.SuspendLayout()
        Me.pnl_Entry.SuspendLayout()
        Me.pnl_Button.SuspendLayout()
        CType(Me.dgv_Leave, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnl_Header
        '
        Me.pnl_Header.Controls.Add(Me.lbl_Header)
        Me.pnl_Header.BackColor = System.Drawing.Color.FromArgb(64, 64, 64)
        Me.pnl_Header.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl_Header.Size = New System.Drawing.Size(600, 32)
        Me.pnl_Header.Name = "pnl_Header"
        '
        'lbl_Header
        '
        Me.lbl_Header.AutoSize = True
        Me.lbl_Header.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lbl_Header.ForeColor = System.Drawing.Color.White
        Me.lbl_Header.Location = New System.Drawing.Point(3, 6)
        Me.lbl_Header.Text = "Employee Leave Entry"
        Me.lbl_Header.Name = "lbl_Header"
        '
        'pnl_Entry
        '
        Me.pnl_Entry.Controls.Add(Me.lbl_Emp)
        Me.pnl_Entry.Controls.Add(Me.lbl_EmpName)
        Me.pnl_Entry.Controls.Add(Me.lbl_Leave)
        Me.pnl_Entry.Controls.Add(Me.cbo_Leave)
        Me.pnl_Entry.Controls.Add(Me.lbl_From)
        Me.pnl_Entry.Controls.Add(Me.dtp_From)
        Me.pnl_Entry.Controls.Add(Me.lbl_To)
        Me.pnl_Entry.Controls.Add(Me.dtp_To)
        Me.pnl_Entry.Controls.Add(Me.lbl_Reason)
        Me.pnl_Entry.Controls.Add(Me.txt_Reason)
        Me.pnl_Entry.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl_Entry.Size = New System.Drawing.Size(600, 64)
        Me.pnl_Entry.Name = "pnl_Entry"
        '
        'lbl_Emp
        '
        Me.lbl_Emp.Size = New System.Drawing.Size(60, 26)
        Me.lbl_Emp.Text = "Employee"
        Me.lbl_Emp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Emp.Name = "lbl_Emp"
        '
        'lbl_EmpName
        '
        Me.lbl_EmpName.Size = New System.Drawing.Size(200, 26)
        Me.lbl_EmpName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_EmpName.Name = "lbl_EmpName"
        '
        'lbl_Leave
        '
        Me.lbl_Leave.Size = New System.Drawing.Size(50, 26)
        Me.lbl_Leave.Text = "Leave"
        Me.lbl_Leave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Leave.Name = "lbl_Leave"
        '
        'cbo_Leave
        '
        Me.cbo_Leave.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_Leave.Size = New System.Drawing.Size(180, 21)
        Me.cbo_Leave.Name = "cbo_Leave"
        '
        'lbl_From
        '
        Me.lbl_From.Size = New System.Drawing.Size(60, 26)
        Me.lbl_From.Text = "From"
        Me.lbl_From.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_From.Name = "lbl_From"
        '
        'dtp_From
        '
        Me.dtp_From.CustomFormat = "dd/MM/yyyy"
        Me.dtp_From.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp_From.Size = New System.Drawing.Size(95, 20)
        Me.dtp_From.Name = "dtp_From"
        '
        'lbl_To
        '
        Me.lbl_To.Size = New System.Drawing.Size(30, 26)
        Me.lbl_To.Text = "To"
        Me.lbl_To.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_To.Name = "lbl_To"
        '
        'dtp_To
        '
        Me.dtp_To.CustomFormat = "dd/MM/yyyy"
        Me.dtp_To.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp_To.Size = New System.Drawing.Size(95, 20)
        Me.dtp_To.Name = "dtp_To"
        '
        'lbl_Reason
        '
        Me.lbl_Reason.Size = New System.Drawing.Size(50, 26)
        Me.lbl_Reason.Text = "Reason"
        Me.lbl_Reason.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Reason.Name = "lbl_Reason"
        '
        'txt_Reason
        '
        Me.txt_Reason.Size = New System.Drawing.Size(150, 20)
        Me.txt_Reason.Name = "txt_Reason"
        '
        'pnl_Button
        '
        Me.pnl_Button.Controls.Add(Me.btn_Save)
        Me.pnl_Button.Controls.Add(Me.btn_Delete)
        Me.pnl_Button.Controls.Add(Me.btn_Exit)
        Me.pnl_Button.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnl_Button.Size = New System.Drawing.Size(600, 34)
        Me.pnl_Button.Name = "pnl_Button"
        '
        'btn_Save
        '
        Me.btn_Save.Size = New System.Drawing.Size(75, 26)
        Me.btn_Save.Text = "&Save"
        Me.btn_Save.Name = "btn_Save"
        '
        'btn_Delete
        '
        Me.btn_Delete.Size = New System.Drawing.Size(75, 26)
        Me.btn_Delete.Text = "&Delete"
        Me.btn_Delete.Name = "btn_Delete"
        '
        'btn_Exit
        '
        Me.btn_Exit.Size = New System.Drawing.Size(75, 26)
        Me.btn_Exit.Text = "E&xit"
        Me.btn_Exit.Name = "btn_Exit"
        '
        'dgv_Leave
        '
        Me.dgv_Leave.AllowUserToAddRows = False
        Me.dgv_Leave.AllowUserToDeleteRows = False
        Me.dgv_Leave.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv_Leave.RowHeadersVisible = False
        Me.dgv_Leave.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_Leave.Name = "dgv_Leave"
        '
        'frmLevEntry
        '
        Me.ClientSize = New System.Drawing.Size(560, 380)
        Me.Controls.Add(Me.dgv_Leave)
        Me.Controls.Add(Me.pnl_Button)
        Me.Controls.Add(Me.pnl_Entry)
        Me.Controls.Add(Me.pnl_Header)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLevEntry"
        Me.Text = "Employee Leave Entry"
        CType(Me.dgv_Leave, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_Header.ResumeLayout(False)
        Me.pnl_Entry.ResumeLayout(False)
        Me.pnl_Button.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents pnl_Header As System.Windows.Forms.Panel
    Friend WithEvents lbl_Header As System.Windows.Forms.Label
    Friend WithEvents pnl_Entry As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents lbl_Emp As System.Windows.Forms.Label
    Friend WithEvents lbl_EmpName As System.Windows.Forms.Label
    Friend WithEvents lbl_Leave As System.Windows.Forms.Label
    Friend WithEvents cbo_Leave As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_From As System.Windows.Forms.Label
    Friend WithEvents dtp_From As System.Windows.Forms.DateTimePicker
    Friend WithEvents lbl_To As System.Windows.Forms.Label
    Friend WithEvents dtp_To As System.Windows.Forms.DateTimePicker
    Friend WithEvents lbl_Reason As System.Windows.Forms.Label
    Friend WithEvents txt_Reason As System.Windows.Forms.TextBox
    Friend WithEvents pnl_Button As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btn_Save As System.Windows.Forms.Button
    Friend WithEvents btn_Delete As System.Windows.Forms.Button
    Friend WithEvents btn_Exit As System.Windows.Forms.Button
    Friend WithEvents dgv_Leave As CustomGridView.CustomGridView.CustomGridView
End Class
