<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDdConfig
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.lbl_ServerType = New System.Windows.Forms.Label
        Me.cbo_ServerType = New System.Windows.Forms.ComboBox
        Me.lbl_AuthMode = New System.Windows.Forms.Label
        Me.cbo_AuthMode = New System.Windows.Forms.ComboBox
        Me.lbl_Instance = New System.Windows.Forms.Label
        Me.txt_Instance = New System.Windows.Forms.TextBox
        Me.lbl_Server = New System.Windows.Forms.Label
        Me.txt_Server = New System.Windows.Forms.TextBox
        Me.lbl_Port = New System.Windows.Forms.Label
        Me.txt_Port = New System.Windows.Forms.TextBox
        Me.lbl_UserName = New System.Windows.Forms.Label
        Me.txt_UserName = New System.Windows.Forms.TextBox
        Me.lbl_Password = New System.Windows.Forms.Label
        Me.txt_Password = New System.Windows.Forms.TextBox
        Me.lbl_DbPath = New System.Windows.Forms.Label
        Me.txt_DbPath = New System.Windows.Forms.TextBox
        Me.lbl_AppMode = New System.Windows.Forms.Label
        Me.cbo_AppMode = New System.Windows.Forms.ComboBox
        Me.btn_Test = New System.Windows.Forms.Button
        Me.btn_CreateDb = New System.Windows.Forms.Button
        Me.btn_Save = New System.Windows.Forms.Button
        Me.btn_Exit = New System.Windows.Forms.Button
        Me.ep = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.ep, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_ServerType
        '
        Me.lbl_ServerType.AutoSize = True
        Me.lbl_ServerType.Location = New System.Drawing.Point(20, 23)
        Me.lbl_ServerType.Name = "lbl_ServerType"
        Me.lbl_ServerType.Text = "Server Type"
        '
        'cbo_ServerType
        '
        Me.cbo_ServerType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_ServerType.Items.AddRange(New Object() {"SQL SERVER", "ACCESS", "ORACLE"})
        Me.cbo_ServerType.Location = New System.Drawing.Point(170, 20)
        Me.cbo_ServerType.Name = "cbo_ServerType"
        Me.cbo_ServerType.Size = New System.Drawing.Size(220, 21)
        Me.cbo_ServerType.TabIndex = 0
        '
        'lbl_AuthMode
        '
        Me.lbl_AuthMode.AutoSize = True
        Me.lbl_AuthMode.Location = New System.Drawing.Point(20, 53)
        Me.lbl_AuthMode.Name = "lbl_AuthMode"
        Me.lbl_AuthMode.Text = "Authentication"
        '
        'cbo_AuthMode
        '
        Me.cbo_AuthMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_AuthMode.Items.AddRange(New Object() {"SQL SERVER", "WINDOWS"})
        Me.cbo_AuthMode.Location = New System.Drawing.Point(170, 50)
        Me.cbo_AuthMode.Name = "cbo_AuthMode"
        Me.cbo_AuthMode.Size = New System.Drawing.Size(220, 21)
        Me.cbo_AuthMode.TabIndex = 1
        '
        'lbl_Instance
        '
        Me.lbl_Instance.AutoSize = True
        Me.lbl_Instance.Location = New System.Drawing.Point(20, 83)
        Me.lbl_Instance.Name = "lbl_Instance"
        Me.lbl_Instance.Text = "Instance Name"
        '
        'txt_Instance
        '
        Me.txt_Instance.Location = New System.Drawing.Point(170, 80)
        Me.txt_Instance.Name = "txt_Instance"
        Me.txt_Instance.Size = New System.Drawing.Size(220, 21)
        Me.txt_Instance.TabIndex = 2
        '
        'lbl_Server
        '
        Me.lbl_Server.AutoSize = True
        Me.lbl_Server.Location = New System.Drawing.Point(20, 113)
        Me.lbl_Server.Name = "lbl_Server"
        Me.lbl_Server.Text = "Server Name"
        '
        'txt_Server
        '
        Me.txt_Server.Location = New System.Drawing.Point(170, 110)
        Me.txt_Server.Name = "txt_Server"
        Me.txt_Server.Size = New System.Drawing.Size(220, 21)
        Me.txt_Server.TabIndex = 3
        '
        'lbl_Port
        '
        Me.lbl_Port.AutoSize = True
        Me.lbl_Port.Location = New System.Drawing.Point(20, 143)
        Me.lbl_Port.Name = "lbl_Port"
        Me.lbl_Port.Text = "Port (Oracle)"
        '
        'txt_Port
        '
        Me.txt_Port.Location = New System.Drawing.Point(170, 140)
        Me.txt_Port.Name = "txt_Port"
        Me.txt_Port.Size = New System.Drawing.Size(220, 21)
        Me.txt_Port.TabIndex = 4
        '
        'lbl_UserName
        '
        Me.lbl_UserName.AutoSize = True
        Me.lbl_UserName.Location = New System.Drawing.Point(20, 173)
        Me.lbl_UserName.Name = "lbl_UserName"
        Me.lbl_UserName.Text = "User Name"
        '
        'txt_UserName
        '
        Me.txt_UserName.Location = New System.Drawing.Point(170, 170)
        Me.txt_UserName.Name = "txt_UserName"
        Me.txt_UserName.Size = New System.Drawing.Size(220, 21)
        Me.txt_UserName.TabIndex = 5
        '
        'lbl_Password
        '
        Me.lbl_Password.AutoSize = True
        Me.lbl_Password.Location = New System.Drawing.Point(20, 203)
        Me.lbl_Password.Name = "lbl_Password"
        Me.lbl_Password.Text = "Password"
        '
        'txt_Password
        '
        Me.txt_Password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_Password.Location = New System.Drawing.Point(170, 200)
        Me.txt_Password.Name = "txt_Password"
        Me.txt_Password.Size = New System.Drawing.Size(220, 21)
        Me.txt_Password.TabIndex = 6
        '
        'lbl_DbPath
        '
        Me.lbl_DbPath.AutoSize = True
        Me.lbl_DbPath.Location = New System.Drawing.Point(20, 233)
        Me.lbl_DbPath.Name = "lbl_DbPath"
        Me.lbl_DbPath.Text = "Database Path (Access)"
        '
        'txt_DbPath
        '
        Me.txt_DbPath.Location = New System.Drawing.Point(170, 230)
        Me.txt_DbPath.Name = "txt_DbPath"
        Me.txt_DbPath.Size = New System.Drawing.Size(220, 21)
        Me.txt_DbPath.TabIndex = 7
        '
        'lbl_AppMode
        '
        Me.lbl_AppMode.AutoSize = True
        Me.lbl_AppMode.Location = New System.Drawing.Point(20, 263)
        Me.lbl_AppMode.Name = "lbl_AppMode"
        Me.lbl_AppMode.Text = "Application Mode"
        '
        'cbo_AppMode
        '
        Me.cbo_AppMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_AppMode.Items.AddRange(New Object() {"Server", "Client"})
        Me.cbo_AppMode.Location = New System.Drawing.Point(170, 260)
        Me.cbo_AppMode.Name = "cbo_AppMode"
        Me.cbo_AppMode.Size = New System.Drawing.Size(220, 21)
        Me.cbo_AppMode.TabIndex = 8
        '
        'btn_Test
        '
        Me.btn_Test.Location = New System.Drawing.Point(20, 300)
        Me.btn_Test.Name = "btn_Test"
        Me.btn_Test.Size = New System.Drawing.Size(110, 28)
        Me.btn_Test.TabIndex = 9
        Me.btn_Test.Text = "&Test Connection"
        Me.btn_Test.UseVisualStyleBackColor = True
        '
        'btn_CreateDb
        '
        Me.btn_CreateDb.Location = New System.Drawing.Point(136, 300)
        Me.btn_CreateDb.Name = "btn_CreateDb"
        Me.btn_CreateDb.Size = New System.Drawing.Size(110, 28)
        Me.btn_CreateDb.TabIndex = 10
        Me.btn_CreateDb.Text = "&Create Database"
        Me.btn_CreateDb.UseVisualStyleBackColor = True
        '
        'btn_Save
        '
        Me.btn_Save.Location = New System.Drawing.Point(252, 300)
        Me.btn_Save.Name = "btn_Save"
        Me.btn_Save.Size = New System.Drawing.Size(75, 28)
        Me.btn_Save.TabIndex = 11
        Me.btn_Save.Text = "&Save"
        Me.btn_Save.UseVisualStyleBackColor = True
        '
        'btn_Exit
        '
        Me.btn_Exit.Location = New System.Drawing.Point(333, 300)
        Me.btn_Exit.Name = "btn_Exit"
        Me.btn_Exit.Size = New System.Drawing.Size(75, 28)
        Me.btn_Exit.TabIndex = 12
        Me.btn_Exit.Text = "E&xit"
        Me.btn_Exit.UseVisualStyleBackColor = True
        '
        'ep
        '
        Me.ep.ContainerControl = Me
        '
        'frmDdConfig
        '
        Me.AcceptButton = Me.btn_Save
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn_Exit
        Me.ClientSize = New System.Drawing.Size(420, 345)
        Me.Controls.Add(Me.lbl_ServerType)
        Me.Controls.Add(Me.cbo_ServerType)
        Me.Controls.Add(Me.lbl_AuthMode)
        Me.Controls.Add(Me.cbo_AuthMode)
        Me.Controls.Add(Me.lbl_Instance)
        Me.Controls.Add(Me.txt_Instance)
        Me.Controls.Add(Me.lbl_Server)
        Me.Controls.Add(Me.txt_Server)
        Me.Controls.Add(Me.lbl_Port)
        Me.Controls.Add(Me.txt_Port)
        Me.Controls.Add(Me.lbl_UserName)
        Me.Controls.Add(Me.txt_UserName)
        Me.Controls.Add(Me.lbl_Password)
        Me.Controls.Add(Me.txt_Password)
        Me.Controls.Add(Me.lbl_DbPath)
        Me.Controls.Add(Me.txt_DbPath)
        Me.Controls.Add(Me.lbl_AppMode)
        Me.Controls.Add(Me.cbo_AppMode)
        Me.Controls.Add(Me.btn_Test)
        Me.Controls.Add(Me.btn_CreateDb)
        Me.Controls.Add(Me.btn_Save)
        Me.Controls.Add(Me.btn_Exit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDdConfig"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Database Configuration"
        CType(Me.ep, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_ServerType As System.Windows.Forms.Label
    Friend WithEvents cbo_ServerType As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_AuthMode As System.Windows.Forms.Label
    Friend WithEvents cbo_AuthMode As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_Instance As System.Windows.Forms.Label
    Friend WithEvents txt_Instance As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Server As System.Windows.Forms.Label
    Friend WithEvents txt_Server As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Port As System.Windows.Forms.Label
    Friend WithEvents txt_Port As System.Windows.Forms.TextBox
    Friend WithEvents lbl_UserName As System.Windows.Forms.Label
    Friend WithEvents txt_UserName As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Password As System.Windows.Forms.Label
    Friend WithEvents txt_Password As System.Windows.Forms.TextBox
    Friend WithEvents lbl_DbPath As System.Windows.Forms.Label
    Friend WithEvents txt_DbPath As System.Windows.Forms.TextBox
    Friend WithEvents lbl_AppMode As System.Windows.Forms.Label
    Friend WithEvents cbo_AppMode As System.Windows.Forms.ComboBox
    Friend WithEvents btn_Test As System.Windows.Forms.Button
    Friend WithEvents btn_CreateDb As System.Windows.Forms.Button
    Friend WithEvents btn_Save As System.Windows.Forms.Button
    Friend WithEvents btn_Exit As System.Windows.Forms.Button
    Friend WithEvents ep As System.Windows.Forms.ErrorProvider
End Class
