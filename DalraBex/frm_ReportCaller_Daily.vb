' Declares the controls and form-level state for a Windows Forms window that offers daily
' attendance report choices, mostly as radio buttons, with supporting combo box, check boxes,
' labels and text box. The Crystal Reports, OleDb, mail and printing imports are available to the
' rest of the partial class. Lookup lists are held as DataTables, and selected IDs are gathered in
' StringBuilders. Two user32 imports and two message constants are declared for Win32 window
' messages.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.OleDb
Imports System.Net.Mail
Imports System.Drawing.Printing


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_ReportCaller_Daily
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if disposing the component
        ' container throws.
        Try
            ' When disposing is False the call comes from the finalizer, so managed objects are
            ' left alone; components stays Nothing if the form never created any components.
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
    ''' WithEvents lets event handlers on this class bind to these controls through Handles clauses.
    ''' </summary>
    Friend WithEvents rbtn_PunchDetails As System.Windows.Forms.RadioButton
    Friend WithEvents rbtn_PunchSummary As System.Windows.Forms.RadioButton
    Friend WithEvents Lbl_Rect1 As System.Windows.Forms.Label
    Friend WithEvents rbtn_abs As System.Windows.Forms.RadioButton
    Friend WithEvents rbtn_present As System.Windows.Forms.RadioButton
    Friend WithEvents rbtn_LteDeparture As System.Windows.Forms.RadioButton
    Friend WithEvents rbtn_ErlyDeparture As System.Windows.Forms.RadioButton
    Friend WithEvents rbtn_LateArrival As System.Windows.Forms.RadioButton
    Friend WithEvents rbtn_ErlyArrival As System.Windows.Forms.RadioButton
    Friend WithEvents rbtn_EmpWiseDtl As System.Windows.Forms.RadioButton
    Friend WithEvents rbtn_EmpWiseSummary As System.Windows.Forms.RadioButton
    Friend WithEvents rbtn_DlyAtt_Details As System.Windows.Forms.RadioButton
    Friend WithEvents rbtn_DlyAtt_Summary As System.Windows.Forms.RadioButton
    Friend WithEvents tp_MiscDailyRep As System.Windows.Forms.TabPage
    Friend WithEvents rbtn_RptEarlyDepartu As System.Windows.Forms.RadioButton
    Friend WithEvents rbtn_RptConLate As System.Windows.Forms.RadioButton
    Friend WithEvents rbtn_RptConAbsenti As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents rbtn_OTDate As System.Windows.Forms.RadioButton
    Friend WithEvents rbtn_OTDepartment As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' This text box is of the CustomTextBox.CustomTextBox type rather than the standard Windows
    ''' Forms TextBox.
    ''' </summary>
    Friend WithEvents txt_ContinueDays As CustomTextBox.CustomTextBox
    Friend WithEvents lbl_ContinueDays As System.Windows.Forms.Label
    Friend WithEvents ddl_PunchType As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_PunchType As System.Windows.Forms.Label
    Friend WithEvents lblNoOfEmp As System.Windows.Forms.Label
    Friend WithEvents rbtn_Time_Loss As System.Windows.Forms.RadioButton
    Friend WithEvents rbtn_Onduty As System.Windows.Forms.RadioButton
    Friend WithEvents chk_AllEmp As System.Windows.Forms.CheckBox
    Friend WithEvents rbtn_Wo_Holiday As System.Windows.Forms.RadioButton
    Friend WithEvents rbtn_HalfStatus As System.Windows.Forms.RadioButton
    Friend WithEvents rbtn_RawPunch As System.Windows.Forms.RadioButton
    Friend WithEvents rbtn_DevicePunch As System.Windows.Forms.RadioButton
    Friend WithEvents rbtn_PunchInOut As System.Windows.Forms.RadioButton
    Friend WithEvents rbtn_MelmevoRep As System.Windows.Forms.RadioButton
    Friend WithEvents rbtn_DateWiseSummary As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Radio buttons that share a parent container are mutually exclusive, so which container each
    ''' button sits in decides which choices clear each other.
    ''' </summary>
    Friend WithEvents rbtempC As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents grptemp As System.Windows.Forms.GroupBox
    Friend WithEvents rbtempF As System.Windows.Forms.RadioButton
    Friend WithEvents rbt_Dailydetailed As System.Windows.Forms.RadioButton
    Friend WithEvents rbt_dailysummary As System.Windows.Forms.RadioButton
    Friend WithEvents rbtn_PunchWithDetails_visitor As System.Windows.Forms.RadioButton
    Friend WithEvents rbtn_RailwayEmpStatus As System.Windows.Forms.RadioButton
    Friend WithEvents rbtn_StafDailyDuty As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' Variables declared with Dim at class level are Private to the form and keep their values
    ''' between event handlers.
    ''' </summary>
    Dim strCallType As String
    Dim strHeaderName As String
    Dim strSql As String
    Dim blnLoad As Boolean
    Dim blnAllChecked As Boolean
    Dim blnCheckAll As Boolean
    Dim blnSort As Boolean
    Dim blnDtp_To As Boolean

    ''' <summary>
    ''' The Dt_Search tables are declared in parallel with the plain tables, one for each lookup
    ''' kind, so the two sets can be held separately.
    ''' </summary>
    Dim Dt_Company As DataTable
    Dim Dt_Branch As DataTable
    Dim Dt_Department As DataTable
    Dim Dt_Designation As DataTable
    Dim Dt_Grade As DataTable
    Dim Dt_EmpList As DataTable
    Dim Dt_ShiftGroup As DataTable
    Dim Dt_ShiftMst As DataTable
    Dim Dt_CompImage As DataTable
    Dim Dt_Device As DataTable
    Dim Dt_PrintOption As DataTable
    Dim Dt_SearchCompany As DataTable
    Dim Dt_EmpGroup As DataTable
    Dim Dt_EmpGroupA As DataTable
    Dim Dt_SearchBranch As DataTable
    Dim Dt_SearchDepartment As DataTable
    Dim Dt_SearchDesignation As DataTable
    Dim Dt_SearchGrade As DataTable
    Dim Dt_SearchEmpList As DataTable
    Dim Dt_SearchShiftGroup As DataTable
    Dim Dt_SearchShiftMst As DataTable

    Dim Caller As Integer
    ''' <summary>
    ''' One As clause applies to every name before it, so all five of these are Integer and start at
    ''' 0.
    ''' </summary>
    Dim vCurCelId, intRow, intRec, intRowCheck, intBranchID As Integer
    ''' <summary>
    ''' intTeamplateId is a StringBuilder despite its prefix, and every builder here is Nothing
    ''' until assigned with New.
    ''' </summary>
    Dim strBuildEmp, strBranchID, intTeamplateId As System.Text.StringBuilder
    Dim strDeptID, strEmpGroupID, strDesigId, strGradId, strCompID As System.Text.StringBuilder
    Dim strShiftGrpID, strShiftID As System.Text.StringBuilder
    Dim strEmployeeList, strFieldNm, strSubHeader, strFld, strDevID, strEmpID As String
    Dim Parameter1, Parameter2, Parameter3, Parameter4, Parameter5, ParameterCompNm, ParameterCompAddress As String
    ''' <summary>
    ''' Until assigned, these Date fields hold Date.MinValue, which is 1/1/0001.
    ''' </summary>
    Dim dt_Startval, dt_Endval, Min_Date, Max_Date As Date
    Dim drow() As DataRow
    Dim TotalCheckBoxes As Integer
    Dim TotalCheckedCheckBoxes As Integer
    Dim HeaderCheckBox As CheckBox
    Dim IsHeaderCheckBoxClicked As Boolean
    Dim strDbType As String
    ''' <summary>
    ''' SendMessage passes a message directly to a window's procedure, and its Integer return is the
    ''' result of that procedure.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("user32.dll")> _
    Public Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal Msg As Integer, _
                ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    End Function
    <System.Runtime.InteropServices.DllImport("user32.dll")> _
    Public Shared Function ReleaseCapture() As Boolean
    End Function
    ''' <summary>
    ''' In Win32, 161 (0xA1) is WM_NCLBUTTONDOWN and 2 is HTCAPTION. Sending them after
    ''' ReleaseCapture makes Windows treat a mouse press as a press on the title bar, which starts a
    ''' window drag.
    ''' </summary>
    Public Const WM_NCLBUTTONDOWN As Integer = 161
    Public Const HT_CAPTION As Integer = 2
End Class
