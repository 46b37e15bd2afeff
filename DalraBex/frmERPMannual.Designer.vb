<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmERPMannual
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
        Me.pnl_Header = New System.Windows.Forms.Panel()
        Me.btn_Apply = New System.Windows.Forms.Button()
        Me.lbl_Header = New System.Windows.Forms.Label()
        Me.btn_Exit = New System.Windows.Forms.Button()
        Me.btn_Save = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtp_From = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dt_to = New System.Windows.Forms.DateTimePicker()
        Me.dgv_Data = New CustomGridView.CustomGridView.CustomGridView(Me.components)
        Me.grp_Period = New System.Windows.Forms.GroupBox()
        Me.TC_Filteration = New System.Windows.Forms.TabControl()
        Me.tp_Employee = New System.Windows.Forms.TabPage()
        Me.lbl_noemp = New System.Windows.Forms.Label()
        Me.chk_AllEmp = New System.Windows.Forms.CheckBox()
        Me.lblNoOfEmp = New System.Windows.Forms.Label()
        Me.lbl_Search = New System.Windows.Forms.Label()
        Me.btn_Clear = New System.Windows.Forms.Button()
        Me.txt_Search = New CustomTextBox.CustomTextBox(Me.components)
        Me.dgv_EmpList = New CustomGridView.CustomGridView.CustomGridView(Me.components)
        Me.tb_spalier = New System.Windows.Forms.TabPage()
        Me.Lbl_TotRec = New System.Windows.Forms.Label()
        Me.pnl_Header.SuspendLayout()
        CType(Me.dgv_Data, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Period.SuspendLayout()
        Me.TC_Filteration.SuspendLayout()
        Me.tp_Employee.SuspendLayout()
        CType(Me.dgv_EmpList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tb_spalier.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnl_Header
        '
        Me.pnl_Header.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.pnl_Header.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_Header.Controls.Add(Me.btn_Apply)
        Me.pnl_Header.Controls.Add(Me.lbl_Header)
        Me.pnl_Header.Controls.Add(Me.btn_Exit)
        Me.pnl_Header.Controls.Add(Me.btn_Save)
        Me.pnl_Header.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl_Header.Location = New System.Drawing.Point(0, 0)
        Me.pnl_Header.Name = "pnl_Header"
        Me.pnl_Header.Size = New System.Drawing.Size(754, 35)
        Me.pnl_Header.TabIndex = 16
        '
        'btn_Apply
        '
        Me.btn_Apply.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Apply.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_Apply.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Apply.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Apply.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Apply.ForeColor = System.Drawing.Color.White
        Me.btn_Apply.Image = My.Resources.Resources.Ok_icon
        Me.btn_Apply.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Apply.Location = New System.Drawing.Point(564, 1)
        Me.btn_Apply.Name = "btn_Apply"
        Me.btn_Apply.Size = New System.Drawing.Size(90, 30)
        Me.btn_Apply.TabIndex = 8
        Me.btn_Apply.Text = "&Get Data"
        Me.btn_Apply.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Apply.UseVisualStyleBackColor = False
        '
        'lbl_Header
        '
        Me.lbl_Header.AutoSize = True
        Me.lbl_Header.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Header.ForeColor = System.Drawing.Color.White
        Me.lbl_Header.Location = New System.Drawing.Point(3, 10)
        Me.lbl_Header.Name = "lbl_Header"
        Me.lbl_Header.Size = New System.Drawing.Size(138, 14)
        Me.lbl_Header.TabIndex = 7
        Me.lbl_Header.Text = "Push punch to Oracle"
        '
        'btn_Exit
        '
        Me.btn_Exit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Exit.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_Exit.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Exit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Exit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Exit.ForeColor = System.Drawing.Color.White
        Me.btn_Exit.Image = My.Resources.Resources.close
        Me.btn_Exit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Exit.Location = New System.Drawing.Point(658, 1)
        Me.btn_Exit.Name = "btn_Exit"
        Me.btn_Exit.Size = New System.Drawing.Size(90, 30)
        Me.btn_Exit.TabIndex = 6
        Me.btn_Exit.Text = "E&xit"
        Me.btn_Exit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Exit.UseVisualStyleBackColor = False
        '
        'btn_Save
        '
        Me.btn_Save.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Save.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_Save.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Save.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Save.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Save.ForeColor = System.Drawing.Color.White
        Me.btn_Save.Image = My.Resources.Resources.Save_icon
        Me.btn_Save.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Save.Location = New System.Drawing.Point(471, 1)
        Me.btn_Save.Name = "btn_Save"
        Me.btn_Save.Size = New System.Drawing.Size(90, 30)
        Me.btn_Save.TabIndex = 5
        Me.btn_Save.Text = "&Save"
        Me.btn_Save.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Save.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(179, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 14)
        Me.Label2.TabIndex = 92
        Me.Label2.Text = "From Date"
        '
        'dtp_From
        '
        Me.dtp_From.CustomFormat = "dd/MM/yyyy"
        Me.dtp_From.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp_From.Location = New System.Drawing.Point(246, 11)
        Me.dtp_From.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.dtp_From.Name = "dtp_From"
        Me.dtp_From.Size = New System.Drawing.Size(104, 22)
        Me.dtp_From.TabIndex = 91
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(371, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 14)
        Me.Label1.TabIndex = 94
        Me.Label1.Text = "To Date"
        '
        'dt_to
        '
        Me.dt_to.CustomFormat = "dd/MM/yyyy"
        Me.dt_to.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dt_to.Location = New System.Drawing.Point(424, 11)
        Me.dt_to.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.dt_to.Name = "dt_to"
        Me.dt_to.Size = New System.Drawing.Size(104, 22)
        Me.dt_to.TabIndex = 93
        '
        'dgv_Data
        '
        Me.dgv_Data.AllowUserToAddRows = False
        Me.dgv_Data.BackgroundColor = System.Drawing.Color.White
        Me.dgv_Data.CellBackgroundColor = System.Drawing.Color.White
        Me.dgv_Data.CellEditColorAfter = System.Drawing.Color.White
        Me.dgv_Data.CellEditColorBegin = System.Drawing.Color.White
        Me.dgv_Data.CellForeColor = System.Drawing.Color.Black
        Me.dgv_Data.GridDateFormat = Nothing
        Me.dgv_Data.Location = New System.Drawing.Point(0, 23)
        Me.dgv_Data.Name = "dgv_Data"
        Me.dgv_Data.RowHeadersVisible = False
        Me.dgv_Data.Size = New System.Drawing.Size(744, 380)
        Me.dgv_Data.TabIndex = 95
        '
        'grp_Period
        '
        Me.grp_Period.Controls.Add(Me.Label2)
        Me.grp_Period.Controls.Add(Me.dtp_From)
        Me.grp_Period.Controls.Add(Me.Label1)
        Me.grp_Period.Controls.Add(Me.dt_to)
        Me.grp_Period.Location = New System.Drawing.Point(4, 42)
        Me.grp_Period.Name = "grp_Period"
        Me.grp_Period.Size = New System.Drawing.Size(743, 38)
        Me.grp_Period.TabIndex = 96
        Me.grp_Period.TabStop = False
        Me.grp_Period.Text = "Select Period to Push Data"
        '
        'TC_Filteration
        '
        Me.TC_Filteration.Controls.Add(Me.tp_Employee)
        Me.TC_Filteration.Controls.Add(Me.tb_spalier)
        Me.TC_Filteration.ItemSize = New System.Drawing.Size(117, 25)
        Me.TC_Filteration.Location = New System.Drawing.Point(2, 86)
        Me.TC_Filteration.Name = "TC_Filteration"
        Me.TC_Filteration.SelectedIndex = 0
        Me.TC_Filteration.Size = New System.Drawing.Size(752, 436)
        Me.TC_Filteration.TabIndex = 97
        '
        'tp_Employee
        '
        Me.tp_Employee.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tp_Employee.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tp_Employee.Controls.Add(Me.lbl_noemp)
        Me.tp_Employee.Controls.Add(Me.chk_AllEmp)
        Me.tp_Employee.Controls.Add(Me.lblNoOfEmp)
        Me.tp_Employee.Controls.Add(Me.lbl_Search)
        Me.tp_Employee.Controls.Add(Me.btn_Clear)
        Me.tp_Employee.Controls.Add(Me.txt_Search)
        Me.tp_Employee.Controls.Add(Me.dgv_EmpList)
        Me.tp_Employee.Location = New System.Drawing.Point(4, 29)
        Me.tp_Employee.Name = "tp_Employee"
        Me.tp_Employee.Size = New System.Drawing.Size(744, 403)
        Me.tp_Employee.TabIndex = 7
        Me.tp_Employee.Text = " Employee            "
        Me.tp_Employee.ToolTipText = "Select Employee"
        '
        'lbl_noemp
        '
        Me.lbl_noemp.AutoSize = True
        Me.lbl_noemp.BackColor = System.Drawing.Color.Transparent
        Me.lbl_noemp.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_noemp.ForeColor = System.Drawing.Color.White
        Me.lbl_noemp.Location = New System.Drawing.Point(549, 10)
        Me.lbl_noemp.Name = "lbl_noemp"
        Me.lbl_noemp.Size = New System.Drawing.Size(35, 14)
        Me.lbl_noemp.TabIndex = 30
        Me.lbl_noemp.Text = "Total"
        Me.lbl_noemp.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chk_AllEmp
        '
        Me.chk_AllEmp.BackColor = System.Drawing.SystemColors.Control
        Me.chk_AllEmp.Checked = True
        Me.chk_AllEmp.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_AllEmp.ForeColor = System.Drawing.Color.Black
        Me.chk_AllEmp.Location = New System.Drawing.Point(296, 6)
        Me.chk_AllEmp.Name = "chk_AllEmp"
        Me.chk_AllEmp.Size = New System.Drawing.Size(17, 19)
        Me.chk_AllEmp.TabIndex = 29
        Me.chk_AllEmp.UseVisualStyleBackColor = False
        '
        'lblNoOfEmp
        '
        Me.lblNoOfEmp.AutoSize = True
        Me.lblNoOfEmp.BackColor = System.Drawing.Color.Transparent
        Me.lblNoOfEmp.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNoOfEmp.ForeColor = System.Drawing.Color.White
        Me.lblNoOfEmp.Location = New System.Drawing.Point(500, 10)
        Me.lblNoOfEmp.Name = "lblNoOfEmp"
        Me.lblNoOfEmp.Size = New System.Drawing.Size(43, 14)
        Me.lblNoOfEmp.TabIndex = 28
        Me.lblNoOfEmp.Text = "Total :"
        Me.lblNoOfEmp.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl_Search
        '
        Me.lbl_Search.AutoSize = True
        Me.lbl_Search.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Search.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Search.ForeColor = System.Drawing.Color.White
        Me.lbl_Search.Location = New System.Drawing.Point(180, 11)
        Me.lbl_Search.Name = "lbl_Search"
        Me.lbl_Search.Size = New System.Drawing.Size(44, 14)
        Me.lbl_Search.TabIndex = 27
        Me.lbl_Search.Text = "Search"
        Me.lbl_Search.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btn_Clear
        '
        Me.btn_Clear.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_Clear.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_Clear.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Clear.ForeColor = System.Drawing.Color.White
        Me.btn_Clear.Image = My.Resources.Resources.cross_script
        Me.btn_Clear.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Clear.Location = New System.Drawing.Point(2, 6)
        Me.btn_Clear.Name = "btn_Clear"
        Me.btn_Clear.Size = New System.Drawing.Size(26, 20)
        Me.btn_Clear.TabIndex = 25
        Me.btn_Clear.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Clear.UseVisualStyleBackColor = False
        '
        'txt_Search
        '
        Me.txt_Search.AutoFormat = CustomTextBox.CustomTextBox.KTB_AUTOFORMAT_SETTINGS.NO_AUTOFORMAT
        Me.txt_Search.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_Search.CustomInputTypeString = Nothing
        Me.txt_Search.DisabledBackColor = System.Drawing.SystemColors.Control
        Me.txt_Search.DisabledForeColor = System.Drawing.SystemColors.GrayText
        Me.txt_Search.EnterFocusColor = System.Drawing.Color.Empty
        Me.txt_Search.ForeColor = System.Drawing.Color.Black
        Me.txt_Search.InputType = CustomTextBox.CustomTextBox.KTB_INPUTTYPES_SETTINGS.USER_DEFINED
        Me.txt_Search.IsValidated = False
        Me.txt_Search.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txt_Search.Location = New System.Drawing.Point(29, 6)
        Me.txt_Search.MandatoryColor = System.Drawing.Color.Empty
        Me.txt_Search.MandatoryField = False
        Me.txt_Search.MaxLength = 20
        Me.txt_Search.Name = "txt_Search"
        Me.txt_Search.Precision = CustomTextBox.CustomTextBox.KTB_PRECISION_SETTINGS.DEFAULT
        Me.txt_Search.RegularExpression = Nothing
        Me.txt_Search.RegularExpressionErrorMessage = Nothing
        Me.txt_Search.ShowMessage = True
        Me.txt_Search.Size = New System.Drawing.Size(149, 22)
        Me.txt_Search.TabIndex = 24
        '
        'dgv_EmpList
        '
        Me.dgv_EmpList.AllowUserToAddRows = False
        Me.dgv_EmpList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv_EmpList.BackgroundColor = System.Drawing.Color.White
        Me.dgv_EmpList.CellBackgroundColor = System.Drawing.Color.White
        Me.dgv_EmpList.CellEditColorAfter = System.Drawing.Color.White
        Me.dgv_EmpList.CellEditColorBegin = System.Drawing.Color.White
        Me.dgv_EmpList.CellForeColor = System.Drawing.Color.Black
        Me.dgv_EmpList.GridDateFormat = Nothing
        Me.dgv_EmpList.Location = New System.Drawing.Point(-1, 31)
        Me.dgv_EmpList.Name = "dgv_EmpList"
        Me.dgv_EmpList.RowHeadersVisible = False
        Me.dgv_EmpList.Size = New System.Drawing.Size(744, 371)
        Me.dgv_EmpList.TabIndex = 23
        '
        'tb_spalier
        '
        Me.tb_spalier.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tb_spalier.Controls.Add(Me.Lbl_TotRec)
        Me.tb_spalier.Controls.Add(Me.dgv_Data)
        Me.tb_spalier.Location = New System.Drawing.Point(4, 29)
        Me.tb_spalier.Name = "tb_spalier"
        Me.tb_spalier.Size = New System.Drawing.Size(744, 403)
        Me.tb_spalier.TabIndex = 8
        Me.tb_spalier.Text = "Punch Detail         "
        '
        'Lbl_TotRec
        '
        Me.Lbl_TotRec.AutoSize = True
        Me.Lbl_TotRec.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TotRec.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_TotRec.ForeColor = System.Drawing.Color.White
        Me.Lbl_TotRec.Location = New System.Drawing.Point(461, 3)
        Me.Lbl_TotRec.Name = "Lbl_TotRec"
        Me.Lbl_TotRec.Size = New System.Drawing.Size(35, 14)
        Me.Lbl_TotRec.TabIndex = 31
        Me.Lbl_TotRec.Text = "Total"
        Me.Lbl_TotRec.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'frmERPMannual
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(754, 522)
        Me.Controls.Add(Me.TC_Filteration)
        Me.Controls.Add(Me.grp_Period)
        Me.Controls.Add(Me.pnl_Header)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmERPMannual"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmERPMannual"
        Me.pnl_Header.ResumeLayout(False)
        Me.pnl_Header.PerformLayout()
        CType(Me.dgv_Data, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Period.ResumeLayout(False)
        Me.grp_Period.PerformLayout()
        Me.TC_Filteration.ResumeLayout(False)
        Me.tp_Employee.ResumeLayout(False)
        Me.tp_Employee.PerformLayout()
        CType(Me.dgv_EmpList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tb_spalier.ResumeLayout(False)
        Me.tb_spalier.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnl_Header As System.Windows.Forms.Panel
    Friend WithEvents btn_Apply As System.Windows.Forms.Button
    Friend WithEvents lbl_Header As System.Windows.Forms.Label
    Friend WithEvents btn_Exit As System.Windows.Forms.Button
    Friend WithEvents btn_Save As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtp_From As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dt_to As System.Windows.Forms.DateTimePicker
    Friend WithEvents dgv_Data As CustomGridView.CustomGridView.CustomGridView
    Friend WithEvents grp_Period As System.Windows.Forms.GroupBox
    Friend WithEvents TC_Filteration As System.Windows.Forms.TabControl
    Friend WithEvents tp_Employee As System.Windows.Forms.TabPage
    Friend WithEvents lbl_noemp As System.Windows.Forms.Label
    Friend WithEvents chk_AllEmp As System.Windows.Forms.CheckBox
    Friend WithEvents lblNoOfEmp As System.Windows.Forms.Label
    Friend WithEvents lbl_Search As System.Windows.Forms.Label
    Friend WithEvents btn_Clear As System.Windows.Forms.Button
    Friend WithEvents txt_Search As CustomTextBox.CustomTextBox
    Friend WithEvents dgv_EmpList As CustomGridView.CustomGridView.CustomGridView
    Friend WithEvents tb_spalier As System.Windows.Forms.TabPage
    Friend WithEvents Lbl_TotRec As System.Windows.Forms.Label
End Class
