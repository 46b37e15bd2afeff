 ' Declares the TimeMain window: how it is disposed, the controls it hosts, and the private state
 ' fields its members share. Dispose releases the designer's component container and then hands
 ' off to the base Form. The controls are held in WithEvents fields, so handlers in the class can
 ' attach to them with Handles clauses. The other fields are plain instance state (strings, dates,
 ' counters, a DataSet and string arrays) that start at their type defaults and keep their values
 ' for as long as the form instance lives.
 #Region "Imports"

Imports System.datetime
Imports System.globalization

Imports System.Management
Imports System.Security.Cryptography
Imports Microsoft.Win32
Imports CrystalDecisions.CrystalReports.Engine
#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class TimeMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' AndAlso short-circuits, so the container is touched only when disposing is True and the
        ' container exists. When disposing is False, managed objects must be left alone. The
        ' container also stays Nothing if the form never created any designer components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both paths and after the container, so the Form's own handle and
        ' child controls are released whichever branch ran.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents makes VB detach and reattach Handles-clause handlers whenever one of these fields
    ''' is reassigned. Friend lets other code in the same assembly reach the controls directly.
    ''' </summary>
    Friend WithEvents lbl_Version As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents lbl_SerialNo As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel_newRelease As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkLblRenew As System.Windows.Forms.LinkLabel
    Friend WithEvents pnl_Release As System.Windows.Forms.Panel
    ''' <summary>
    ''' A BackgroundWorker raises DoWork on a thread-pool thread, so code there must not touch these
    ''' controls. ProgressChanged and RunWorkerCompleted come back on the UI thread when
    ''' RunWorkerAsync is called from it.
    ''' </summary>
    Friend WithEvents BWLic As System.ComponentModel.BackgroundWorker
    Friend WithEvents pnl_autodownload As System.Windows.Forms.Panel
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnAutoDown As System.Windows.Forms.Button
    Friend WithEvents pnl_OracleConfig As System.Windows.Forms.Panel
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents btn_VideoHelp As System.Windows.Forms.Button
    ''' <summary>
    ''' A Windows Forms Timer raises Tick through the form's message loop on the UI thread. Its
    ''' handler may update controls, but a slow handler freezes the window until it returns.
    ''' </summary>
    Friend WithEvents Timer_VidoHelp As System.Windows.Forms.Timer
    Friend WithEvents pnl_FTPConfig As System.Windows.Forms.Panel
    Friend WithEvents btn_FTPConfig As System.Windows.Forms.Button
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Pnl_ManualOracle As System.Windows.Forms.Panel
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Pnl_ManualFtp As System.Windows.Forms.Panel
    Friend WithEvents btn_ManualFTP As System.Windows.Forms.Button
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents Pnl_Espalier As System.Windows.Forms.Panel
    Friend WithEvents btn_Spalier As System.Windows.Forms.Button
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents Label95 As System.Windows.Forms.Label
    Friend WithEvents Label96 As System.Windows.Forms.Label
    Friend WithEvents Label97 As System.Windows.Forms.Label
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents Label101 As System.Windows.Forms.Label
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents Label103 As System.Windows.Forms.Label
    Friend WithEvents Label104 As System.Windows.Forms.Label
    Friend WithEvents Label105 As System.Windows.Forms.Label
    Friend WithEvents Label106 As System.Windows.Forms.Label
    Friend WithEvents Label107 As System.Windows.Forms.Label
    Friend WithEvents btn_OracleConfig As System.Windows.Forms.Button
    Friend WithEvents btn_ManualPunchDownload As System.Windows.Forms.Button
    ''' <summary>
    ''' This field's type comes from the AxFP_CLOCKLib namespace, so the project must reference that
    ''' library for the class to compile.
    ''' </summary>
    Friend WithEvents AxFP_CLOCK As AxFP_CLOCKLib.AxFP_CLOCK

    ''' <summary>
    ''' Dim at class level declares a Private field. These Booleans start as False until some member
    ''' sets them.
    ''' </summary>
    Dim blnLoad As Boolean
    Dim blnShow As Boolean
    ''' <summary>
    ''' String fields start as Nothing. Calling an instance method such as Trim or Split on one
    ''' before it is assigned throws NullReferenceException.
    ''' </summary>
    Dim strMaxRelVersion As String
    Dim strTittle As String
    Dim strContentText As String
    Dim strVTag As String
    Dim strCompare As String
    Dim strEdition As String
    Dim strSerial As String
    Dim strKey As String
    Dim strOrg As String
    Dim strOrgEmail As String
    Dim strOrgPhone As String
    Dim strOrgAdd1 As String
    Dim strOrgAdd2 As String
    Dim strOrgCountry As String
    Dim strOrgState As String
    Dim strOrgCity As String
    Dim strOrgPin As String
    Dim strSysName As String
    Dim strOSName As String
    Dim strOSVersion As String
    Dim strProcessorSerial As String
    Dim strMACSerial As String
    Dim strMBSerial As String
    Dim strHDSerial As String
    Dim strTotMemory As String
    Dim strContName As String
    Dim strContEmail As String
    Dim strContMobile As String

    ''' <summary>
    ''' These follow the same rule as the strings above: each is Nothing until a member of the form
    ''' assigns it.
    ''' </summary>
    Dim strSql As String
    Dim strLicpath As String
    Dim strActStatus As String
    Dim strValidStatus As String
    Dim strWinActStatus As String
    Dim strWinValidStatus As String
    Dim strDbActStatus As String
    Dim strDbValidStatus As String
    Dim strConModeStatus As String
    Dim strWinConModeStatus As String
    Dim strDbConModeStatus As String

    ''' <summary>
    ''' Integer fields start at 0, so a 0 here cannot be told apart from a value that was explicitly
    ''' set to zero.
    ''' </summary>
    Dim intIndex As Integer
    Dim intMaxRelease_Id As Integer

#Region " VARIABLES "

    ' The one that appears at the titlebar
    Private strAppTitle As String
#End Region

#Region " OBJECT VARIABLES "
    ''' <summary>
    ''' This holds a reference only. Assigning a new Image does not dispose the one it replaces.
    ''' </summary>
    Private imgCurrentNavImage As Image

    ''' <summary>
    ''' Each use of a Private Const is replaced by its value. Keep the three codes 0, 1 and 2
    ''' distinct, because any comparison against them could not tell two equal codes apart.
    ''' </summary>
    Private Const ImageSelected As Integer = 0
    Private Const ImageUnselected As Integer = 1
    Private Const ImageHighlighted As Integer = 2
#End Region

    ''' <summary>
    ''' An array field is Nothing until assigned, for example from String.Split. Indexing must stay
    ''' below Length: "a|b".Split("|"c) gives 2 elements, so index 1 is the last valid one and index
    ''' 2 throws IndexOutOfRangeException.
    ''' </summary>
    Dim strSplitData() As String
    Dim Test As String
    Dim strLic As String
    ''' <summary>
    ''' A DateTime field that has not been assigned holds DateTime.MinValue rather than Nothing.
    ''' Check for that value if you need to know whether a date was ever set.
    ''' </summary>
    Dim dtActivation As DateTime
    Dim dtValid As DateTime
    ''' <summary>
    ''' Date is VB's keyword for System.DateTime, so these fields and the DateTime fields above are
    ''' one type and can be compared or subtracted directly. For example, if dtValid falls 30 days
    ''' after dtActivation, (dtValid - dtActivation).Days gives 30.
    ''' </summary>
    Dim stSurrDt As Date
    Dim dtCompareSrvDt As Date
    Dim dtCompareClintDt As Date
    ''' <summary>
    ''' This stays Nothing until a DataSet is assigned, and reading its Tables before then throws
    ''' NullReferenceException.
    ''' </summary>
    Dim Ds_SerialInfo As DataSet
    Dim intActCnt As Integer


    Dim strDbtype As String

    ''' <summary>
    ''' Two separate fields keep two split results alive at once, and assigning one never replaces
    ''' the other. Their lengths can differ, so check both Length values before reading the same
    ''' index from each.
    ''' </summary>
    Dim strSplitServerData() As String
    Dim strSplitClientData() As String
End Class
