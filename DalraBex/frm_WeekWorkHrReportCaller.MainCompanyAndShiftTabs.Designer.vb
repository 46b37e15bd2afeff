Partial Class frm_WeekWorkHrReportCaller
    Inherits System.Windows.Forms.Form

    Friend WithEvents tp_Company As System.Windows.Forms.TabPage
    Friend WithEvents Lbl_SearchComp As System.Windows.Forms.Label
    Friend WithEvents btn_ClearComp As System.Windows.Forms.Button
    Friend WithEvents txt_SearchComp As CustomTextBox.CustomTextBox
    Friend WithEvents chk_AllComp As System.Windows.Forms.CheckBox
    Friend WithEvents dgv_Company As CustomGridView.CustomGridView.CustomGridView
    Friend WithEvents tp_Main As System.Windows.Forms.TabPage
    Friend WithEvents TC_Filteration As System.Windows.Forms.TabControl
    Friend WithEvents tp_Shift As System.Windows.Forms.TabPage
    Friend WithEvents btn_ClearShift As System.Windows.Forms.Button
    Friend WithEvents txt_SearchShift As CustomTextBox.CustomTextBox
    Friend WithEvents chk_AllShift As System.Windows.Forms.CheckBox
    Friend WithEvents dgv_Shift As CustomGridView.CustomGridView.CustomGridView
    Friend WithEvents btn_ClearShiftGroup As System.Windows.Forms.Button
    Friend WithEvents txt_SearchShiftGroup As CustomTextBox.CustomTextBox
    Friend WithEvents chk_AllShiftGroup As System.Windows.Forms.CheckBox
    Friend WithEvents dgv_ShiftGroup As CustomGridView.CustomGridView.CustomGridView
    Friend WithEvents LineShape2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents RectangleShape2 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents lbl_SearchShift As System.Windows.Forms.Label
    Friend WithEvents Lbl_SearchShiftGrp As System.Windows.Forms.Label
    Friend WithEvents chk_AllTabs As System.Windows.Forms.CheckBox
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents RectangleShape1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents LineShape4 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents RectangleShape4 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lbl_TillDay As System.Windows.Forms.Label
    Friend WithEvents lbl_FrmDay As System.Windows.Forms.Label
    Friend WithEvents dtp_From As System.Windows.Forms.DateTimePicker
    Friend WithEvents Lbl_DateTill As System.Windows.Forms.Label
    Friend WithEvents dtp_Till As System.Windows.Forms.DateTimePicker
    Friend WithEvents Lbl_FromDate As System.Windows.Forms.Label
End Class
