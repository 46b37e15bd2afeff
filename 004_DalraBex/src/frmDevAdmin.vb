Imports BCLWeldaRo
Imports System.ComponentModel
Imports CrystalDecisions.Shared
Imports System.Math
Imports System.Threading
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDevAdmin
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls. Assigning a new object to a field
    ''' moves its handlers to that object.
    ''' </summary>
    Friend WithEvents btnGetDevInfo As System.Windows.Forms.Button
    Friend WithEvents btnGetDevTime As System.Windows.Forms.Button
    Friend WithEvents btnUpdateDevTime As System.Windows.Forms.Button
    Friend WithEvents btnUploadEmp As System.Windows.Forms.Button
    Friend WithEvents btnDownloadEmp As System.Windows.Forms.Button
    Friend WithEvents btnClearPunch As System.Windows.Forms.Button
    Friend WithEvents tcDevice As System.Windows.Forms.TabControl
    Friend WithEvents tpDevInfo As System.Windows.Forms.TabPage
    Friend WithEvents tpDevTime As System.Windows.Forms.TabPage
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents lblUserCnt As System.Windows.Forms.Label
    Friend WithEvents lblManagerCnt As System.Windows.Forms.Label
    Friend WithEvents lblMaxManager As System.Windows.Forms.Label
    Friend WithEvents lblVerifyMod As System.Windows.Forms.Label
    Friend WithEvents lblDateSaprate As System.Windows.Forms.Label
    Friend WithEvents lblDevId As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblFingerCnt As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblCardCnt As System.Windows.Forms.Label
    Friend WithEvents lblPswCnt As System.Windows.Forms.Label
    Friend WithEvents lblTotRec As System.Windows.Forms.Label
    Friend WithEvents lblSlogCnt As System.Windows.Forms.Label
    Friend WithEvents cboDeviceName As CustomComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnConnect As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblCurrentTime As System.Windows.Forms.Label
    Friend WithEvents lblCurDay As System.Windows.Forms.Label
    Friend WithEvents btnDelEmp As System.Windows.Forms.Button
    Friend WithEvents btnGetCompany As System.Windows.Forms.Button
    Friend WithEvents btnSetCompany As System.Windows.Forms.Button
    Friend WithEvents tpCompNm As System.Windows.Forms.TabPage
    Friend WithEvents grpBxCompNm As System.Windows.Forms.GroupBox
    Friend WithEvents txtComp As CustomTextBox.CustomTextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCompDisp As CustomTextBox.CustomTextBox
    Friend WithEvents btnEmptyUser As System.Windows.Forms.Button
    Friend WithEvents btnUploadName As System.Windows.Forms.Button
    Friend WithEvents btnPermission As System.Windows.Forms.Button
    Friend WithEvents pnl_Header As System.Windows.Forms.Panel
    Friend WithEvents lbl_Header As System.Windows.Forms.Label
    Friend WithEvents btn_Exit As System.Windows.Forms.Button
    Friend WithEvents lblSerial As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btn_VideoHelp As System.Windows.Forms.Button
    Friend WithEvents Timer_VidoHelp As System.Windows.Forms.Timer
    Friend WithEvents ddl_Branch As CustomComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txt_DevSno As CustomTextBox.CustomTextBox
    Friend WithEvents btn_ClearLog As System.Windows.Forms.Button
    Friend WithEvents Btnsetduration As System.Windows.Forms.Button

   Private Const DATASIZE As Short = 354
   Private Const NAMESIZE As Short = 54
   Public gGetState As Boolean

   Private glngEnrollPData As Integer ' Stores Enrolled data Length

   Private dsEnrolls As DataSet ' Device template enrolled user details
   Private Dt_Device As DataTable ' Dt_Device record of the connected biometric device
   Private Dt_Branch As DataTable 'all branch information

   Private Dt_AttLog As DataTable

   Private objDevice As BCLDevice 'For Bio-metric Device
   Private intDevId As Integer
   Private strDatatbaseType As String
   Private strDevSortNm As String
   Private strDevCode As String
   Private strDevLocation As String
   Private strDevDirection As String
   Private strDevCate As String
   Private strConnType As String
   Private strIpAddress As String
   Private strDevVerifyMod As String 'Verification Mode (Finger/Card)
   Private strDevStatus As String
   Private strProduct As String
   Private strCommunication As String
   Private strBrand As String
   Private strUniqueId As String
   Private strDevSerial As String
   Private intPortNum As Integer
   Private intCommPort As Integer
   Private intbaudRate As Integer
   Private m_intErrorCode As Integer
   Private intBranchId As Integer
   Private intUpto As Integer
   Private intPassword As Long
   Public Const MAX_BELLCOUNT_DAY As Int16 = 24

   ''' <summary>
   ''' 8192 bytes, which is 8 KB.
   ''' </summary>
   Public Const gCompressPhotoSize As Integer = 8192
   Public Const gTempPhotoFile As String = "C:\TempPhoto.jpg"

   Private blnDevConStat As Boolean

   Private df As MyProgress 'CLS PROGRESS BAR
   ''' <summary>
   ''' Long is 64 bits in VB.NET, so this count can go past Integer.MaxValue even though its name
   ''' suggests an Integer.
   ''' </summary>
   Private intAttCount As Long

   ''' <summary>
   ''' Sent after ReleaseCapture, this message makes Windows treat a press on the header as a press
   ''' on the title bar, so the borderless window moves with the mouse.
   ''' </summary>
   Public Const WM_NCLBUTTONDOWN As Integer = &HA1
   ''' <summary>
   ''' The hit-test code passed as wParam with WM_NCLBUTTONDOWN; the value 2 is the caption area.
   ''' </summary>
   Public Const HT_CAPTION As Integer = &H2

   <DllImport("user32.dll", EntryPoint:="SendMessage")> _
   Public Shared Function SendMessage(ByVal hWnd As System.IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
   End Function

   ''' <summary>
   ''' The control that received the mouse press holds mouse capture, so it must be released before
   ''' the message is sent, or Windows will not start its own move loop.
   ''' </summary>
   <DllImport("user32.dll", EntryPoint:="ReleaseCapture")> _
   Public Shared Function ReleaseCapture() As Boolean
   End Function

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base Dispose run even if disposing the component list throws, so the
        ' window handle is still freed.
        Try
            ' When disposing is False the call comes from the finalizer, and other managed objects
            ' must not be touched then, so components are released only on an explicit Dispose.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
