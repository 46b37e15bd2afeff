<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOracleConfig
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
        Me.lbl_Server = New System.Windows.Forms.Label()
        Me.txt_Server = New System.Windows.Forms.TextBox()
        Me.lbl_User = New System.Windows.Forms.Label()
        Me.txt_User = New System.Windows.Forms.TextBox()
        Me.lbl_Password = New System.Windows.Forms.Label()
        Me.txt_Password = New System.Windows.Forms.TextBox()
        Me.lbl_Port = New System.Windows.Forms.Label()
        Me.txt_Port = New System.Windows.Forms.TextBox()
        Me.lbl_Service = New System.Windows.Forms.Label()
        Me.txt_Service = New System.Windows.Forms.TextBox()
        Me.lbl_Table = New System.Windows.Forms.Label()
        Me.txt_Table = New System.Windows.Forms.TextBox()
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
        Me.lbl_Header.Text = "Oracle Configuration"
        Me.lbl_Header.Name = "lbl_Header"
        '
        'pnl_Entry
        '
        Me.pnl_Entry.Controls.Add(Me.lbl_Server)
        Me.pnl_Entry.Controls.Add(Me.txt_Server)
        Me.pnl_Entry.Controls.Add(Me.lbl_User)
        Me.pnl_Entry.Controls.Add(Me.txt_User)
        Me.pnl_Entry.Controls.Add(Me.lbl_Password)
        Me.pnl_Entry.Controls.Add(Me.txt_Password)
        Me.pnl_Entry.Controls.Add(Me.lbl_Port)
        Me.pnl_Entry.Controls.Add(Me.txt_Port)
        Me.pnl_Entry.Controls.Add(Me.lbl_Service)
        Me.pnl_Entry.Controls.Add(Me.txt_Service)
        Me.pnl_Entry.Controls.Add(Me.lbl_Table)
        Me.pnl_Entry.Controls.Add(Me.txt_Table)
        Me.pnl_Entry.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl_Entry.Size = New System.Drawing.Size(600, 180)
        Me.pnl_Entry.Name = "pnl_Entry"
        '
        'lbl_Server
        '
        Me.lbl_Server.Size = New System.Drawing.Size(90, 26)
        Me.lbl_Server.Text = "Server"
        Me.lbl_Server.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Server.Name = "lbl_Server"
        '
        'txt_Server
        '
        Me.txt_Server.Size = New System.Drawing.Size(200, 20)
        Me.txt_Server.Name = "txt_Server"
        '
        'lbl_User
        '
        Me.lbl_User.Size = New System.Drawing.Size(90, 26)
        Me.lbl_User.Text = "User Id"
        Me.lbl_User.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_User.Name = "lbl_User"
        '
        'txt_User
        '
        Me.txt_User.Size = New System.Drawing.Size(200, 20)
        Me.txt_User.Name = "txt_User"
        '
        'lbl_Password
        '
        Me.lbl_Password.Size = New System.Drawing.Size(90, 26)
        Me.lbl_Password.Text = "Password"
        Me.lbl_Password.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Password.Name = "lbl_Password"
        '
        'txt_Password
        '
        Me.txt_Password.Size = New System.Drawing.Size(200, 20)
        Me.txt_Password.UseSystemPasswordChar = True
        Me.txt_Password.Name = "txt_Password"
        '
        'lbl_Port
        '
        Me.lbl_Port.Size = New System.Drawing.Size(90, 26)
        Me.lbl_Port.Text = "Port"
        Me.lbl_Port.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Port.Name = "lbl_Port"
        '
        'txt_Port
        '
        Me.txt_Port.Size = New System.Drawing.Size(200, 20)
        Me.txt_Port.Name = "txt_Port"
        '
        'lbl_Service
        '
        Me.lbl_Service.Size = New System.Drawing.Size(90, 26)
        Me.lbl_Service.Text = "Service Name"
        Me.lbl_Service.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Service.Name = "lbl_Service"
        '
        'txt_Service
        '
        Me.txt_Service.Size = New System.Drawing.Size(200, 20)
        Me.txt_Service.Name = "txt_Service"
        '
        'lbl_Table
        '
        Me.lbl_Table.Size = New System.Drawing.Size(90, 26)
        Me.lbl_Table.Text = "Table"
        Me.lbl_Table.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Table.Name = "lbl_Table"
        '
        'txt_Table
        '
        Me.txt_Table.Size = New System.Drawing.Size(200, 20)
        Me.txt_Table.Name = "txt_Table"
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
        'frmOracleConfig
        '
        Me.ClientSize = New System.Drawing.Size(330, 260)
        Me.Controls.Add(Me.pnl_Button)
        Me.Controls.Add(Me.pnl_Entry)
        Me.Controls.Add(Me.pnl_Header)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOracleConfig"
        Me.Text = "Oracle Configuration"
        Me.pnl_Header.ResumeLayout(False)
        Me.pnl_Entry.ResumeLayout(False)
        Me.pnl_Button.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents pnl_Header As System.Windows.Forms.Panel
    Friend WithEvents lbl_Header As System.Windows.Forms.Label
    Friend WithEvents pnl_Entry As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents lbl_Server As System.Windows.Forms.Label
    Friend WithEvents txt_Server As System.Windows.Forms.TextBox
    Friend WithEvents lbl_User As System.Windows.Forms.Label
    Friend WithEvents txt_User As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Password As System.Windows.Forms.Label
    Friend WithEvents txt_Password As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Port As System.Windows.Forms.Label
    Friend WithEvents txt_Port As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Service As System.Windows.Forms.Label
    Friend WithEvents txt_Service As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Table As System.Windows.Forms.Label
    Friend WithEvents txt_Table As System.Windows.Forms.TextBox
    Friend WithEvents pnl_Button As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btn_Save As System.Windows.Forms.Button
    Friend WithEvents btn_Exit As System.Windows.Forms.Button
End Class
