<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRegistration
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtOrg As CustomTextBox.CustomTextBox
    Friend WithEvents txtOrgEmail As CustomTextBox.CustomTextBox
    Friend WithEvents txtOrgPhone As CustomTextBox.CustomTextBox
    Friend WithEvents txtOrgAdd1 As CustomTextBox.CustomTextBox
    Friend WithEvents txtOrgAdd2 As CustomTextBox.CustomTextBox
    Friend WithEvents cboOrgCountry As CustomComboBox
    Friend WithEvents cboOrgState As CustomComboBox
    Friend WithEvents cboOrgCity As CustomComboBox
    Friend WithEvents txtOrgPin As CustomTextBox.CustomTextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtSerial As CustomTextBox.CustomTextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtContMobile As CustomTextBox.CustomTextBox
    Friend WithEvents txtContEmail As CustomTextBox.CustomTextBox
    Friend WithEvents txtContPerson As CustomTextBox.CustomTextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents btnAct As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button

    Dim objDevice As BCLWeldaRo.BCLDevice
    Dim strLic As String
    Dim strDatabaseType As String
    Dim strSystemCode As String
    Dim dtActivation As DateTime
    Dim dtValid As DateTime
    Dim stSurrDt As Date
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
    Dim strSql As String
    Dim strLicpath As String
    Dim strActStatus As String
    Dim strValidStatus As String
    Dim strValid As String
    Dim strWinActStatus As String
    Dim strWinValidStatus As String
    Dim strDbVerify As String
    Dim strConModeStatus As String
    Dim strSerialType As String

    Dim strConString As String
    Dim Ds_SerialInfo As DataSet

    Dim strSplitData() As String
    Dim strCol() As String

    Dim intActCnt As Integer

    Dim df As MyProgress

    Dim strCurrSysId As String 'To store the machine Id to activate the software
    Dim strCurrSysIdType As String 'To store the machine Id type
    Dim strLicSysId As String
    Dim strLicSysIdType As String
    Dim strAplPath As String

    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents ep As System.Windows.Forms.ErrorProvider
    Friend WithEvents btnVerify As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtDeact As System.Windows.Forms.RadioButton
    Friend WithEvents rbtAct As System.Windows.Forms.RadioButton
    Friend WithEvents txtKey As System.Windows.Forms.MaskedTextBox
    Friend WithEvents gbConMode As System.Windows.Forms.GroupBox
    Friend WithEvents rbtClient As System.Windows.Forms.RadioButton
    Friend WithEvents rbtServer As System.Windows.Forms.RadioButton
    Friend WithEvents txt_SystemId As CustomTextBox.CustomTextBox
    Friend WithEvents btn_Copy As System.Windows.Forms.Button
    Friend WithEvents btn_SaveKey As System.Windows.Forms.Button
    Friend WithEvents GrpSysId As System.Windows.Forms.GroupBox
    Friend WithEvents btn_VideoHelp As System.Windows.Forms.Button
    Friend WithEvents Timer_VidoHelp As System.Windows.Forms.Timer
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
End Class
