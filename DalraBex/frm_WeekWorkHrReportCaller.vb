' Declares the designer half of a Windows Forms dialog: disposal of its component container, four
' input controls, Win32 calls for dragging the window, and form-level fields whose values persist
' for the form's lifetime.
Imports System.Data.SqlClient
Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.Text

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_WeekWorkHrReportCaller
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the component container
        ' throws.
        Try
            ' Components are released only on an explicit Dispose call, not from the finalizer,
            ' and only if the container was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txt_WorkHr As CustomTextBox.CustomTextBox
    Friend WithEvents chk_AllEmp As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ddl_FileFormat As CustomCombobox.CustomComboBox

    'Constants for moving the form by dragging pnl_Header
    Public Declare Function SendMessage Lib "user32.dll" Alias "SendMessage" (ByVal hWnd As System.IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    Public Declare Function ReleaseCapture Lib "user32.dll" Alias "ReleaseCapture" () As Boolean
    ''' <summary>
    ''' Sending this message with HT_CAPTION, after ReleaseCapture, makes Windows treat the click as
    ''' a title-bar press and start moving the window.
    ''' </summary>
    Public Const WM_NCLBUTTONDOWN As Integer = &HA1I
    Public Const HT_CAPTION As Integer = &H2I

    ''' <summary>
    ''' Dim at class level makes these fields Private.
    ''' </summary>
    Dim strCallType, strHeaderName, strSql As String
    Dim blnLoad, blnAllChecked, blnCheckAll, blnSort As Boolean

    Dim Caller, vCurCelId, intRow, intRec, intRowCheck As Integer
    Dim strEmpID, strDbType, strEmployeeList, strFieldNm, strSubHeader As String
    Dim strFld As String
    Dim strDevID As String
    Dim dt_Startval As DateTime
    Dim dt_Endval As DateTime
    Dim Min_Date As DateTime
    Dim Max_Date As DateTime
    Dim HeaderCheckBox As System.Windows.Forms.CheckBox
    Dim objDataSet As DataSet
    Dim Dt_EmailSetting As DataTable
    Dim Dt_UserInfo, Dt_EmpWrkData As DataTable
    Dim intBranchID As Integer
End Class
