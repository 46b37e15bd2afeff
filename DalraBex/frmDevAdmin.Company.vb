' Sets and reads the organisation name stored on an attendance device, and opens the employee
' backup, restore and delete dialog, for the device currently selected on this form. Each button
' handler checks that the device is online, rejects listed product models, and then connects in
' one of three ways chosen by strBrand. Those ways are the SBXPC control hosted on a throwaway
' frmDeviceSdk, the SBXPCDLL module for temperature models, or the zkemkeeper object for face
' models over the network. The Set_ and Get_ helpers wrap each device call in an EnableDevice 0
' call before it and a release call after it. They report progress in lblMessage and put the name
' read back into txtCompDisp. Connection settings, brand and product come from form-level fields
' shared with the rest of frmDevAdmin.
Imports zkemkeeper
Imports System.Net.Sockets
Imports System.Data.OleDb

Partial Public Class frmDevAdmin
    Inherits System.Windows.Forms.Form

    '------------------Company Name-----------------------------------------------

    Private Sub btnSetCompany_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetCompany.Click

        ' Always True, so the later test "strConn_Stat = blnEssInUse" passes exactly when the
        ' connect call returned True.
        Dim blnEssInUse As Boolean = True

        Try

            ' Only a device marked online is contacted. Any other status goes to the Else branch,
            ' which resets the connect button instead of talking to the device.
            If strDevStatus.ToUpper() = "ONLINE" Then

                ' Controls stay disabled for the whole device exchange. Every path out of the
                ' online branch, including the Catch, calls EnableDisable(True) again.
                EnableDisable(False)

                ' These models are rejected before any connection is opened. Controls are
                ' re-enabled here because Exit Sub leaves before any later re-enable runs.
                If (strProduct = "S-BC70" Or strProduct = "S-B8CB" Or strProduct = "S-B251CB" Or strProduct = "S-B20CB" Or strProduct = "S-B25CB" Or strProduct = "F7" Or strProduct = "F30") Then
                    MessageBox.Show("This device model is not supported for these operations...!", "Validation", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    EnableDisable(True)
                    Exit Sub
                End If

                If (strProduct = "S-B7C" Or strProduct = "S-B10CB") Then
                    MessageBox.Show("This device model is not supported for these operations...!", "Validation", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    EnableDisable(True)
                    Exit Sub
                End If

                If (strProduct = "S-FBD4K") Then
                    MessageBox.Show("This device model is not supported for these operations...!", "Validation", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    EnableDisable(True)
                    Exit Sub
                End If

                ' The three brand values share one path: the SBXPC control addressed by the
                ' numeric device code in strDevCode. The Cloud branch below uses the same control
                ' but identifies the device by strUniqueId.
                If strBrand = "Standard" Or strBrand = "Picture" Or strBrand = "Face and Finger" Then

                    ' The control lives on a new frmDeviceSdk instance. That form is disposed on
                    ' both the failed-connection path and the success path, so no connection
                    ' object outlives this click.
                    Dim frmnew As New frmDeviceSdk
                    frmnew.AxSBXPC.DotNET()

                    'enable connection status of command
                    Dim strConn_Stat As Boolean = ModDev.Connect_SecurEye(frmnew.AxSBXPC, strDevCode, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand)

                    ' On a failed connection the form records the device as not connected and
                    ' frees the host form. No name is written.
                    If strConn_Stat = False Then
                        blnDevConStat = False
                        frmnew.Dispose()
                        EnableDisable(True)
                    Else
                        If strConn_Stat = blnEssInUse Then

                            ' Leaves only the company-name tab visible and shows the input group,
                            ' because this is the write operation.
                            tcDevice.TabPages.Clear()
                            tcDevice.TabPages.Add(tpCompNm)   '1st Tab page  
                            grpBxCompNm.Visible = True
                            ' The name is written first and then read back. Get_Company refreshes
                            ' txtCompDisp, so the user sees the value the device now holds, not
                            ' only the text they typed.
                            If (Set_Company(frmnew.AxSBXPC) = True) Then

                                If (Get_Company(frmnew.AxSBXPC) = True) Then
                                    MessageBox.Show("Organisation name update successfully", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    EnableDisable(True)
                                Else
                                    MessageBox.Show("Sorry could not get organisation name from device...!", "Please try again...!", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    EnableDisable(True)
                                End If
                            Else
                                MessageBox.Show("Sorry could not set organisation name...!", "Please try again...!", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                EnableDisable(True)
                            End If
                            ' Disconnect comes before Dispose so the session is closed while the
                            ' control still exists.
                            frmnew.AxSBXPC.Disconnect()
                            frmnew.Dispose()
                        End If
                    End If

                ElseIf strBrand = "Cloud" Then

                    ' Same sequence as the branch above. Only the identifier passed to the connect
                    ' routine differs: strUniqueId instead of strDevCode.
                    Dim frmnew As New frmDeviceSdk
                    frmnew.AxSBXPC.DotNET()

                    'enable connection status of command
                    Dim strConn_Stat As Boolean = ModDev.Connect_SecurEye(frmnew.AxSBXPC, strUniqueId, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand)

                    If strConn_Stat = False Then
                        blnDevConStat = False
                        frmnew.Dispose()
                        EnableDisable(True)
                    Else
                        If strConn_Stat = blnEssInUse Then

                            tcDevice.TabPages.Clear()
                            tcDevice.TabPages.Add(tpCompNm)   '1st Tab page  
                            grpBxCompNm.Visible = True
                            If (Set_Company(frmnew.AxSBXPC) = True) Then

                                If (Get_Company(frmnew.AxSBXPC) = True) Then
                                    MessageBox.Show("Organisation name update successfully", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    EnableDisable(True)
                                Else
                                    MessageBox.Show("Sorry could not get organisation name from device...!", "Please try again...!", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    EnableDisable(True)
                                End If
                            Else
                                MessageBox.Show("Sorry could not set organisation name...!", "Please try again...!", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                EnableDisable(True)
                            End If

                            frmnew.AxSBXPC.Disconnect()
                            frmnew.Dispose()
                        End If
                    End If

                ElseIf strBrand = "Face" And strCommunication = "NETWORK" Then

                    'connect function
                    If strProduct = "S-FB5K" Then

                        'enable status
                        Dim strConn_Stat As Boolean = ModDev.Connect_Zkeeper(strCommunication, strIpAddress, intPortNum)
                        ' This path only opens and closes a zkemkeeper connection and updates
                        ' blnDevConStat. The name is never sent, and the message below reports
                        ' that it could not be set.
                        If strConn_Stat = False Then

                            blnDevConStat = False

                        Else
                            If strConn_Stat = blnEssInUse Then

                                blnDevConStat = True

                                axCZKEM1.Disconnect()

                            End If
                        End If

                    ElseIf strProduct = "S-F1k" Or strProduct = "S-F2k" Then

                    End If
                    MessageBox.Show("Sorry could not set organisation name...!", "Please try again...!", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    EnableDisable(True)

                ElseIf strBrand = "Face With Temperature" Then

                    Dim strConn_Stat As Boolean
                    ' Picks the identifier and the last flag together. For example, strUniqueId ""
                    ' connects with strDevCode and False, while a non-empty strUniqueId connects
                    ' with that id and True.
                    If strUniqueId.Length = 0 Then
                        strConn_Stat = ModDev.Connect_SecurEye_Temperature_SB6CB(strDevCode, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand, False)
                    Else

                        strConn_Stat = ModDev.Connect_SecurEye_Temperature_SB6CB(strUniqueId, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand, True)
                    End If


                    If strConn_Stat = False Then
                        blnDevConStat = False
                        EnableDisable(True)
                    Else
                        If strConn_Stat = blnEssInUse Then

                            tcDevice.TabPages.Clear()
                            tcDevice.TabPages.Add(tpCompNm)   '1st Tab page 
                            grpBxCompNm.Visible = True
                            ' Temperature models go through the SBXPCDLL module, so these helpers
                            ' take no control argument and work out the device code themselves.
                            If (Set_Company_temperature_sb6cb() = True) Then

                                If (Get_Company_temperature_sb6cb() = True) Then
                                    MessageBox.Show("Organisation name update successfully", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    EnableDisable(True)
                                Else
                                    MessageBox.Show("Sorry could not get organisation name from device...!", "Please try again...!", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    EnableDisable(True)
                                End If
                            Else
                                MessageBox.Show("Sorry could not set organisation name...!", "Please try again...!", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                EnableDisable(True)
                            End If
                        End If
                    End If
                    ' Disconnect uses the same rule as the connect call above: intDeviceCode when
                    ' a unique id exists, otherwise strDevCode. It runs whether or not the
                    ' connection or the name update succeeded.
                    If strUniqueId.Length > 0 Then
                        SBXPCDLL.Disconnect(intDeviceCode)
                    Else
                        SBXPCDLL.Disconnect(strDevCode)
                    End If
                End If

            Else

                ' Offline: the connect button is reset to its unconnected caption and icon, and a
                ' red notice is shown. Refresh paints the notice at once.
                btnConnect.Text = "&Connect"
                lblMessage.Text = "Device is offline ...!"                                          'notice
                lblMessage.ForeColor = Color.Red
                lblMessage.Refresh()
                btnConnect.Image = My.Resources.connect_creating__1_
                EnableDisable(False)
                ' All device controls stay disabled except the device picker, so the user can
                ' choose another device or reconnect.
                cboDeviceName.Enabled = True

            End If

        Catch ex As Exception
            ' Any exception from connecting or from the helpers ends here. Controls are re-enabled
            ' so the form stays usable.
            ShowErrorMessage(ex)
            EnableDisable(True)
        End Try

    End Sub

    ''' <summary>
    ''' Reads the organisation name from the device without writing it. It follows the same online
    ''' check, model rejection and brand dispatch as btnSetCompany_Click.
    ''' </summary>
    Private Sub btnGetCompany_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetCompany.Click

        Dim blnEssInUse As Boolean

        blnEssInUse = True
        Try

            If strDevStatus.ToUpper() = "ONLINE" Then

                EnableDisable(False)

                If (strProduct = "S-BC70" Or strProduct = "S-B8CB" Or strProduct = "S-B251CB" Or strProduct = "S-B20CB" Or strProduct = "S-B25CB" Or strProduct = "F7" Or strProduct = "F30") Then
                    EnableDisable(True)
                    MessageBox.Show("This device model is not supported for these operations...!", "Validation", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                If (strProduct = "S-B7C" Or strProduct = "S-B10CB") Then
                    MessageBox.Show("This device model is not supported for these operations...!", "Validation", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    EnableDisable(True)
                    Exit Sub
                End If

                If (strProduct = "S-FBD4K") Then
                    MessageBox.Show("This device model is not supported for these operations...!", "Validation", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    EnableDisable(True)
                    Exit Sub
                End If

                If strBrand = "Standard" Or strBrand = "Picture" Or strBrand = "Face and Finger" Then

                    Dim frmnew As New frmDeviceSdk
                    frmnew.AxSBXPC.DotNET()

                    'enable connection status of command
                    Dim strConn_Stat As Boolean = ModDev.Connect_SecurEye(frmnew.AxSBXPC, strDevCode, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand)

                    If strConn_Stat = False Then

                        blnDevConStat = False
                        frmnew.Dispose()
                        EnableDisable(True)

                    Else

                        If strConn_Stat = blnEssInUse Then

                            tcDevice.TabPages.Clear()
                            tcDevice.TabPages.Add(tpCompNm)   '1st Tab page 
                            ' The input group is hidden because this is a read. Only the displayed
                            ' value in txtCompDisp is refreshed, by Get_Company.
                            grpBxCompNm.Visible = False
                            ' On success Get_Company has already put the name into txtCompDisp.
                            ' The message box only confirms the outcome.
                            If Get_Company(frmnew.AxSBXPC) = True Then
                                MessageBox.Show("Get Organisation name successfully", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)

                            Else
                                MessageBox.Show("Sorry... Operation Fail", "Try Again", MessageBoxButtons.OK, MessageBoxIcon.Information)

                            End If

                            frmnew.AxSBXPC.Disconnect()
                            frmnew.Dispose()
                            EnableDisable(True)

                        End If

                    End If

                ElseIf strBrand = "Cloud" Then

                    Dim frmnew As New frmDeviceSdk
                    frmnew.AxSBXPC.DotNET()

                    'enable connection status of command
                    Dim strConn_Stat As Boolean = ModDev.Connect_SecurEye(frmnew.AxSBXPC, strUniqueId, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand)

                    If strConn_Stat = False Then

                        blnDevConStat = False
                        frmnew.Dispose()
                        EnableDisable(True)

                    Else

                        If strConn_Stat = blnEssInUse Then

                            tcDevice.TabPages.Clear()
                            tcDevice.TabPages.Add(tpCompNm)   '1st Tab page 
                            grpBxCompNm.Visible = False
                            If Get_Company(frmnew.AxSBXPC) = True Then
                                MessageBox.Show("Get Organisation name successfully", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                EnableDisable(True)
                            Else
                                MessageBox.Show("Sorry... Operation Fail", "Try Again", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                EnableDisable(True)
                            End If

                            frmnew.AxSBXPC.Disconnect()
                            frmnew.Dispose()

                        End If

                    End If

                ElseIf strBrand = "Face" And strCommunication = "NETWORK" Then

                    'connect function
                    If strProduct = "S-FB5K" Then

                        'enable status
                        Dim strConn_Stat As Boolean = ModDev.Connect_Zkeeper(strCommunication, strIpAddress, intPortNum)

                        ' As in the set handler, this path only opens and closes a zkemkeeper
                        ' connection and then reports failure.
                        If strConn_Stat = False Then

                            blnDevConStat = False

                        Else
                            If strConn_Stat = blnEssInUse Then

                                blnDevConStat = True

                                axCZKEM1.Disconnect()

                            End If
                        End If

                    ElseIf strProduct = "S-F1k" Or strProduct = "S-F2k" Then

                    ElseIf strProduct = "S-BC70" Then
                        EnableDisable(True)
                        MessageBox.Show("This device model is not supported for these operations...!", "Validation", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                    MessageBox.Show("Sorry... Operation Fail", "Try Again", MessageBoxButtons.OK, MessageBoxIcon.Information)

                ElseIf strBrand = "Face With Temperature" Then

                    Dim strConn_Stat As Boolean
                    ' Same identifier choice as the set handler: an empty strUniqueId means
                    ' strDevCode with flag False, otherwise the unique id with True.
                    If strUniqueId.Length = 0 Then
                        strConn_Stat = ModDev.Connect_SecurEye_Temperature_SB6CB(strDevCode, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand, False)
                    Else

                        strConn_Stat = ModDev.Connect_SecurEye_Temperature_SB6CB(strUniqueId, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand, True)
                    End If


                    If strConn_Stat = False Then
                        blnDevConStat = False
                        EnableDisable(True)
                    Else
                        If strConn_Stat = blnEssInUse Then

                            tcDevice.TabPages.Clear()
                            tcDevice.TabPages.Add(tpCompNm)   '1st Tab page 
                            grpBxCompNm.Visible = False
                            If Get_Company_temperature_sb6cb() = True Then
                                MessageBox.Show("Get Organisation name successfully", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Else
                                MessageBox.Show("Sorry... Operation Fail", "Try Again", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If
                            EnableDisable(True)

                        End If


                    End If
                    ' The branches are ordered the opposite way from the set handler, but the rule
                    ' is the same: strDevCode when no unique id exists, intDeviceCode otherwise.
                    If strUniqueId.Length = 0 Then
                        SBXPCDLL.Disconnect(strDevCode)
                    Else
                        SBXPCDLL.Disconnect(intDeviceCode)
                    End If
                End If
                ' A final re-enable for every online branch. It covers paths above that do not
                ' call EnableDisable(True) themselves.
                EnableDisable(True)
            Else
                    ' Offline handling identical to the set handler: reset the connect button,
                    ' show a red notice, and leave only the device picker enabled.
                    btnConnect.Text = "&Connect"

                    lblMessage.Text = "Device is offline ...!"                                          'notice
                    lblMessage.ForeColor = Color.Red
                    lblMessage.Refresh()
                    btnConnect.Image = My.Resources.connect_creating__1_
                    EnableDisable(False)
                    cboDeviceName.Enabled = True

            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
            EnableDisable(True)
        End Try

    End Sub

    ''' <summary>
    ''' Writes the organisation name through the passed SBXPC control and returns True only when
    ''' both the EnableDevice 0 call and the write succeed. On the failure and exception paths that
    ''' come after a successful 0 call, EnableDevice is called again with -1 before returning.
    ''' lblMessage tracks each step, and an error code from the device is turned into text by
    ''' ErrorPrint.
    ''' </summary>
    Private Function Set_Company(ByVal AxSBXPC As AxSBXPCLib.AxSBXPC) As Boolean

        Try
            lblMessage.Text = "Working..."

            Dim strCmpName As String
            Dim Result As Boolean
            Dim intErrorCode As Integer

            ' Cloud devices are addressed by intDeviceCode, and the others by strDevCode parsed as
            ' an integer. For example, "12" becomes 12, while non-numeric text throws and lands in
            ' the Catch.
            If strBrand.ToUpper = "CLOUD" Then
                Result = AxSBXPC.EnableDevice(intDeviceCode, 0)
            Else
                Result = AxSBXPC.EnableDevice(Integer.Parse(strDevCode), 0)
            End If

            ' If the EnableDevice 0 call fails, the method returns at once with no -1 call, since
            ' nothing was changed on the device.
            If Result = False Then
                lblMessage.Text = gstrNoDevice
                Return False
            End If

            ' An empty text box does not send an empty name. A fixed default name is written
            ' instead.
            If txtComp.Text = String.Empty Then
                strCmpName = "GalvaVel"
            Else
                strCmpName = txtComp.Text
            End If

            If strBrand.ToUpper = "CLOUD" Then
                Result = AxSBXPC.SetCompanyName1(intDeviceCode, 1, strCmpName)
            Else
                Result = AxSBXPC.SetCompanyName1(Integer.Parse(strDevCode), 1, strCmpName)
            End If

            If Result = True Then
                lblMessage.Text = "Company Name Update successfully"
            Else
                ' GetLastError fills intErrorCode by reference. ErrorPrint turns it into the text
                ' shown in lblMessage.
                AxSBXPC.GetLastError(intErrorCode)
                lblMessage.Text = ErrorPrint(intErrorCode)
                ' The -1 call is still made before returning False, so a failed write does not
                ' leave out the call that follows the 0 call.
                If strBrand.ToUpper = "CLOUD" Then
                    AxSBXPC.EnableDevice(intDeviceCode, -1)
                Else
                    AxSBXPC.EnableDevice(Integer.Parse(strDevCode), -1)
                End If
                Return False
            End If


            ' Success path: the -1 call follows the 0 call here too, before the method reports
            ' success.
            If strBrand.ToUpper = "CLOUD" Then
                AxSBXPC.EnableDevice(intDeviceCode, -1)
            Else
                AxSBXPC.EnableDevice(Integer.Parse(strDevCode), -1)
            End If

            lblMessage.Text = "Success!"
            Return True

        Catch ex As Exception
            ' Exceptions are shown to the user and the -1 call is still attempted. The method then
            ' returns False so the caller shows its failure message.
            ShowErrorMessage(ex)
            If strBrand.ToUpper = "CLOUD" Then
                AxSBXPC.EnableDevice(intDeviceCode, -1)
            Else
                AxSBXPC.EnableDevice(Integer.Parse(strDevCode), -1)
            End If
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Same write sequence as Set_Company, but through the SBXPCDLL module for temperature models.
    ''' The device code is worked out once at the start and reused for every call.
    ''' </summary>
    Private Function Set_Company_temperature_sb6cb() As Boolean

        Dim intCode As Integer
        Try
            ' A non-empty strUniqueId selects intDeviceCode. Otherwise strDevCode is parsed, so
            ' "7" gives 7. intCode is declared outside the Try so the Catch can pass it to
            ' EnableDevice.
            If strUniqueId.Length > 0 Then
                intCode = intDeviceCode
            Else
                intCode = Integer.Parse(strDevCode)
            End If


            lblMessage.Text = "Working..."

            Dim strCmpName As String
            Dim Result As Boolean
            Dim intErrorCode As Integer

            Result = SBXPCDLL.EnableDevice(intCode, 0)
            If Result = False Then
                lblMessage.Text = gstrNoDevice
                Return False
            End If

            If txtComp.Text = String.Empty Then
                strCmpName = "GalvaVel"
            Else
                strCmpName = txtComp.Text
            End If

            Result = SBXPCDLL.SetCompanyName1(intCode, 1, strCmpName)

            If Result = True Then
                lblMessage.Text = "Company Name Update successfully"
            Else
                SBXPCDLL.GetLastError(intErrorCode, intCode)
                lblMessage.Text = ErrorPrint(intErrorCode)

                ' This module takes &HFF, not -1, as the value for the call that follows
                ' EnableDevice 0. It is made before returning False.
                Result = SBXPCDLL.EnableDevice(intCode, &HFF)
                Return False
            End If

            Result = SBXPCDLL.EnableDevice(intCode, &HFF)

            lblMessage.Text = "Success!"
            Return True

        Catch ex As Exception
            ShowErrorMessage(ex)

            ' The result of this call is stored but not checked. The method returns False either
            ' way.
            Dim ResultDisconnect As Boolean
            ResultDisconnect = SBXPCDLL.EnableDevice(intCode, &HFF)

            Return False
        End Try

    End Function


    ''' <summary>
    ''' Reads the organisation name through the passed SBXPC control into txtCompDisp. It uses the
    ''' same EnableDevice 0 and -1 calls, Cloud addressing rule and error reporting as Set_Company,
    ''' and returns True only when the read succeeds.
    ''' </summary>
    Private Function Get_Company(ByVal AxSBXPC As AxSBXPCLib.AxSBXPC) As Boolean

        Try
            lblMessage.Text = "Working..."

            Dim strCmpName As String
            Dim Result As Boolean
            Dim intErrorCode As Integer

            If strBrand.ToUpper = "CLOUD" Then
                Result = AxSBXPC.EnableDevice(intDeviceCode, 0)
            Else
                Result = AxSBXPC.EnableDevice(Integer.Parse(strDevCode), 0)
            End If

            If Result = False Then
                lblMessage.Text = gstrNoDevice
                Return False
            End If

            If strBrand.ToUpper = "CLOUD" Then
                ' GetCompanyName1 fills strCmpName by reference. The variable is only used after a
                ' True result.
                Result = AxSBXPC.GetCompanyName1(intDeviceCode, strCmpName)
            Else
                Result = AxSBXPC.GetCompanyName1(Integer.Parse(strDevCode), strCmpName)
            End If

            If Result = True Then
                ' Only a successful read changes txtCompDisp. On failure the previous text stays.
                txtCompDisp.Text = strCmpName
            Else
                AxSBXPC.GetLastError(intErrorCode)
                lblMessage.Text = ErrorPrint(intErrorCode)
                If strBrand.ToUpper = "CLOUD" Then
                    AxSBXPC.EnableDevice(intDeviceCode, -1)
                Else
                    AxSBXPC.EnableDevice(Integer.Parse(strDevCode), -1)
                End If
                Return False
            End If

            If strBrand.ToUpper = "CLOUD" Then
                AxSBXPC.EnableDevice(intDeviceCode, -1)
            Else
                AxSBXPC.EnableDevice(Integer.Parse(strDevCode), -1)
            End If

            lblMessage.Text = "Success!"
            Return True

        Catch ex As Exception
            ShowErrorMessage(ex)
            If strBrand.ToUpper = "CLOUD" Then
                AxSBXPC.EnableDevice(intDeviceCode, -1)
            Else
                AxSBXPC.EnableDevice(Integer.Parse(strDevCode), -1)
            End If
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Temperature-model counterpart of Get_Company. It works out intCode as in
    ''' Set_Company_temperature_sb6cb and calls EnableDevice with &amp;HFF on every exit that
    ''' follows a successful 0 call.
    ''' </summary>
    Private Function Get_Company_temperature_sb6cb() As Boolean

        Dim intCode As Integer
        Try
            If strUniqueId.Length > 0 Then
                intCode = intDeviceCode
            Else
                intCode = Integer.Parse(strDevCode)
            End If


            lblMessage.Text = "Working..."

            Dim strCmpName As String
            Dim Result As Boolean
            Dim intErrorCode As Integer

            Result = SBXPCDLL.EnableDevice(intCode, 0)
            If Result = False Then
                lblMessage.Text = gstrNoDevice
                Return False
            End If

            ' The name comes back by reference in strCmpName and is shown only when the call
            ' returns True.
            Result = SBXPCDLL.GetCompanyName1(intCode, strCmpName)
            If Result = True Then
                txtCompDisp.Text = strCmpName
            Else
                SBXPCDLL.GetLastError(intErrorCode, intCode)
                lblMessage.Text = ErrorPrint(intErrorCode)

                SBXPCDLL.EnableDevice(intCode, &HFF)
                Return False
            End If

            SBXPCDLL.EnableDevice(intCode, &HFF)


            lblMessage.Text = "Success!"
            Return True

        Catch ex As Exception
            ShowErrorMessage(ex)

            SBXPCDLL.EnableDevice(intCode, &HFF)

            Return False
        End Try

    End Function

    ''' <summary>
    ''' Opens the employee dialog in "BACKUP" mode, passing along all the connection settings held
    ''' by this form. No device connection is made here.
    ''' </summary>
    Private Sub btnDownloadEmp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDownloadEmp.Click

        Try

            EnableDisable(False)

            Dim frmEmpUpDown As New frmEmpUpDown(strDevCode, strCommunication, strIpAddress, intPortNum, intPassword, intCommPort, intbaudRate, strDevStatus, strBrand, strProduct, "BACKUP", strUniqueId, strDatatbaseType)
            ' ShowDialog blocks until the dialog closes, so the re-enable below runs only after
            ' the user has finished there.
            frmEmpUpDown.ShowDialog()

            EnableDisable(True)

        Catch ex As Exception
            ShowErrorMessage(ex)
            EnableDisable(True)
        End Try

    End Sub

    ''' <summary>
    ''' Same dialog in "RESTORE" mode. Errors here are shown with MsgBox and the exception text, not
    ''' ShowErrorMessage.
    ''' </summary>
    Private Sub btnUploadEmp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUploadEmp.Click
        Try

            EnableDisable(False)

            Dim frmEmpUpDown As New frmEmpUpDown(strDevCode, strCommunication, strIpAddress, intPortNum, intPassword, intCommPort, intbaudRate, strDevStatus, strBrand, strProduct, "RESTORE", strUniqueId, strDatatbaseType)
            frmEmpUpDown.ShowDialog()

            EnableDisable(True)

        Catch ex As Exception
            MsgBox(ex.Message)
            EnableDisable(True)
        End Try
    End Sub

    ''' <summary>
    ''' Same dialog in "DELETE" mode. The dialog does the device work, and this form only disables
    ''' its own controls while the dialog is open.
    ''' </summary>
    Private Sub btnDelEmp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelEmp.Click
        Try
            EnableDisable(False)

            'call user interface
            Dim frmEmpUpDown As New frmEmpUpDown(strDevCode, strCommunication, strIpAddress, intPortNum, intPassword, intCommPort, intbaudRate, strDevStatus, strBrand, strProduct, "DELETE", strUniqueId, strDatatbaseType)
            frmEmpUpDown.ShowDialog()

            EnableDisable(True)

        Catch ex As Exception
            MsgBox(ex.Message)
            EnableDisable(True)
        End Try

    End Sub
End Class
