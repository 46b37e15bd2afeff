<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCompList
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.chk_Hrms = New System.Windows.Forms.CheckBox()
        Me.chk_Darwinbox = New System.Windows.Forms.CheckBox()
        Me.chk_Dashboard = New System.Windows.Forms.CheckBox()
        Me.txt_LoginId = New CustomTextBox.CustomTextBox(Me.components)
        Me.txt_CofirmPassword = New CustomTextBox.CustomTextBox(Me.components)
        Me.txt_Password = New CustomTextBox.CustomTextBox(Me.components)
        Me.txt_Pin = New CustomTextBox.CustomTextBox(Me.components)
        Me.txt_City = New CustomTextBox.CustomTextBox(Me.components)
        Me.txt_State = New CustomTextBox.CustomTextBox(Me.components)
        Me.txt_Country = New CustomTextBox.CustomTextBox(Me.components)
        Me.txt_web = New CustomTextBox.CustomTextBox(Me.components)
        Me.txt_Email = New CustomTextBox.CustomTextBox(Me.components)
        Me.txt_Phone = New CustomTextBox.CustomTextBox(Me.components)
        Me.txt_Address2 = New CustomTextBox.CustomTextBox(Me.components)
        Me.txt_Address1 = New CustomTextBox.CustomTextBox(Me.components)
        Me.txt_CompName = New CustomTextBox.CustomTextBox(Me.components)
        Me.txt_CompCode = New CustomTextBox.CustomTextBox(Me.components)
        Me.lblconfirm = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.dtp_SatrtMonth = New System.Windows.Forms.DateTimePicker()
        Me.lblPassword = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.dgvComList = New CustomGridView.CustomGridView.CustomGridView(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btn_Exit = New System.Windows.Forms.Button()
        Me.btn_Delete = New System.Windows.Forms.Button()
        Me.btn_Save = New System.Windows.Forms.Button()
        Me.btn_Modify = New System.Windows.Forms.Button()
        Me.btn_New = New System.Windows.Forms.Button()
        Me.pnlSetting = New System.Windows.Forms.Panel()
        Me.btn_Login = New System.Windows.Forms.Button()
        Me.btn_DBsetting = New System.Windows.Forms.Button()
        Me.btn_Restore = New System.Windows.Forms.Button()
        Me.btn_Backup = New System.Windows.Forms.Button()
        Me.ep = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgvComList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.pnlSetting.SuspendLayout()
        CType(Me.ep, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.txt_LoginId)
        Me.GroupBox1.Controls.Add(Me.txt_CofirmPassword)
        Me.GroupBox1.Controls.Add(Me.txt_Password)
        Me.GroupBox1.Controls.Add(Me.txt_Pin)
        Me.GroupBox1.Controls.Add(Me.txt_City)
        Me.GroupBox1.Controls.Add(Me.txt_State)
        Me.GroupBox1.Controls.Add(Me.txt_Country)
        Me.GroupBox1.Controls.Add(Me.txt_web)
        Me.GroupBox1.Controls.Add(Me.txt_Email)
        Me.GroupBox1.Controls.Add(Me.txt_Phone)
        Me.GroupBox1.Controls.Add(Me.txt_Address2)
        Me.GroupBox1.Controls.Add(Me.txt_Address1)
        Me.GroupBox1.Controls.Add(Me.txt_CompName)
        Me.GroupBox1.Controls.Add(Me.txt_CompCode)
        Me.GroupBox1.Controls.Add(Me.lblconfirm)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.dtp_SatrtMonth)
        Me.GroupBox1.Controls.Add(Me.lblPassword)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(2, -7)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(402, 433)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chk_Hrms)
        Me.GroupBox3.Controls.Add(Me.chk_Darwinbox)
        Me.GroupBox3.Controls.Add(Me.chk_Dashboard)
        Me.GroupBox3.ForeColor = System.Drawing.Color.White
        Me.GroupBox3.Location = New System.Drawing.Point(22, 89)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(267, 37)
        Me.GroupBox3.TabIndex = 49
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Save To"
        '
        'chk_Hrms
        '
        Me.chk_Hrms.AutoSize = True
        Me.chk_Hrms.Checked = True
        Me.chk_Hrms.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_Hrms.ForeColor = System.Drawing.Color.White
        Me.chk_Hrms.Location = New System.Drawing.Point(23, 15)
        Me.chk_Hrms.Name = "chk_Hrms"
        Me.chk_Hrms.Size = New System.Drawing.Size(61, 20)
        Me.chk_Hrms.TabIndex = 45
        Me.chk_Hrms.Text = "HRMS"
        Me.chk_Hrms.UseVisualStyleBackColor = True
        '
        'chk_Darwinbox
        '
        Me.chk_Darwinbox.AutoSize = True
        Me.chk_Darwinbox.Checked = True
        Me.chk_Darwinbox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_Darwinbox.ForeColor = System.Drawing.Color.White
        Me.chk_Darwinbox.Location = New System.Drawing.Point(175, 15)
        Me.chk_Darwinbox.Name = "chk_Darwinbox"
        Me.chk_Darwinbox.Size = New System.Drawing.Size(87, 20)
        Me.chk_Darwinbox.TabIndex = 47
        Me.chk_Darwinbox.Text = "Darwinbox"
        Me.chk_Darwinbox.UseVisualStyleBackColor = True
        '
        'chk_Dashboard
        '
        Me.chk_Dashboard.AutoSize = True
        Me.chk_Dashboard.Checked = True
        Me.chk_Dashboard.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_Dashboard.ForeColor = System.Drawing.Color.White
        Me.chk_Dashboard.Location = New System.Drawing.Point(86, 15)
        Me.chk_Dashboard.Name = "chk_Dashboard"
        Me.chk_Dashboard.Size = New System.Drawing.Size(88, 20)
        Me.chk_Dashboard.TabIndex = 46
        Me.chk_Dashboard.Text = "Dashboard"
        Me.chk_Dashboard.UseVisualStyleBackColor = True
        '
        'txt_LoginId
        '
        Me.txt_LoginId.AutoFormat = CustomTextBox.CustomTextBox.KTB_AUTOFORMAT_SETTINGS.KTB_NO_AUTOFORMAT
        Me.txt_LoginId.CustomInputTypeString = Nothing
        Me.txt_LoginId.DisabledBackColor = System.Drawing.Color.White
        Me.txt_LoginId.DisabledForeColor = System.Drawing.Color.Black
        Me.txt_LoginId.EnterFocusColor = System.Drawing.Color.Empty
        Me.txt_LoginId.ForeColor = System.Drawing.Color.Black
        Me.txt_LoginId.InputType = CustomTextBox.CustomTextBox.KTB_INPUTTYPES_SETTINGS.KTB_CHARACTER_ONLY
        Me.txt_LoginId.IsValidated = False
        Me.txt_LoginId.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txt_LoginId.Location = New System.Drawing.Point(123, 346)
        Me.txt_LoginId.MandatoryColor = System.Drawing.Color.Empty
        Me.txt_LoginId.MandatoryField = False
        Me.txt_LoginId.MaxLength = 50
        Me.txt_LoginId.Name = "txt_LoginId"
        Me.txt_LoginId.Precision = CustomTextBox.CustomTextBox.KTB_PRECISION_SETTINGS.PRECISION0
        Me.txt_LoginId.RegularExpression = Nothing
        Me.txt_LoginId.RegularExpressionErrorMessage = Nothing
        Me.txt_LoginId.ShowMessage = True
        Me.txt_LoginId.Size = New System.Drawing.Size(206, 23)
        Me.txt_LoginId.TabIndex = 12
        Me.txt_LoginId.Text = "Administrator"
        '
        'txt_CofirmPassword
        '
        Me.txt_CofirmPassword.AutoFormat = CustomTextBox.CustomTextBox.KTB_AUTOFORMAT_SETTINGS.KTB_NO_AUTOFORMAT
        Me.txt_CofirmPassword.CustomInputTypeString = Nothing
        Me.txt_CofirmPassword.DisabledBackColor = System.Drawing.Color.White
        Me.txt_CofirmPassword.DisabledForeColor = System.Drawing.Color.Black
        Me.txt_CofirmPassword.EnterFocusColor = System.Drawing.Color.Empty
        Me.txt_CofirmPassword.ForeColor = System.Drawing.Color.Black
        Me.txt_CofirmPassword.InputType = CustomTextBox.CustomTextBox.KTB_INPUTTYPES_SETTINGS.KTB_CHARACTER_ONLY
        Me.txt_CofirmPassword.IsValidated = False
        Me.txt_CofirmPassword.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txt_CofirmPassword.Location = New System.Drawing.Point(123, 404)
        Me.txt_CofirmPassword.MandatoryColor = System.Drawing.Color.Empty
        Me.txt_CofirmPassword.MandatoryField = False
        Me.txt_CofirmPassword.MaxLength = 50
        Me.txt_CofirmPassword.Name = "txt_CofirmPassword"
        Me.txt_CofirmPassword.Precision = CustomTextBox.CustomTextBox.KTB_PRECISION_SETTINGS.PRECISION0
        Me.txt_CofirmPassword.RegularExpression = Nothing
        Me.txt_CofirmPassword.RegularExpressionErrorMessage = Nothing
        Me.txt_CofirmPassword.ShowMessage = True
        Me.txt_CofirmPassword.Size = New System.Drawing.Size(206, 23)
        Me.txt_CofirmPassword.TabIndex = 14
        Me.txt_CofirmPassword.UseSystemPasswordChar = True
        '
        'txt_Password
        '
        Me.txt_Password.AutoFormat = CustomTextBox.CustomTextBox.KTB_AUTOFORMAT_SETTINGS.KTB_NO_AUTOFORMAT
        Me.txt_Password.CustomInputTypeString = Nothing
        Me.txt_Password.DisabledBackColor = System.Drawing.Color.White
        Me.txt_Password.DisabledForeColor = System.Drawing.Color.Black
        Me.txt_Password.EnterFocusColor = System.Drawing.Color.Empty
        Me.txt_Password.ForeColor = System.Drawing.Color.Black
        Me.txt_Password.InputType = CustomTextBox.CustomTextBox.KTB_INPUTTYPES_SETTINGS.KTB_CHARACTER_ONLY
        Me.txt_Password.IsValidated = False
        Me.txt_Password.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txt_Password.Location = New System.Drawing.Point(123, 375)
        Me.txt_Password.MandatoryColor = System.Drawing.Color.Empty
        Me.txt_Password.MandatoryField = False
        Me.txt_Password.MaxLength = 50
        Me.txt_Password.Name = "txt_Password"
        Me.txt_Password.Precision = CustomTextBox.CustomTextBox.KTB_PRECISION_SETTINGS.PRECISION0
        Me.txt_Password.RegularExpression = Nothing
        Me.txt_Password.RegularExpressionErrorMessage = Nothing
        Me.txt_Password.ShowMessage = True
        Me.txt_Password.Size = New System.Drawing.Size(209, 23)
        Me.txt_Password.TabIndex = 13
        Me.txt_Password.UseSystemPasswordChar = True
        '
        'txt_Pin
        '
        Me.txt_Pin.AutoFormat = CustomTextBox.CustomTextBox.KTB_AUTOFORMAT_SETTINGS.KTB_NO_AUTOFORMAT
        Me.txt_Pin.CustomInputTypeString = Nothing
        Me.txt_Pin.DisabledBackColor = System.Drawing.Color.White
        Me.txt_Pin.DisabledForeColor = System.Drawing.Color.Black
        Me.txt_Pin.EnterFocusColor = System.Drawing.Color.Empty
        Me.txt_Pin.ForeColor = System.Drawing.Color.Black
        Me.txt_Pin.InputType = CustomTextBox.CustomTextBox.KTB_INPUTTYPES_SETTINGS.KTB_NUMERIC_ONLY
        Me.txt_Pin.IsValidated = False
        Me.txt_Pin.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txt_Pin.Location = New System.Drawing.Point(123, 290)
        Me.txt_Pin.MandatoryColor = System.Drawing.Color.Empty
        Me.txt_Pin.MandatoryField = False
        Me.txt_Pin.MaxLength = 6
        Me.txt_Pin.Name = "txt_Pin"
        Me.txt_Pin.Precision = CustomTextBox.CustomTextBox.KTB_PRECISION_SETTINGS.PRECISION0
        Me.txt_Pin.RegularExpression = Nothing
        Me.txt_Pin.RegularExpressionErrorMessage = Nothing
        Me.txt_Pin.ShowMessage = True
        Me.txt_Pin.Size = New System.Drawing.Size(123, 23)
        Me.txt_Pin.TabIndex = 10
        '
        'txt_City
        '
        Me.txt_City.AutoFormat = CustomTextBox.CustomTextBox.KTB_AUTOFORMAT_SETTINGS.KTB_NO_AUTOFORMAT
        Me.txt_City.CustomInputTypeString = Nothing
        Me.txt_City.DisabledBackColor = System.Drawing.Color.White
        Me.txt_City.DisabledForeColor = System.Drawing.Color.Black
        Me.txt_City.EnterFocusColor = System.Drawing.Color.Empty
        Me.txt_City.ForeColor = System.Drawing.Color.Black
        Me.txt_City.InputType = CustomTextBox.CustomTextBox.KTB_INPUTTYPES_SETTINGS.KTB_CHARACTER_ONLY
        Me.txt_City.IsValidated = False
        Me.txt_City.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txt_City.Location = New System.Drawing.Point(123, 263)
        Me.txt_City.MandatoryColor = System.Drawing.Color.Empty
        Me.txt_City.MandatoryField = False
        Me.txt_City.MaxLength = 50
        Me.txt_City.Name = "txt_City"
        Me.txt_City.Precision = CustomTextBox.CustomTextBox.KTB_PRECISION_SETTINGS.PRECISION0
        Me.txt_City.RegularExpression = Nothing
        Me.txt_City.RegularExpressionErrorMessage = Nothing
        Me.txt_City.ShowMessage = True
        Me.txt_City.Size = New System.Drawing.Size(206, 23)
        Me.txt_City.TabIndex = 9
        '
        'txt_State
        '
        Me.txt_State.AutoFormat = CustomTextBox.CustomTextBox.KTB_AUTOFORMAT_SETTINGS.KTB_NO_AUTOFORMAT
        Me.txt_State.CustomInputTypeString = Nothing
        Me.txt_State.DisabledBackColor = System.Drawing.Color.White
        Me.txt_State.DisabledForeColor = System.Drawing.Color.Black
        Me.txt_State.EnterFocusColor = System.Drawing.Color.Empty
        Me.txt_State.ForeColor = System.Drawing.Color.Black
        Me.txt_State.InputType = CustomTextBox.CustomTextBox.KTB_INPUTTYPES_SETTINGS.KTB_CHARACTER_ONLY
        Me.txt_State.IsValidated = False
        Me.txt_State.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txt_State.Location = New System.Drawing.Point(123, 236)
        Me.txt_State.MandatoryColor = System.Drawing.Color.Empty
        Me.txt_State.MandatoryField = False
        Me.txt_State.MaxLength = 50
        Me.txt_State.Name = "txt_State"
        Me.txt_State.Precision = CustomTextBox.CustomTextBox.KTB_PRECISION_SETTINGS.PRECISION0
        Me.txt_State.RegularExpression = Nothing
        Me.txt_State.RegularExpressionErrorMessage = Nothing
        Me.txt_State.ShowMessage = True
        Me.txt_State.Size = New System.Drawing.Size(206, 23)
        Me.txt_State.TabIndex = 8
        '
        'txt_Country
        '
        Me.txt_Country.AutoFormat = CustomTextBox.CustomTextBox.KTB_AUTOFORMAT_SETTINGS.KTB_NO_AUTOFORMAT
        Me.txt_Country.CustomInputTypeString = Nothing
        Me.txt_Country.DisabledBackColor = System.Drawing.Color.White
        Me.txt_Country.DisabledForeColor = System.Drawing.Color.Black
        Me.txt_Country.EnterFocusColor = System.Drawing.Color.Empty
        Me.txt_Country.ForeColor = System.Drawing.Color.Black
        Me.txt_Country.InputType = CustomTextBox.CustomTextBox.KTB_INPUTTYPES_SETTINGS.KTB_CHARACTER_ONLY
        Me.txt_Country.IsValidated = False
        Me.txt_Country.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txt_Country.Location = New System.Drawing.Point(123, 207)
        Me.txt_Country.MandatoryColor = System.Drawing.Color.Empty
        Me.txt_Country.MandatoryField = False
        Me.txt_Country.MaxLength = 100
        Me.txt_Country.Name = "txt_Country"
        Me.txt_Country.Precision = CustomTextBox.CustomTextBox.KTB_PRECISION_SETTINGS.PRECISION0
        Me.txt_Country.RegularExpression = Nothing
        Me.txt_Country.RegularExpressionErrorMessage = Nothing
        Me.txt_Country.ShowMessage = True
        Me.txt_Country.Size = New System.Drawing.Size(206, 23)
        Me.txt_Country.TabIndex = 7
        '
        'txt_web
        '
        Me.txt_web.AutoFormat = CustomTextBox.CustomTextBox.KTB_AUTOFORMAT_SETTINGS.KTB_NO_AUTOFORMAT
        Me.txt_web.CustomInputTypeString = Nothing
        Me.txt_web.DisabledBackColor = System.Drawing.Color.White
        Me.txt_web.DisabledForeColor = System.Drawing.Color.Black
        Me.txt_web.EnterFocusColor = System.Drawing.Color.Empty
        Me.txt_web.ForeColor = System.Drawing.Color.Black
        Me.txt_web.InputType = CustomTextBox.CustomTextBox.KTB_INPUTTYPES_SETTINGS.KTB_CHARACTER_ONLY
        Me.txt_web.IsValidated = False
        Me.txt_web.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txt_web.Location = New System.Drawing.Point(123, 179)
        Me.txt_web.MandatoryColor = System.Drawing.Color.Empty
        Me.txt_web.MandatoryField = False
        Me.txt_web.MaxLength = 100
        Me.txt_web.Name = "txt_web"
        Me.txt_web.Precision = CustomTextBox.CustomTextBox.KTB_PRECISION_SETTINGS.PRECISION0
        Me.txt_web.RegularExpression = Nothing
        Me.txt_web.RegularExpressionErrorMessage = Nothing
        Me.txt_web.ShowMessage = True
        Me.txt_web.Size = New System.Drawing.Size(206, 23)
        Me.txt_web.TabIndex = 6
        '
        'txt_Email
        '
        Me.txt_Email.AutoFormat = CustomTextBox.CustomTextBox.KTB_AUTOFORMAT_SETTINGS.KTB_NO_AUTOFORMAT
        Me.txt_Email.CustomInputTypeString = Nothing
        Me.txt_Email.DisabledBackColor = System.Drawing.Color.White
        Me.txt_Email.DisabledForeColor = System.Drawing.Color.Black
        Me.txt_Email.EnterFocusColor = System.Drawing.Color.Empty
        Me.txt_Email.ForeColor = System.Drawing.Color.Black
        Me.txt_Email.InputType = CustomTextBox.CustomTextBox.KTB_INPUTTYPES_SETTINGS.KTB_EMAIL
        Me.txt_Email.IsValidated = False
        Me.txt_Email.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txt_Email.Location = New System.Drawing.Point(123, 151)
        Me.txt_Email.MandatoryColor = System.Drawing.Color.Empty
        Me.txt_Email.MandatoryField = False
        Me.txt_Email.MaxLength = 100
        Me.txt_Email.Name = "txt_Email"
        Me.txt_Email.Precision = CustomTextBox.CustomTextBox.KTB_PRECISION_SETTINGS.PRECISION0
        Me.txt_Email.RegularExpression = Nothing
        Me.txt_Email.RegularExpressionErrorMessage = Nothing
        Me.txt_Email.ShowMessage = True
        Me.txt_Email.Size = New System.Drawing.Size(206, 23)
        Me.txt_Email.TabIndex = 5
        '
        'txt_Phone
        '
        Me.txt_Phone.AutoFormat = CustomTextBox.CustomTextBox.KTB_AUTOFORMAT_SETTINGS.KTB_NO_AUTOFORMAT
        Me.txt_Phone.CustomInputTypeString = Nothing
        Me.txt_Phone.DisabledBackColor = System.Drawing.Color.White
        Me.txt_Phone.DisabledForeColor = System.Drawing.Color.Black
        Me.txt_Phone.EnterFocusColor = System.Drawing.Color.Empty
        Me.txt_Phone.ForeColor = System.Drawing.Color.Black
        Me.txt_Phone.InputType = CustomTextBox.CustomTextBox.KTB_INPUTTYPES_SETTINGS.KTB_INTEGER_ONLY
        Me.txt_Phone.IsValidated = False
        Me.txt_Phone.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txt_Phone.Location = New System.Drawing.Point(123, 123)
        Me.txt_Phone.MandatoryColor = System.Drawing.Color.Empty
        Me.txt_Phone.MandatoryField = False
        Me.txt_Phone.MaxLength = 50
        Me.txt_Phone.Name = "txt_Phone"
        Me.txt_Phone.Precision = CustomTextBox.CustomTextBox.KTB_PRECISION_SETTINGS.PRECISION0
        Me.txt_Phone.RegularExpression = Nothing
        Me.txt_Phone.RegularExpressionErrorMessage = Nothing
        Me.txt_Phone.ShowMessage = True
        Me.txt_Phone.Size = New System.Drawing.Size(204, 23)
        Me.txt_Phone.TabIndex = 4
        '
        'txt_Address2
        '
        Me.txt_Address2.AutoFormat = CustomTextBox.CustomTextBox.KTB_AUTOFORMAT_SETTINGS.KTB_NO_AUTOFORMAT
        Me.txt_Address2.CustomInputTypeString = Nothing
        Me.txt_Address2.DisabledBackColor = System.Drawing.Color.White
        Me.txt_Address2.DisabledForeColor = System.Drawing.Color.Black
        Me.txt_Address2.EnterFocusColor = System.Drawing.Color.Empty
        Me.txt_Address2.ForeColor = System.Drawing.Color.Black
        Me.txt_Address2.InputType = CustomTextBox.CustomTextBox.KTB_INPUTTYPES_SETTINGS.KTB_CHARACTER_ONLY
        Me.txt_Address2.IsValidated = False
        Me.txt_Address2.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txt_Address2.Location = New System.Drawing.Point(123, 95)
        Me.txt_Address2.MandatoryColor = System.Drawing.Color.Empty
        Me.txt_Address2.MandatoryField = False
        Me.txt_Address2.MaxLength = 100
        Me.txt_Address2.Name = "txt_Address2"
        Me.txt_Address2.Precision = CustomTextBox.CustomTextBox.KTB_PRECISION_SETTINGS.PRECISION0
        Me.txt_Address2.RegularExpression = Nothing
        Me.txt_Address2.RegularExpressionErrorMessage = Nothing
        Me.txt_Address2.ShowMessage = True
        Me.txt_Address2.Size = New System.Drawing.Size(270, 23)
        Me.txt_Address2.TabIndex = 3
        '
        'txt_Address1
        '
        Me.txt_Address1.AutoFormat = CustomTextBox.CustomTextBox.KTB_AUTOFORMAT_SETTINGS.KTB_NO_AUTOFORMAT
        Me.txt_Address1.CustomInputTypeString = Nothing
        Me.txt_Address1.DisabledBackColor = System.Drawing.Color.White
        Me.txt_Address1.DisabledForeColor = System.Drawing.Color.Black
        Me.txt_Address1.EnterFocusColor = System.Drawing.Color.Empty
        Me.txt_Address1.ForeColor = System.Drawing.Color.Black
        Me.txt_Address1.InputType = CustomTextBox.CustomTextBox.KTB_INPUTTYPES_SETTINGS.KTB_CHARACTER_ONLY
        Me.txt_Address1.IsValidated = False
        Me.txt_Address1.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txt_Address1.Location = New System.Drawing.Point(123, 67)
        Me.txt_Address1.MandatoryColor = System.Drawing.Color.Empty
        Me.txt_Address1.MandatoryField = False
        Me.txt_Address1.MaxLength = 100
        Me.txt_Address1.Name = "txt_Address1"
        Me.txt_Address1.Precision = CustomTextBox.CustomTextBox.KTB_PRECISION_SETTINGS.PRECISION0
        Me.txt_Address1.RegularExpression = Nothing
        Me.txt_Address1.RegularExpressionErrorMessage = Nothing
        Me.txt_Address1.ShowMessage = True
        Me.txt_Address1.Size = New System.Drawing.Size(270, 23)
        Me.txt_Address1.TabIndex = 2
        '
        'txt_CompName
        '
        Me.txt_CompName.AutoFormat = CustomTextBox.CustomTextBox.KTB_AUTOFORMAT_SETTINGS.KTB_NO_AUTOFORMAT
        Me.txt_CompName.CustomInputTypeString = Nothing
        Me.txt_CompName.DisabledBackColor = System.Drawing.Color.White
        Me.txt_CompName.DisabledForeColor = System.Drawing.Color.Black
        Me.txt_CompName.EnterFocusColor = System.Drawing.Color.Empty
        Me.txt_CompName.ForeColor = System.Drawing.Color.Black
        Me.txt_CompName.InputType = CustomTextBox.CustomTextBox.KTB_INPUTTYPES_SETTINGS.KTB_CHARACTER_ONLY
        Me.txt_CompName.IsValidated = False
        Me.txt_CompName.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txt_CompName.Location = New System.Drawing.Point(123, 39)
        Me.txt_CompName.MandatoryColor = System.Drawing.Color.Empty
        Me.txt_CompName.MandatoryField = False
        Me.txt_CompName.MaxLength = 100
        Me.txt_CompName.Name = "txt_CompName"
        Me.txt_CompName.Precision = CustomTextBox.CustomTextBox.KTB_PRECISION_SETTINGS.PRECISION0
        Me.txt_CompName.RegularExpression = Nothing
        Me.txt_CompName.RegularExpressionErrorMessage = Nothing
        Me.txt_CompName.ShowMessage = True
        Me.txt_CompName.Size = New System.Drawing.Size(270, 23)
        Me.txt_CompName.TabIndex = 1
        '
        'txt_CompCode
        '
        Me.txt_CompCode.AutoFormat = CustomTextBox.CustomTextBox.KTB_AUTOFORMAT_SETTINGS.KTB_NO_AUTOFORMAT
        Me.txt_CompCode.CustomInputTypeString = Nothing
        Me.txt_CompCode.DisabledBackColor = System.Drawing.Color.White
        Me.txt_CompCode.DisabledForeColor = System.Drawing.Color.Black
        Me.txt_CompCode.EnterFocusColor = System.Drawing.Color.Empty
        Me.txt_CompCode.ForeColor = System.Drawing.Color.Black
        Me.txt_CompCode.InputType = CustomTextBox.CustomTextBox.KTB_INPUTTYPES_SETTINGS.KTB_CHARACTER_ONLY
        Me.txt_CompCode.IsValidated = False
        Me.txt_CompCode.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txt_CompCode.Location = New System.Drawing.Point(123, 12)
        Me.txt_CompCode.MandatoryColor = System.Drawing.Color.Empty
        Me.txt_CompCode.MandatoryField = False
        Me.txt_CompCode.MaxLength = 20
        Me.txt_CompCode.Name = "txt_CompCode"
        Me.txt_CompCode.Precision = CustomTextBox.CustomTextBox.KTB_PRECISION_SETTINGS.PRECISION0
        Me.txt_CompCode.RegularExpression = Nothing
        Me.txt_CompCode.RegularExpressionErrorMessage = Nothing
        Me.txt_CompCode.ShowMessage = True
        Me.txt_CompCode.Size = New System.Drawing.Size(121, 23)
        Me.txt_CompCode.TabIndex = 0
        '
        'lblconfirm
        '
        Me.lblconfirm.AutoSize = True
        Me.lblconfirm.Location = New System.Drawing.Point(10, 408)
        Me.lblconfirm.Name = "lblconfirm"
        Me.lblconfirm.Size = New System.Drawing.Size(112, 16)
        Me.lblconfirm.TabIndex = 16
        Me.lblconfirm.Text = "Confirm Password"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(10, 182)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(54, 16)
        Me.Label13.TabIndex = 14
        Me.Label13.Text = "Website"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(10, 154)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(43, 16)
        Me.Label12.TabIndex = 12
        Me.Label12.Text = "E-Mail"
        '
        'dtp_SatrtMonth
        '
        Me.dtp_SatrtMonth.CustomFormat = "MMM/yyyy"
        Me.dtp_SatrtMonth.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp_SatrtMonth.Location = New System.Drawing.Point(123, 319)
        Me.dtp_SatrtMonth.Name = "dtp_SatrtMonth"
        Me.dtp_SatrtMonth.Size = New System.Drawing.Size(123, 23)
        Me.dtp_SatrtMonth.TabIndex = 11
        '
        'lblPassword
        '
        Me.lblPassword.AutoSize = True
        Me.lblPassword.Location = New System.Drawing.Point(10, 378)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(63, 16)
        Me.lblPassword.TabIndex = 10
        Me.lblPassword.Text = "Password"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(10, 350)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(60, 16)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "Admin ID"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(10, 324)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(77, 16)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "From Month"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(10, 126)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(43, 16)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Phone"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(10, 294)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(58, 16)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Pin Code"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 266)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 16)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "City"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 238)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 16)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "State"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 210)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 16)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Country"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 70)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(54, 16)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Address"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(98, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Company Name"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(94, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Company Code"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.dgvComList)
        Me.GroupBox2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupBox2.Location = New System.Drawing.Point(412, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(468, 421)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Select Company To  Login"
        '
        'dgvComList
        '
        Me.dgvComList.AllowUserToAddRows = False
        Me.dgvComList.AllowUserToDeleteRows = False
        Me.dgvComList.BackgroundColor = System.Drawing.Color.SeaShell
        Me.dgvComList.CellBackgroundColor = System.Drawing.Color.SeaShell
        Me.dgvComList.CellEditColorAfter = System.Drawing.Color.SeaShell
        Me.dgvComList.CellEditColorBegin = System.Drawing.Color.SeaShell
        Me.dgvComList.CellForeColor = System.Drawing.Color.Black
        Me.dgvComList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvComList.GridDateFormat = Nothing
        Me.dgvComList.Location = New System.Drawing.Point(6, 19)
        Me.dgvComList.Name = "dgvComList"
        Me.dgvComList.RowHeadersVisible = False
        Me.dgvComList.Size = New System.Drawing.Size(459, 399)
        Me.dgvComList.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btn_Exit)
        Me.Panel1.Controls.Add(Me.btn_Delete)
        Me.Panel1.Controls.Add(Me.btn_Save)
        Me.Panel1.Controls.Add(Me.btn_Modify)
        Me.Panel1.Controls.Add(Me.btn_New)
        Me.Panel1.Location = New System.Drawing.Point(3, 430)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(401, 31)
        Me.Panel1.TabIndex = 2
        '
        'btn_Exit
        '
        Me.btn_Exit.BackColor = System.Drawing.Color.Black
        Me.btn_Exit.ForeColor = System.Drawing.Color.White
        Me.btn_Exit.Image = My.Resources.Resources.close
        Me.btn_Exit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Exit.Location = New System.Drawing.Point(320, 0)
        Me.btn_Exit.Name = "btn_Exit"
        Me.btn_Exit.Size = New System.Drawing.Size(80, 30)
        Me.btn_Exit.TabIndex = 4
        Me.btn_Exit.Text = "E&xit"
        Me.btn_Exit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Exit.UseVisualStyleBackColor = False
        '
        'btn_Delete
        '
        Me.btn_Delete.BackColor = System.Drawing.Color.Black
        Me.btn_Delete.ForeColor = System.Drawing.Color.White
        Me.btn_Delete.Image = My.Resources.Resources.cross_script
        Me.btn_Delete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Delete.Location = New System.Drawing.Point(240, 0)
        Me.btn_Delete.Name = "btn_Delete"
        Me.btn_Delete.Size = New System.Drawing.Size(80, 30)
        Me.btn_Delete.TabIndex = 3
        Me.btn_Delete.Text = "&Delete"
        Me.btn_Delete.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Delete.UseVisualStyleBackColor = False
        '
        'btn_Save
        '
        Me.btn_Save.BackColor = System.Drawing.Color.Black
        Me.btn_Save.ForeColor = System.Drawing.Color.White
        Me.btn_Save.Image = My.Resources.Resources.Save_icon
        Me.btn_Save.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Save.Location = New System.Drawing.Point(160, 0)
        Me.btn_Save.Name = "btn_Save"
        Me.btn_Save.Size = New System.Drawing.Size(80, 30)
        Me.btn_Save.TabIndex = 2
        Me.btn_Save.Text = "&Save"
        Me.btn_Save.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Save.UseVisualStyleBackColor = False
        '
        'btn_Modify
        '
        Me.btn_Modify.BackColor = System.Drawing.Color.Black
        Me.btn_Modify.ForeColor = System.Drawing.Color.White
        Me.btn_Modify.Image = My.Resources.Resources.edit
        Me.btn_Modify.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Modify.Location = New System.Drawing.Point(80, 0)
        Me.btn_Modify.Name = "btn_Modify"
        Me.btn_Modify.Size = New System.Drawing.Size(80, 30)
        Me.btn_Modify.TabIndex = 1
        Me.btn_Modify.Text = "&Modify"
        Me.btn_Modify.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Modify.UseVisualStyleBackColor = False
        '
        'btn_New
        '
        Me.btn_New.BackColor = System.Drawing.Color.Black
        Me.btn_New.ForeColor = System.Drawing.Color.White
        Me.btn_New.Image = My.Resources.Resources.plus
        Me.btn_New.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_New.Location = New System.Drawing.Point(0, 0)
        Me.btn_New.Name = "btn_New"
        Me.btn_New.Size = New System.Drawing.Size(80, 30)
        Me.btn_New.TabIndex = 0
        Me.btn_New.Text = "&New"
        Me.btn_New.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_New.UseVisualStyleBackColor = False
        '
        'pnlSetting
        '
        Me.pnlSetting.Controls.Add(Me.btn_Login)
        Me.pnlSetting.Controls.Add(Me.btn_DBsetting)
        Me.pnlSetting.Controls.Add(Me.btn_Restore)
        Me.pnlSetting.Controls.Add(Me.btn_Backup)
        Me.pnlSetting.Location = New System.Drawing.Point(418, 428)
        Me.pnlSetting.Name = "pnlSetting"
        Me.pnlSetting.Size = New System.Drawing.Size(455, 31)
        Me.pnlSetting.TabIndex = 3
        '
        'btn_Login
        '
        Me.btn_Login.BackColor = System.Drawing.Color.Black
        Me.btn_Login.ForeColor = System.Drawing.Color.White
        Me.btn_Login.Image = My.Resources.Resources.key
        Me.btn_Login.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Login.Location = New System.Drawing.Point(375, 0)
        Me.btn_Login.Name = "btn_Login"
        Me.btn_Login.Size = New System.Drawing.Size(80, 30)
        Me.btn_Login.TabIndex = 3
        Me.btn_Login.Text = "Login"
        Me.btn_Login.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Login.UseVisualStyleBackColor = False
        '
        'btn_DBsetting
        '
        Me.btn_DBsetting.BackColor = System.Drawing.Color.Black
        Me.btn_DBsetting.ForeColor = System.Drawing.Color.White
        Me.btn_DBsetting.Location = New System.Drawing.Point(160, 0)
        Me.btn_DBsetting.Name = "btn_DBsetting"
        Me.btn_DBsetting.Size = New System.Drawing.Size(80, 30)
        Me.btn_DBsetting.TabIndex = 2
        Me.btn_DBsetting.Text = "DB Settings"
        Me.btn_DBsetting.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_DBsetting.UseVisualStyleBackColor = False
        '
        'btn_Restore
        '
        Me.btn_Restore.BackColor = System.Drawing.Color.Black
        Me.btn_Restore.ForeColor = System.Drawing.Color.White
        Me.btn_Restore.Image = My.Resources.Resources.Button_Download_icon
        Me.btn_Restore.Location = New System.Drawing.Point(80, 0)
        Me.btn_Restore.Name = "btn_Restore"
        Me.btn_Restore.Size = New System.Drawing.Size(80, 30)
        Me.btn_Restore.TabIndex = 1
        Me.btn_Restore.Text = "Restore"
        Me.btn_Restore.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Restore.UseVisualStyleBackColor = False
        '
        'btn_Backup
        '
        Me.btn_Backup.BackColor = System.Drawing.Color.Black
        Me.btn_Backup.ForeColor = System.Drawing.Color.White
        Me.btn_Backup.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Backup.Location = New System.Drawing.Point(0, 0)
        Me.btn_Backup.Name = "btn_Backup"
        Me.btn_Backup.Size = New System.Drawing.Size(80, 30)
        Me.btn_Backup.TabIndex = 0
        Me.btn_Backup.Text = "Backup"
        Me.btn_Backup.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Backup.UseVisualStyleBackColor = False
        '
        'ep
        '
        Me.ep.ContainerControl = Me
        '
        'frmCompList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(884, 462)
        Me.Controls.Add(Me.pnlSetting)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "frmCompList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Company Details"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dgvComList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.pnlSetting.ResumeLayout(False)
        CType(Me.ep, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dtp_SatrtMonth As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btn_Exit As System.Windows.Forms.Button
    Friend WithEvents btn_Delete As System.Windows.Forms.Button
    Friend WithEvents btn_Save As System.Windows.Forms.Button
    Friend WithEvents btn_Modify As System.Windows.Forms.Button
    Friend WithEvents btn_New As System.Windows.Forms.Button
    Friend WithEvents pnlSetting As System.Windows.Forms.Panel
    Friend WithEvents btn_Login As System.Windows.Forms.Button
    Friend WithEvents btn_DBsetting As System.Windows.Forms.Button
    Friend WithEvents btn_Restore As System.Windows.Forms.Button
    Friend WithEvents btn_Backup As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ep As System.Windows.Forms.ErrorProvider
    Friend WithEvents dgvComList As CustomGridView.CustomGridView.CustomGridView
    Friend WithEvents lblconfirm As System.Windows.Forms.Label
    Friend WithEvents txt_CompCode As CustomTextBox.CustomTextBox
    Friend WithEvents txt_CompName As CustomTextBox.CustomTextBox
    Friend WithEvents txt_Address1 As CustomTextBox.CustomTextBox
    Friend WithEvents txt_Address2 As CustomTextBox.CustomTextBox
    Friend WithEvents txt_Phone As CustomTextBox.CustomTextBox
    Friend WithEvents txt_Email As CustomTextBox.CustomTextBox
    Friend WithEvents txt_web As CustomTextBox.CustomTextBox
    Friend WithEvents txt_Country As CustomTextBox.CustomTextBox
    Friend WithEvents txt_State As CustomTextBox.CustomTextBox
    Friend WithEvents txt_City As CustomTextBox.CustomTextBox
    Friend WithEvents txt_Pin As CustomTextBox.CustomTextBox
    Friend WithEvents txt_Password As CustomTextBox.CustomTextBox
    Friend WithEvents txt_CofirmPassword As CustomTextBox.CustomTextBox
    Friend WithEvents txt_LoginId As CustomTextBox.CustomTextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents chk_Hrms As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Darwinbox As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Dashboard As System.Windows.Forms.CheckBox
End Class
