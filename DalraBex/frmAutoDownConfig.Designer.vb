<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAutoDownConfig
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
        Me.chk_AutoDown = New System.Windows.Forms.CheckBox()
        Me.lbl_Interval = New System.Windows.Forms.Label()
        Me.num_Interval = New System.Windows.Forms.NumericUpDown()
        Me.pnl_Button = New System.Windows.Forms.FlowLayoutPanel()
        Me.btn_Save = New System.Windows.Forms.Button()
        Me.btn_Exit = New System.Windows.Forms.Button()
        Me.pnl_Header.SuspendLayout()
        Me.pnl_Entry.SuspendLayout()
        Me.pnl_Button.SuspendLayout()
        CType(Me.num_Interval, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.lbl_Header.Text = "Auto Download Configuration"
        Me.lbl_Header.Name = "lbl_Header"
        '
        'pnl_Entry
        '
        Me.pnl_Entry.Controls.Add(Me.chk_AutoDown)
        Me.pnl_Entry.Controls.Add(Me.lbl_Interval)
        Me.pnl_Entry.Controls.Add(Me.num_Interval)
        Me.pnl_Entry.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl_Entry.Size = New System.Drawing.Size(600, 70)
        Me.pnl_Entry.Name = "pnl_Entry"
        '
        'chk_AutoDown
        '
        Me.chk_AutoDown.Size = New System.Drawing.Size(360, 24)
        Me.chk_AutoDown.Text = "Download punches automatically at start"
        Me.chk_AutoDown.Name = "chk_AutoDown"
        '
        'lbl_Interval
        '
        Me.lbl_Interval.Size = New System.Drawing.Size(100, 26)
        Me.lbl_Interval.Text = "Every (minutes)"
        Me.lbl_Interval.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Interval.Name = "lbl_Interval"
        '
        'num_Interval
        '
        Me.num_Interval.Maximum = New Decimal(New Integer() {1440, 0, 0, 0})
        Me.num_Interval.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.num_Interval.Size = New System.Drawing.Size(70, 20)
        Me.num_Interval.Value = New Decimal(New Integer() {10, 0, 0, 0})
        Me.num_Interval.Name = "num_Interval"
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
        'frmAutoDownConfig
        '
        Me.ClientSize = New System.Drawing.Size(400, 150)
        Me.Controls.Add(Me.pnl_Button)
        Me.Controls.Add(Me.pnl_Entry)
        Me.Controls.Add(Me.pnl_Header)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAutoDownConfig"
        Me.Text = "Auto Download Config."
        CType(Me.num_Interval, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_Header.ResumeLayout(False)
        Me.pnl_Entry.ResumeLayout(False)
        Me.pnl_Button.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents pnl_Header As System.Windows.Forms.Panel
    Friend WithEvents lbl_Header As System.Windows.Forms.Label
    Friend WithEvents pnl_Entry As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents chk_AutoDown As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_Interval As System.Windows.Forms.Label
    Friend WithEvents num_Interval As System.Windows.Forms.NumericUpDown
    Friend WithEvents pnl_Button As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btn_Save As System.Windows.Forms.Button
    Friend WithEvents btn_Exit As System.Windows.Forms.Button
End Class
