' Declares the designer-side half of a Windows form: how it disposes, the controls it hosts, the
' class-level state that its other partial declarations share, and two user32 functions. Dispose
' frees the designer's component container before handing off to the base form. The controls
' include custom grid views, custom text boxes, tabs, radio buttons, a progress bar, a timer and a
' Crystal Reports viewer. The rest of the fields are DataSets, DataTables, device settings, dates
' and report parameter strings with no initial values, so code elsewhere in the class must assign
' them before reading them.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Threading
Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports Oracle.DataAccess.Client

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_BackupRestorePunch
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if disposing the component
        ' container throws.
        Try
            ' When disposing is False, the call comes from the finalizer, so managed components
            ' are left alone and only the base cleanup runs.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control is declared WithEvents, so handler methods in the class can attach through
    ''' Handles clauses. Replacing one of these fields at runtime moves those handlers to the new
    ''' instance.
    ''' </summary>
    Friend WithEvents grp_Machine As System.Windows.Forms.GroupBox
    Friend WithEvents pnl_Header As System.Windows.Forms.Panel
    Friend WithEvents lbl_Header As System.Windows.Forms.Label
    Friend WithEvents btn_Exit As System.Windows.Forms.Button
    Friend WithEvents btn_Save As System.Windows.Forms.Button
    Friend WithEvents dgv_Device As CustomGridView.CustomGridView.CustomGridView
    Friend WithEvents grp_ToDevice As System.Windows.Forms.GroupBox
    Friend WithEvents chk_All_ToDevice As System.Windows.Forms.CheckBox
    Friend WithEvents dgv_ToDevice As CustomGridView.CustomGridView.CustomGridView
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents TabEmployee As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents chk_AllEmp As System.Windows.Forms.CheckBox
    Friend WithEvents dgv_Employee As CustomGridView.CustomGridView.CustomGridView
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents dgv_backup_failed As CustomGridView.CustomGridView.CustomGridView
    Friend WithEvents grp_Employee As System.Windows.Forms.GroupBox
    Friend WithEvents pnOption As System.Windows.Forms.Panel
    Friend WithEvents rdDeleteDeviceAdmin As System.Windows.Forms.RadioButton
    Friend WithEvents rdRestore As System.Windows.Forms.RadioButton
    Friend WithEvents rdSetEmployeeName As System.Windows.Forms.RadioButton
    Friend WithEvents rdAdmin As System.Windows.Forms.RadioButton
    Friend WithEvents btnLoadData As System.Windows.Forms.Button
    Friend WithEvents MyProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txt_Search As CustomTextBox.CustomTextBox
    Friend WithEvents lbl_Search As System.Windows.Forms.Label
    Friend WithEvents lbl_TotalFinger As System.Windows.Forms.Label
    Friend WithEvents lbl_TotalUser As System.Windows.Forms.Label
    Friend WithEvents btn_VideoHelp As System.Windows.Forms.Button
    Friend WithEvents Timer_VidoHelp As System.Windows.Forms.Timer
    Friend WithEvents txt_backupdev As CustomTextBox.CustomTextBox
    Friend WithEvents txt_restoredev As CustomTextBox.CustomTextBox
    Friend WithEvents lbl_backup As System.Windows.Forms.Label
    Friend WithEvents lbl_restore As System.Windows.Forms.Label
    Friend WithEvents btn_ClearBakDev As System.Windows.Forms.Button
    Friend WithEvents btn_ClearResDev As System.Windows.Forms.Button
    Friend WithEvents txt_clearEmp As System.Windows.Forms.Button
    Friend WithEvents crReports As CrystalDecisions.Windows.Forms.CrystalReportViewer
    Friend WithEvents dtp_From As System.Windows.Forms.DateTimePicker
    Friend WithEvents ddl_GroupBy As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' With no As clause, blnLoad is typed Object and starts as Nothing, not as a Boolean False.
    ''' Like every Dim at class level here, it is Private to the form.
    ''' </summary>
    Dim blnLoad = Nothing
    Dim blnSizeChange As Boolean
    Dim gGetState As Boolean
    Dim m_BlnMachineOpenStat As Boolean
    Dim blnSort As Boolean
    Dim objMasterDataSet As DataSet
    Dim dsEnrolls As DataSet
    Dim Dt_Emp As DataTable
    Dim Dt_Device As DataTable
    Dim DtEmpBack As DataTable
    Dim DtBackDt As DataTable
    Dim Dt_ToDevice As DataTable
    Dim distinctUser As DataTable
    Dim Dt_Emp_Failed As DataTable

    Dim intRow As Integer
    Dim intDevId As Integer
    Dim intPortNum As Integer
    Dim intCommPort As Integer
    Dim intbaudRate As Integer
    Dim intCount As Integer
    ''' <summary>
    ''' Despite its prefix, intPassword is a 64-bit Long, so it can hold values beyond the Integer
    ''' range used by the neighbouring fields.
    ''' </summary>
    Dim intPassword As Long
    Dim strDatabaseType As String
    Dim strDevCode As String
    Dim strDevNm As String
    Dim strDevSortNm As String
    Dim strDevLocation As String
    Dim strDevDirection As String
    Dim strDevCate As String
    Dim strConnType As String
    Dim strIpAddress As String
    Dim strProduct As String
    Dim strCommunication As String
    Dim strDevStatus As String
    Dim strBrand As String
    Dim strUniqueId As String
    Dim mMachineNumber As Integer
    Dim glngEnrollPData As Integer
    Dim intDevLocation As Integer
    ''' <summary>
    ''' Both arrays start as Nothing and have no size until code elsewhere in the class allocates or
    ''' ReDims them.
    ''' </summary>
    Dim gTemplngEnrollData() As Integer
    Const DATASIZE As Short = 354
    Dim gbytEnrollData() As Byte
    ''' <summary>
    ''' One As clause applies to every name in the list, so Dt_Temp and Dt_Temp_A are both
    ''' DataTable.
    ''' </summary>
    Dim Dt_Temp, Dt_Temp_A As DataTable
    Dim objShow As MyProgress
    Dim strFieldNm As String
    Dim strDbType As String
    Dim strDatatabaseType As String
    Dim vCurCelId As Integer
    Dim m_intErrorCode As Integer
    Dim Ds_Permission As DataSet
    Dim DtBackupFailedDevice As DataTable
    Dim DT_Restore_PunchWithImage As DataTable
    ''' <summary>
    ''' rd is the only field written with Private. It holds a Crystal Reports ReportDocument and
    ''' starts as Nothing.
    ''' </summary>
    Private rd As ReportDocument

    Dim objEmpDataSet As DataSet
    ''' <summary>
    ''' dtpFrom and dtpTo are both DateTime value fields, so until they are assigned they hold
    ''' DateTime.MinValue rather than Nothing.
    ''' </summary>
    Dim dtpFrom, dtpTo As DateTime
    Dim Min_date As DateTime
    Dim Max_date As DateTime
    Dim dt_Startval As DateTime
    Dim dt_Endval As DateTime
    Dim strCompName, strCompAddress As String
    ''' <summary>
    ''' All seven names share the trailing As String, so each one starts as Nothing.
    ''' </summary>
    Dim Condition1, Condition2, Condition3, Condition4, Condition5, Condition6, strtemperature As String
    Dim strEmpID As String
    Dim Parameter1 As String
    Dim Parameter2 As String
    Dim Parameter3 As String
    Dim Parameter4 As String
    Dim Parameter5 As String
    Dim ParameterCompNm As String
    Dim ParameterCompAddress As String

    Dim strFilterBy As String
    Dim strSubHeader As String

    Dim intCaller As Integer

    ''' <summary>
    ''' 161 is the Win32 WM_NCLBUTTONDOWN message. Sent with HT_CAPTION (2) as wParam, it tells the
    ''' window that the left button was pressed on its title bar, which starts the system's
    ''' window-move behaviour.
    ''' </summary>
    Public Const WM_NCLBUTTONDOWN As Integer = 161
    Public Const HT_CAPTION As Integer = 2
    ''' <summary>
    ''' This SendMessage declaration passes wParam and lParam as 32-bit Integers. The call is
    ''' synchronous and returns the result of the target window's message procedure.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("user32.dll")> _
    Public Shared Function SendMessage(ByVal hWnd As IntPtr, _
                                ByVal Msg As Integer, _
                                ByVal wParam As Integer, _
                                ByVal lParam As Integer) As Integer
    End Function
    ''' <summary>
    ''' ReleaseCapture frees mouse capture held by a window of the calling thread. In the usual drag
    ''' pattern it is called before sending WM_NCLBUTTONDOWN, so the system can take over the mouse
    ''' for the move.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("user32.dll")> _
    Public Shared Function ReleaseCapture() As Boolean
    End Function

End Class
