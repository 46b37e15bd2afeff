' Reads and sets a connected device's clock from the device-admin form, choosing an SDK by product
' code and then by brand. The click handler checks that the device is online and disables the
' form. For most brands it then opens a connection, cuts the tab control down to the time page,
' sets the device time, reads it back into the time labels, disconnects and re-enables the form.
' Each helper calls EnableDevice with 0 before its work and again with -1 or &HFF on the success,
' failure and exception paths after that call. The helpers depend on form state set elsewhere
' (strBrand, strDevCode, strUniqueId and intDeviceCode), which must name the device the handler
' connected to.
Imports DalraBex.ModDev
Imports DalraBex.ModGeneral
Imports zkemkeeper
Imports NotificationWindow
Imports System.Data.OleDb
Imports Microsoft.Office.Interop
Imports ADODB
Imports System.ServiceProcess
Imports System.Management
Imports Oracle.DataAccess.Client
Imports Oracle.DataAccess.Types
Imports System.Net.Sockets

Partial Public Class frmDevAdmin
    Inherits System.Windows.Forms.Form

#Region "Function"

    ''' <summary>
    ''' Reads the date, time and weekday through TimeMain.AxFP_CLOCK into lblCurrentTime and
    ''' lblCurDay, and returns True only when the read succeeds. The device number is intDeviceCode
    ''' when strBrand is "CLOUD" in any letter case, otherwise strDevCode parsed as an integer. The
    ''' same test is repeated before every SDK call, so every call addresses one device.
    ''' </summary>
    Private Function Get_TimmyTime() As Boolean
        Try

            Dim blnret As Boolean, strDevTime As String, Year As Integer
            Dim Month As Integer, Dom As Integer, Hour As Integer, Minute As Integer, Second As Integer, Dow As Integer, i As Integer
            Dim intError As Integer

            lblMessage.Text = "Working..."
            'Enable the device 
            If strBrand.ToUpper() = "CLOUD" Then
                blnret = TimeMain.AxFP_CLOCK.EnableDevice(intDeviceCode, 0)
            Else
                blnret = TimeMain.AxFP_CLOCK.EnableDevice(Integer.Parse(strDevCode), 0)
            End If

            ' A failed first EnableDevice returns False at once with gstrNoDevice shown; no -1
            ' call is made on this path.
            If blnret = False Then
                lblMessage.Text = gstrNoDevice
                Return False
            End If

            'Get the current date and time from the machine.
            If strBrand.ToUpper() = "CLOUD" Then
                ' GetDeviceTime fills the date parts by reference. It takes no seconds argument
                ' here, so Second keeps its default 0 and the seconds always show as 00.
                blnret = TimeMain.AxFP_CLOCK.GetDeviceTime(intDeviceCode, Year, Month, Dom, Hour, Minute, Dow)
            Else
                blnret = TimeMain.AxFP_CLOCK.GetDeviceTime(Integer.Parse(strDevCode), Year, Month, Dom, Hour, Minute, Dow)
            End If

            If blnret = True Then
                ' A device weekday of 0 becomes 7 before GetWeekDay; values 1 to 6 pass through
                ' unchanged, e.g. Dow 3 stays 3.
                If Dow = 0 Then
                    Dow = 7
                End If
                ' The label shows day/month/year and then a zero-padded clock, e.g. Hour 9 and
                ' Minute 5 give "09:05:00". The doubled && shows as a single ampersand in a
                ' WinForms label.
                strDevTime = "Current Date && Time = " & Dom & "/" & Month & "/" & Year & " " & Format(Hour, "00") & ":" + Format(Minute, "00") + ":" + Format(Second, "00")
                lblCurrentTime.Text = strDevTime 'date && time on device.
                lblCurDay.Text = "Current Day = " & GetWeekDay(Dow)
            Else
                ' On a failed read, GetLastError fills intError by reference and ErrorPrint turns
                ' it into the message text. The device then gets its -1 call before the method
                ' returns False.
                TimeMain.AxFP_CLOCK.GetLastError(intError)
                lblMessage.Text = ErrorPrint(intError)
                'Enable the device 
                If strBrand.ToUpper() = "CLOUD" Then
                    blnret = TimeMain.AxFP_CLOCK.EnableDevice(intDeviceCode, -1)
                Else
                    blnret = TimeMain.AxFP_CLOCK.EnableDevice(Integer.Parse(strDevCode), -1)
                End If
                Return False
            End If

            'Enable the device 
            If strBrand.ToUpper() = "CLOUD" Then
                blnret = TimeMain.AxFP_CLOCK.EnableDevice(intDeviceCode, -1)
            Else
                blnret = TimeMain.AxFP_CLOCK.EnableDevice(Integer.Parse(strDevCode), -1)
            End If
            lblMessage.Text = "Success!"
            Return True
        Catch ex As Exception
            ' Any exception is shown by ShowErrorMessage, and the -1 call is still made, so the 0
            ' call from the start is matched on this path too.
            ShowErrorMessage(ex)
            'Enable the device 
            If strBrand.ToUpper() = "CLOUD" Then
                TimeMain.AxFP_CLOCK.EnableDevice(intDeviceCode, -1)
            Else
                TimeMain.AxFP_CLOCK.EnableDevice(Integer.Parse(strDevCode), -1)
            End If
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Performs the same read as Get_TimmyTime, but through the SBXPCDLL module and with seconds
    ''' included. intDevicId is declared outside the Try so that the Catch block can send &amp;HFF
    ''' to the same device number.
    ''' </summary>
    Private Function Get_Time_temperature_SB6CB() As Boolean
        Dim intDevicId As Integer
        Try
            Dim IsOK As Boolean
            Dim strDevTime As String
            Dim Year As Integer
            Dim Month As Integer
            Dim Dom As Integer
            Dim Hour As Integer
            Dim Minute As Integer
            Dim Second As Integer
            Dim Dow As Integer
            Dim Temperature As Integer

            Dim iError As Integer

            lblMessage.Text = "Working..."

            ' Enable the device, disabling the user's operation on the device
            If strUniqueId.Length > 0 Then
                ' A non-empty strUniqueId selects ModDev.intDeviceCode; otherwise strDevCode is
                ' parsed. This matches the click handler, which connects with strUniqueId when it
                ' is set and disconnects with ModDev.intDeviceCode.
                IsOK = SBXPCDLL.EnableDevice(ModDev.intDeviceCode, 0)
                intDevicId = ModDev.intDeviceCode
            Else
                IsOK = SBXPCDLL.EnableDevice(Integer.Parse(strDevCode), 0)
                intDevicId = Integer.Parse(strDevCode)
            End If

            ' Enable the device, disabling the user's operation on the device
            IsOK = SBXPCDLL.EnableDevice(intDevicId, 0)
            ' Only the result of the EnableDevice call made with the stored intDevicId decides
            ' whether the read goes ahead.
            If IsOK = False Then
                lblMessage.Text = gstrNoDevice
                Return False
            End If
            ' Get the current date and time of the machine
            IsOK = SBXPCDLL.GetDeviceTime(intDevicId, Year, Month, Dom, Hour, Minute, Second, Dow)
            If IsOK Then
                If Dow = 0 Then
                    Dow = 7
                End If
                ' Format with "0#" pads to two digits, e.g. Second 7 gives "07", so the clock
                ' reads hh:mm:ss.
                strDevTime = "Current Date && Time = " & Dom & "/" & Month & "/" & Year & " " & Format(Hour, "0#") & ":" + Format(Minute, "0#") + ":" + Format(Second, "0#")
                lblCurrentTime.Text = strDevTime 'date && time on device.
                lblCurDay.Text = "Current Day = " & GetWeekDay(Dow)
            Else
                ' GetLastError here takes the error code by reference plus a second argument of 0.
                ' The code goes through ErrorPrint, and the device gets its &HFF call before the
                ' method returns False.
                SBXPCDLL.GetLastError(iError, 0)
                lblMessage.Text = ErrorPrint(iError)
                SBXPCDLL.EnableDevice(intDevicId, &HFF)
                Return False
            End If

            ' Enable the device again
            SBXPCDLL.EnableDevice(intDevicId, &HFF)
            lblMessage.Text = "Success!"
            Return True
        Catch ex As Exception
            ShowErrorMessage(ex)
            SBXPCDLL.EnableDevice(intDevicId, &HFF)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sets the device clock through the AxSBXPC control that the click handler passes in, only
    ''' after Connect_SecurEye has succeeded on that control. SetDeviceTime receives only the device
    ''' number, so this method supplies no time value of its own. The device number is picked by a
    ''' case-insensitive "CLOUD" test, while the handler's Cloud branch needs the exact text
    ''' "Cloud".
    ''' </summary>
    Private Function Set_Time(ByVal AxSBXPC As AxSBXPCLib.AxSBXPC) As Boolean
        Try
            Dim intError As Integer
            Dim IsOK As Boolean

            lblMessage.Text = "Working..."

            'Enable the device 
            If strBrand.ToUpper() = "CLOUD" Then
                IsOK = AxSBXPC.EnableDevice(intDeviceCode, 0)
            Else
                IsOK = AxSBXPC.EnableDevice(Integer.Parse(strDevCode), 0)
            End If

            ' If the first EnableDevice fails, the method returns False, and the handler shows its
            ' could-not-set message.
            If IsOK = False Then
                lblMessage.Text = gstrNoDevice
                Return False
            End If

            If strBrand.ToUpper() = "CLOUD" Then
                IsOK = AxSBXPC.SetDeviceTime(intDeviceCode)
            Else
                IsOK = AxSBXPC.SetDeviceTime(Integer.Parse(strDevCode))
            End If

            ' On success the method falls through to the -1 call below. On failure it reports the
            ' SDK error and makes its own -1 call before returning False.
            If IsOK Then
                lblMessage.Text = "Success!"
            Else
                AxSBXPC.GetLastError(intError)
                lblMessage.Text = ErrorPrint(intError)
                'Enable the device 
                If strBrand.ToUpper() = "CLOUD" Then
                    AxSBXPC.EnableDevice(intDeviceCode, -1)
                Else
                    AxSBXPC.EnableDevice(Integer.Parse(strDevCode), -1)
                End If
                Return False
            End If
            'Enable the device 
            If strBrand.ToUpper() = "CLOUD" Then
                AxSBXPC.EnableDevice(intDeviceCode, -1)
            Else
                AxSBXPC.EnableDevice(Integer.Parse(strDevCode), -1)
            End If
            lblMessage.Text = "Success!"
            Return True
        Catch ex As Exception
            ' Exceptions are reported and the -1 call is made before returning False, so the
            ' handler still goes on to its Disconnect and Dispose.
            ShowErrorMessage(ex)
            'Enable the device 
            If strBrand.ToUpper() = "CLOUD" Then
                AxSBXPC.EnableDevice(intDeviceCode, -1)
            Else
                AxSBXPC.EnableDevice(Integer.Parse(strDevCode), -1)
            End If

            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sets the clock of the temperature model through SBXPCDLL. The device number is intDeviceCode
    ''' when strUniqueId is non-empty, otherwise strDevCode parsed. intdevid lives outside the Try
    ''' so the Catch can send &amp;HFF to the same device; if an exception comes before it is
    ''' assigned, it still holds the Integer default 0.
    ''' </summary>
    Private Function Set_Time_temperature_SB6CB() As Boolean
        Dim intdevid As Integer
        Try
            Dim blnret As Boolean
            Dim intError As Integer

            If strUniqueId.Length > 0 Then
                blnret = SBXPCDLL.EnableDevice(intDeviceCode, 0)
                intdevid = intDeviceCode
            Else
                blnret = SBXPCDLL.EnableDevice(Integer.Parse(strDevCode), 0)
                intdevid = Integer.Parse(strDevCode)
            End If

            lblMessage.Text = "Working..."
            'Enable the device 
            blnret = SBXPCDLL.EnableDevice(intdevid, 0)


            ' Only the EnableDevice call made with intdevid decides whether the set goes ahead. A
            ' False result ends the method with gstrNoDevice and no &HFF call.
            If blnret = False Then
                lblMessage.Text = gstrNoDevice
                Return False
            End If

            ' SetDeviceTime takes just the device number; no time value is passed from this code.
            blnret = SBXPCDLL.SetDeviceTime(intdevid)


            If blnret = True Then
                lblMessage.Text = "Success!"
            Else
                ' The error code is filled by reference and turned into text by ErrorPrint, then
                ' the &HFF call is made before the method returns False.
                SBXPCDLL.GetLastError(intError, 0)
                lblMessage.Text = ErrorPrint(intError)
                'Enable the device 
                SBXPCDLL.EnableDevice(intdevid, &HFF)

                Return False
            End If
            'Enable the device 
            SBXPCDLL.EnableDevice(intdevid, &HFF)

            lblMessage.Text = "Success!"
            Return True
        Catch ex As Exception
            ShowErrorMessage(ex)
            'Enable the device 
            SBXPCDLL.EnableDevice(intdevid, &HFF)

            Return False
        End Try
    End Function

#End Region

    ''' <summary>
    ''' Handles the update-time button. When strDevStatus is ONLINE in any letter case, the form is
    ''' disabled and the product code is checked before the brand. A product in either of the first
    ''' two lists never reaches the brand branches, whatever strBrand holds.
    ''' </summary>
    Private Sub btnUpdateDevTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateDevTime.Click
        Dim blnRet As Boolean = True
        Try
            If strDevStatus.ToUpper() = "ONLINE" Then
                EnableDisable(False)

                ' These product codes use SetTime_PelviVel and GetTime_PelviVel with argument 1. A
                ' True set is followed by a read, and the returned string goes as-is into
                ' lblCurrentTime.
                If (strProduct = "S-BC70" Or strProduct = "S-B8CB" Or strProduct = "S-B251CB" Or strProduct = "S-B20CB" Or strProduct = "S-B25CB" Or strProduct = "F7" Or strProduct = "F30") Then 'timmy
                    'run the function to set the time on the machine.
                    Dim blnchk As Boolean
                    blnchk = SetTime_PelviVel(1)
                    If blnchk = True Then
                        Dim strtime As String
                        strtime = GetTime_PelviVel(1)
                        ' "NONE" is the failure value from GetTime_PelviVel. Any other string is
                        ' shown as the device time.
                        If strtime <> "NONE" Then   'if a valid time is returned.
                            ' The tab control is reduced to the time page alone. lblCurDay is
                            ' hidden since this path fills only lblCurrentTime.
                            tcDevice.TabPages.Clear()
                            tcDevice.TabPages.Add(tpDevTime)
                            lblCurrentTime.Text = strtime
                            lblCurDay.Visible = False
                            lblMessage.Text = "Success!"
                            MessageBox.Show("Set Device Time successfully", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            EnableDisable(True)
                        Else    'if invalid time is returned.
                            lblMessage.Text = "Failed!"
                            MessageBox.Show("Sorry... Operation Fail", "Try Again", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            EnableDisable(True)
                        End If
                    Else
                        MessageBox.Show("Sorry could not set device time...!", "Please try again...!", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        EnableDisable(True)
                    End If
                ElseIf (strProduct = "S-B7C" Or strProduct = "S-B10CB") Then 'sylvia
                    'run the function to set the time on the machine.
                    Dim blnchk As Boolean
                    ' Follows the same flow as the block above, using SetTime_Sylvia and
                    ' GetTime_Sylvia, with the result checked against the same "NONE" value.
                    blnchk = SetTime_Sylvia(1)
                    If blnchk = True Then
                        Dim strtime As String
                        strtime = GetTime_Sylvia(1)
                        If strtime <> "NONE" Then   'if a valid time is returned.
                            tcDevice.TabPages.Clear()
                            tcDevice.TabPages.Add(tpDevTime)
                            lblCurrentTime.Text = strtime
                            lblCurDay.Visible = False
                            lblMessage.Text = "Success!"
                            MessageBox.Show("Set Device Time successfully", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            EnableDisable(True)
                        Else    'if invalid time is returned.
                            lblMessage.Text = "Failed!"
                            MessageBox.Show("Sorry... Operation Fail", "Try Again", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            EnableDisable(True)
                        End If
                    Else
                        MessageBox.Show("Sorry could not set device time...!", "Please try again...!", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        EnableDisable(True)
                    End If
                Else


                    ' For these brands a new frmDeviceSdk is created to host its AxSBXPC control.
                    ' DotNET is called on that control before connecting, and the connection uses
                    ' strDevCode as the device id.
                    If (strBrand = "Standard" Or strBrand = "Picture" Or strBrand = "Face and Finger") Then

                        Dim TimeMain As New frmDeviceSdk
                        TimeMain.AxSBXPC.DotNET()
                        blnRet = ModDev.Connect_SecurEye(TimeMain.AxSBXPC, strDevCode, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand)
                        ' A failed connect sets blnDevConStat to False and disposes the host form;
                        ' nothing is sent to the device.
                        If blnRet = False Then
                            blnDevConStat = False
                            TimeMain.Dispose()
                            EnableDisable(True) ' Enable form
                        Else
                            If (blnRet = True) Then
                                tcDevice.TabPages.Clear()
                                tcDevice.TabPages.Add(tpDevTime)
                                Dim IsOK As Boolean
                                ' Set_Time and then Get_Time run on the same connected control,
                                ' and a failed set skips the read. Disconnect and Dispose follow
                                ' either outcome, releasing the control and its temporary host
                                ' form.
                                IsOK = Set_Time(TimeMain.AxSBXPC)
                                If IsOK Then

                                    IsOK = Get_Time(TimeMain.AxSBXPC)
                                    If IsOK Then
                                        MessageBox.Show("Device time update successfully", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                        EnableDisable(True) ' Enable form
                                    Else
                                        MessageBox.Show("Sorry could not get time from device...!", "Please try again...!", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                        EnableDisable(True) ' Enable form
                                    End If

                                Else
                                    MessageBox.Show("Sorry could not set device time...!", "Please try again...!", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    EnableDisable(True) ' Enable form
                                End If
                                TimeMain.AxSBXPC.Disconnect()
                                TimeMain.Dispose()

                            End If
                        End If

                    ElseIf (strBrand = "Cloud") Then
                        Dim TimeMain As New frmDeviceSdk
                        TimeMain.AxSBXPC.DotNET()
                        ' Cloud devices connect with strUniqueId instead of strDevCode. This
                        ' branch needs the exact text "Cloud", while Set_Time's own test is
                        ' case-insensitive and then addresses intDeviceCode.
                        blnRet = ModDev.Connect_SecurEye(TimeMain.AxSBXPC, strUniqueId, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand)
                        If blnRet = False Then
                            blnDevConStat = False
                            TimeMain.Dispose()
                            EnableDisable(True) ' Enable form
                        Else
                            If (blnRet = True) Then
                                tcDevice.TabPages.Clear()
                                tcDevice.TabPages.Add(tpDevTime)
                                Dim IsOK As Boolean
                                IsOK = Set_Time(TimeMain.AxSBXPC)
                                If IsOK Then

                                    IsOK = Get_Time(TimeMain.AxSBXPC)
                                    If IsOK Then
                                        MessageBox.Show("Device time update successfully", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                        EnableDisable(True) ' Enable form
                                    Else
                                        MessageBox.Show("Sorry could not get time from device...!", "Please try again...!", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                        EnableDisable(True) ' Enable form
                                    End If

                                Else
                                    MessageBox.Show("Sorry could not set device time...!", "Please try again...!", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                End If
                                TimeMain.AxSBXPC.Disconnect()
                                TimeMain.Dispose()

                            End If
                        End If


                    ElseIf strBrand = "Face" And strCommunication = "NETWORK" Then
                        ' For S-FB5K the branch only connects through Connect_Zkeeper, records the
                        ' result in blnDevConStat and disconnects axCZKEM1; no time is sent here.
                        If strProduct = "S-FB5K" Then
                            blnRet = Connect_Zkeeper(strCommunication, strIpAddress, intPortNum) 'invoke codes from zkeeper.
                            If blnRet = False Then
                                blnDevConStat = False
                            Else
                                If (blnRet = True) Then
                                    blnDevConStat = True
                                    axCZKEM1.Disconnect()

                                End If
                            End If
                        ElseIf strProduct = "S-F1k" Or strProduct = "S-F2k" Then

                        End If
                    ElseIf strBrand = "Face With Temperature" Then
                        Dim blnChk As Boolean
                        ' An empty strUniqueId connects by strDevCode with a last argument of
                        ' False; otherwise strUniqueId is used with True. The same test is used by
                        ' the two SB6CB helpers when they pick the device number.
                        If strUniqueId.Length = 0 Then
                            blnChk = Connect_SecurEye_Temperature_SB6CB(strDevCode, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand, False) ' Connect with device
                        Else
                            blnChk = Connect_SecurEye_Temperature_SB6CB(strUniqueId, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand, True) ' Connect with device
                        End If

                        If blnChk = False Then
                            blnDevConStat = False
                            EnableDisable(True)
                        ElseIf blnChk = True Then

                            tcDevice.TabPages.Clear()
                            tcDevice.TabPages.Add(tpDevTime)
                            ' The set runs first, and the read runs only after it succeeds, so the
                            ' labels show the clock as it stands after the update.
                            Dim blnConn As Boolean = Set_Time_temperature_SB6CB()
                            If blnConn Then
                                Dim IsOK As Boolean = Get_Time_temperature_SB6CB()
                                If IsOK Then
                                    MessageBox.Show("Device time update successfully", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    EnableDisable(True) ' Enable form
                                Else
                                    MessageBox.Show("Sorry could not get time from device...!", "Please try again...!", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    EnableDisable(True) ' Enable form
                                End If
                            Else
                                MessageBox.Show("Sorry could not set device time...!", "Please try again...!", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                EnableDisable(True) ' Enable form
                            End If
                        End If

                        ' Disconnect runs whether or not the connect above succeeded. Its argument
                        ' is picked by the same strUniqueId test: strDevCode, or
                        ' ModDev.intDeviceCode.
                        If strUniqueId.Length = 0 Then
                            SBXPCDLL.Disconnect(strDevCode)
                        Else
                            SBXPCDLL.Disconnect(ModDev.intDeviceCode)
                        End If
                    End If

                    ' Re-enables the form after every brand branch, including branches that
                    ' already did so or did no device work.
                    EnableDisable(True)
                End If
            Else
                ' On the offline path the connect button is reset and Refresh repaints the red
                ' message at once. The form is then disabled except for cboDeviceName, so another
                ' device can still be chosen.
                btnConnect.Text = "&Connect"
                lblMessage.Text = "Device is offline ...!"
                lblMessage.ForeColor = Color.Red
                lblMessage.Refresh()
                btnConnect.Image = My.Resources.connect_creating__1_
                EnableDisable(False)
                cboDeviceName.Enabled = True
            End If
        Catch ex As Exception
            ' An exception from any branch is reported, and the form is re-enabled.
            ShowErrorMessage(ex)
            EnableDisable(True)
        End Try
    End Sub

End Class
