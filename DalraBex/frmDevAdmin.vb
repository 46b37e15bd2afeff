' Manages one biometric attendance terminal at a time, chosen from a device list that is filtered
' by branch. On load it reads the device and branch tables from the database and keeps them in
' DataTables, so that picking a device copies its database row into private fields without another
' query. The device buttons read those fields and stay disabled until a connection is made. The
' Connect button's caption also serves as the connection flag: when the form closes or is
' disposed, that caption decides whether the terminal is released, and through which
' product-specific routine.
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
   ''' <summary>
   ''' Dev_Id of the selected device, taken from the combo item's Col3 and used to find its row in
   ''' Dt_Device.
   ''' </summary>
   Private intDevId As Integer
   Private strDatatbaseType As String
   Private strDevSortNm As String
   Private strDevCode As String
   Private strDevLocation As String
   Private strDevDirection As String
   Private strDevCate As String
   ''' <summary>
   ''' Always holds the same value as strCommunication, since both are read from Dev_ConType.
   ''' </summary>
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
   ''' <summary>
   ''' Parsed with Val from Dev_Pwd, so a blank or non-numeric password becomes 0.
   ''' </summary>
   Private intPassword As Long
   Public Const MAX_BELLCOUNT_DAY As Int16 = 24

   Public Const gCompressPhotoSize As Integer = 8192
   Public Const gTempPhotoFile As String = "C:\TempPhoto.jpg"

   Private blnDevConStat As Boolean

   Private df As MyProgress 'CLS PROGRESS BAR
   Private intAttCount As Long

   ''' <summary>
   ''' Win32 values: sending WM_NCLBUTTONDOWN with HT_CAPTION to a window after ReleaseCapture makes
   ''' Windows treat the click as a press on the title bar, which lets the window be dragged.
   ''' </summary>
   Public Const WM_NCLBUTTONDOWN As Integer = &HA1
   Public Const HT_CAPTION As Integer = &H2

   ''' <summary>
   ''' Win32 SendMessage, declared with Integer wParam and lParam so the two constants above can be
   ''' passed directly.
   ''' </summary>
   <DllImport("user32.dll", EntryPoint:="SendMessage")> _
   Public Shared Function SendMessage(ByVal hWnd As System.IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
   End Function

   ''' <summary>
   ''' Win32 ReleaseCapture frees the mouse capture so that the message sent next can start a window
   ''' drag.
   ''' </summary>
   <DllImport("user32.dll", EntryPoint:="ReleaseCapture")> _
   Public Shared Function ReleaseCapture() As Boolean
   End Function

    ''' <summary>
    ''' Fills the branch list (with "All" first) and the device list; the device fields follow the
    ''' device chosen in cboDeviceName, and the device buttons wait for a connect.
    ''' </summary>
    Private Sub frmDevAdmin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' Every run of Load starts with no status text, no device figures and the device
            ' buttons off.
            lblMessage.Text = ""
            ClearDataLabels()
            EnableDisable(False)
            ' The Using block disposes the BCLDevice once the table has been read; later device
            ' changes look up only the cached Dt_Device.
            Using db As New BCLWeldaRo.BCLDevice(m_Variable.G_ConString, 0, strDatatbaseType)
                Dt_Device = db.GetDevice(strDatatbaseType).Tables("Device")
            End Using
            Using aObjBcl As New BCLWeldaRo.BCLCommonMaster(m_Variable.G_ConString, "SELECT_BRANCH", strDatatbaseType, m_Variable.intGlobalUserID)
                Dt_Branch = aObjBcl.GetMaster(0, strDatatbaseType).Tables("Master_info")
            End Using
            ' The "All" entry exists only in the in-memory table and gets id 0, so sorting by id
            ' puts it ahead of any branch with a larger id.
            Dim dr As DataRow = Dt_Branch.NewRow
            dr("id") = 0
            dr("name") = "All"
            Dt_Branch.Rows.Add(dr)
            ModGeneral.SortTable(Dt_Branch, "id")
            ddl_Branch.Items.Clear()
            ddl_Branch.LoadingType = CustomComboBox.CaricamentoCombo.Da_DataTable
            ddl_Branch.SourceDataString = New String(1) {"name", "id"}
            ddl_Branch.SourceDataTable = Dt_Branch
            ' Choosing "All" fills cboDeviceName through ddl_Branch_SelectedIndexChanged.
            ddl_Branch.SelectedIndex = 0
            ' BorderPaint draws the form's border, and Resize invalidates the form so the border
            ' is redrawn at the new size.
            AddHandler Me.Paint, AddressOf BorderPaint
            AddHandler Me.Resize, AddressOf Invalidate
        Catch ex As Exception
            ' Any failure while loading is reported here, and the form stays open with whatever
            ' lists were filled before the error.
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the chosen device's record into the fields every device button works with. A new
    ''' device starts disconnected.
    ''' </summary>
    Private Sub cboDeviceName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDeviceName.SelectedIndexChanged
        Try
            ' SelectedIndex is -1 when the list is cleared or refilled; there is nothing to read
            ' then.
            If cboDeviceName.SelectedIndex < 0 Then Exit Sub
            intDevId = cboDeviceName.SelectedItem.Col3
            ' The filter is built from an Integer, so it is always a plain numeric comparison, for
            ' example "Dev_Id=7".
            Dim row() As DataRow = Dt_Device.Select("Dev_Id=" & intDevId.ToString)
            ' With no matching row, every device field keeps the previous device's values.
            If row.Length = 0 Then Exit Sub
            strDevCode = row(0)("Dev_Code").ToString.Trim
            strDevSortNm = row(0)("Dev_SortName").ToString.Trim
            strDevLocation = row(0)("Dev_Location").ToString.Trim
            strDevDirection = row(0)("Dev_Direction").ToString.Trim
            strDevCate = row(0)("Dev_Type").ToString.Trim
            ' strBrand and strDevCate are both read from Dev_Type and always match.
            strBrand = row(0)("Dev_Type").ToString.Trim
            strProduct = row(0)("Product").ToString.Trim
            strCommunication = row(0)("Dev_ConType").ToString.Trim
            strConnType = strCommunication
            strIpAddress = row(0)("Dev_Ip").ToString.Trim
            ' Val reads only the leading number, and the Double it returns is converted to
            ' Integer: "4370" gives 4370, "4370x" gives 4370, and an empty value gives 0.
            intPortNum = Val(row(0)("Dev_PortNum").ToString)
            intPassword = Val(row(0)("Dev_Pwd").ToString)
            intCommPort = Val(row(0)("Dev_ComPort").ToString)
            intbaudRate = Val(row(0)("Dev_BaudRate").ToString)
            strDevStatus = row(0)("Dev_WorkingStat").ToString.Trim
            strUniqueId = row(0)("UniqueId").ToString.Trim
            strDevSerial = row(0)("dev_sno").ToString.Trim
            ' The close handler reads this caption as the connection state, so resetting it marks
            ' the newly chosen device as not connected.
            btnConnect.Text = "&Connect"
            lblMessage.Text = ""
            ClearDataLabels()
            EnableDisable(False)
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub btnGetDevInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetDevInfo.Click
        Try
            ' The buttons stay off while the terminal is being queried, so a second request cannot
            ' start during the first one.
            EnableDisable(False)
            ' Get_DeviceInfo returns False when the operation did not succeed; a failure is shown
            ' in a message box, and success is shown in lblMessage.
            If Get_DeviceInfo() Then
                lblMessage.Text = "Success!"
            Else
                MessageBox.Show("Sorry... Operation Fail", "Try Again", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            EnableDisable(True)
        Catch ex As Exception
            ' Turning the buttons back on in the Catch block keeps an exception from leaving them
            ' disabled.
            EnableDisable(True)
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Closing or disposing the window releases a terminal still connected, as the Connect
    ''' button's disconnect does.
    ''' </summary>
    Private Sub frmDevAdmin_FormClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.FormClosed, Me.Disposed
        ' The caption is the only connection test here; any other caption means no terminal is
        ' open.
        If btnConnect.Text <> "&Dis-Connect" Then Exit Sub
        ' Resetting the caption first matters because this handler runs for both FormClosed and
        ' Disposed: the second call exits at the check above instead of disconnecting a second
        ' time.
        btnConnect.Text = "&Connect"
        ' These product codes are disconnected with the fixed argument 1, regardless of the
        ' device's code.
        If strProduct = "S-B8CB" Or strProduct = "S-B251CB" Or strProduct = "S-B20CB" Or strProduct = "S-B25CB" Or strProduct = "F7" Or strProduct = "F30" Then
            FK_DisConnect(1)
        ElseIf strProduct = "S-BC70" Then
            ' For this product the device code itself is the argument, so Dev_Code must convert
            ' with CInt; a non-numeric code throws, and this handler has no Try block.
            FK_DisConnect(CInt(strDevCode))
        ElseIf strProduct = "S-B7C" Or strProduct = "S-B10CB" Then
            ' A product code not listed in any branch releases nothing, although the caption has
            ' already been reset.
            H_Bio.CloseCom()
        End If
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Managed components are disposed only on an explicit Dispose, not when disposing is
            ' False.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' In the Finally block, the base Form is disposed even if disposing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
