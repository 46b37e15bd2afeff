<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmManual_Shift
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
        Me.lbl_Shift = New System.Windows.Forms.Label()
        Me.cbo_Shift = New System.Windows.Forms.ComboBox()
        Me.lbl_From = New System.Windows.Forms.Label()
        Me.dtp_From = New System.Windows.Forms.DateTimePicker()
        Me.lbl_To = New System.Windows.Forms.Label()
        Me.dtp_To = New System.Windows.Forms.DateTimePicker()
        Me.pnl_Button = New System.Windows.Forms.FlowLayoutPanel()
        Me.btn_Save = New System.Windows.Forms.Button()
        Me.btn_Exit = New System.Windows.Forms.Button()
        Me.pnl_Header.SuspendLayout()
        Me.pnl_Entry.SuspendLayout()
        Me.pnl_Button.SuspendLayout()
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
        Me.lbl_Header.Text = "Assign Shift"
        Me.lbl_Header.Name = "lbl_Header"
        '
        'pnl_Entry
        '
        Me.pnl_Entry.Controls.Add(Me.lbl_Shift)
        Me.pnl_Entry.Controls.Add(Me.cbo_Shift)
        Me.pnl_Entry.Controls.Add(Me.lbl_From)
        Me.pnl_Entry.Controls.Add(Me.dtp_From)
        Me.pnl_Entry.Controls.Add(Me.lbl_To)
        Me.pnl_Entry.Controls.Add(Me.dtp_To)
        Me.pnl_Entry.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl_Entry.Size = New System.Drawing.Size(600, 70)
        Me.pnl_Entry.Name = "pnl_Entry"
        '
        'lbl_Shift
        '
        Me.lbl_Shift.Size = New System.Drawing.Size(50, 26)
        Me.lbl_Shift.Text = "Shift"
        Me.lbl_Shift.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Shift.Name = "lbl_Shift"
        '
        'cbo_Shift
        '
        Me.cbo_Shift.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_Shift.Size = New System.Drawing.Size(250, 21)
        Me.cbo_Shift.Name = "cbo_Shift"
        '
        'lbl_From
        '
        Me.lbl_From.Size = New System.Drawing.Size(50, 26)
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
        'pnl_Button
        '
        Me.pnl_Button.Controls.Add(Me.btn_Save)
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
        'btn_Exit
        '
        Me.btn_Exit.Size = New System.Drawing.Size(75, 26)
        Me.btn_Exit.Text = "E&xit"
        Me.btn_Exit.Name = "btn_Exit"
        '
        'frmManual_Shift
        '
        Me.ClientSize = New System.Drawing.Size(420, 150)
        Me.Controls.Add(Me.pnl_Button)
        Me.Controls.Add(Me.pnl_Entry)
        Me.Controls.Add(Me.pnl_Header)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmManual_Shift"
        Me.Text = "Assign Shift"
        Me.pnl_Header.ResumeLayout(False)
        Me.pnl_Entry.ResumeLayout(False)
        Me.pnl_Button.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents pnl_Header As System.Windows.Forms.Panel
    Friend WithEvents lbl_Header As System.Windows.Forms.Label
    Friend WithEvents pnl_Entry As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents lbl_Shift As System.Windows.Forms.Label
    Friend WithEvents cbo_Shift As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_From As System.Windows.Forms.Label
    Friend WithEvents dtp_From As System.Windows.Forms.DateTimePicker
    Friend WithEvents lbl_To As System.Windows.Forms.Label
    Friend WithEvents dtp_To As System.Windows.Forms.DateTimePicker
    Friend WithEvents pnl_Button As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btn_Save As System.Windows.Forms.Button
    Friend WithEvents btn_Exit As System.Windows.Forms.Button
End Class
