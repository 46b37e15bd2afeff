Partial Class frm_EmployeeMaster
    Inherits System.Windows.Forms.Form

    Friend WithEvents pnl_Header As System.Windows.Forms.Panel
    Friend WithEvents btn_Exit As System.Windows.Forms.Button
    Friend WithEvents btn_Save As System.Windows.Forms.Button
    Friend WithEvents dtp_Left As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents txt_CardNo As CustomTextBox.CustomTextBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents ep As System.Windows.Forms.ErrorProvider
    Friend WithEvents ddl_Branch As CustomComboBox
    Friend WithEvents ddl_Department As CustomComboBox
    Friend WithEvents ddl_Designation As CustomComboBox
    Friend WithEvents ddl_Grade As CustomComboBox
    Friend WithEvents ddl_ShiftGroup As CustomComboBox
    Friend WithEvents ddl_HolidayGroup As CustomComboBox
    Friend WithEvents ddl_ShiftRoster As CustomComboBox
    Friend WithEvents ddl_EmploymentType As CustomComboBox
    Friend WithEvents ddl_Country_Res As CustomComboBox
    Friend WithEvents ddl_State_Res As CustomComboBox
    Friend WithEvents ddl_City_Res As CustomComboBox
    Friend WithEvents ddl_Country_Per As CustomComboBox
    Friend WithEvents ddl_City_Per As CustomComboBox
    Friend WithEvents ddl_State_Per As CustomComboBox
    Friend WithEvents ddl_MaritalStatus As CustomComboBox
    Friend WithEvents tc_EmpDetails As System.Windows.Forms.TabControl
    Friend WithEvents Tb_Personal_Info As System.Windows.Forms.TabPage
    Friend WithEvents ddl_Gender As CustomComboBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txt_MachineCode As CustomTextBox.CustomTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents LinkLbl_EMPImage As System.Windows.Forms.LinkLabel
    Friend WithEvents Pnl_AddressInfo As System.Windows.Forms.Panel
    Friend WithEvents Pnl_BasicInfo As System.Windows.Forms.Panel
    Friend WithEvents chk_SameAddress As System.Windows.Forms.CheckBox
    Friend WithEvents dtp_Retired As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents ddl_Blood_Grp As CustomComboBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents ddl_Religion As CustomComboBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents ddl_Social_Status As CustomComboBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
End Class
