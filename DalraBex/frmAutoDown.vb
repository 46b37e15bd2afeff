Imports BCLWeldaRo
''' <summary>
''' Automatic punch download, opened at start when the application rules ask for it (rule 14
''' YES): it reads the new punches of every device at once and then every few minutes (rule 15,
''' the minutes between two downloads; 10 when not set), stores those not stored yet and lists
''' what each device gave.
''' </summary>
Public Class frmAutoDown
    ''' <summary>The application rules of the automatic download: on at start, minutes between downloads.</summary>
    Public Const RuleAutoDownload As Integer = 14
    Public Const RuleInterval As Integer = 15
    Dim strDatabaseType As String

    Public Sub New(Optional ByVal strDbtype As String = "SQL")
        strDatabaseType = strDbtype
        InitializeComponent()
    End Sub

    ''' <summary>The value of application rule intId, or "" when it is not set.</summary>
    Public Shared Function AppRule(ByVal intId As Integer, ByVal strDbType As String) As String
        Using objMaster As New BCLCommonMaster(G_ConString, "APP_RULES", strDbType, 1)
            For Each dr As DataRow In objMaster.GetMaster(0, strDbType).Tables("Master_info").Rows
                If CInt(dr("id")) = intId Then Return dr("value").ToString.Trim
            Next
        End Using
        Return ""
    End Function

    Private Sub frmAutoDown_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim dblMinutes As Double = Val(AppRule(RuleInterval, strDatabaseType))
            If dblMinutes <= 0 Then dblMinutes = 10
            tmr_Download.Interval = Math.Max(1, CInt(dblMinutes * 60000))
            lbl_Interval.Text = "Every " & dblMinutes & " minute(s)"
            tmr_Download.Start()
            Download_All()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub tmr_Download_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmr_Download.Tick
        tmr_Download.Stop()
        Try
            Download_All()
        Finally
            If Not Me.IsDisposed Then tmr_Download.Start()
        End Try
    End Sub

    Private Sub btn_Download_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Download.Click
        Download_All()
    End Sub

    ''' <summary>Reads the new punches of every device and stores them; one line of the log a device.</summary>
    Private Sub Download_All()
        Dim dtDevice As DataTable
        Using objMaster As New BCLCommonMaster(G_ConString, "SELECT_DEVICE", strDatabaseType, 1)
            dtDevice = objMaster.GetMaster(0, strDatabaseType).Tables("Master_info")
        End Using
        Dim dtEmp As DataTable = frmImportTxt.GetEmployees(strDatabaseType)
        For Each drDevice As DataRow In dtDevice.Rows
            Dim strResult As String
            Try
                Dim dtPunch As DataTable = Download_Device(drDevice, dtEmp)
                If dtPunch Is Nothing Then
                    strResult = gstrNoDevice
                Else
                    strResult = dtPunch.Rows.Count & " new punch(es), " & frmImportTxt.SavePunches(dtPunch, strDatabaseType) & " stored"
                End If
            Catch ex As Exception
                strResult = ex.Message
            End Try
            lst_Log.Items.Insert(0, Date.Now.ToString("dd/MM/yyyy HH:mm:ss") & "  " & drDevice("Dev_Name").ToString & ": " & strResult)
        Next
        lbl_Last.Text = "Last download: " & Date.Now.ToString("dd/MM/yyyy HH:mm:ss")
    End Sub

    ''' <summary>The new punches of one device of employees known by card, or Nothing when it does not answer.</summary>
    Private Function Download_Device(ByVal drDevice As DataRow, ByVal dtEmp As DataTable) As DataTable
        Dim objSdk As frmDeviceSdk = Nothing
        Dim intMachine As Integer = frmEmpFrmDevice.Open_Device(drDevice, objSdk)
        If intMachine < 0 Then Return Nothing
        Dim dtPunch As DataTable = frmImportTxt.NewPunchTable(strDatabaseType)
        Try
            Dim intEnroll, intVerify, intInOut, intTMachine, intSMachine, y, mo, d, h, mi, s As Integer
            Dim dtLog As Date
            Dim blnRead As Boolean
            If objSdk Is Nothing Then
                blnRead = (mdlPublic.FK_LoadGeneralLogData(1, 1) = 1)
            Else
                blnRead = objSdk.AxSBXPC.ReadGeneralLogData(intMachine)
            End If
            Do While blnRead
                If objSdk Is Nothing Then
                    blnRead = (mdlPublic.FK_GetGeneralLogData(1, intEnroll, intVerify, intInOut, dtLog) = 1)
                Else
                    blnRead = objSdk.AxSBXPC.GetGeneralLogData(intMachine, intTMachine, intEnroll, intSMachine, intVerify, y, mo, d, h, mi, s)
                    If blnRead Then dtLog = New Date(y, mo, d, h, mi, s)
                End If
                If Not blnRead Then Exit Do
                Dim drEmp() As DataRow = dtEmp.Select("card_no='" & intEnroll & "'")
                If drEmp.Length > 0 Then frmImportTxt.AddPunch(dtPunch, drEmp(0), dtLog, drDevice("Dev_Code").ToString, frmImportTxtNew.VerifyName((intVerify Mod 256).ToString), "Device")
            Loop
        Finally
            frmEmpFrmDevice.Close_Device(intMachine, objSdk)
        End Try
        Return dtPunch
    End Function

    Private Sub btn_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Exit.Click
        tmr_Download.Stop()
        Me.Close()
    End Sub
End Class
