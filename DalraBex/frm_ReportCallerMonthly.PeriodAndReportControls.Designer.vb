Partial Class frm_ReportCallerMonthly
    Inherits System.Windows.Forms.Form

    Friend WithEvents dgv_Designation As CustomGridView.CustomGridView.CustomGridView
    Friend WithEvents Lbl_SearchGrade As System.Windows.Forms.Label
    Friend WithEvents btn_ClearGrade As System.Windows.Forms.Button
    Friend WithEvents txt_SearchGrade As CustomTextBox.CustomTextBox
    Friend WithEvents chk_AllGrade As System.Windows.Forms.CheckBox
    Friend WithEvents dgv_Grade As CustomGridView.CustomGridView.CustomGridView
    Friend WithEvents btn_ClearShiftGroup As System.Windows.Forms.Button
    Friend WithEvents txt_SearchShiftGroup As CustomTextBox.CustomTextBox
    Friend WithEvents chk_AllShiftGroup As System.Windows.Forms.CheckBox
    Friend WithEvents dgv_ShiftGroup As CustomGridView.CustomGridView.CustomGridView
    Friend WithEvents chk_AllShift As System.Windows.Forms.CheckBox
    Friend WithEvents dgv_Shift As CustomGridView.CustomGridView.CustomGridView
    Friend WithEvents Pnl_Company As System.Windows.Forms.Panel
    Friend WithEvents Chk_PrintOptionComp As System.Windows.Forms.CheckBox
    Friend WithEvents btn_ClearShift As System.Windows.Forms.Button
    Friend WithEvents txt_SearchShift As CustomTextBox.CustomTextBox
    Friend WithEvents ddl_FilterBy As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_FilterBy As System.Windows.Forms.Label
    Friend WithEvents dtp_From As System.Windows.Forms.DateTimePicker
    Friend WithEvents Lbl_DateTill As System.Windows.Forms.Label
    Friend WithEvents dtp_Till As System.Windows.Forms.DateTimePicker
    Friend WithEvents Lbl_FromDate As System.Windows.Forms.Label
    Friend WithEvents ddl_GroupBy As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_GroupBy As System.Windows.Forms.Label
    Friend WithEvents ddl_Branch As CustomComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tc_rptType As System.Windows.Forms.TabControl
    Friend WithEvents tp_general As System.Windows.Forms.TabPage
    Friend WithEvents tp_form As System.Windows.Forms.TabPage
    Friend WithEvents tp_Percentage As System.Windows.Forms.TabPage
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LineShape2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents rbtnlateDep As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnlateArr As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnPerformanceReg As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnmusterRoll As System.Windows.Forms.RadioButton
    Friend WithEvents rdidinout As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnmnthlyatt As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnAbbestism As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnOtRegister As System.Windows.Forms.RadioButton

End Class
