<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEmpFrmDevice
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
        Me.lbl_Device = New System.Windows.Forms.Label()
        Me.cbo_Device = New System.Windows.Forms.ComboBox()
        Me.btn_Get = New System.Windows.Forms.Button()
        Me.btn_Save = New System.Windows.Forms.Button()
        Me.btn_Exit = New System.Windows.Forms.Button()
        Me.lbl_Total = New System.Windows.Forms.Label()
        Me.chk_All = New System.Windows.Forms.CheckBox()
        Me.dgv_User = New CustomGridView.CustomGridView.CustomGridView(Me.components)
        Me.pnl_Header.SuspendLayout()
        Me.pnl_Button.SuspendLayout()
        CType(Me.dgv_User, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.lbl_Header.Text = "Import Employee From Device"
        Me.lbl_Header.Name = "lbl_Header"
        '
        'pnl_Button
        '
        Me.pnl_Button.Controls.Add(Me.lbl_Device)
        Me.pnl_Button.Controls.Add(Me.cbo_Device)
        Me.pnl_Button.Controls.Add(Me.btn_Get)
        Me.pnl_Button.Controls.Add(Me.btn_Save)
        Me.pnl_Button.Controls.Add(Me.btn_Exit)
        Me.pnl_Button.Controls.Add(Me.lbl_Total)
        Me.pnl_Button.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl_Button.Size = New System.Drawing.Size(600, 34)
        Me.pnl_Button.Name = "pnl_Button"
        '
        'lbl_Device
        '
        Me.lbl_Device.Size = New System.Drawing.Size(50, 26)
        Me.lbl_Device.Text = "Device"
        Me.lbl_Device.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Device.Name = "lbl_Device"
        '
        'cbo_Device
        '
        Me.cbo_Device.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_Device.Size = New System.Drawing.Size(180, 21)
        Me.cbo_Device.Name = "cbo_Device"
        '
        'btn_Get
        '
        Me.btn_Get.Size = New System.Drawing.Size(85, 26)
        Me.btn_Get.Text = "&Get Users"
        Me.btn_Get.Name = "btn_Get"
        '
        'btn_Save
        '
        Me.btn_Save.Size = New System.Drawing.Size(75, 26)
        Me.btn_Save.Text = "&Import"
        Me.btn_Save.Name = "btn_Save"
        '
        'btn_Exit
        '
        Me.btn_Exit.Size = New System.Drawing.Size(75, 26)
        Me.btn_Exit.Text = "E&xit"
        Me.btn_Exit.Name = "btn_Exit"
        '
        'lbl_Total
        '
        Me.lbl_Total.Size = New System.Drawing.Size(100, 26)
        Me.lbl_Total.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_Total.Name = "lbl_Total"
        '
        'chk_All
        '
        Me.chk_All.Dock = System.Windows.Forms.DockStyle.Top
        Me.chk_All.Size = New System.Drawing.Size(600, 22)
        Me.chk_All.Text = "Select All New"
        Me.chk_All.Name = "chk_All"
        '
        'dgv_User
        '
        Me.dgv_User.AllowUserToAddRows = False
        Me.dgv_User.AllowUserToDeleteRows = False
        Me.dgv_User.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv_User.RowHeadersVisible = False
        Me.dgv_User.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_User.Name = "dgv_User"
        '
        'frmEmpFrmDevice
        '
        Me.ClientSize = New System.Drawing.Size(700, 480)
        Me.Controls.Add(Me.dgv_User)
        Me.Controls.Add(Me.chk_All)
        Me.Controls.Add(Me.pnl_Button)
        Me.Controls.Add(Me.pnl_Header)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "frmEmpFrmDevice"
        Me.Text = "Import Employee From Device"
        CType(Me.dgv_User, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_Header.ResumeLayout(False)
        Me.pnl_Button.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents pnl_Header As System.Windows.Forms.Panel
    Friend WithEvents lbl_Header As System.Windows.Forms.Label
    Friend WithEvents pnl_Button As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents lbl_Device As System.Windows.Forms.Label
    Friend WithEvents cbo_Device As System.Windows.Forms.ComboBox
    Friend WithEvents btn_Get As System.Windows.Forms.Button
    Friend WithEvents btn_Save As System.Windows.Forms.Button
    Friend WithEvents btn_Exit As System.Windows.Forms.Button
    Friend WithEvents lbl_Total As System.Windows.Forms.Label
    Friend WithEvents chk_All As System.Windows.Forms.CheckBox
    Friend WithEvents dgv_User As CustomGridView.CustomGridView.CustomGridView
End Class
