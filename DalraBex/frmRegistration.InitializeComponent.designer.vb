Partial Class frmRegistration
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRegistration))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtOrg = New CustomTextBox.CustomTextBox(Me.components)
        Me.txtOrgEmail = New CustomTextBox.CustomTextBox(Me.components)
        Me.txtOrgPhone = New CustomTextBox.CustomTextBox(Me.components)
        Me.txtOrgAdd1 = New CustomTextBox.CustomTextBox(Me.components)
        Me.txtOrgAdd2 = New CustomTextBox.CustomTextBox(Me.components)
        Me.cboOrgCountry = New CustomComboBox
        Me.cboOrgState = New CustomComboBox
        Me.cboOrgCity = New CustomComboBox
        Me.txtOrgPin = New CustomTextBox.CustomTextBox(Me.components)
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtSerial = New CustomTextBox.CustomTextBox(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.txtContMobile = New CustomTextBox.CustomTextBox(Me.components)
        Me.txtContEmail = New CustomTextBox.CustomTextBox(Me.components)
        Me.txtContPerson = New CustomTextBox.CustomTextBox(Me.components)
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.ep = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.btnVerify = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.rbtDeact = New System.Windows.Forms.RadioButton
        Me.rbtAct = New System.Windows.Forms.RadioButton
        Me.btnExit = New System.Windows.Forms.Button
        Me.btnAct = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.txtKey = New System.Windows.Forms.MaskedTextBox
        Me.gbConMode = New System.Windows.Forms.GroupBox
        Me.rbtClient = New System.Windows.Forms.RadioButton
        Me.rbtServer = New System.Windows.Forms.RadioButton
        Me.btn_SaveKey = New System.Windows.Forms.Button
        Me.btn_Copy = New System.Windows.Forms.Button
        Me.txt_SystemId = New CustomTextBox.CustomTextBox(Me.components)
        Me.GrpSysId = New System.Windows.Forms.GroupBox
        Me.btn_VideoHelp = New System.Windows.Forms.Button
        Me.Timer_VidoHelp = New System.Windows.Forms.Timer(Me.components)
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        CType(Me.ep, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbConMode.SuspendLayout()
        Me.GrpSysId.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(25, 189)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 14)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Organisation"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(25, 214)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 14)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "E-mail"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(317, 214)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 14)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Phone"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(25, 239)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(50, 14)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Address"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(25, 288)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(50, 14)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Country"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(315, 288)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(37, 14)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "State"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(25, 312)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(27, 14)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "City"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(315, 315)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(50, 14)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Pincode"
        '
        'txtOrg
        '
        Me.txtOrg.AutoFormat = CustomTextBox.CustomTextBox.KTB_AUTOFORMAT_SETTINGS.NONE
        Me.txtOrg.CustomInputTypeString = Nothing
        Me.txtOrg.DisabledBackColor = System.Drawing.Color.White
        Me.txtOrg.DisabledForeColor = System.Drawing.Color.Black
        Me.txtOrg.EnterFocusColor = System.Drawing.Color.Empty
        Me.txtOrg.InputType = CustomTextBox.CustomTextBox.KTB_INPUTTYPES_SETTINGS.FREEINPUT
        Me.txtOrg.IsValidated = False
        Me.txtOrg.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txtOrg.Location = New System.Drawing.Point(114, 186)
        Me.txtOrg.MandatoryColor = System.Drawing.Color.Empty
        Me.txtOrg.MandatoryField = False
        Me.txtOrg.MaxLength = 100
        Me.txtOrg.Name = "txtOrg"
        Me.txtOrg.Precision = CustomTextBox.CustomTextBox.KTB_PRECISION_SETTINGS.WHOLENUMBER
        Me.txtOrg.RegularExpression = Nothing
        Me.txtOrg.RegularExpressionErrorMessage = Nothing
        Me.txtOrg.ShowMessage = True
        Me.txtOrg.Size = New System.Drawing.Size(458, 22)
        Me.txtOrg.TabIndex = 2
        '
        'txtOrgEmail
        '
        Me.txtOrgEmail.AutoFormat = CustomTextBox.CustomTextBox.KTB_AUTOFORMAT_SETTINGS.NONE
        Me.txtOrgEmail.CustomInputTypeString = Nothing
        Me.txtOrgEmail.DisabledBackColor = System.Drawing.Color.White
        Me.txtOrgEmail.DisabledForeColor = System.Drawing.Color.Black
        Me.txtOrgEmail.EnterFocusColor = System.Drawing.Color.Empty
        Me.txtOrgEmail.InputType = CustomTextBox.CustomTextBox.KTB_INPUTTYPES_SETTINGS.FREEINPUT
        Me.txtOrgEmail.IsValidated = False
        Me.txtOrgEmail.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txtOrgEmail.Location = New System.Drawing.Point(114, 211)
        Me.txtOrgEmail.MandatoryColor = System.Drawing.Color.Empty
        Me.txtOrgEmail.MandatoryField = False
        Me.txtOrgEmail.MaxLength = 100
        Me.txtOrgEmail.Name = "txtOrgEmail"
        Me.txtOrgEmail.Precision = CustomTextBox.CustomTextBox.KTB_PRECISION_SETTINGS.WHOLENUMBER
        Me.txtOrgEmail.RegularExpression = Nothing
        Me.txtOrgEmail.RegularExpressionErrorMessage = Nothing
        Me.txtOrgEmail.ShowMessage = True
        Me.txtOrgEmail.Size = New System.Drawing.Size(196, 22)
        Me.txtOrgEmail.TabIndex = 3
        '
        'txtOrgPhone
        '
        Me.txtOrgPhone.AutoFormat = CustomTextBox.CustomTextBox.KTB_AUTOFORMAT_SETTINGS.NONE
        Me.txtOrgPhone.CustomInputTypeString = Nothing
        Me.txtOrgPhone.DisabledBackColor = System.Drawing.Color.White
        Me.txtOrgPhone.DisabledForeColor = System.Drawing.Color.Black
        Me.txtOrgPhone.EnterFocusColor = System.Drawing.Color.Empty
        Me.txtOrgPhone.InputType = CustomTextBox.CustomTextBox.KTB_INPUTTYPES_SETTINGS.FREEINPUT
        Me.txtOrgPhone.IsValidated = False
        Me.txtOrgPhone.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txtOrgPhone.Location = New System.Drawing.Point(380, 211)
        Me.txtOrgPhone.MandatoryColor = System.Drawing.Color.Empty
        Me.txtOrgPhone.MandatoryField = False
        Me.txtOrgPhone.MaxLength = 100
        Me.txtOrgPhone.Name = "txtOrgPhone"
        Me.txtOrgPhone.Precision = CustomTextBox.CustomTextBox.KTB_PRECISION_SETTINGS.WHOLENUMBER
        Me.txtOrgPhone.RegularExpression = Nothing
        Me.txtOrgPhone.RegularExpressionErrorMessage = Nothing
        Me.txtOrgPhone.ShowMessage = True
        Me.txtOrgPhone.Size = New System.Drawing.Size(192, 22)
        Me.txtOrgPhone.TabIndex = 4
        '
        'txtOrgAdd1
        '
        Me.txtOrgAdd1.AutoFormat = CustomTextBox.CustomTextBox.KTB_AUTOFORMAT_SETTINGS.NONE
        Me.txtOrgAdd1.CustomInputTypeString = Nothing
        Me.txtOrgAdd1.DisabledBackColor = System.Drawing.Color.White
        Me.txtOrgAdd1.DisabledForeColor = System.Drawing.Color.Black
        Me.txtOrgAdd1.EnterFocusColor = System.Drawing.Color.Empty
        Me.txtOrgAdd1.InputType = CustomTextBox.CustomTextBox.KTB_INPUTTYPES_SETTINGS.FREEINPUT
        Me.txtOrgAdd1.IsValidated = False
        Me.txtOrgAdd1.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txtOrgAdd1.Location = New System.Drawing.Point(114, 236)
        Me.txtOrgAdd1.MandatoryColor = System.Drawing.Color.Empty
        Me.txtOrgAdd1.MandatoryField = False
        Me.txtOrgAdd1.MaxLength = 200
        Me.txtOrgAdd1.Name = "txtOrgAdd1"
        Me.txtOrgAdd1.Precision = CustomTextBox.CustomTextBox.KTB_PRECISION_SETTINGS.WHOLENUMBER
        Me.txtOrgAdd1.RegularExpression = Nothing
        Me.txtOrgAdd1.RegularExpressionErrorMessage = Nothing
        Me.txtOrgAdd1.ShowMessage = True
        Me.txtOrgAdd1.Size = New System.Drawing.Size(458, 22)
        Me.txtOrgAdd1.TabIndex = 5
        '
        'txtOrgAdd2
        '
        Me.txtOrgAdd2.AutoFormat = CustomTextBox.CustomTextBox.KTB_AUTOFORMAT_SETTINGS.NONE
        Me.txtOrgAdd2.CustomInputTypeString = Nothing
        Me.txtOrgAdd2.DisabledBackColor = System.Drawing.Color.White
        Me.txtOrgAdd2.DisabledForeColor = System.Drawing.Color.Black
        Me.txtOrgAdd2.EnterFocusColor = System.Drawing.Color.Empty
        Me.txtOrgAdd2.InputType = CustomTextBox.CustomTextBox.KTB_INPUTTYPES_SETTINGS.FREEINPUT
        Me.txtOrgAdd2.IsValidated = False
        Me.txtOrgAdd2.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txtOrgAdd2.Location = New System.Drawing.Point(114, 261)
        Me.txtOrgAdd2.MandatoryColor = System.Drawing.Color.Empty
        Me.txtOrgAdd2.MandatoryField = False
        Me.txtOrgAdd2.MaxLength = 200
        Me.txtOrgAdd2.Name = "txtOrgAdd2"
        Me.txtOrgAdd2.Precision = CustomTextBox.CustomTextBox.KTB_PRECISION_SETTINGS.WHOLENUMBER
        Me.txtOrgAdd2.RegularExpression = Nothing
        Me.txtOrgAdd2.RegularExpressionErrorMessage = Nothing
        Me.txtOrgAdd2.ShowMessage = True
        Me.txtOrgAdd2.Size = New System.Drawing.Size(458, 22)
        Me.txtOrgAdd2.TabIndex = 6
        '
        'cboOrgCountry
        '
        Me.cboOrgCountry.ArrowBoxColor = System.Drawing.SystemColors.Control
        Me.cboOrgCountry.ArrowColor = System.Drawing.Color.Black
        Me.cboOrgCountry.BindedControl = CType(resources.GetObject("cboOrgCountry.BindedControl"), CustomComboBox.ControlloAssociato)
        Me.cboOrgCountry.BorderStyle = CustomComboBox.TipiBordi.NoBordo
        Me.cboOrgCountry.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cboOrgCountry.ColumnNum = 1
        Me.cboOrgCountry.ColumnWidth = "121"
        Me.cboOrgCountry.DisabledArrowBoxColor = System.Drawing.SystemColors.Control
        Me.cboOrgCountry.DisabledArrowColor = System.Drawing.Color.LightGray
        Me.cboOrgCountry.DisabledBackColor = System.Drawing.Color.White
        Me.cboOrgCountry.DisabledBorderColor = System.Drawing.SystemColors.InactiveBorder
        Me.cboOrgCountry.DisabledForeColor = System.Drawing.Color.Black
        Me.cboOrgCountry.DisplayMember = "Text"
        Me.cboOrgCountry.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cboOrgCountry.DropDownArrowBackColor = System.Drawing.Color.FromArgb(CType(CType(136, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.cboOrgCountry.DropDownBackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.cboOrgCountry.DropDownForeColor = System.Drawing.Color.Black
        Me.cboOrgCountry.DropDownStyle = CustomComboBox.CustomDropDownStyle.Standard
        Me.cboOrgCountry.DropDownWidth = 141
        Me.cboOrgCountry.GridLineColor = System.Drawing.Color.LightGray
        Me.cboOrgCountry.GridLineHorizontal = False
        Me.cboOrgCountry.GridLineVertical = False
        Me.cboOrgCountry.HighlightBorderColor = System.Drawing.Color.Blue
        Me.cboOrgCountry.HighlightBorderOnMouseEvents = True
        Me.cboOrgCountry.LoadingType = CustomComboBox.CaricamentoCombo.Manual
        Me.cboOrgCountry.Location = New System.Drawing.Point(114, 285)
        Me.cboOrgCountry.ManagingFastMouseMoving = True
        Me.cboOrgCountry.ManagingFastMouseMovingInterval = 30
        Me.cboOrgCountry.Name = "cboOrgCountry"
        Me.cboOrgCountry.NormalBorderColor = System.Drawing.Color.Black
        Me.cboOrgCountry.SelectedItem = Nothing
        Me.cboOrgCountry.SelectedValue = Nothing
        Me.cboOrgCountry.Size = New System.Drawing.Size(196, 23)
        Me.cboOrgCountry.TabIndex = 7
        '
        'cboOrgState
        '
        Me.cboOrgState.ArrowBoxColor = System.Drawing.SystemColors.Control
        Me.cboOrgState.ArrowColor = System.Drawing.Color.Black
        Me.cboOrgState.BindedControl = CType(resources.GetObject("cboOrgState.BindedControl"), CustomComboBox.ControlloAssociato)
        Me.cboOrgState.BorderStyle = CustomComboBox.TipiBordi.NoBordo
        Me.cboOrgState.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cboOrgState.ColumnNum = 1
        Me.cboOrgState.ColumnWidth = "121"
        Me.cboOrgState.DisabledArrowBoxColor = System.Drawing.SystemColors.Control
        Me.cboOrgState.DisabledArrowColor = System.Drawing.Color.LightGray
        Me.cboOrgState.DisabledBackColor = System.Drawing.Color.White
        Me.cboOrgState.DisabledBorderColor = System.Drawing.SystemColors.InactiveBorder
        Me.cboOrgState.DisabledForeColor = System.Drawing.Color.Black
        Me.cboOrgState.DisplayMember = "Text"
        Me.cboOrgState.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cboOrgState.DropDownArrowBackColor = System.Drawing.Color.FromArgb(CType(CType(136, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.cboOrgState.DropDownBackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.cboOrgState.DropDownForeColor = System.Drawing.Color.Black
        Me.cboOrgState.DropDownStyle = CustomComboBox.CustomDropDownStyle.Standard
        Me.cboOrgState.DropDownWidth = 141
        Me.cboOrgState.GridLineColor = System.Drawing.Color.LightGray
        Me.cboOrgState.GridLineHorizontal = False
        Me.cboOrgState.GridLineVertical = False
        Me.cboOrgState.HighlightBorderColor = System.Drawing.Color.Blue
        Me.cboOrgState.HighlightBorderOnMouseEvents = True
        Me.cboOrgState.LoadingType = CustomComboBox.CaricamentoCombo.Manual
        Me.cboOrgState.Location = New System.Drawing.Point(380, 285)
        Me.cboOrgState.ManagingFastMouseMoving = True
        Me.cboOrgState.ManagingFastMouseMovingInterval = 30
        Me.cboOrgState.Name = "cboOrgState"
        Me.cboOrgState.NormalBorderColor = System.Drawing.Color.Black
        Me.cboOrgState.SelectedItem = Nothing
        Me.cboOrgState.SelectedValue = Nothing
        Me.cboOrgState.Size = New System.Drawing.Size(192, 23)
        Me.cboOrgState.TabIndex = 8
        '
        'cboOrgCity
        '
        Me.cboOrgCity.ArrowBoxColor = System.Drawing.SystemColors.Control
        Me.cboOrgCity.ArrowColor = System.Drawing.Color.Black
        Me.cboOrgCity.BindedControl = CType(resources.GetObject("cboOrgCity.BindedControl"), CustomComboBox.ControlloAssociato)
        Me.cboOrgCity.BorderStyle = CustomComboBox.TipiBordi.NoBordo
        Me.cboOrgCity.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cboOrgCity.ColumnNum = 1
        Me.cboOrgCity.ColumnWidth = "121"
        Me.cboOrgCity.DisabledArrowBoxColor = System.Drawing.SystemColors.Control
        Me.cboOrgCity.DisabledArrowColor = System.Drawing.Color.LightGray
        Me.cboOrgCity.DisabledBackColor = System.Drawing.Color.White
        Me.cboOrgCity.DisabledBorderColor = System.Drawing.SystemColors.InactiveBorder
        Me.cboOrgCity.DisabledForeColor = System.Drawing.Color.Black
        Me.cboOrgCity.DisplayMember = "Text"
        Me.cboOrgCity.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cboOrgCity.DropDownArrowBackColor = System.Drawing.Color.FromArgb(CType(CType(136, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.cboOrgCity.DropDownBackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.cboOrgCity.DropDownForeColor = System.Drawing.Color.Black
        Me.cboOrgCity.DropDownStyle = CustomComboBox.CustomDropDownStyle.Standard
        Me.cboOrgCity.DropDownWidth = 141
        Me.cboOrgCity.GridLineColor = System.Drawing.Color.LightGray
        Me.cboOrgCity.GridLineHorizontal = False
        Me.cboOrgCity.GridLineVertical = False
        Me.cboOrgCity.HighlightBorderColor = System.Drawing.Color.Blue
        Me.cboOrgCity.HighlightBorderOnMouseEvents = True
        Me.cboOrgCity.LoadingType = CustomComboBox.CaricamentoCombo.Manual
        Me.cboOrgCity.Location = New System.Drawing.Point(114, 309)
        Me.cboOrgCity.ManagingFastMouseMoving = True
        Me.cboOrgCity.ManagingFastMouseMovingInterval = 30
        Me.cboOrgCity.Name = "cboOrgCity"
        Me.cboOrgCity.NormalBorderColor = System.Drawing.Color.Black
        Me.cboOrgCity.SelectedItem = Nothing
        Me.cboOrgCity.SelectedValue = Nothing
        Me.cboOrgCity.Size = New System.Drawing.Size(196, 23)
        Me.cboOrgCity.TabIndex = 9
        '
        'txtOrgPin
        '
        Me.txtOrgPin.AutoFormat = CustomTextBox.CustomTextBox.KTB_AUTOFORMAT_SETTINGS.NONE
        Me.txtOrgPin.CustomInputTypeString = Nothing
        Me.txtOrgPin.DisabledBackColor = System.Drawing.Color.White
        Me.txtOrgPin.DisabledForeColor = System.Drawing.Color.Black
        Me.txtOrgPin.EnterFocusColor = System.Drawing.Color.Empty
        Me.txtOrgPin.InputType = CustomTextBox.CustomTextBox.KTB_INPUTTYPES_SETTINGS.FREEINPUT
        Me.txtOrgPin.IsValidated = False
        Me.txtOrgPin.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txtOrgPin.Location = New System.Drawing.Point(380, 310)
        Me.txtOrgPin.MandatoryColor = System.Drawing.Color.Empty
        Me.txtOrgPin.MandatoryField = False
        Me.txtOrgPin.Name = "txtOrgPin"
        Me.txtOrgPin.Precision = CustomTextBox.CustomTextBox.KTB_PRECISION_SETTINGS.WHOLENUMBER
        Me.txtOrgPin.RegularExpression = Nothing
        Me.txtOrgPin.RegularExpressionErrorMessage = Nothing
        Me.txtOrgPin.ShowMessage = True
        Me.txtOrgPin.Size = New System.Drawing.Size(192, 22)
        Me.txtOrgPin.TabIndex = 10
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(3, 3)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(191, 29)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "License Details"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(25, 164)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(91, 14)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "Software Sr No"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(247, 164)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(81, 14)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "Software Key"
        '
        'txtSerial
        '
        Me.txtSerial.AutoFormat = CustomTextBox.CustomTextBox.KTB_AUTOFORMAT_SETTINGS.NONE
        Me.txtSerial.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSerial.CustomInputTypeString = Nothing
        Me.txtSerial.DisabledBackColor = System.Drawing.Color.White
        Me.txtSerial.DisabledForeColor = System.Drawing.Color.Black
        Me.txtSerial.EnterFocusColor = System.Drawing.Color.Empty
        Me.txtSerial.InputType = CustomTextBox.CustomTextBox.KTB_INPUTTYPES_SETTINGS.FREEINPUT
        Me.txtSerial.IsValidated = False
        Me.txtSerial.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txtSerial.Location = New System.Drawing.Point(130, 161)
        Me.txtSerial.MandatoryColor = System.Drawing.Color.Empty
        Me.txtSerial.MandatoryField = False
        Me.txtSerial.MaxLength = 50
        Me.txtSerial.Name = "txtSerial"
        Me.txtSerial.Precision = CustomTextBox.CustomTextBox.KTB_PRECISION_SETTINGS.WHOLENUMBER
        Me.txtSerial.RegularExpression = Nothing
        Me.txtSerial.RegularExpressionErrorMessage = Nothing
        Me.txtSerial.ShowMessage = True
        Me.txtSerial.Size = New System.Drawing.Size(111, 22)
        Me.txtSerial.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.txtContMobile)
        Me.GroupBox1.Controls.Add(Me.txtContEmail)
        Me.GroupBox1.Controls.Add(Me.txtContPerson)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(114, 345)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(458, 107)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Contact Person Details"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.Red
        Me.Label17.Location = New System.Drawing.Point(101, 82)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(14, 14)
        Me.Label17.TabIndex = 33
        Me.Label17.Text = "*"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.ForeColor = System.Drawing.Color.Red
        Me.Label21.Location = New System.Drawing.Point(101, 58)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(14, 14)
        Me.Label21.TabIndex = 32
        Me.Label21.Text = "*"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.Red
        Me.Label20.Location = New System.Drawing.Point(101, 33)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(14, 14)
        Me.Label20.TabIndex = 31
        Me.Label20.Text = "*"
        '
        'txtContMobile
        '
        Me.txtContMobile.AutoFormat = CustomTextBox.CustomTextBox.KTB_AUTOFORMAT_SETTINGS.NONE
        Me.txtContMobile.CustomInputTypeString = Nothing
        Me.txtContMobile.DisabledBackColor = System.Drawing.Color.White
        Me.txtContMobile.DisabledForeColor = System.Drawing.Color.Black
        Me.txtContMobile.EnterFocusColor = System.Drawing.Color.Empty
        Me.txtContMobile.InputType = CustomTextBox.CustomTextBox.KTB_INPUTTYPES_SETTINGS.FREEINPUT
        Me.txtContMobile.IsValidated = False
        Me.txtContMobile.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txtContMobile.Location = New System.Drawing.Point(117, 77)
        Me.txtContMobile.MandatoryColor = System.Drawing.Color.Empty
        Me.txtContMobile.MandatoryField = False
        Me.txtContMobile.MaxLength = 50
        Me.txtContMobile.Name = "txtContMobile"
        Me.txtContMobile.Precision = CustomTextBox.CustomTextBox.KTB_PRECISION_SETTINGS.WHOLENUMBER
        Me.txtContMobile.RegularExpression = Nothing
        Me.txtContMobile.RegularExpressionErrorMessage = Nothing
        Me.txtContMobile.ShowMessage = True
        Me.txtContMobile.Size = New System.Drawing.Size(204, 22)
        Me.txtContMobile.TabIndex = 2
        '
        'txtContEmail
        '
        Me.txtContEmail.AutoFormat = CustomTextBox.CustomTextBox.KTB_AUTOFORMAT_SETTINGS.NONE
        Me.txtContEmail.CustomInputTypeString = Nothing
        Me.txtContEmail.DisabledBackColor = System.Drawing.Color.White
        Me.txtContEmail.DisabledForeColor = System.Drawing.Color.Black
        Me.txtContEmail.EnterFocusColor = System.Drawing.Color.Empty
        Me.txtContEmail.InputType = CustomTextBox.CustomTextBox.KTB_INPUTTYPES_SETTINGS.FREEINPUT
        Me.txtContEmail.IsValidated = False
        Me.txtContEmail.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txtContEmail.Location = New System.Drawing.Point(117, 52)
        Me.txtContEmail.MandatoryColor = System.Drawing.Color.Empty
        Me.txtContEmail.MandatoryField = False
        Me.txtContEmail.MaxLength = 100
        Me.txtContEmail.Name = "txtContEmail"
        Me.txtContEmail.Precision = CustomTextBox.CustomTextBox.KTB_PRECISION_SETTINGS.WHOLENUMBER
        Me.txtContEmail.RegularExpression = Nothing
        Me.txtContEmail.RegularExpressionErrorMessage = Nothing
        Me.txtContEmail.ShowMessage = True
        Me.txtContEmail.Size = New System.Drawing.Size(336, 22)
        Me.txtContEmail.TabIndex = 1
        '
        'txtContPerson
        '
        Me.txtContPerson.AutoFormat = CustomTextBox.CustomTextBox.KTB_AUTOFORMAT_SETTINGS.NONE
        Me.txtContPerson.CustomInputTypeString = Nothing
        Me.txtContPerson.DisabledBackColor = System.Drawing.Color.White
        Me.txtContPerson.DisabledForeColor = System.Drawing.Color.Black
        Me.txtContPerson.EnterFocusColor = System.Drawing.Color.Empty
        Me.txtContPerson.InputType = CustomTextBox.CustomTextBox.KTB_INPUTTYPES_SETTINGS.FREEINPUT
        Me.txtContPerson.IsValidated = False
        Me.txtContPerson.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txtContPerson.Location = New System.Drawing.Point(117, 27)
        Me.txtContPerson.MandatoryColor = System.Drawing.Color.Empty
        Me.txtContPerson.MandatoryField = False
        Me.txtContPerson.MaxLength = 100
        Me.txtContPerson.Name = "txtContPerson"
        Me.txtContPerson.Precision = CustomTextBox.CustomTextBox.KTB_PRECISION_SETTINGS.WHOLENUMBER
        Me.txtContPerson.RegularExpression = Nothing
        Me.txtContPerson.RegularExpressionErrorMessage = Nothing
        Me.txtContPerson.ShowMessage = True
        Me.txtContPerson.Size = New System.Drawing.Size(336, 22)
        Me.txtContPerson.TabIndex = 0
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(60, 80)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(41, 14)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "Mobile"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(60, 55)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(37, 14)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "E-Mail"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(60, 30)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(38, 14)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Name"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.Red
        Me.Label15.Location = New System.Drawing.Point(115, 164)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(14, 14)
        Me.Label15.TabIndex = 26
        Me.Label15.Text = "*"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.Red
        Me.Label16.Location = New System.Drawing.Point(96, 190)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(14, 14)
        Me.Label16.TabIndex = 27
        Me.Label16.Text = "*"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.Red
        Me.Label18.Location = New System.Drawing.Point(328, 164)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(14, 14)
        Me.Label18.TabIndex = 29
        Me.Label18.Text = "*"
        '
        'ep
        '
        Me.ep.ContainerControl = Me
        '
        'btnVerify
        '
        Me.btnVerify.BackColor = System.Drawing.Color.Black
        Me.btnVerify.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btnVerify.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btnVerify.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnVerify.Image = My.Resources.Resources.verify1
        Me.btnVerify.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnVerify.Location = New System.Drawing.Point(493, 159)
        Me.btnVerify.Name = "btnVerify"
        Me.btnVerify.Size = New System.Drawing.Size(78, 25)
        Me.btnVerify.TabIndex = 32
        Me.btnVerify.Text = "&Verify"
        Me.btnVerify.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnVerify.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rbtDeact)
        Me.GroupBox2.Controls.Add(Me.rbtAct)
        Me.GroupBox2.ForeColor = System.Drawing.Color.White
        Me.GroupBox2.Location = New System.Drawing.Point(22, 108)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(288, 44)
        Me.GroupBox2.TabIndex = 33
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Activation Status"
        '
        'rbtDeact
        '
        Me.rbtDeact.AutoSize = True
        Me.rbtDeact.Location = New System.Drawing.Point(181, 18)
        Me.rbtDeact.Name = "rbtDeact"
        Me.rbtDeact.Size = New System.Drawing.Size(89, 18)
        Me.rbtDeact.TabIndex = 1
        Me.rbtDeact.TabStop = True
        Me.rbtDeact.Text = "De-Activate"
        Me.rbtDeact.UseVisualStyleBackColor = True
        '
        'rbtAct
        '
        Me.rbtAct.AutoSize = True
        Me.rbtAct.Location = New System.Drawing.Point(76, 18)
        Me.rbtAct.Name = "rbtAct"
        Me.rbtAct.Size = New System.Drawing.Size(70, 18)
        Me.rbtAct.TabIndex = 0
        Me.rbtAct.TabStop = True
        Me.rbtAct.Text = "Activate"
        Me.rbtAct.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.Color.Black
        Me.btnExit.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btnExit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btnExit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExit.ForeColor = System.Drawing.Color.White
        Me.btnExit.Image = My.Resources.Resources.close
        Me.btnExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExit.Location = New System.Drawing.Point(493, 459)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(80, 30)
        Me.btnExit.TabIndex = 13
        Me.btnExit.Text = "E&xit"
        Me.btnExit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'btnAct
        '
        Me.btnAct.BackColor = System.Drawing.Color.Black
        Me.btnAct.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btnAct.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btnAct.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAct.ForeColor = System.Drawing.Color.White
        Me.btnAct.Image = My.Resources.Resources.application_key
        Me.btnAct.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAct.Location = New System.Drawing.Point(392, 459)
        Me.btnAct.Name = "btnAct"
        Me.btnAct.Size = New System.Drawing.Size(98, 30)
        Me.btnAct.TabIndex = 12
        Me.btnAct.Text = "&Activate"
        Me.btnAct.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAct.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.DalrabexLogo
        Me.PictureBox1.Location = New System.Drawing.Point(395, 1)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(196, 53)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 17
        Me.PictureBox1.TabStop = False
        '
        'txtKey
        '
        Me.txtKey.Location = New System.Drawing.Point(342, 161)
        Me.txtKey.Mask = "CCCC-CCCC-CCCC-CCCC"
        Me.txtKey.Name = "txtKey"
        Me.txtKey.Size = New System.Drawing.Size(147, 22)
        Me.txtKey.TabIndex = 34
        '
        'gbConMode
        '
        Me.gbConMode.Controls.Add(Me.rbtClient)
        Me.gbConMode.Controls.Add(Me.rbtServer)
        Me.gbConMode.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbConMode.ForeColor = System.Drawing.Color.White
        Me.gbConMode.Location = New System.Drawing.Point(320, 108)
        Me.gbConMode.Name = "gbConMode"
        Me.gbConMode.Size = New System.Drawing.Size(251, 44)
        Me.gbConMode.TabIndex = 35
        Me.gbConMode.TabStop = False
        Me.gbConMode.Text = "Connection Mode"
        '
        'rbtClient
        '
        Me.rbtClient.AutoSize = True
        Me.rbtClient.Location = New System.Drawing.Point(192, 18)
        Me.rbtClient.Name = "rbtClient"
        Me.rbtClient.Size = New System.Drawing.Size(55, 18)
        Me.rbtClient.TabIndex = 10
        Me.rbtClient.TabStop = True
        Me.rbtClient.Text = "Client"
        Me.rbtClient.UseVisualStyleBackColor = True
        '
        'rbtServer
        '
        Me.rbtServer.AutoSize = True
        Me.rbtServer.Checked = True
        Me.rbtServer.Location = New System.Drawing.Point(72, 18)
        Me.rbtServer.Name = "rbtServer"
        Me.rbtServer.Size = New System.Drawing.Size(60, 18)
        Me.rbtServer.TabIndex = 9
        Me.rbtServer.TabStop = True
        Me.rbtServer.Text = "Server"
        Me.rbtServer.UseVisualStyleBackColor = True
        '
        'btn_SaveKey
        '
        Me.btn_SaveKey.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_SaveKey.BackColor = System.Drawing.Color.Black
        Me.btn_SaveKey.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_SaveKey.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_SaveKey.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_SaveKey.ForeColor = System.Drawing.Color.White
        Me.btn_SaveKey.Image = My.Resources.Resources.Save_icon
        Me.btn_SaveKey.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_SaveKey.Location = New System.Drawing.Point(482, 17)
        Me.btn_SaveKey.Name = "btn_SaveKey"
        Me.btn_SaveKey.Size = New System.Drawing.Size(65, 30)
        Me.btn_SaveKey.TabIndex = 15
        Me.btn_SaveKey.Text = "&Save"
        Me.btn_SaveKey.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_SaveKey.UseVisualStyleBackColor = False
        '
        'btn_Copy
        '
        Me.btn_Copy.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Copy.BackColor = System.Drawing.Color.Black
        Me.btn_Copy.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Copy.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Copy.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Copy.ForeColor = System.Drawing.Color.White
        Me.btn_Copy.Image = My.Resources.Resources.reports
        Me.btn_Copy.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Copy.Location = New System.Drawing.Point(415, 17)
        Me.btn_Copy.Name = "btn_Copy"
        Me.btn_Copy.Size = New System.Drawing.Size(65, 30)
        Me.btn_Copy.TabIndex = 14
        Me.btn_Copy.Text = "&Copy"
        Me.btn_Copy.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Copy.UseVisualStyleBackColor = False
        '
        'txt_SystemId
        '
        Me.txt_SystemId.AutoFormat = CustomTextBox.CustomTextBox.KTB_AUTOFORMAT_SETTINGS.NONE
        Me.txt_SystemId.BackColor = System.Drawing.Color.Silver
        Me.txt_SystemId.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_SystemId.CustomInputTypeString = Nothing
        Me.txt_SystemId.DisabledBackColor = System.Drawing.Color.Silver
        Me.txt_SystemId.DisabledForeColor = System.Drawing.Color.Black
        Me.txt_SystemId.EnterFocusColor = System.Drawing.Color.Silver
        Me.txt_SystemId.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_SystemId.InputType = CustomTextBox.CustomTextBox.KTB_INPUTTYPES_SETTINGS.FREEINPUT
        Me.txt_SystemId.IsValidated = False
        Me.txt_SystemId.LeaveFocusColor = System.Drawing.Color.Silver
        Me.txt_SystemId.Location = New System.Drawing.Point(6, 16)
        Me.txt_SystemId.MandatoryColor = System.Drawing.Color.Silver
        Me.txt_SystemId.MandatoryField = False
        Me.txt_SystemId.MaxLength = 500
        Me.txt_SystemId.Multiline = True
        Me.txt_SystemId.Name = "txt_SystemId"
        Me.txt_SystemId.Precision = CustomTextBox.CustomTextBox.KTB_PRECISION_SETTINGS.WHOLENUMBER
        Me.txt_SystemId.RegularExpression = Nothing
        Me.txt_SystemId.RegularExpressionErrorMessage = Nothing
        Me.txt_SystemId.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_SystemId.ShowMessage = True
        Me.txt_SystemId.Size = New System.Drawing.Size(407, 32)
        Me.txt_SystemId.TabIndex = 1
        '
        'GrpSysId
        '
        Me.GrpSysId.Controls.Add(Me.btn_SaveKey)
        Me.GrpSysId.Controls.Add(Me.txt_SystemId)
        Me.GrpSysId.Controls.Add(Me.btn_Copy)
        Me.GrpSysId.ForeColor = System.Drawing.Color.White
        Me.GrpSysId.Location = New System.Drawing.Point(22, 53)
        Me.GrpSysId.Name = "GrpSysId"
        Me.GrpSysId.Size = New System.Drawing.Size(551, 52)
        Me.GrpSysId.TabIndex = 38
        Me.GrpSysId.TabStop = False
        Me.GrpSysId.Text = "Activation Code"
        '
        'btn_VideoHelp
        '
        Me.btn_VideoHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_VideoHelp.BackColor = System.Drawing.Color.Black
        Me.btn_VideoHelp.FlatAppearance.BorderSize = 0
        Me.btn_VideoHelp.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_VideoHelp.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_VideoHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_VideoHelp.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_VideoHelp.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btn_VideoHelp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_VideoHelp.Location = New System.Drawing.Point(262, 3)
        Me.btn_VideoHelp.Name = "btn_VideoHelp"
        Me.btn_VideoHelp.Size = New System.Drawing.Size(80, 30)
        Me.btn_VideoHelp.TabIndex = 39
        Me.btn_VideoHelp.Text = "Video Help"
        Me.btn_VideoHelp.UseVisualStyleBackColor = False
        '
        'Timer_VidoHelp
        '
        Me.Timer_VidoHelp.Enabled = True
        Me.Timer_VidoHelp.Interval = 700
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.Red
        Me.Label19.Location = New System.Drawing.Point(96, 214)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(14, 14)
        Me.Label19.TabIndex = 40
        Me.Label19.Text = "*"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.Color.Red
        Me.Label22.Location = New System.Drawing.Point(96, 239)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(14, 14)
        Me.Label22.TabIndex = 41
        Me.Label22.Text = "*"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.Red
        Me.Label23.Location = New System.Drawing.Point(96, 289)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(14, 14)
        Me.Label23.TabIndex = 42
        Me.Label23.Text = "*"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.ForeColor = System.Drawing.Color.Red
        Me.Label24.Location = New System.Drawing.Point(363, 289)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(14, 14)
        Me.Label24.TabIndex = 43
        Me.Label24.Text = "*"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.ForeColor = System.Drawing.Color.Red
        Me.Label25.Location = New System.Drawing.Point(360, 214)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(14, 14)
        Me.Label25.TabIndex = 44
        Me.Label25.Text = "*"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.ForeColor = System.Drawing.Color.Red
        Me.Label26.Location = New System.Drawing.Point(96, 314)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(14, 14)
        Me.Label26.TabIndex = 45
        Me.Label26.Text = "*"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.ForeColor = System.Drawing.Color.Red
        Me.Label27.Location = New System.Drawing.Point(362, 314)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(14, 14)
        Me.Label27.TabIndex = 46
        Me.Label27.Text = "*"
        '
        'frmRegistration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(594, 494)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.btn_VideoHelp)
        Me.Controls.Add(Me.GrpSysId)
        Me.Controls.Add(Me.gbConMode)
        Me.Controls.Add(Me.txtKey)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.btnVerify)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnAct)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txtSerial)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.txtOrgPin)
        Me.Controls.Add(Me.cboOrgCity)
        Me.Controls.Add(Me.cboOrgState)
        Me.Controls.Add(Me.cboOrgCountry)
        Me.Controls.Add(Me.txtOrgAdd2)
        Me.Controls.Add(Me.txtOrgAdd1)
        Me.Controls.Add(Me.txtOrgPhone)
        Me.Controls.Add(Me.txtOrgEmail)
        Me.Controls.Add(Me.txtOrg)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRegistration"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.ep, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbConMode.ResumeLayout(False)
        Me.gbConMode.PerformLayout()
        Me.GrpSysId.ResumeLayout(False)
        Me.GrpSysId.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
