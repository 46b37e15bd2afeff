' Declares the state and controls of a Windows Forms window that works with attendance devices.
' Device connection settings, employee details, date values and per-record punch values are all
' held as form-level fields. Any method of this partial class can read or overwrite these fields,
' so a value left by one device or record stays until something reassigns it. The controls include
' a device grid, a progress bar, a date picker and a background worker. Two user32 imports and a
' pair of message constants are also declared, and the only behaviour defined here is releasing
' the designer's component container.
Imports System.Windows.Forms.DialogResult
Imports CDO
Imports DBAccess.AppDBAccess
Imports BioBridgeSDK
Imports AxFP_CLOCKLib
Imports AxSBXPCLib
Imports Microsoft.Office.Interop
Imports System.Threading
Imports CustomTextBox
Imports Microsoft.Win32

Imports System.Management

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPunchDownload
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' The device table and the two datasets start as Nothing and hold data only after other code
    ''' of the form fills them.
    ''' </summary>
    Dim Dt_Device As DataTable
    Dim Ds_GridRec, Ds_Emp As DataSet
    Dim objDevice As BCLWeldaRo.BCLDevice
    Private intDevId As Integer
    Private IntCompId As Integer
    Private intShiftID As Integer
    Private strDatabaseType As String
    Private strDevCode As String
    Private strDevLocation As String
    Private strDevDirection As String
    Private strDevCate As String
    Private strConnType As String
    Private strIpAddress As String
    Private strDevVerifyMod As String
    Private strCompNm As String
    Private strBrand As String
    Private strProduct As String
    Private strCommunication As String
    Private strDevStatus As String
    Private strUniqueId As String
    ''' <summary>
    ''' Three Integer port and speed settings share one declaration, and each starts at 0 until it
    ''' is assigned.
    ''' </summary>
    Private intPortNum, intCommPort, intbaudRate As Integer
    Private intDevLocation As Integer
    Private intPassword As Long
    Private m_BlnMachineOpenStat As Boolean
    Private m_blnRet As Boolean
    Private blnNewRec As Boolean
    Private bRet As Boolean
    Private m_IntMachineNumber As Integer
    Private vCurCelId As Integer
    Private m_intTMachineNumber As Integer
    Private m_IntSMachineNumber As Integer
    Private m_IntSEnrollNumber As Integer
    Private m_IntVerifyMode As Integer
    Private m_intYear As Integer
    Private m_IntMonth As Integer
    Private m_IntDay As Integer
    Private m_IntHour As Integer
    Private m_IntMinute As Integer
    Private m_IntSecond As Integer
    Private m_intErrorCode As Integer
    Private idwInOutMode As Integer
    Private idwWorkcode As Integer
    Private vGlogExt As Integer
    Private n As Integer
    Private vMaxLogCnt As Integer
    Private strEmpCode As String
    Private strEmpCard As String
    Private strEmpName As String
    Private strEmpBranch As String
    Private strEmpDept As String
    Private strEmpDesig As String
    Private strFieldNm As String
    Const gMaxLow As Short = 30000

    ''' <summary>
    ''' The Integer parameters limit wParam and lParam to 32-bit values, and the call waits for the
    ''' target window to process the message before it returns the result.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("user32.dll")> _
    Public Shared Function SendMessage(ByVal hWnd As System.IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    End Function

    ''' <summary>
    ''' When WM_NCLBUTTONDOWN is sent with HT_CAPTION as wParam, Windows treats a mouse press as a
    ''' press on the title bar and starts moving the window.
    ''' </summary>
    Public Const WM_NCLBUTTONDOWN As Integer = &HA1
    Public Const HT_CAPTION As Integer = &H2

    ''' <summary>
    ''' This frees the mouse capture held by the calling thread, which has to happen before the
    ''' caption message above is sent so that Windows can run its own drag loop.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("user32.dll")> _
    Public Shared Function ReleaseCapture() As Boolean
    End Function
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base Form disposal run even when disposing the container throws.
        Try
            ' The container is released only on an explicit Dispose call, where disposing is True,
            ' and only when it was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbxNew As System.Windows.Forms.CheckBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents dtpTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents pnl_Header As System.Windows.Forms.Panel
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents pbDisp As System.Windows.Forms.ProgressBar
    Friend WithEvents lbl_Header As System.Windows.Forms.Label
    Public Const gCompressPhotoSize As Integer = 8192
    Friend WithEvents dgvDev As CustomGridView.CustomGridView.CustomGridView
    Friend WithEvents chkAll As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' WithEvents lets methods attach to this worker's DoWork, ProgressChanged and
    ''' RunWorkerCompleted events through Handles clauses.
    ''' </summary>
    Friend WithEvents BackgroundWorker_Attendance As System.ComponentModel.BackgroundWorker

    Dim dt_start As DateTime
    Dim dt_end As DateTime
    Dim intStartDay As Integer
    Dim vVerifyMode As Integer
    Dim Tran_DeviceAttTmp As String
    Dim strDevSerial As String
    Dim strDevSrGot As String
    Dim blnDevSr As Boolean
    Friend WithEvents txt_Search As CustomTextBox.CustomTextBox
    Friend WithEvents txt_Search1 As CustomTextBox.CustomTextBox
    Friend WithEvents lbl_Search As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btn_Clear As System.Windows.Forms.Button
    Friend WithEvents btn_VideoHelp As System.Windows.Forms.Button
    Friend WithEvents Timer_VidoHelp As System.Windows.Forms.Timer
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents lbl_TotalRecord As System.Windows.Forms.Label
    Dim intAttStatus As Integer

    Dim intAntipass As Integer
    Dim stAttStatus As String
    Dim stAntipass As String


End Class
