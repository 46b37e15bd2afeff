<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserControl_TeamManageMent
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
        Me.lbl_Approver = New System.Windows.Forms.Label()
        Me.cbo_Approver = New System.Windows.Forms.ComboBox()
        Me.btn_Save = New System.Windows.Forms.Button()
        Me.btn_Exit = New System.Windows.Forms.Button()
        Me.dgv_Team = New CustomGridView.CustomGridView.CustomGridView(Me.components)
        Me.pnl_Header.SuspendLayout()
        Me.pnl_Button.SuspendLayout()
        CType(Me.dgv_Team, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.lbl_Header.Text = "Team Management"
        Me.lbl_Header.Name = "lbl_Header"
        '
        'pnl_Button
        '
        Me.pnl_Button.Controls.Add(Me.lbl_Approver)
        Me.pnl_Button.Controls.Add(Me.cbo_Approver)
        Me.pnl_Button.Controls.Add(Me.btn_Save)
        Me.pnl_Button.Controls.Add(Me.btn_Exit)
        Me.pnl_Button.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl_Button.Size = New System.Drawing.Size(600, 34)
        Me.pnl_Button.Name = "pnl_Button"
        '
        'lbl_Approver
        '
        Me.lbl_Approver.Size = New System.Drawing.Size(60, 26)
        Me.lbl_Approver.Text = "Approver"
        Me.lbl_Approver.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Approver.Name = "lbl_Approver"
        '
        'cbo_Approver
        '
        Me.cbo_Approver.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_Approver.Size = New System.Drawing.Size(180, 21)
        Me.cbo_Approver.Name = "cbo_Approver"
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
        'dgv_Team
        '
        Me.dgv_Team.AllowUserToAddRows = False
        Me.dgv_Team.AllowUserToDeleteRows = False
        Me.dgv_Team.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv_Team.RowHeadersVisible = False
        Me.dgv_Team.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_Team.Name = "dgv_Team"
        '
        'UserControl_TeamManageMent
        '
        Me.Size = New System.Drawing.Size(800, 500)
        Me.Controls.Add(Me.dgv_Team)
        Me.Controls.Add(Me.pnl_Button)
        Me.Controls.Add(Me.pnl_Header)
        Me.Name = "UserControl_TeamManageMent"
        CType(Me.dgv_Team, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_Header.ResumeLayout(False)
        Me.pnl_Button.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents pnl_Header As System.Windows.Forms.Panel
    Friend WithEvents lbl_Header As System.Windows.Forms.Label
    Friend WithEvents pnl_Button As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents lbl_Approver As System.Windows.Forms.Label
    Friend WithEvents cbo_Approver As System.Windows.Forms.ComboBox
    Friend WithEvents btn_Save As System.Windows.Forms.Button
    Friend WithEvents btn_Exit As System.Windows.Forms.Button
    Friend WithEvents dgv_Team As CustomGridView.CustomGridView.CustomGridView
End Class
