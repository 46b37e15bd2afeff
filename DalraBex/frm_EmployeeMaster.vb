' Holds the designer-generated fields and shared state of an employee master form as one part of a
' partial class. It declares the form's input controls, lookup and working DataTables, selected
' record IDs, mode flags and two Win32 imports. Every field is class-level, so all members of the
' form, in any part of the partial class, read and write the same values.
Imports System.IO
Imports System.Math
Imports BL = BSLogic.BSLogic
Imports System.Drawing.Drawing2D
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_EmployeeMaster
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets event handlers in any part of this partial class attach to these
    ''' controls with Handles clauses, and makes the controls visible throughout the assembly.
    ''' </summary>
    Friend WithEvents ddl_AutoShift As CustomComboBox
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents ddl_EmpGroup As CustomComboBox
    Friend WithEvents txt_AadharNo As CustomTextBox.CustomTextBox
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents txt_DrivingNo As CustomTextBox.CustomTextBox
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents txt_PanNo As CustomTextBox.CustomTextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label

    ''' <summary>
    ''' In a VB class, a field declared with Dim is Private, so these behave the same as the Private
    ''' fields below.
    ''' </summary>
    Dim Dt_Qualification As DataTable
    Dim Dt_Experience As DataTable
    Dim Dt_QualNew As DataTable
    Dim Dt_ExpNew As DataTable
    Dim objDataSet As DataSet
    Private objEmp As BCLWeldaRo.BCLCommonMaster
    Private strCallType As String
    Private intMaxEmpId As Integer
    Private intCompId As Integer
    Private intBranchId As Integer
    Private intDepartmentId As Integer
    Private intDesignationId As Integer
    Private intGradeId As Integer
    ''' <summary>
    ''' Because i and i1 are fields rather than locals, they keep their values between calls and are
    ''' visible to every member of the form.
    ''' </summary>
    Dim i As Integer
    Dim i1 As Integer
    Private intQ_ID As Integer
    Dim vCurrRow As Integer
    Dim intRowCount As Integer
    Dim intSno As Integer
    Dim intLeaveId As Integer
    Dim intCategoryId As Integer
    Dim intReligion_Id As Integer
    Dim intSocStatus_Id As Integer
    Dim intBloodGrp_Id As Integer
    Dim intNationality_Id As Integer
    Dim intCountryId_Res As Integer
    Dim intStateId_Res As Integer
    Dim intCityId_Res As Integer
    Dim intCountryId_Per As Integer
    Dim intStateId_Per As Integer
    Dim intCityId_Per As Integer
    Dim intRosterID As Integer
    Dim intHolidayGroup As Integer
    Dim intLeaveGroup As Integer
    Dim intShiftGroup As Integer
    Dim intShiftID As Integer
    ''' <summary>
    ''' Boolean fields start as False, so a new form instance begins with none of these load, new or
    ''' edit states set.
    ''' </summary>
    Dim blnFormLoad As Boolean
    Dim blnNew As Boolean
    Dim blnEdit As Boolean
    Dim blnDataLoad As Boolean

    Dim blnNewQualification As Boolean
    Dim blnNewExpreience As Boolean
    Dim blnEditQualification As Boolean
    Dim blnEditExpreience As Boolean
    Dim blnEditLeaveBalance As Boolean
    Dim blnChangeMobEmail As Boolean


    ''' <summary>
    ''' Each DataTable field is Nothing until it is assigned, so reading its rows before assignment
    ''' throws a NullReferenceException.
    ''' </summary>
    Private Dt_SelectedEmployee As DataTable
    Private Dt_Company As DataTable
    Private Dt_Branch As DataTable
    Private Dt_Department As DataTable
    Private Dt_Desig As DataTable
    Private Dt_Grade As DataTable
    Private Dt_BloodGrp As DataTable
    Private Dt_Nationality As DataTable
    Private Dt_Religion As DataTable
    Private Dt_Social_Status As DataTable
    Private Dt_Country_Res As DataTable
    Private Dt_Country_Per As DataTable
    Private Dt_State_Res As DataTable
    Private Dt_State_Per As DataTable
    Private Dt_City_Res As DataTable
    Private Dt_City_Per As DataTable
    Private Dt_FillQualification As DataTable
    Private Dt_CountryStateCity As DataTable
    Private Dt_RosterScheduleCombo As DataTable
    Private Dt_ShiftGroup As DataTable
    Private Dt_ShiftRosterFill As DataTable
    Private Dt_ShiftRoster As DataTable
    Private Dt_LeaveGroup As DataTable
    Private Dt_HolidayGroup As DataTable
    Private Dt_ShiftMst As DataTable
    Private Dt_EmpGroup As DataTable
    Private Dt_WeeklyOff As DataTable
    Private Dt_LoadEmpLeave As DataTable
    Private Dt_EmpLeave As DataTable
    Private Dt_Calender_Leave As DataTable
    Private Dt_Calender_Shift As DataTable
    Private Dt_Calender_color As DataTable
    Dim df As MyProgress
    Dim Arr As ArrayList
    Dim TxtBox As TextBox
    Dim TxtComboBox As ComboBox
    Dim Date_Start As DateTime
    Dim Date_End As DateTime
    ''' <summary>
    ''' Both names on this line are typed DataSet; a VB Dim list with one trailing As clause applies
    ''' that type to every name.
    ''' </summary>
    Dim DsAlw As DataSet, DsDed As DataSet
    Dim DtAlw As DataTable
    Dim DtDed As DataTable
    Dim strFile As String, strEmployeeName As String, myext As String
    Dim OpenFileDialog1 As OpenFileDialog
    Dim picinf As System.IO.FileInfo
    Dim strDatabaseType As String
    Dim strPrevShiftGrp As String
    Dim strDevAdmin As String
    Private intFormID As Integer

    Dim intDef_ShiftGrp As Integer
    Dim intDef_BloodGrp As Integer
    Dim intDef_Nationality As Integer
    Dim intDef_Religion As Integer
    Dim intDef_SocialStatus As Integer
    Dim intDef_Holiday As Integer
    ''' <summary>
    ''' Both variables are DateTime and default to DateTime.MinValue until they are assigned.
    ''' </summary>
    Dim dtRosterStart, dtRosterTill As DateTime
    Dim date_MinStart As DateTime
    ''' <summary>
    ''' Despite the int prefix, these are Decimal, so they can hold fractional amounts such as 1.5.
    ''' </summary>
    Dim intOpening As Decimal
    Dim intBalanceLeave As Decimal

    ''' <summary>
    ''' These are the standard Win32 message and hit-test codes for a non-client left-button press
    ''' on a window's caption (title bar).
    ''' </summary>
    Public Const WM_NCLBUTTONDOWN As Integer = &HA1
    Public Const HT_CAPTION As Integer = &H2

    ''' <summary>
    ''' If a form releases the mouse capture and then sends WM_NCLBUTTONDOWN with HT_CAPTION to its
    ''' own handle, Windows starts a window drag as though the title bar had been pressed.
    ''' </summary>
    Declare Function SendMessage Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

    ''' <summary>
    ''' This frees the mouse capture that the current thread holds.
    ''' </summary>
    Declare Function ReleaseCapture Lib "user32.dll" () As Boolean
End Class
