' Declares the designer-managed half of a Windows Forms user control that holds buttons, panels,
' checkboxes and four MSChart controls, plus a few private fields for the class's own use.
' Disposal releases the designer's component container first and then the base control, so any
' component registered in that container is disposed together with the control.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class UserControl_Home
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base class dispose even when disposing the container throws.
        Try
            ' When disposing is False, as on finalization, managed components are left alone, and
            ' the Nothing check covers a control that never created a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Passing the same flag on lets the base control release its own handle and child
            ' controls consistently with this call.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach event handlers to these fields, and assigning a new
    ''' control to a field moves those handlers onto the new instance.
    ''' </summary>
    Friend WithEvents btnReportGrpConfig As System.Windows.Forms.Button
    Friend WithEvents pnl_Template As System.Windows.Forms.Panel
    Friend WithEvents btn_Template As System.Windows.Forms.Button
    Friend WithEvents Chk_Template As System.Windows.Forms.CheckBox
    Friend WithEvents pnl_User As System.Windows.Forms.Panel
    Friend WithEvents chk_UserSetting As System.Windows.Forms.CheckBox
    Friend WithEvents btnDevEmp As System.Windows.Forms.Button
    Friend WithEvents btnAppConfig As System.Windows.Forms.Button
    Friend WithEvents pnl_dbUtility As System.Windows.Forms.Panel
    Friend WithEvents btnRestore As System.Windows.Forms.Button
    Friend WithEvents btnBackup As System.Windows.Forms.Button
    Friend WithEvents btnDbConfig As System.Windows.Forms.Button
    Friend WithEvents cbxAppConfig As System.Windows.Forms.CheckBox
    Friend WithEvents btn_TeamMgmt As System.Windows.Forms.Button
    Friend WithEvents btn_Approver As System.Windows.Forms.Button
    Friend WithEvents btn_SMSApi As System.Windows.Forms.Button
    Friend WithEvents btn_SMSConfig As System.Windows.Forms.Button
    Friend WithEvents btn_EmailConfig As System.Windows.Forms.Button
    Friend WithEvents btn_RepTemplate As System.Windows.Forms.Button
    Friend WithEvents btn_CustomReport As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Chart1 As AxMSChart20Lib.AxMSChart
    Friend WithEvents Chart3 As AxMSChart20Lib.AxMSChart
    Friend WithEvents Chart2 As AxMSChart20Lib.AxMSChart
    Friend WithEvents btn_EmpStatus As System.Windows.Forms.Button
    Friend WithEvents btn_TodayPresent As System.Windows.Forms.Button
    Friend WithEvents btn_EmpDatailsBranch As System.Windows.Forms.Button
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents btnStandAlone As System.Windows.Forms.Button
    Friend WithEvents btn_CBT As System.Windows.Forms.Button
    Friend WithEvents pnl_Utility2 As System.Windows.Forms.Panel
    Friend WithEvents btn_AccessSQL As System.Windows.Forms.Button
    Friend WithEvents chk_Utility2 As System.Windows.Forms.CheckBox
    Friend WithEvents btn_ImportLeave As System.Windows.Forms.Button
    Friend WithEvents btn_SchedulerRep As System.Windows.Forms.Button
    Friend WithEvents btn_DeviceStatus As System.Windows.Forms.Button
    Friend WithEvents btn_UpdateLic As System.Windows.Forms.Button
    Friend WithEvents btnPopupConfig As System.Windows.Forms.Button
    Friend WithEvents btnImporttxtNew As System.Windows.Forms.Button
    Friend WithEvents btn_CustomRepExcel As System.Windows.Forms.Button
    Friend WithEvents btn_ImportRoster As System.Windows.Forms.Button
    Friend WithEvents btn_EmpDailyTempStatus As System.Windows.Forms.Button
    Friend WithEvents Chart4 As AxMSChart20Lib.AxMSChart

    Private strBackupPath As String
    Private strDbtype As String
    Private df As MyProgress
    ''' <summary>
    ''' Dim at class level declares a Private field, so this table is visible only inside this
    ''' class, like the three fields above.
    ''' </summary>
    Dim Dt_ReportRules As DataTable

End Class
