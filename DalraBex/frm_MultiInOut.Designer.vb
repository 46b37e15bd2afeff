<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_MultiInOut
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
        Me.pnl_Button = New System.Windows.Forms.FlowLayoutPanel()
        Me.lbl_From = New System.Windows.Forms.Label()
        Me.dtp_From = New System.Windows.Forms.DateTimePicker()
        Me.lbl_To = New System.Windows.Forms.Label()
        Me.dtp_To = New System.Windows.Forms.DateTimePicker()
        Me.btn_Show = New System.Windows.Forms.Button()
        Me.btn_Exit = New System.Windows.Forms.Button()
        Me.chk_All = New System.Windows.Forms.CheckBox()
        Me.dgv_Emp = New CustomGridView.CustomGridView.CustomGridView(Me.components)
        Me.pnl_Header.SuspendLayout()
        Me.pnl_Button.SuspendLayout()
        CType(Me.dgv_Emp, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.lbl_Header.Text = "Punch Report"
        Me.lbl_Header.Name = "lbl_Header"
        '
        'pnl_Button
        '
        Me.pnl_Button.Controls.Add(Me.lbl_From)
        Me.pnl_Button.Controls.Add(Me.dtp_From)
        Me.pnl_Button.Controls.Add(Me.lbl_To)
        Me.pnl_Button.Controls.Add(Me.dtp_To)
        Me.pnl_Button.Controls.Add(Me.btn_Show)
        Me.pnl_Button.Controls.Add(Me.btn_Exit)
        Me.pnl_Button.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl_Button.Size = New System.Drawing.Size(600, 34)
        Me.pnl_Button.Name = "pnl_Button"
        '
        'lbl_From
        '
        Me.lbl_From.Size = New System.Drawing.Size(40, 26)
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
        'btn_Show
        '
        Me.btn_Show.Size = New System.Drawing.Size(75, 26)
        Me.btn_Show.Text = "&Show"
        Me.btn_Show.Name = "btn_Show"
        '
        'btn_Exit
        '
        Me.btn_Exit.Size = New System.Drawing.Size(75, 26)
        Me.btn_Exit.Text = "E&xit"
        Me.btn_Exit.Name = "btn_Exit"
        '
        'chk_All
        '
        Me.chk_All.Dock = System.Windows.Forms.DockStyle.Top
        Me.chk_All.Size = New System.Drawing.Size(600, 22)
        Me.chk_All.Text = "Select All"
        Me.chk_All.Name = "chk_All"
        '
        'dgv_Emp
        '
        Me.dgv_Emp.AllowUserToAddRows = False
        Me.dgv_Emp.AllowUserToDeleteRows = False
        Me.dgv_Emp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv_Emp.RowHeadersVisible = False
        Me.dgv_Emp.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_Emp.Name = "dgv_Emp"
        '
        'frm_MultiInOut
        '
        Me.ClientSize = New System.Drawing.Size(560, 460)
        Me.Controls.Add(Me.dgv_Emp)
        Me.Controls.Add(Me.chk_All)
        Me.Controls.Add(Me.pnl_Button)
        Me.Controls.Add(Me.pnl_Header)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "frm_MultiInOut"
        Me.Text = "Punch Report"
        CType(Me.dgv_Emp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_Header.ResumeLayout(False)
        Me.pnl_Button.ResumeLayout(False)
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
    Friend WithEvents btn_Exit As System.Windows.Forms.Button
    Friend WithEvents chk_All As System.Windows.Forms.CheckBox
    Friend WithEvents dgv_Emp As CustomGridView.CustomGridView.CustomGridView
End Class
