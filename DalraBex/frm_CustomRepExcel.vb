' Declares the controls and form-level state of a Windows Forms screen, along with its disposal
' and two user32 imports. The screen holds a tab control whose pages each pair a searchable grid
' with a select-all check box and a clear button, plus date pickers, filter and order combo boxes,
' template save/modify/delete buttons, and a progress panel driven by a background worker. The
' plain fields keep selections, SQL text, report parameters, date ranges and drag indexes between
' event handlers, so each handler sees what earlier ones left.
Imports System.Runtime.InteropServices
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_CustomRepExcel
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The component list is disposed only when disposing is True, meaning an explicit
            ' Dispose call; from a finalizer other managed objects may already be gone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form still releases its window handle and child
            ' controls even if disposing the component list throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers bind to these controls through Handles clauses, and reassigning a
    ''' field moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents TC_Filteration As System.Windows.Forms.TabControl
    Friend WithEvents tp_Main As System.Windows.Forms.TabPage
    Friend WithEvents pnl_Header As System.Windows.Forms.Panel
    Friend WithEvents btn_Exit As System.Windows.Forms.Button
    Friend WithEvents btn_Generate As System.Windows.Forms.Button
    Friend WithEvents Lbl_Header As System.Windows.Forms.Label
    Friend WithEvents tp_Department As System.Windows.Forms.TabPage
    Friend WithEvents tp_Designation As System.Windows.Forms.TabPage
    Friend WithEvents tp_Grade As System.Windows.Forms.TabPage
    Friend WithEvents tp_Shift As System.Windows.Forms.TabPage
    Friend WithEvents tp_Employee As System.Windows.Forms.TabPage
    Friend WithEvents chk_AllBranch As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' These grids use a custom grid type, so their behavior beyond what is declared here cannot be
    ''' assumed from the standard DataGridView.
    ''' </summary>
    Friend WithEvents dgv_Branch As CustomGridView.CustomGridView.CustomGridView
    Friend WithEvents chk_AllDept As System.Windows.Forms.CheckBox
    Friend WithEvents dgv_Department As CustomGridView.CustomGridView.CustomGridView
    Friend WithEvents dgv_EmpList As CustomGridView.CustomGridView.CustomGridView
    Friend WithEvents lbl_Search As System.Windows.Forms.Label
    Friend WithEvents btn_Clear As System.Windows.Forms.Button
    Friend WithEvents txt_Search As CustomTextBox.CustomTextBox
    Friend WithEvents chk_AllComp As System.Windows.Forms.CheckBox
    Friend WithEvents dgv_Company As CustomGridView.CustomGridView.CustomGridView
    Friend WithEvents Lbl_SearchComp As System.Windows.Forms.Label
    Friend WithEvents btn_ClearComp As System.Windows.Forms.Button
    Friend WithEvents txt_SearchComp As CustomTextBox.CustomTextBox
    Friend WithEvents chk_CompNew_Page As System.Windows.Forms.CheckBox
    Friend WithEvents chk_CompAddress As System.Windows.Forms.CheckBox
    Friend WithEvents Lbl_CompAlign As System.Windows.Forms.Label
    Friend WithEvents ddl_CompAlign As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_SearchBranch As System.Windows.Forms.Label
    Friend WithEvents btn_ClearBranch As System.Windows.Forms.Button
    Friend WithEvents txt_SearchBranch As CustomTextBox.CustomTextBox
    Friend WithEvents Lbl_SearchDept As System.Windows.Forms.Label
    Friend WithEvents btn_ClarDept As System.Windows.Forms.Button
    Friend WithEvents txt_SearchDept As CustomTextBox.CustomTextBox
    Friend WithEvents Lbl_SearchDesig As System.Windows.Forms.Label
    Friend WithEvents btn_ClearDesig As System.Windows.Forms.Button
    Friend WithEvents txt_SearchDesig As CustomTextBox.CustomTextBox
    Friend WithEvents chk_AllDesig As System.Windows.Forms.CheckBox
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
    Friend WithEvents chk_AllField As System.Windows.Forms.CheckBox
    Friend WithEvents dgv_PrintOption As CustomGridView.CustomGridView.CustomGridView
    Friend WithEvents ddl_Branch As CustomComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblNoOfEmp As System.Windows.Forms.Label
    Friend WithEvents chk_AllEmp As System.Windows.Forms.CheckBox
    Friend WithEvents ddl_Report As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tp_Company As System.Windows.Forms.TabPage
    Friend WithEvents tp_Branch As System.Windows.Forms.TabPage
    Friend WithEvents txt_DispFields As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Btn_Gen As System.Windows.Forms.Button
    Friend WithEvents tp_list As System.Windows.Forms.TabPage
    Friend WithEvents Dgv_list As CustomGridView.CustomGridView.CustomGridView
    ''' <summary>
    ''' A BackgroundWorker raises DoWork on a thread-pool thread, so its handler must not touch
    ''' these controls directly; ProgressChanged and RunWorkerCompleted are raised back on the UI
    ''' thread.
    ''' </summary>
    Friend WithEvents BackgroundWorker_Attendance As System.ComponentModel.BackgroundWorker
    Friend WithEvents txt_serarchList As CustomTextBox.CustomTextBox
    Friend WithEvents btn_ClearEmpList As System.Windows.Forms.Button
    Friend WithEvents Lbl_SearchEmplist As System.Windows.Forms.Label
    Friend WithEvents txt_template As System.Windows.Forms.TextBox
    Friend WithEvents Bthn_delete As System.Windows.Forms.Button
    Friend WithEvents Btn_modify As System.Windows.Forms.Button
    Friend WithEvents lbl_template As System.Windows.Forms.Label
    Friend WithEvents LlbTemp As System.Windows.Forms.Label
    Friend WithEvents Btn_save As System.Windows.Forms.Button
    Friend WithEvents txt_reporthead As System.Windows.Forms.TextBox
    Friend WithEvents lbl_reortHead As System.Windows.Forms.Label
    Friend WithEvents Cmb_template As CustomComboBox
    Friend WithEvents Grp_Seltemplate As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' An ErrorProvider shows a blinking icon and tooltip beside whichever control it is given an
    ''' error message for, until that message is set to an empty string.
    ''' </summary>
    Friend WithEvents ep As System.Windows.Forms.ErrorProvider
    ''' <summary>
    ''' The export panel groups the progress bar and the percentage label so both can be shown or
    ''' hidden together.
    ''' </summary>
    Friend WithEvents pnl_Export As System.Windows.Forms.Panel
    Friend WithEvents pro_Export As System.Windows.Forms.ProgressBar
    Friend WithEvents lbl_proPer As System.Windows.Forms.Label
    Friend WithEvents Cmb_Order As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btn_down As System.Windows.Forms.Button
    Friend WithEvents btn_up As System.Windows.Forms.Button
    Friend WithEvents ToolTipupdown As System.Windows.Forms.ToolTip
    Friend WithEvents txt_ContinueDays As CustomTextBox.CustomTextBox

    ''' <summary>
    ''' In a class, Dim declares Private fields, and one As clause covering several names gives
    ''' every one of them that type, so all three here are String and start as Nothing.
    ''' </summary>
    Dim strCallType, strHeaderName, strSql As String
    Dim blnAllChecked As Boolean
    Dim blnCheckAll As Boolean
    Dim blnSort As Boolean
    Dim blnDtp_To As Boolean
    Dim blnGlobalLicExpired As Boolean
    Dim blnDrag As Boolean
    Public StrTemplate As String
    ''' <summary>
    ''' All six are Integer and start at 0 until a handler assigns them.
    ''' </summary>
    Dim Caller, vCurCelId, intRow, intRec, intRowCheck, intBranchID As Integer
    Dim strEmployeeList, strFieldNm, strSubHeader, strFld, strDevID, DisFld, strEmpID As String
    Dim Parameter1, Parameter2, Parameter3, Parameter4, Parameter5, ParameterCompNm, ParameterCompAddress As String
    ''' <summary>
    ''' Date fields start at Date.MinValue, midnight on 1 January of year 1, so a range left
    ''' unassigned compares earlier than any real date.
    ''' </summary>
    Dim dt_Startval, dt_Endval, Min_Date, Max_Date As Date
    ''' <summary>
    ''' An array of DataRow, the same shape that DataTable.Select returns; it stays Nothing until
    ''' assigned, so it needs a Nothing check before Length is read.
    ''' </summary>
    Dim drow As System.Data.DataRow()
    Dim HeaderCheckBox As CheckBox
    ''' <summary>
    ''' Public, unlike the Dim fields, so code holding a reference to the form can set or read it.
    ''' </summary>
    Public ReqTag As String
    Dim strDbType As String
    Public strDatabaseType As String

    ''' <summary>
    ''' Stays Nothing until a data set is assigned, so any read before that throws a
    ''' NullReferenceException.
    ''' </summary>
    Dim objEmpDataSet As DataSet

    ''' <summary>
    ''' The Win32 non-client left-button-down message; sent with HT_CAPTION as wParam, it makes
    ''' Windows treat a mouse press as one on the title bar, which starts a window move.
    ''' </summary>
    Public Const WM_NCLBUTTONDOWN As Integer = 161
    Public Const HT_CAPTION As Integer = 2
    ''' <summary>
    ''' Both indexes start at 0 and dragRect at Rectangle.Empty, so a drag must set them before they
    ''' mean anything.
    ''' </summary>
    Dim dropIndex As Integer
    Dim fromIndex As Integer
    Dim dragRect As Rectangle

    ''' <summary>
    ''' SendMessage is synchronous: it returns only after the target window procedure has handled
    ''' the message, and returns that procedure's result.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="SendMessage")> _
    Public Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    End Function

    ''' <summary>
    ''' ReleaseCapture ends mouse capture for the current thread; releasing it before sending a
    ''' caption press lets Windows take over the mouse for the move.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="ReleaseCapture")> _
    Public Shared Function ReleaseCapture() As Boolean
    End Function

End Class
