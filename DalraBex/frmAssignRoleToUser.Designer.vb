<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAssignRoleToUser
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
        Me.lbl_Role = New System.Windows.Forms.Label()
        Me.ddl_Role = New CustomComboBox()
        Me.chk_All = New System.Windows.Forms.CheckBox()
        Me.dgv_User = New CustomGridView.CustomGridView.CustomGridView(Me.components)
        Me.ep = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.SuspendLayout()
        '
        'pnl_Header
        '
        Me.pnl_Header.BackColor = System.Drawing.Color.FromArgb(64, 64, 64)
        Me.pnl_Header.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_Header.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl_Header.Name = "pnl_Header"
        Me.pnl_Header.Size = New System.Drawing.Size(560, 32)
        Me.pnl_Header.TabIndex = 90
        Me.lbl_Header.AutoSize = True
        Me.lbl_Header.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lbl_Header.ForeColor = System.Drawing.Color.White
        Me.lbl_Header.Location = New System.Drawing.Point(3, 5)
        Me.lbl_Header.Name = "lbl_Header"
        Me.lbl_Header.Text = "User Rights"
        '
        'btn_Save
        '
        Me.btn_Save.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.btn_Save.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Save.ForeColor = System.Drawing.Color.White
        Me.btn_Save.Image = Global.DalraBex.My.Resources.Resources.Save_icon
        Me.btn_Save.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Save.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Save.Location = New System.Drawing.Point(396, 0)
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
        Me.btn_Exit.Location = New System.Drawing.Point(478, 0)
        Me.btn_Exit.Name = "btn_Exit"
        Me.btn_Exit.Size = New System.Drawing.Size(80, 30)
        Me.btn_Exit.TabIndex = 81
        Me.btn_Exit.Text = "E&xit"
        '
        'lbl_Role
        '
        Me.lbl_Role.Location = New System.Drawing.Point(16, 51)
        Me.lbl_Role.Name = "lbl_Role"
        Me.lbl_Role.Size = New System.Drawing.Size(110, 17)
        Me.lbl_Role.Text = "Role"
        '
        'ddl_Role
        '
        Me.ddl_Role.Location = New System.Drawing.Point(130, 48)
        Me.ddl_Role.Name = "ddl_Role"
        Me.ddl_Role.Size = New System.Drawing.Size(220, 21)
        Me.ddl_Role.TabIndex = 0
        Me.ddl_Role.DropDownStyle = CustomComboBox.CustomDropDownStyle.DropDownList
        '
        'chk_All
        '
        Me.chk_All.Location = New System.Drawing.Point(360, 48)
        Me.chk_All.Name = "chk_All"
        Me.chk_All.Size = New System.Drawing.Size(180, 20)
        Me.chk_All.TabIndex = 1
        Me.chk_All.Text = "All Users"
        '
        'dgv_User
        '
        Me.dgv_User.Location = New System.Drawing.Point(10, 80)
        Me.dgv_User.Name = "dgv_User"
        Me.dgv_User.Size = New System.Drawing.Size(540, 350)
        Me.dgv_User.TabIndex = 2
        Me.dgv_User.AllowUserToAddRows = False
        Me.dgv_User.AllowUserToDeleteRows = False
        Me.dgv_User.BackgroundColor = System.Drawing.Color.White
        Me.dgv_User.RowHeadersVisible = False
        '
        'frmAssignRoleToUser
        '
        Me.pnl_Header.Controls.Add(Me.btn_Exit)
        Me.pnl_Header.Controls.Add(Me.btn_Save)
        Me.pnl_Header.Controls.Add(Me.lbl_Header)
        Me.Controls.Add(Me.dgv_User)
        Me.Controls.Add(Me.chk_All)
        Me.Controls.Add(Me.ddl_Role)
        Me.Controls.Add(Me.lbl_Role)
        Me.Controls.Add(Me.pnl_Header)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(560, 440)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmAssignRoleToUser"
        Me.Name = "frmAssignRoleToUser"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnl_Header As System.Windows.Forms.Panel
    Friend WithEvents lbl_Header As System.Windows.Forms.Label
    Friend WithEvents btn_Save As System.Windows.Forms.Button
    Friend WithEvents btn_Exit As System.Windows.Forms.Button
    Friend WithEvents lbl_Role As System.Windows.Forms.Label
    Friend WithEvents ddl_Role As CustomComboBox
    Friend WithEvents chk_All As System.Windows.Forms.CheckBox
    Friend WithEvents dgv_User As CustomGridView.CustomGridView.CustomGridView
    Friend WithEvents ep As System.Windows.Forms.ErrorProvider
End Class
