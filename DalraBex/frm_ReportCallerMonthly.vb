' Declares the controls of a form for choosing monthly reports: report-type radio buttons,
' PowerPacks shapes that group them, labels, an all-employees check box and a custom grid. It also
' imports two user32 calls and two constants for dragging the form from its header bar, plus
' form-wide fields for report parameters and date ranges. Dispose frees the designer's component
' container before the base form.
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Text
Imports CrystalDecisions.Shared

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_ReportCallerMonthly
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds designer-created components that need disposal; it stays Nothing if the designer added
    ''' none, which Dispose checks for.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Friend WithEvents rbtnEarlydep As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnperformanceSum As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnEarlyarr As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' The PowerPacks shapes can only be drawn inside a ShapeContainer, so each RectangleShape and
    ''' LineShape belongs to one of these containers.
    ''' </summary>
    Friend WithEvents ShapeContainer2 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents RectangleShape1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents rbtnform25 As System.Windows.Forms.RadioButton
    Friend WithEvents ShapeContainer3 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents RectangleShape3 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents rbtnEmpattper As System.Windows.Forms.RadioButton
    Friend WithEvents LineShape3 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents rbtnLoss As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnDepAtt As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnDepPerfor As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnDeptAttPer As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnOtSumm As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnEarlrAttDetail As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnLateOverStay As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents rbtnEarlyDepSumm As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnShiftAtt As System.Windows.Forms.RadioButton
    Friend WithEvents lblNoOfEmp As System.Windows.Forms.Label
    Friend WithEvents rbtnform12 As System.Windows.Forms.RadioButton
    Friend WithEvents chk_AllEmp As System.Windows.Forms.CheckBox
    Friend WithEvents rbtn_monthlyformat As System.Windows.Forms.RadioButton
    Friend WithEvents rbtn_DailyWorkHrs As System.Windows.Forms.RadioButton
    Friend WithEvents rbtn_EarlyOut As System.Windows.Forms.RadioButton
    Friend WithEvents dgv_Export As CustomGridView.CustomGridView.CustomGridView
    Friend WithEvents rbt_monthlydetail As System.Windows.Forms.RadioButton
    Friend WithEvents RectangleShape2 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents rbt_csv_monthly_SPD As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnIndividual As System.Windows.Forms.RadioButton
    Friend WithEvents rbt_Irregular As System.Windows.Forms.RadioButton
    Friend WithEvents rbt_dailyAtt As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnIndividualDep As System.Windows.Forms.RadioButton

    '-----Public Varibales for Header Bar Start...... This Would be as it is in all form.
    Public Declare Function SendMessage Lib "user32.dll" Alias "SendMessage" (ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    ''' <summary>
    ''' ReleaseCapture frees the mouse from the control under it. SendMessage then posts
    ''' WM_NCLBUTTONDOWN with HT_CAPTION, so Windows treats the press as a press on the title bar
    ''' and moves the window.
    ''' </summary>
    Public Declare Function ReleaseCapture Lib "user32.dll" Alias "ReleaseCapture" () As Boolean
    Public Const WM_NCLBUTTONDOWN As Integer = &HA1
    ''' <summary>
    ''' Hit-test code 2 names the caption area in the WM_NCLBUTTONDOWN message.
    ''' </summary>
    Public Const HT_CAPTION As Integer = &H2
    '-----Public Varibales for Header Bar End

    Dim strCallType, strHeaderName, strSql As String
    ''' <summary>
    ''' These flags start False and the counters below start at 0 until assigned.
    ''' </summary>
    Dim blnLoad, blnAllChecked, blnCheckAll, blnSort, blnDtp_To As Boolean
    Dim Caller, vCurCelId, intRow, intRec, intRowCheck, intBranchID As Integer
    Dim strEmployeeList, strFieldNm, strSubHeader, strFld, strDevID, strEmpID As String
    Dim Parameter1, Parameter2, Parameter3, Parameter4, Parameter5, ParameterCompNm, ParameterCompAddress As String
    ''' <summary>
    ''' Unassigned Date fields hold Date.MinValue, so any range check made before assignment sees
    ''' the earliest possible date.
    ''' </summary>
    Dim dt_Startval, dt_Endval, Min_Date, Max_Date As Date
    Private HeaderCheckBox As System.Windows.Forms.CheckBox
    Dim strDbType As String

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally ensures the base form is still disposed if freeing the components throws.
        Try
            ' When disposing is False, the call comes from finalization, so managed components are
            ' left untouched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
