' Handles the connect, disconnect and read-time actions of the device admin form. Each device is
' sent to a vendor routine chosen from the form-level strProduct, strBrand, strCommunication and
' strUniqueId values. btnConnect_Click tests whether the selected device can be reached, then
' switches the form between connected and disconnected by changing the button caption and calling
' EnableDisable, which turns every device-operation control on or off together.
' btnGetDevTime_Click reads the clock; for SDK-based models it opens a fresh connection for each
' read and closes it afterwards. Get_Time and GetWeekDay turn a clock read through the AxSBXPC
' control into the text of lblCurrentTime and lblCurDay.
Imports System.Math
Imports System.Threading.Thread
Imports System.Drawing.SystemIcons
Imports System.Resources
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports ADODB


Partial Public Class frmDevAdmin
    Inherits System.Windows.Forms.Form

    'Connect device 
    Private Sub btnConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnect.Click
        Dim blnConction As Boolean = True
        Try

            ' Old readings are cleared before validation, so a rejected click still leaves no
            ' stale data on screen.
            ClearDataLabels()
            If cboDeviceName.Text = "" Then
                MessageBox.Show("Please select device...!", "Require", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            ' ToUpper makes the status test case-insensitive, so "online" and "Online" both pass.
            ' Any other status only shows a message and changes no state.
            If strDevStatus.ToUpper = "ONLINE" Then
                ' A new progress form is created on every click, so the Catch block always has a
                ' df to dispose.
                df = New MyProgress
                If btnConnect.Text = "&Connect" Then
                    df.show_data("Please Wait ...")
                    blnDevConStat = False
                    ' These nine product codes use their own connect routines in the later
                    ' ElseIf/Else branches. All other products are routed by brand through the
                    ' SDK-based routines below.
                    If strProduct<>"S-BC70" And strProduct<>"S-B7C" And strProduct<>"S-B10CB" And strProduct<>"S-B8CB" And strProduct<>"S-B251CB" And strProduct<>"S-B20CB" And strProduct<>"S-B25CB" And strProduct<>"F7" And strProduct<>"F30" Then
                        ' Brand and unique id together pick the identifier. Here the device code
                        ' is used, when no unique id is set. "Face With Temperature" appears in
                        ' both this branch and the next, and which one runs depends only on
                        ' strUniqueId.Length.
                        If (strBrand="Standard" Or strBrand="Picture" Or strBrand="Face With Temperature") And strUniqueId.Length=0 Then
                            ' A frmDeviceSdk instance hosts the AxSBXPC control for this one
                            ' attempt. DotNET() is called on the control before any connect call
                            ' uses it.
                            Dim objFE1 As New DalraBex.frmDeviceSdk
                            objFE1.AxSBXPC.DotNET()
                            Select Case Connect_SecurEye(objFE1.AxSBXPC, strDevCode, strIpAddress, strCommunication, intPortNum,
                                                        intPassword, intCommPort, intbaudRate, strBrand)
                                Case False
                                    blnDevConStat = False 'Connect to device fail... 
                                    objFE1.Dispose()
                                Case True
                                    blnDevConStat = True 'Device connected...
                                    ' On success the connection is closed at once. For SDK devices
                                    ' "connected" is therefore only a form state, and each later
                                    ' operation reconnects for itself, as btnGetDevTime_Click
                                    ' does.
                                    objFE1.AxSBXPC.Disconnect()
                                    objFE1.Dispose()
                                Case Else
                                    'Nothing
                            End Select
                        ElseIf (strBrand="Cloud" Or strBrand="Face With Temperature") And strUniqueId.Length>0 Then
                            ' Same flow as the branch above, except that strUniqueId is passed in
                            ' place of strDevCode as the device identifier.
                            Dim objFE1 As New DalraBex.frmDeviceSdk
                            objFE1.AxSBXPC.DotNET()
                            Select Case Connect_SecurEye(objFE1.AxSBXPC, strUniqueId, strIpAddress, strCommunication, intPortNum,
                                                        intPassword, intCommPort, intbaudRate, strBrand)
                                Case False
                                    blnDevConStat = False 'Connect to device fail... 
                                    objFE1.Dispose()
                                Case True
                                    blnDevConStat = True 'Device connected...
                                    objFE1.AxSBXPC.Disconnect()
                                    objFE1.Dispose()
                                Case Else
                                    'Nothing
                            End Select
                        ElseIf strBrand = "Face and Finger" Then
                            ' "Face and Finger" devices split by product. S-FBD4K goes through
                            ' Connect_TimmySecurEye and the TimeMain clock control. Every other
                            ' product goes through the AxSBXPC control.
                            If strProduct <> "S-FBD4K" Then
                                Dim objFE1 As New DalraBex.frmDeviceSdk
                                objFE1.AxSBXPC.DotNET()
                                Select Case Connect_SecurEye(objFE1.AxSBXPC, strDevCode, strIpAddress, strCommunication, intPortNum,
                                                        intPassword, intCommPort, intbaudRate, strBrand)
                                    Case False
                                        blnDevConStat = False 'Connect to device fail... 
                                        objFE1.Dispose()
                                    Case True
                                        blnDevConStat = True 'Device connected...
                                        objFE1.AxSBXPC.Disconnect()
                                        objFE1.Dispose()
                                    Case Else
                                        'Nothing
                                End Select
                            End If

                            If strProduct = "S-FBD4K" Then
                                Select Case Connect_TimmySecurEye(strDevCode, strIpAddress, strCommunication, intPortNum,
                                                                  intPassword, intCommPort, intbaudRate, strBrand)
                                    Case False
                                        blnDevConStat = False 'Connect to device fail... 
                                    Case True
                                        blnDevConStat = True 'Device connected...
                                        ' A successful S-FBD4K check closes its comm port straight
                                        ' away, just as the SDK path disconnects.
                                        TimeMain.AxFP_CLOCK.CloseCommPort()
                                    Case Else
                                        'Nothing
                                End Select
                            End If

                        ElseIf strBrand = "Face" And strCommunication = "NETWORK" Then
                            If strProduct = "S-FB5K" Then

                                ' S-FB5K is reached only over a network and uses Connect_Zkeeper.
                                ' The link is released through axCZKEM1.Disconnect after a
                                ' successful check.
                                Select Case Connect_Zkeeper(strCommunication, strIpAddress, intPortNum)
                                    Case False
                                        blnDevConStat = False 'Connect to device fail... 
                                    Case True
                                        blnDevConStat = True 'Device connected...
                                        axCZKEM1.Disconnect()
                                    Case Else
                                        'Nothing
                                End Select
                            ElseIf (strProduct = "S-F1k" Or strProduct = "S-F2k") Then
                            ElseIf strProduct = "S-BC70" Then
                                Select Case Connect_PelvivelLocalAndRemote(ServerClient.TcpList, Convert.ToInt64(strDevCode), strIpAddress, strCommunication, intPortNum,
                                                                          intPassword, intCommPort, intbaudRate, strBrand, lngLicNo, False)
                                    Case False
                                        blnDevConStat = False 'Connect to device fail... 
                                    Case True
                                        blnDevConStat = True 'Device connected...
                                    Case Else
                                        'Nothing
                                End Select
                            End If

                        End If
                    ElseIf strBrand<> "Cloud" Then
                        ' Listed products connect through Connect_PelvivelLocalAndRemote. The TCP
                        ' list, the numeric device code and lngLicNo are passed, and the last
                        ' argument is False.
                        If strProduct = "S-BC70" Or strProduct = "S-B8CB" Or strProduct = "S-B251CB" Or strProduct = "S-B20CB" Or strProduct = "S-B25CB" Or strProduct = "F7" Or strProduct = "F30" Then
                            Select Case Connect_PelvivelLocalAndRemote(ServerClient.TcpList, Convert.ToInt64(strDevCode), strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand, lngLicNo, False)
                                Case False
                                    blnDevConStat = False 'Connect to device fail... 
                                Case True
                                    blnDevConStat = True 'Device connected...
                                Case Else
                                    'Nothing
                            End Select
                        End If

                        ' S-B7C and S-B10CB use Connect_HSeries. Convert.ToInt64 throws on a
                        ' non-numeric strDevCode, and the Catch block then reports the error.
                        If strProduct = "S-B7C" Or strProduct = "S-B10CB" Then
                            Select Case Connect_HSeries(Convert.ToInt64(strDevCode), strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand, strProduct)
                                Case False
                                    blnDevConStat = False 'Connect to device fail... 
                                Case True
                                    blnDevConStat = True 'Device connected...
                                Case Else
                                    'Nothing
                            End Select

                        End If

                    Else

                        ' With the "Cloud" brand only these models are checked, using the unique
                        ' id and the database type. S-BC70, S-B7C and S-B10CB call nothing here,
                        ' so blnDevConStat stays False.
                        If strProduct = "S-B251CB" Or strProduct = "S-B20CB" Or strProduct = "S-B25CB" Or strProduct = "F7" Or strProduct = "F30" Then
                            Select Case Connect_PelvivelLocalAndRemote(strUniqueId, strDatatbaseType)
                                Case False
                                    blnDevConStat = False 'Connect to device fail... 
                                Case True
                                    blnDevConStat = True 'Device connected...
                                Case Else
                                    'Nothing
                            End Select
                        End If
                    End If
                    
                    ' blnDevConStat is a form field, not a local. A path that calls no connect
                    ' routine (for example S-F1k or S-F2k, or a brand no branch matches) leaves
                    ' it False, as set before the connect attempt.
                    If blnDevConStat = True Then
                        ' The caption change marks the form as connected, so the next click on
                        ' this button takes the disconnect branch.
                        btnConnect.Text = "&Dis-Connect"
                        lblMessage.Text = "Device connected successfully"
                        lblMessage.ForeColor = Color.Green

                        ' All device operations are enabled first. For non-admin users the
                        ' restriction call below may then turn some of them off again, so the
                        ' order of these two steps matters.
                        EnableDisable(True)

                        ' User id 1 skips the per-form restrictions. Any other id has the
                        ' "DEVADMIN" rights applied to this form.
                        If intGlobalUserID <> 1 Then 'if user non admin then access user rights
                            Dim objUA As New UserAccess(intGlobalUserID, strDatatbaseType)
                            objUA.UserVsForm_Restriction(Me, "DEVADMIN", intGlobalUserID, "SQL")
                        End If
                        df.Dispose()
                        ' The device list is locked while connected so the selection cannot change
                        ' under an open session. The disconnect and failure paths unlock it.
                        cboDeviceName.Enabled = False
                        Exit Sub
                    Else
                        ' On failure the caption is reset to "&Connect", so a second click retries
                        ' the connect rather than disconnecting.
                        btnConnect.Text = "&Connect"
                        lblMessage.Text = "Sorry could not connect to device...!"
                        btnConnect.Image = My.Resources.connect_creating__1_
                        lblMessage.ForeColor = Color.Red
                        MessageBox.Show("Could not connect to device...!", "Please try again.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        cboDeviceName.Enabled = True
                        df.Dispose()
                        Exit Sub
                    End If

                Else 'btnConnect.Text
                    ' The disconnect calls depend on the product. These models are released with
                    ' FK_DisConnect(1), S-BC70 with its own device code, and S-B7C/S-B10CB through
                    ' H_Bio.CloseCom(). Other products need no call here, because their connection
                    ' was already closed during the connect check.
                    If strProduct = "S-B8CB" Or strProduct = "S-B251CB" Or strProduct = "S-B20CB" Or strProduct = "S-B25CB" Or strProduct = "F7" Or strProduct = "F30" Then
                        Call FK_DisConnect(1)
                    End If
                    If strProduct = "S-BC70" Then
                        'just disconnect
                        Call FK_DisConnect(CInt(strDevCode))
                    End If
                    If strProduct = "S-B7C" Or strProduct = "S-B10CB" Then
                        'just disconnect
                        Call H_Bio.CloseCom()
                    End If
                    ' The progress form is shown only after the release calls. Then the caption,
                    ' message and image return to the disconnected look.
                    df.show_data("Please Wait ...")
                    btnConnect.Text = "&Connect"
                    lblMessage.Text = "Device disconnected successfully...!"
                    lblMessage.ForeColor = Color.Red
                    lblMessage.Refresh()
                    btnConnect.Image = My.Resources.connect_creating__1_

                    ' Disabling every device operation and unlocking the device list mirrors the
                    ' steps taken on a successful connect.
                    EnableDisable(False)
                    cboDeviceName.Enabled = True
                    df.Dispose()
                    Exit Sub
                End If
            Else
                MessageBox.Show("Offline device could not perform operation...!", "Device is offline.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As Exception
            ' df always exists at this point because it is created before any device call. On the
            ' offline path it is never shown, only disposed.
            df.Dispose()
            ShowErrorMessage(ex)
        End Try

    End Sub




    ''' <summary>
    ''' Sets the enabled state of every device-operation button, plus the tcDevice tab control, to
    ''' the same value. Connect and disconnect use it to switch the whole panel at once.
    ''' btnGetDevTime_Click uses it to block other actions while a read is in progress.
    ''' </summary>
    Private Sub EnableDisable(ByVal binVal As Boolean)
        btnGetDevInfo.Enabled = binVal
        btnGetDevTime.Enabled = binVal
        btnUpdateDevTime.Enabled = binVal
        btnUploadEmp.Enabled = binVal
        btnDownloadEmp.Enabled = binVal
        btnClearPunch.Enabled = binVal
        btnDelEmp.Enabled = binVal
        btnGetCompany.Enabled = binVal
        btnSetCompany.Enabled = binVal
        tcDevice.Enabled = binVal
        btnPermission.Enabled = binVal
        btnUploadName.Enabled = binVal
        btnEmptyUser.Enabled = binVal
        btn_ClearLog.Enabled = binVal
        Btnsetduration.Enabled = binVal
    End Sub


    ''' <summary>
    ''' Reads the device clock into the time tab. All device controls are disabled first, and each
    ''' finished path calls EnableDisable(True) again. The path is chosen by the same product and
    ''' brand tests as btnConnect_Click. SDK devices reconnect for this read and are released after
    ''' it.
    ''' </summary>
    Private Sub btnGetDevTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetDevTime.Click
        Dim blnConction As Boolean = True
        Try

            If strDevStatus.ToUpper = "ONLINE" Then
                EnableDisable(False)
                ' Same split as in btnConnect_Click: the nine listed products read time through
                ' their own GetTime routines in the Else part. Everything else goes by brand.
                If strProduct<>"S-BC70" And strProduct<>"S-B7C" And strProduct<>"S-B10CB" And strProduct<>"S-B8CB" And strProduct<>"S-B251CB" And strProduct<>"S-B20CB" And strProduct<>"S-B25CB" And strProduct<>"F7" And strProduct<>"F30" Then

                    If strBrand = "Standard" Or strBrand = "Picture" Or strBrand = "Face and Finger" Then
                        Dim objFE1 As New DalraBex.frmDeviceSdk
                        objFE1.AxSBXPC.DotNET()
                        ' Inside the brand branch, S-FBD4K is handled apart from the other
                        ' products. Because the two If blocks test opposite conditions, exactly
                        ' one of them runs.
                        If strProduct <> "S-FBD4K" Then
                            Select Case Connect_SecurEye(objFE1.AxSBXPC, strDevCode, strIpAddress, strCommunication, intPortNum,
                                                    intPassword, intCommPort, intbaudRate, strBrand)
                                Case False
                                    blnDevConStat = False 'Connect to device fail... 
                                    objFE1.Dispose()
                                Case True
                                    ' On a successful connect, the tab control is reduced to the
                                    ' single time page before the read, so only the result is
                                    ' shown.
                                    tcDevice.TabPages.Clear()
                                    tcDevice.TabPages.Add(tpDevTime)
                                    If Get_Time(objFE1.AxSBXPC) Then
                                        MessageBox.Show("Get Device Time successfully", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                        EnableDisable(True)
                                    Else
                                        MessageBox.Show("Sorry... Operation Fail", "Try Again", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                        EnableDisable(True)
                                    End If
                                    ' The connection opened for this read is closed and its host
                                    ' form disposed, whether or not Get_Time succeeded.
                                    objFE1.AxSBXPC.Disconnect()
                                    objFE1.Dispose()
                                Case Else
                                    'Nothing
                            End Select
                        End If

                        If strProduct = "S-FBD4K" Then
                            Select Case Connect_TimmySecurEye(strDevCode, strIpAddress, strCommunication, intPortNum,
                                                              intPassword, intCommPort, intbaudRate, strBrand)
                                Case False
                                    blnDevConStat = False 'Connect to device fail... 
                                Case True
                                    tcDevice.TabPages.Clear()
                                    tcDevice.TabPages.Add(tpDevTime)
                                    ' Get_TimmyTime reads through the TimeMain clock control. Its
                                    ' comm port is closed after the read, whatever the result.
                                    If Get_TimmyTime() Then
                                        MessageBox.Show("Get Device Time successfully", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                        EnableDisable(True)
                                    Else
                                        MessageBox.Show("Sorry... Operation Fail", "Try Again", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                        EnableDisable(True)
                                    End If
                                    TimeMain.AxFP_CLOCK.CloseCommPort()
                                Case Else
                                    'Nothing
                            End Select
                        End If
                    ElseIf strBrand = "Cloud" Then
                        Dim objFE1 As New DalraBex.frmDeviceSdk
                        objFE1.AxSBXPC.DotNET()
                        ' Cloud devices are addressed by strUniqueId. Get_Time makes the same
                        ' choice internally by using intDeviceCode when the brand is "CLOUD".
                        Select Case Connect_SecurEye(objFE1.AxSBXPC, strUniqueId, strIpAddress, strCommunication, intPortNum,
                                                    intPassword, intCommPort, intbaudRate, strBrand)
                            Case False
                                blnDevConStat = False 'Connect to device fail... 
                                objFE1.Dispose()
                            Case True
                                tcDevice.TabPages.Clear()
                                tcDevice.TabPages.Add(tpDevTime)
                                If Get_Time(objFE1.AxSBXPC) Then
                                    MessageBox.Show("Get Device Time successfully", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    EnableDisable(True)
                                Else
                                    MessageBox.Show("Sorry... Operation Fail", "Try Again", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    EnableDisable(True)
                                End If
                                objFE1.AxSBXPC.Disconnect()
                                objFE1.Dispose()
                            Case Else
                                'Nothing
                        End Select
                    ElseIf strBrand = "Face" And strCommunication = "NETWORK" Then
                        If strProduct = "S-FB5K" Then
                            ' For S-FB5K this path only connects and releases the link; no time is
                            ' read or shown here.
                            Select Case Connect_Zkeeper(strCommunication, strIpAddress, intPortNum)
                                Case False
                                    blnDevConStat = False 'Connect to device fail... 
                                Case True
                                    blnDevConStat = True 'Device connected...
                                    axCZKEM1.Disconnect()
                                Case Else
                                    'Nothing
                            End Select
                        ElseIf (strProduct = "S-F1k" Or strProduct = "S-F2k") Then
                        End If

                    ElseIf strBrand = "Face With Temperature" Then
                        Dim FK_RetVal As Boolean
                        ' The last argument of Connect_SecurEye_Temperature_SB6CB is True only
                        ' when a unique id is passed in place of the device code.
                        If strUniqueId.Length = 0 Then
                            FK_RetVal = Connect_SecurEye_Temperature_SB6CB(strDevCode, strIpAddress, strCommunication, intPortNum,
                                                                        intPassword, intCommPort, intbaudRate, strBrand, False)
                        Else
                            FK_RetVal = Connect_SecurEye_Temperature_SB6CB(strUniqueId, strIpAddress, strCommunication, intPortNum,
                                                                       intPassword, intCommPort, intbaudRate, strBrand, True)

                        End If

                        Select Case FK_RetVal
                            Case False
                                blnDevConStat = False 'Connect to device fail... 
                            Case True
                                tcDevice.TabPages.Clear()
                                tcDevice.TabPages.Add(tpDevTime)
                                If Get_Time_temperature_SB6CB() Then
                                    MessageBox.Show("Get Device Time successfully", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    EnableDisable(True)
                                Else
                                    MessageBox.Show("Sorry... Operation Fail", "Try Again", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    EnableDisable(True)
                                End If
                            Case Else
                                'Nothing
                        End Select


                        ' SBXPCDLL.Disconnect runs after the Select whatever the connect result
                        ' was. It uses the same identifier choice as the connect: CInt(strDevCode)
                        ' with no unique id, otherwise intDeviceCode.
                        If strUniqueId.Length = 0 Then
                            SBXPCDLL.Disconnect(CInt(strDevCode))
                        Else
                            SBXPCDLL.Disconnect(intDeviceCode)
                        End If

                    End If

                Else
                    If strProduct = "S-BC70" Or strProduct = "S-B8CB" Or strProduct = "S-B251CB" Or strProduct = "S-B20CB" Or strProduct = "S-B25CB" Or strProduct = "F7" Or strProduct = "F30" Then
                        Dim strTimeVal As String
                        ' The PelviVel models are always read with id 1, matching the id used when
                        ' they are released on disconnect.
                        strTimeVal = GetTime_PelviVel(1)
                        ' VB compares a Nothing string as if it were empty, so the <> test does
                        ' not throw when strTimeVal is Nothing; IsNothing then rejects that value.
                        ' Only a real, non-"NONE" string is shown.
                        If strTimeVal<>"NONE" And Not IsNothing(strTimeVal) Then
                            tcDevice.TabPages.Clear()
                            tcDevice.TabPages.Add(tpDevTime)
                            lblCurrentTime.Visible = True
                            lblCurrentTime.Text = strTimeVal
                            ' These routines return one ready-made text, so the separate weekday
                            ' label is hidden.
                            lblCurDay.Visible = False
                            lblMessage.Text = "Success!"
                            MessageBox.Show("Get Device Time successfully", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            blnDevConStat = True
                            EnableDisable(True)
                            Exit Sub
                        Else
                            blnDevConStat = False
                            lblMessage.Text = "Failed!"
                            MessageBox.Show("Sorry... Operation Fail", "Try Again", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            EnableDisable(True)
                            Exit Sub
                        End If
                    End If
                    If strProduct = "S-B7C" Or strProduct = "S-B10CB" Then
                        Dim strTimeVal As String
                        ' The Sylvia routine is also read with id 1. It shows its result with the
                        ' same success and failure handling as the PelviVel path above.
                        strTimeVal = GetTime_Sylvia(1)
                        If strTimeVal<>"NONE" And Not IsNothing(strTimeVal) Then
                            tcDevice.TabPages.Clear()
                            tcDevice.TabPages.Add(tpDevTime)
                            lblCurrentTime.Visible = True
                            lblCurrentTime.Text = strTimeVal
                            lblCurDay.Visible = False
                            lblMessage.Text = "Success!"
                            MessageBox.Show("Get Device Time successfully", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            blnDevConStat = True
                            EnableDisable(True)
                            Exit Sub
                        Else
                            blnDevConStat = False
                            lblMessage.Text = "Failed!"
                            MessageBox.Show("Sorry... Operation Fail", "Try Again", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            EnableDisable(True)
                            Exit Sub
                        End If
                    End If
                End If

                ' Only the brand-based paths reach this point. The PelviVel and Sylvia paths above
                ' always leave earlier through Exit Sub.
                EnableDisable(True)
            Else
                ' An offline device resets the form to the disconnected state. This has the same
                ' effect as a manual disconnect, apart from the message.
                btnConnect.Text = "&Connect"
                lblMessage.Text = "Device is offline ...!"
                lblMessage.ForeColor = Color.Red
                lblMessage.Refresh()
                btnConnect.Image = My.Resources.connect_creating__1_
                EnableDisable(False)
                cboDeviceName.Enabled = True

            End If

        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Maps a day number to its name: 1 is "Sunday" through 7 is "Saturday". Any value outside 1 to
    ''' 7 gives an empty string. Get_Time turns a device value of 0 into 7 before calling, so 0 is
    ''' shown as "Saturday".
    ''' </summary>
    Private Function GetWeekDay(ByRef anDay As Integer) As String
        Select Case anDay
            Case 1
                Return "Sunday"
            Case 2
                Return "Monday"
            Case 3
                Return "Tuesday"
            Case 4
                Return "Wednesday"
            Case 5
                Return "Thursday"
            Case 6
                Return "Friday"
            Case 7
                Return "Saturday"
            Case Else
                Return ""
        End Select
    End Function


    ''' <summary>
    ''' Reads the clock through the given AxSBXPC control and writes the result into lblCurrentTime
    ''' and lblCurDay. The device is disabled with EnableDevice(id, 0) for the read and enabled
    ''' again with -1 on the success, failure and exception paths. Cloud devices are addressed by
    ''' intDeviceCode, all others by the parsed strDevCode.
    ''' </summary>
    Private Function Get_Time(ByVal AxSBXPC As AxSBXPCLib.AxSBXPC) As Boolean

        Dim nErrorCode, nDay, nHour, nMin, nSec As Integer
        Dim nYear, nMonth, nDate As Integer
        Dim strTime As String
        Dim blnResult As Boolean


        Try
            lblMessage.Text = "Working..."

            If strBrand.ToUpper="CLOUD" Then
                blnResult = AxSBXPC.EnableDevice(intDeviceCode, 0)
            Else
                blnResult = AxSBXPC.EnableDevice(Integer.Parse(strDevCode), 0)
            End If

            ' If the device cannot be disabled, the read is abandoned before any re-enable. The
            ' device was never put into the disabled state, so nothing has to be undone.
            If Not blnResult Then
                lblMessage.Text = gstrNoDevice
                Return False
            End If

            If strBrand.ToUpper="CLOUD" Then
                blnResult = AxSBXPC.GetDeviceTime(intDeviceCode, nYear, nMonth, nDate, nHour, nMin, nSec, nDay)
            Else
                blnResult = AxSBXPC.GetDeviceTime(Integer.Parse(strDevCode), nYear, nMonth, nDate, nHour, nMin, nSec, nDay)
            End If


            If blnResult Then

                ' A day value of 0 becomes 7 so that GetWeekDay, which counts 1 as Sunday, can
                ' name it. For example 0 → 7 → "Saturday".
                If (nDay = 0) Then
                    nDay = 7
                End If

                ' "&&" makes the label show a single "&" rather than treating it as a mnemonic
                ' prefix. The "0#" format pads time parts to two digits, so hour 7 and minute 5
                ' show as "07:05". The day, month and year are shown unpadded.
                strTime = "Current Date && Time = " & nDate & "/" & nMonth & "/" & nYear & " " _
                                            & Format(nHour, "0#") & ":" & Format(nMin, "0#") & ":" _
                                            & Format(nSec, "0#")
                lblCurrentTime.Text = strTime
                lblCurDay.Text = "Current Day = " & GetWeekDay(nDay)

            Else
                ' GetLastError fills nErrorCode through its ByRef argument, and ErrorPrint turns
                ' that code into the message text. This happens before the device is enabled
                ' again.
                AxSBXPC.GetLastError(nErrorCode)
                lblMessage.Text = ErrorPrint(nErrorCode)
                If strBrand.ToUpper="CLOUD" Then
                    AxSBXPC.EnableDevice(intDeviceCode, -1)
                Else
                    AxSBXPC.EnableDevice(Integer.Parse(strDevCode), -1)
                End If

                Return False
            End If

            If strBrand.ToUpper="CLOUD" Then
                AxSBXPC.EnableDevice(intDeviceCode, -1)
            Else
                AxSBXPC.EnableDevice(Integer.Parse(strDevCode), -1)
            End If

            lblMessage.Text = "Success!"
            Return True

        Catch ex As Exception
            ShowErrorMessage(ex)
            ' The device is enabled again even after an exception, so a failed read does not leave
            ' it in the disabled state set at the start.
            If strBrand.ToUpper="CLOUD" Then
                AxSBXPC.EnableDevice(intDeviceCode, -1)
            Else
                AxSBXPC.EnableDevice(Integer.Parse(strDevCode), -1)
            End If
            Return False
        End Try
    End Function
End Class
