<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDevice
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
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btn_Exit = New System.Windows.Forms.Button()
        Me.lbl_DevCode = New System.Windows.Forms.Label()
        Me.txt_DevCode = New CustomTextBox.CustomTextBox(Me.components)
        Me.lbl_DevName = New System.Windows.Forms.Label()
        Me.txt_DevName = New CustomTextBox.CustomTextBox(Me.components)
        Me.lbl_SortName = New System.Windows.Forms.Label()
        Me.txt_SortName = New CustomTextBox.CustomTextBox(Me.components)
        Me.lbl_Branch = New System.Windows.Forms.Label()
        Me.ddl_Branch = New CustomComboBox()
        Me.lbl_DevType = New System.Windows.Forms.Label()
        Me.ddl_DevType = New CustomComboBox()
        Me.lbl_Product = New System.Windows.Forms.Label()
        Me.ddl_Product = New CustomComboBox()
        Me.lbl_Direction = New System.Windows.Forms.Label()
        Me.ddl_Direction = New CustomComboBox()
        Me.lbl_ConType = New System.Windows.Forms.Label()
        Me.ddl_ConType = New CustomComboBox()
        Me.lbl_IP = New System.Windows.Forms.Label()
        Me.txt_IP = New CustomTextBox.CustomTextBox(Me.components)
        Me.lbl_Port = New System.Windows.Forms.Label()
        Me.txt_Port = New CustomTextBox.CustomTextBox(Me.components)
        Me.lbl_Password = New System.Windows.Forms.Label()
        Me.txt_Password = New CustomTextBox.CustomTextBox(Me.components)
        Me.lbl_ComPort = New System.Windows.Forms.Label()
        Me.txt_ComPort = New CustomTextBox.CustomTextBox(Me.components)
        Me.lbl_BaudRate = New System.Windows.Forms.Label()
        Me.ddl_BaudRate = New CustomComboBox()
        Me.lbl_Status = New System.Windows.Forms.Label()
        Me.ddl_Status = New CustomComboBox()
        Me.lbl_ServerIP = New System.Windows.Forms.Label()
        Me.txt_ServerIP = New CustomTextBox.CustomTextBox(Me.components)
        Me.lbl_UniqueId = New System.Windows.Forms.Label()
        Me.txt_UniqueId = New CustomTextBox.CustomTextBox(Me.components)
        Me.lbl_SerialNo = New System.Windows.Forms.Label()
        Me.txt_SerialNo = New CustomTextBox.CustomTextBox(Me.components)
        Me.lbl_DevFor = New System.Windows.Forms.Label()
        Me.txt_DevFor = New CustomTextBox.CustomTextBox(Me.components)
        Me.ep = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.SuspendLayout()
        '
        'pnl_Header
        '
        Me.pnl_Header.BackColor = System.Drawing.Color.FromArgb(64, 64, 64)
        Me.pnl_Header.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_Header.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl_Header.Name = "pnl_Header"
        Me.pnl_Header.Size = New System.Drawing.Size(720, 32)
        Me.pnl_Header.TabIndex = 90
        Me.lbl_Header.AutoSize = True
        Me.lbl_Header.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lbl_Header.ForeColor = System.Drawing.Color.White
        Me.lbl_Header.Location = New System.Drawing.Point(3, 5)
        Me.lbl_Header.Name = "lbl_Header"
        Me.lbl_Header.Text = "Device Master"
        '
        'btnSave
        '
        Me.btnSave.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.ForeColor = System.Drawing.Color.White
        Me.btnSave.Image = Global.DalraBex.My.Resources.Resources.Save_icon
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSave.Location = New System.Drawing.Point(556, 0)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(80, 30)
        Me.btnSave.TabIndex = 80
        Me.btnSave.Text = "&Save"
        '
        'btn_Exit
        '
        Me.btn_Exit.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.btn_Exit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Exit.ForeColor = System.Drawing.Color.White
        Me.btn_Exit.Image = Global.DalraBex.My.Resources.Resources.close
        Me.btn_Exit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Exit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Exit.Location = New System.Drawing.Point(638, 0)
        Me.btn_Exit.Name = "btn_Exit"
        Me.btn_Exit.Size = New System.Drawing.Size(80, 30)
        Me.btn_Exit.TabIndex = 81
        Me.btn_Exit.Text = "E&xit"
        '
        'lbl_DevCode
        '
        Me.lbl_DevCode.Location = New System.Drawing.Point(16, 51)
        Me.lbl_DevCode.Name = "lbl_DevCode"
        Me.lbl_DevCode.Size = New System.Drawing.Size(110, 17)
        Me.lbl_DevCode.Text = "Device Code"
        '
        'txt_DevCode
        '
        Me.txt_DevCode.Location = New System.Drawing.Point(130, 48)
        Me.txt_DevCode.Name = "txt_DevCode"
        Me.txt_DevCode.Size = New System.Drawing.Size(210, 20)
        Me.txt_DevCode.TabIndex = 0
        Me.txt_DevCode.MaxLength = 50
        '
        'lbl_DevName
        '
        Me.lbl_DevName.Location = New System.Drawing.Point(366, 51)
        Me.lbl_DevName.Name = "lbl_DevName"
        Me.lbl_DevName.Size = New System.Drawing.Size(110, 17)
        Me.lbl_DevName.Text = "Device Name"
        '
        'txt_DevName
        '
        Me.txt_DevName.Location = New System.Drawing.Point(480, 48)
        Me.txt_DevName.Name = "txt_DevName"
        Me.txt_DevName.Size = New System.Drawing.Size(210, 20)
        Me.txt_DevName.TabIndex = 1
        Me.txt_DevName.MaxLength = 150
        '
        'lbl_SortName
        '
        Me.lbl_SortName.Location = New System.Drawing.Point(16, 79)
        Me.lbl_SortName.Name = "lbl_SortName"
        Me.lbl_SortName.Size = New System.Drawing.Size(110, 17)
        Me.lbl_SortName.Text = "Short Name"
        '
        'txt_SortName
        '
        Me.txt_SortName.Location = New System.Drawing.Point(130, 76)
        Me.txt_SortName.Name = "txt_SortName"
        Me.txt_SortName.Size = New System.Drawing.Size(210, 20)
        Me.txt_SortName.TabIndex = 2
        Me.txt_SortName.MaxLength = 80
        '
        'lbl_Branch
        '
        Me.lbl_Branch.Location = New System.Drawing.Point(366, 79)
        Me.lbl_Branch.Name = "lbl_Branch"
        Me.lbl_Branch.Size = New System.Drawing.Size(110, 17)
        Me.lbl_Branch.Text = "Branch / Location"
        '
        'ddl_Branch
        '
        Me.ddl_Branch.Location = New System.Drawing.Point(480, 76)
        Me.ddl_Branch.Name = "ddl_Branch"
        Me.ddl_Branch.Size = New System.Drawing.Size(210, 21)
        Me.ddl_Branch.TabIndex = 3
        Me.ddl_Branch.DropDownStyle = CustomComboBox.CustomDropDownStyle.DropDownList
        '
        'lbl_DevType
        '
        Me.lbl_DevType.Location = New System.Drawing.Point(16, 107)
        Me.lbl_DevType.Name = "lbl_DevType"
        Me.lbl_DevType.Size = New System.Drawing.Size(110, 17)
        Me.lbl_DevType.Text = "Category"
        '
        'ddl_DevType
        '
        Me.ddl_DevType.Location = New System.Drawing.Point(130, 104)
        Me.ddl_DevType.Name = "ddl_DevType"
        Me.ddl_DevType.Size = New System.Drawing.Size(210, 21)
        Me.ddl_DevType.TabIndex = 4
        Me.ddl_DevType.DropDownStyle = CustomComboBox.CustomDropDownStyle.DropDownList
        '
        'lbl_Product
        '
        Me.lbl_Product.Location = New System.Drawing.Point(366, 107)
        Me.lbl_Product.Name = "lbl_Product"
        Me.lbl_Product.Size = New System.Drawing.Size(110, 17)
        Me.lbl_Product.Text = "Product"
        '
        'ddl_Product
        '
        Me.ddl_Product.Location = New System.Drawing.Point(480, 104)
        Me.ddl_Product.Name = "ddl_Product"
        Me.ddl_Product.Size = New System.Drawing.Size(210, 21)
        Me.ddl_Product.TabIndex = 5
        Me.ddl_Product.DropDownStyle = CustomComboBox.CustomDropDownStyle.DropDownList
        '
        'lbl_Direction
        '
        Me.lbl_Direction.Location = New System.Drawing.Point(16, 135)
        Me.lbl_Direction.Name = "lbl_Direction"
        Me.lbl_Direction.Size = New System.Drawing.Size(110, 17)
        Me.lbl_Direction.Text = "Direction"
        '
        'ddl_Direction
        '
        Me.ddl_Direction.Location = New System.Drawing.Point(130, 132)
        Me.ddl_Direction.Name = "ddl_Direction"
        Me.ddl_Direction.Size = New System.Drawing.Size(210, 21)
        Me.ddl_Direction.TabIndex = 6
        Me.ddl_Direction.DropDownStyle = CustomComboBox.CustomDropDownStyle.DropDownList
        '
        'lbl_ConType
        '
        Me.lbl_ConType.Location = New System.Drawing.Point(366, 135)
        Me.lbl_ConType.Name = "lbl_ConType"
        Me.lbl_ConType.Size = New System.Drawing.Size(110, 17)
        Me.lbl_ConType.Text = "Connection Type"
        '
        'ddl_ConType
        '
        Me.ddl_ConType.Location = New System.Drawing.Point(480, 132)
        Me.ddl_ConType.Name = "ddl_ConType"
        Me.ddl_ConType.Size = New System.Drawing.Size(210, 21)
        Me.ddl_ConType.TabIndex = 7
        Me.ddl_ConType.DropDownStyle = CustomComboBox.CustomDropDownStyle.DropDownList
        '
        'lbl_IP
        '
        Me.lbl_IP.Location = New System.Drawing.Point(16, 163)
        Me.lbl_IP.Name = "lbl_IP"
        Me.lbl_IP.Size = New System.Drawing.Size(110, 17)
        Me.lbl_IP.Text = "IP Address"
        '
        'txt_IP
        '
        Me.txt_IP.Location = New System.Drawing.Point(130, 160)
        Me.txt_IP.Name = "txt_IP"
        Me.txt_IP.Size = New System.Drawing.Size(210, 20)
        Me.txt_IP.TabIndex = 8
        Me.txt_IP.MaxLength = 30
        '
        'lbl_Port
        '
        Me.lbl_Port.Location = New System.Drawing.Point(366, 163)
        Me.lbl_Port.Name = "lbl_Port"
        Me.lbl_Port.Size = New System.Drawing.Size(110, 17)
        Me.lbl_Port.Text = "Port No"
        '
        'txt_Port
        '
        Me.txt_Port.Location = New System.Drawing.Point(480, 160)
        Me.txt_Port.Name = "txt_Port"
        Me.txt_Port.Size = New System.Drawing.Size(210, 20)
        Me.txt_Port.TabIndex = 9
        Me.txt_Port.MaxLength = 6
        '
        'lbl_Password
        '
        Me.lbl_Password.Location = New System.Drawing.Point(16, 191)
        Me.lbl_Password.Name = "lbl_Password"
        Me.lbl_Password.Size = New System.Drawing.Size(110, 17)
        Me.lbl_Password.Text = "Comm. Password"
        '
        'txt_Password
        '
        Me.txt_Password.Location = New System.Drawing.Point(130, 188)
        Me.txt_Password.Name = "txt_Password"
        Me.txt_Password.Size = New System.Drawing.Size(210, 20)
        Me.txt_Password.TabIndex = 10
        Me.txt_Password.MaxLength = 9
        '
        'lbl_ComPort
        '
        Me.lbl_ComPort.Location = New System.Drawing.Point(366, 191)
        Me.lbl_ComPort.Name = "lbl_ComPort"
        Me.lbl_ComPort.Size = New System.Drawing.Size(110, 17)
        Me.lbl_ComPort.Text = "Com Port"
        '
        'txt_ComPort
        '
        Me.txt_ComPort.Location = New System.Drawing.Point(480, 188)
        Me.txt_ComPort.Name = "txt_ComPort"
        Me.txt_ComPort.Size = New System.Drawing.Size(210, 20)
        Me.txt_ComPort.TabIndex = 11
        Me.txt_ComPort.MaxLength = 3
        '
        'lbl_BaudRate
        '
        Me.lbl_BaudRate.Location = New System.Drawing.Point(16, 219)
        Me.lbl_BaudRate.Name = "lbl_BaudRate"
        Me.lbl_BaudRate.Size = New System.Drawing.Size(110, 17)
        Me.lbl_BaudRate.Text = "Baud Rate"
        '
        'ddl_BaudRate
        '
        Me.ddl_BaudRate.Location = New System.Drawing.Point(130, 216)
        Me.ddl_BaudRate.Name = "ddl_BaudRate"
        Me.ddl_BaudRate.Size = New System.Drawing.Size(210, 21)
        Me.ddl_BaudRate.TabIndex = 12
        Me.ddl_BaudRate.DropDownStyle = CustomComboBox.CustomDropDownStyle.DropDownList
        '
        'lbl_Status
        '
        Me.lbl_Status.Location = New System.Drawing.Point(366, 219)
        Me.lbl_Status.Name = "lbl_Status"
        Me.lbl_Status.Size = New System.Drawing.Size(110, 17)
        Me.lbl_Status.Text = "Working Status"
        '
        'ddl_Status
        '
        Me.ddl_Status.Location = New System.Drawing.Point(480, 216)
        Me.ddl_Status.Name = "ddl_Status"
        Me.ddl_Status.Size = New System.Drawing.Size(210, 21)
        Me.ddl_Status.TabIndex = 13
        Me.ddl_Status.DropDownStyle = CustomComboBox.CustomDropDownStyle.DropDownList
        '
        'lbl_ServerIP
        '
        Me.lbl_ServerIP.Location = New System.Drawing.Point(16, 247)
        Me.lbl_ServerIP.Name = "lbl_ServerIP"
        Me.lbl_ServerIP.Size = New System.Drawing.Size(110, 17)
        Me.lbl_ServerIP.Text = "Server IP"
        '
        'txt_ServerIP
        '
        Me.txt_ServerIP.Location = New System.Drawing.Point(130, 244)
        Me.txt_ServerIP.Name = "txt_ServerIP"
        Me.txt_ServerIP.Size = New System.Drawing.Size(210, 20)
        Me.txt_ServerIP.TabIndex = 14
        Me.txt_ServerIP.MaxLength = 30
        '
        'lbl_UniqueId
        '
        Me.lbl_UniqueId.Location = New System.Drawing.Point(366, 247)
        Me.lbl_UniqueId.Name = "lbl_UniqueId"
        Me.lbl_UniqueId.Size = New System.Drawing.Size(110, 17)
        Me.lbl_UniqueId.Text = "Unique Id (Cloud)"
        '
        'txt_UniqueId
        '
        Me.txt_UniqueId.Location = New System.Drawing.Point(480, 244)
        Me.txt_UniqueId.Name = "txt_UniqueId"
        Me.txt_UniqueId.Size = New System.Drawing.Size(210, 20)
        Me.txt_UniqueId.TabIndex = 15
        Me.txt_UniqueId.MaxLength = 50
        '
        'lbl_SerialNo
        '
        Me.lbl_SerialNo.Location = New System.Drawing.Point(16, 275)
        Me.lbl_SerialNo.Name = "lbl_SerialNo"
        Me.lbl_SerialNo.Size = New System.Drawing.Size(110, 17)
        Me.lbl_SerialNo.Text = "Serial No"
        '
        'txt_SerialNo
        '
        Me.txt_SerialNo.Location = New System.Drawing.Point(130, 272)
        Me.txt_SerialNo.Name = "txt_SerialNo"
        Me.txt_SerialNo.Size = New System.Drawing.Size(210, 20)
        Me.txt_SerialNo.TabIndex = 16
        Me.txt_SerialNo.MaxLength = 50
        '
        'lbl_DevFor
        '
        Me.lbl_DevFor.Location = New System.Drawing.Point(366, 275)
        Me.lbl_DevFor.Name = "lbl_DevFor"
        Me.lbl_DevFor.Size = New System.Drawing.Size(110, 17)
        Me.lbl_DevFor.Text = "Device For"
        '
        'txt_DevFor
        '
        Me.txt_DevFor.Location = New System.Drawing.Point(480, 272)
        Me.txt_DevFor.Name = "txt_DevFor"
        Me.txt_DevFor.Size = New System.Drawing.Size(210, 20)
        Me.txt_DevFor.TabIndex = 17
        Me.txt_DevFor.MaxLength = 50
        '
        'frmDevice
        '
        Me.pnl_Header.Controls.Add(Me.btn_Exit)
        Me.pnl_Header.Controls.Add(Me.btnSave)
        Me.pnl_Header.Controls.Add(Me.lbl_Header)
        Me.Controls.Add(Me.txt_DevFor)
        Me.Controls.Add(Me.lbl_DevFor)
        Me.Controls.Add(Me.txt_SerialNo)
        Me.Controls.Add(Me.lbl_SerialNo)
        Me.Controls.Add(Me.txt_UniqueId)
        Me.Controls.Add(Me.lbl_UniqueId)
        Me.Controls.Add(Me.txt_ServerIP)
        Me.Controls.Add(Me.lbl_ServerIP)
        Me.Controls.Add(Me.ddl_Status)
        Me.Controls.Add(Me.lbl_Status)
        Me.Controls.Add(Me.ddl_BaudRate)
        Me.Controls.Add(Me.lbl_BaudRate)
        Me.Controls.Add(Me.txt_ComPort)
        Me.Controls.Add(Me.lbl_ComPort)
        Me.Controls.Add(Me.txt_Password)
        Me.Controls.Add(Me.lbl_Password)
        Me.Controls.Add(Me.txt_Port)
        Me.Controls.Add(Me.lbl_Port)
        Me.Controls.Add(Me.txt_IP)
        Me.Controls.Add(Me.lbl_IP)
        Me.Controls.Add(Me.ddl_ConType)
        Me.Controls.Add(Me.lbl_ConType)
        Me.Controls.Add(Me.ddl_Direction)
        Me.Controls.Add(Me.lbl_Direction)
        Me.Controls.Add(Me.ddl_Product)
        Me.Controls.Add(Me.lbl_Product)
        Me.Controls.Add(Me.ddl_DevType)
        Me.Controls.Add(Me.lbl_DevType)
        Me.Controls.Add(Me.ddl_Branch)
        Me.Controls.Add(Me.lbl_Branch)
        Me.Controls.Add(Me.txt_SortName)
        Me.Controls.Add(Me.lbl_SortName)
        Me.Controls.Add(Me.txt_DevName)
        Me.Controls.Add(Me.lbl_DevName)
        Me.Controls.Add(Me.txt_DevCode)
        Me.Controls.Add(Me.lbl_DevCode)
        Me.Controls.Add(Me.pnl_Header)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(720, 340)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmDevice"
        Me.Name = "frmDevice"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnl_Header As System.Windows.Forms.Panel
    Friend WithEvents lbl_Header As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btn_Exit As System.Windows.Forms.Button
    Friend WithEvents lbl_DevCode As System.Windows.Forms.Label
    Friend WithEvents txt_DevCode As CustomTextBox.CustomTextBox
    Friend WithEvents lbl_DevName As System.Windows.Forms.Label
    Friend WithEvents txt_DevName As CustomTextBox.CustomTextBox
    Friend WithEvents lbl_SortName As System.Windows.Forms.Label
    Friend WithEvents txt_SortName As CustomTextBox.CustomTextBox
    Friend WithEvents lbl_Branch As System.Windows.Forms.Label
    Friend WithEvents ddl_Branch As CustomComboBox
    Friend WithEvents lbl_DevType As System.Windows.Forms.Label
    Friend WithEvents ddl_DevType As CustomComboBox
    Friend WithEvents lbl_Product As System.Windows.Forms.Label
    Friend WithEvents ddl_Product As CustomComboBox
    Friend WithEvents lbl_Direction As System.Windows.Forms.Label
    Friend WithEvents ddl_Direction As CustomComboBox
    Friend WithEvents lbl_ConType As System.Windows.Forms.Label
    Friend WithEvents ddl_ConType As CustomComboBox
    Friend WithEvents lbl_IP As System.Windows.Forms.Label
    Friend WithEvents txt_IP As CustomTextBox.CustomTextBox
    Friend WithEvents lbl_Port As System.Windows.Forms.Label
    Friend WithEvents txt_Port As CustomTextBox.CustomTextBox
    Friend WithEvents lbl_Password As System.Windows.Forms.Label
    Friend WithEvents txt_Password As CustomTextBox.CustomTextBox
    Friend WithEvents lbl_ComPort As System.Windows.Forms.Label
    Friend WithEvents txt_ComPort As CustomTextBox.CustomTextBox
    Friend WithEvents lbl_BaudRate As System.Windows.Forms.Label
    Friend WithEvents ddl_BaudRate As CustomComboBox
    Friend WithEvents lbl_Status As System.Windows.Forms.Label
    Friend WithEvents ddl_Status As CustomComboBox
    Friend WithEvents lbl_ServerIP As System.Windows.Forms.Label
    Friend WithEvents txt_ServerIP As CustomTextBox.CustomTextBox
    Friend WithEvents lbl_UniqueId As System.Windows.Forms.Label
    Friend WithEvents txt_UniqueId As CustomTextBox.CustomTextBox
    Friend WithEvents lbl_SerialNo As System.Windows.Forms.Label
    Friend WithEvents txt_SerialNo As CustomTextBox.CustomTextBox
    Friend WithEvents lbl_DevFor As System.Windows.Forms.Label
    Friend WithEvents txt_DevFor As CustomTextBox.CustomTextBox
    Friend WithEvents ep As System.Windows.Forms.ErrorProvider
End Class
