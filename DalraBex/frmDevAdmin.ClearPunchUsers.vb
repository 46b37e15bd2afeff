' Wipes data stored on the connected attendance terminal and opens an employee dialog for uploads
' and admin rights, all from buttons on the device admin form. The two wipe handlers choose an SDK
' path first by product code and then by brand. Each path connects through ModDev, disables the
' terminal, issues the clear call, re-enables it and disconnects, reporting the outcome in
' lblMessage. The handlers read and write form-level connection state shared with the rest of the
' partial class, such as strDevCode, strBrand, strProduct, blnDevConStat and the port and password
' fields. EnableDisable(False) locks the form's controls while device work runs, and
' EnableDisable(True) unlocks them as the paths finish.
Imports Microsoft.Win32
Imports System.Timers
Imports zkemkeeper
Imports System.Net.Sockets

Partial Public Class frmDevAdmin
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clears everything the terminal holds, which its messages describe as fingerprint and card
    ''' data, after a Yes/No confirmation. Answering No does nothing. Product codes are tested
    ''' before brand names, so a product listed in the first three branches takes that branch
    ''' whatever its brand is; for example, an S-FBD4K with brand Cloud uses AxFP_CLOCK, not
    ''' AxSBXPC.
    ''' </summary>
    Private Sub btnClearPunch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearPunch.Click
        Try
            If MessageBox.Show("Are you sure you want to Clear All Fingerprint, Card Information..?", "Confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' ToUpper makes the status test ignore letter case, so "Online" and "ONLINE" both
                ' count as online; any other value goes to the offline reset at the end.
                If strDevStatus.ToUpper = "ONLINE" Then
                    ' Controls are locked before any device work so a second operation cannot be
                    ' started while this one runs; the branches below unlock them again.
                    EnableDisable(False)
                    ' These products go through ModDev's whole-device routine behind a progress
                    ' window, with no connect or disable step in this handler.
                    If strProduct = "S-BC70" Or strProduct = "S-B8CB" Or strProduct = "S-B251CB" Or strProduct = "S-B20CB" Or strProduct = "S-B25CB" Or strProduct = "F7" Or strProduct = "F30" Then
                        ' The device tabs are emptied before the wipe starts.
                        Me.tcDevice.TabPages.Clear()
                        ' df is a form-level MyProgress; a new one is created for each run and
                        ' disposed after the result is reported.
                        df = New MyProgress
                        df.show_data("Please Wait ...")
                        ' The Boolean result alone decides whether the label and message box
                        ' report success or failure; the argument 1 is passed as it stands.
                        If ModDev.EmptyDevice_PelviVel(1) Then
                            lblMessage.Text = "Success!"
                            MessageBox.Show("All Fingerprint, Card Information deleted successfully", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            EnableDisable(True)
                        Else
                            lblMessage.Text = "Failed!"
                            MessageBox.Show("Sorry... Operation Fail", "Try Again", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            EnableDisable(True)
                        End If
                        ' Disposal comes after the result message box returns, so the progress
                        ' object lives through the whole report.
                        df.Dispose()
                    ElseIf strProduct = "S-B7C" Or strProduct = "S-B10CB" Then
                        Me.tcDevice.TabPages.Clear()
                        df = New MyProgress
                        df.show_data("Please Wait ...")
                        If ModDev.EmptyDevice_HSeries(1) Then
                            lblMessage.Text = "Success!"
                            MessageBox.Show("All Fingerprint, Card Information deleted successfully", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            EnableDisable(True)
                        Else
                            lblMessage.Text = "Failed!"
                            MessageBox.Show("Sorry... Operation Fail", "Try Again", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            EnableDisable(True)
                        End If
                        df.Dispose()
                    ElseIf strProduct = "S-FBD4K" Then
                        ' For cloud devices the unique id replaces strDevCode; the form field
                        ' keeps this value after the click, so later code reading strDevCode sees
                        ' the unique id.
                        If strBrand.ToUpper = "CLOUD" Then
                            strDevCode = strUniqueId
                        End If
                        ' All stored connection settings go to Connect_TimmySecurEye; on False the
                        ' connection flag is cleared and the handler leaves before the tabs are
                        ' touched.
                        Dim ChkConnection As Boolean = ModDev.Connect_TimmySecurEye(strDevCode, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand)
                        If ChkConnection = False Then
                            blnDevConStat = False
                            EnableDisable(True)
                            Exit Sub
                        ElseIf ChkConnection = True Then
                            ' Tabs are cleared only after the connection has succeeded.
                            Me.tcDevice.TabPages.Clear()
                            Dim ChkFuncRet As Boolean
                            ' Cloud devices are addressed by ModDev.intDeviceCode, while others
                            ' parse strDevCode as an integer; a non-numeric code makes
                            ' Integer.Parse throw, which lands in the Catch at the end of this
                            ' handler.
                            If strBrand.ToUpper = "CLOUD" Then
                                ChkFuncRet = TimeMain.AxFP_CLOCK.EnableDevice(ModDev.intDeviceCode, 0) 'start-disable
                            Else
                                ChkFuncRet = TimeMain.AxFP_CLOCK.EnableDevice(Integer.Parse(strDevCode), 0) 'start-disable
                            End If
                            ' If the terminal cannot be disabled, the port is closed and nothing
                            ' is cleared; the label shows the shared no-device text from
                            ' m_Variable.
                            If ChkFuncRet = False Then
                                lblMessage.Text = m_Variable.gstrNoDevice
                                TimeMain.AxFP_CLOCK.CloseCommPort()
                                EnableDisable(True)
                                Exit Sub
                            End If

                            ' ClearKeeperData is the erase call for this path, using the same
                            ' cloud-or-parsed device code rule as the disable step.
                            If strBrand.ToUpper = "CLOUD" Then
                                ChkFuncRet = TimeMain.AxFP_CLOCK.ClearKeeperData(ModDev.intDeviceCode) 'begin clear data
                            Else
                                ChkFuncRet = TimeMain.AxFP_CLOCK.ClearKeeperData(Convert.ToInt32(strDevCode)) 'begin clear data
                            End If
                            ' On success the user is told before the terminal is re-enabled
                            ' further down.
                            If ChkFuncRet = True Then 'end of clear data success 'max= 200
                                lblMessage.Text = "Success!"
                                MessageBox.Show("All Fingerprint, Card Information deleted successfully", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                EnableDisable(True)
                            Else
                                ' On failure the SDK's last error code is read into errorValue and
                                ' turned into label text by ModDev.ErrorPrint.
                                Dim errorValue As Integer
                                TimeMain.AxFP_CLOCK.GetLastError(errorValue)
                                lblMessage.Text = ModDev.ErrorPrint(errorValue)
                                MessageBox.Show("Sorry... Operation Fail", "Try Again", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                If strBrand.ToUpper = "CLOUD" Then
                                    TimeMain.AxFP_CLOCK.EnableDevice(ModDev.intDeviceCode, True) 'enable end of enable or no success
                                Else
                                    TimeMain.AxFP_CLOCK.EnableDevice(Convert.ToInt32(strDevCode), True) 'enable end of enable or no success
                                End If
                                TimeMain.AxFP_CLOCK.CloseCommPort()
                                EnableDisable(True)
                            End If
                            ' Runs after both the success and the failure branch, so the terminal
                            ' is re-enabled and the port closed here whatever the clear call
                            ' returned.
                            If strBrand.ToUpper = "CLOUD" Then
                                TimeMain.AxFP_CLOCK.EnableDevice(ModDev.intDeviceCode, True) 'enable end of enable or no success
                            Else
                                TimeMain.AxFP_CLOCK.EnableDevice(Convert.ToInt32(strDevCode), True) 'enable end of enable or no success
                            End If
                            TimeMain.AxFP_CLOCK.CloseCommPort()
                            EnableDisable(True)
                        Else
                            Exit Sub
                        End If

                    ElseIf strBrand = "Standard" Or strBrand = "Picture" Or strBrand = "Cloud" Or strBrand = "Face and Finger" Then
                        ' A new frmDeviceSdk is created per click to host the AxSBXPC control;
                        ' each exit from this branch below disposes it.
                        Dim obj As New frmDeviceSdk
                        ' DotNET is called on the control before it is handed to Connect_SecurEye.
                        obj.AxSBXPC.DotNET()
                        If strBrand.ToUpper = "CLOUD" Then
                            strDevCode = strUniqueId
                        End If
                        ' The control instance itself is passed in, so the connection is opened on
                        ' this host form's copy of it.
                        Dim ChkConnection As Boolean = ModDev.Connect_SecurEye(obj.AxSBXPC, strDevCode, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand)
                        If ChkConnection = False Then
                            blnDevConStat = False
                            obj.Dispose()
                            EnableDisable(True)
                            Exit Sub
                        ElseIf ChkConnection = True Then
                            Me.tcDevice.TabPages.Clear()
                            Dim ChkFuncRet As Boolean
                            ' Same addressing rule as the AxFP_CLOCK path: ModDev.intDeviceCode
                            ' for cloud, parsed strDevCode otherwise.
                            If strBrand.ToUpper = "CLOUD" Then
                                ChkFuncRet = obj.AxSBXPC.EnableDevice(ModDev.intDeviceCode, 0) 'start-disable
                            Else
                                ChkFuncRet = obj.AxSBXPC.EnableDevice(Integer.Parse(strDevCode), 0) 'start-disable
                            End If
                            ' If disabling fails, the handler disconnects, disposes the host form,
                            ' unlocks the controls and leaves without clearing.
                            If ChkFuncRet = False Then
                                lblMessage.Text = m_Variable.gstrNoDevice
                                obj.AxSBXPC.Disconnect()
                                obj.Dispose()
                                EnableDisable(True)
                                Exit Sub
                            End If
                            ' ClearKeeperData erases the terminal's data through the AxSBXPC
                            ' control.
                            If strBrand.ToUpper = "CLOUD" Then
                                ChkFuncRet = obj.AxSBXPC.ClearKeeperData(ModDev.intDeviceCode) 'begin clear data
                            Else
                                ChkFuncRet = obj.AxSBXPC.ClearKeeperData(Convert.ToInt32(strDevCode)) 'begin clear data
                            End If
                            ' This branch reports success only through lblMessage; no message box
                            ' is shown.
                            If ChkFuncRet = True Then 'end of clear data success
                                lblMessage.Text = "Success!"
                                EnableDisable(True)
                            Else
                                ' On failure the handler re-enables, disconnects, disposes and
                                ' exits, so the shared cleanup after this If runs only after a
                                ' successful clear.
                                Dim errorValue As Integer
                                obj.AxSBXPC.GetLastError(errorValue)
                                lblMessage.Text = ModDev.ErrorPrint(errorValue)
                                If strBrand.ToUpper = "CLOUD" Then
                                    obj.AxSBXPC.EnableDevice(ModDev.intDeviceCode, True) 'enable end of enable or no success
                                Else
                                    obj.AxSBXPC.EnableDevice(Convert.ToInt32(strDevCode), True) 'enable end of enable or no success
                                End If
                                obj.AxSBXPC.Disconnect()
                                obj.Dispose()
                                EnableDisable(True)
                                Exit Sub
                            End If
                            ' Cleanup after a successful clear: re-enable the terminal,
                            ' disconnect, dispose the host form and unlock the controls.
                            If strBrand.ToUpper = "CLOUD" Then
                                obj.AxSBXPC.EnableDevice(ModDev.intDeviceCode, True) 'enable end of enable or no success
                            Else
                                obj.AxSBXPC.EnableDevice(Convert.ToInt32(strDevCode), True) 'enable end of enable or no success
                            End If
                            obj.AxSBXPC.Disconnect()
                            obj.Dispose()
                            EnableDisable(True)
                        Else
                            Exit Sub
                        End If

                    ElseIf strBrand = "Face" And strCommunication = "NETWORK" Then
                        ' For S-FB5K this branch connects through ModDev.Connect_Zkeeper, records
                        ' the outcome in blnDevConStat and, on success, disconnects axCZKEM1; no
                        ' clear call is made here.
                        If strProduct = "S-FB5K" Then
                            Dim ChkConnection As Boolean = ModDev.Connect_Zkeeper(strCommunication, strIpAddress, intPortNum)
                            If ChkConnection = False Then
                                blnDevConStat = False
                                EnableDisable(True)
                            ElseIf ChkConnection = True Then
                                blnDevConStat = True
                                axCZKEM1.Disconnect()
                                EnableDisable(True)
                            Else
                                GoTo endoffunc
                            End If
                        ElseIf strProduct = "S-F1k" Or strProduct = "S-F2k" Then
                        End If

' This label is reached by falling through the branch as well as by the GoTo above, so the
' controls are unlocked either way.
endoffunc:
                        EnableDisable(True)

                    ElseIf strBrand = "Face With Temperature" Then
                        ' The temperature brand connects through
                        ' Connect_SecurEye_Temperature_SB6CB, and later calls go to the SBXPCDLL
                        ' module by device code instead of through a control instance.
                        Dim ChkConnection As Boolean
                        ' With no unique id the device code is sent and the last argument is
                        ' False; otherwise the unique id is sent with True.
                        If strUniqueId.Length = 0 Then
                            ChkConnection = ModDev.Connect_SecurEye_Temperature_SB6CB(strDevCode, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand, False)
                        Else
                            ChkConnection = ModDev.Connect_SecurEye_Temperature_SB6CB(strUniqueId, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand, True)
                        End If
                        If ChkConnection = False Then
                        ElseIf ChkConnection = True Then
                            Dim intDeviceCode As Integer
                            Me.tcDevice.TabPages.Clear()
                            Dim ChkFuncRet As Boolean
                            ' The device code for the SBXPCDLL calls is ModDev.intDeviceCode when
                            ' a unique id exists, else strDevCode parsed as an integer.
                            If strUniqueId.Length > 0 Then
                                intDeviceCode = ModDev.intDeviceCode
                            Else
                                intDeviceCode = Integer.Parse(strDevCode)
                            End If
                            ' The first argument names the terminal in each SBXPCDLL call; 0
                            ' disables it for the duration of the clear.
                            ChkFuncRet = SBXPCDLL.EnableDevice(intDeviceCode, 0) 'start-disable
                            If ChkFuncRet = False Then
                                lblMessage.Text = m_Variable.gstrNoDevice
                                SBXPCDLL.Disconnect(intDeviceCode)
                                EnableDisable(True)
                                Exit Sub
                            End If
                            ' ClearKeeperData erases the data on the terminal addressed by
                            ' intDeviceCode.
                            ChkFuncRet = SBXPCDLL.ClearKeeperData(intDeviceCode) 'begin clear data
                            If ChkFuncRet = True Then 'end of clear data success
                                lblMessage.Text = "Success!"
                                EnableDisable(True)
                            Else
                                Dim errorValue As Integer
                                ' This GetLastError takes a second argument, passed as 0, and
                                ' fills errorValue for ErrorPrint.
                                SBXPCDLL.GetLastError(errorValue, 0)
                                lblMessage.Text = ModDev.ErrorPrint(errorValue)
                                SBXPCDLL.EnableDevice(intDeviceCode, True) 'enable end of enable or no success
                                SBXPCDLL.Disconnect(intDeviceCode)
                                EnableDisable(True)
                            End If
                            ' After success or failure the terminal is re-enabled and
                            ' disconnected, and Exit Sub follows, so the lines after this If run
                            ' only when the connection failed.
                            SBXPCDLL.EnableDevice(intDeviceCode, True) 'enable end of enable or no success
                            SBXPCDLL.Disconnect(intDeviceCode)
                            EnableDisable(True)
                            Exit Sub
                        Else
                            Exit Sub
                        End If
                        ' Reached only when Connect_SecurEye_Temperature_SB6CB returned False: the
                        ' connection flag is cleared and the controls unlocked.
                        blnDevConStat = False
                        EnableDisable(True)
                    End If
                Else
                    ' Offline path: the connect button gets back its Connect caption and icon, and
                    ' the label shows the offline notice in red; Refresh paints it immediately.
                    btnConnect.Text = "&Connect"
                    lblMessage.Text = "Device is offline ...!"
                    lblMessage.ForeColor = Color.Red
                    lblMessage.Refresh()
                    btnConnect.Image = My.Resources.Resources.connect_creating__1_
                    ' All controls are locked except the device combo, so the user can only pick a
                    ' device and reconnect.
                    EnableDisable(False)
                    cboDeviceName.Enabled = True
                End If
            End If
            ' Leaving here keeps the normal path out of the Catch block.
            Exit Sub
        Catch ex As Exception
            ' Controls are unlocked before the error dialog so the form stays usable after any
            ' exception from the branches above.
            EnableDisable(True)
            Call ModGeneral.ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Erases only enrolled fingerprint data through EmptyEnrollData or ModDev's EmptyFinger
    ''' routines, with the same product-then-brand branching as the clear-all handler. Unlike that
    ''' handler it locks the controls right after confirmation, before the online check, so the
    ''' offline path also begins locked before it unlocks the device combo.
    ''' </summary>
    Private Sub btnEmptyUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmptyUser.Click
        Try
            If MessageBox.Show("Are you sure you want to clear all Fingerprint..?", "Confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                EnableDisable(False)
                If strDevStatus.ToUpper = "ONLINE" Then
                    ' These products use ModDev's whole-device fingerprint wipe behind a progress
                    ' window, with no connect step here.
                    If strProduct = "S-BC70" Or strProduct = "S-B8CB" Or strProduct = "S-B251CB" Or strProduct = "S-B20CB" Or strProduct = "S-B25CB" Or strProduct = "F7" Or strProduct = "F30" Then
                        Me.tcDevice.TabPages.Clear()
                        df = New MyProgress
                        df.show_data("Please Wait ...")
                        If ModDev.EmptyFinger_PelviVel(1) Then
                            lblMessage.Text = "Success!"
                            MessageBox.Show("Fingerprint deleted successfully", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            EnableDisable(True)
                        Else
                            lblMessage.Text = "Failed!"
                            MessageBox.Show("Sorry... Operation Fail", "Try Again", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            EnableDisable(True)
                        End If
                        df.Dispose()
                    ElseIf strProduct = "S-B7C" Or strProduct = "S-B10CB" Then
                        Me.tcDevice.TabPages.Clear()
                        df = New MyProgress
                        df.show_data("Please Wait ...")
                        ' Same flow as above with the H-series fingerprint wipe routine.
                        If ModDev.EmptyFinger_HSeries(1) Then
                            lblMessage.Text = "Success!"
                            MessageBox.Show("Fingerprint deleted successfully", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            EnableDisable(True)
                        Else
                            lblMessage.Text = "Failed!"
                            MessageBox.Show("Sorry... Operation Fail", "Try Again", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            EnableDisable(True)
                        End If
                        df.Dispose()
                    Else
                        ' An inner If chain picks the SDK path; S-FBD4K uses the
                        ' TimeMain.AxFP_CLOCK control as in the clear-all handler.
                        If strProduct = "S-FBD4K" Then
                            ' For cloud devices the unique id overwrites strDevCode, and the form
                            ' field keeps it after the click.
                            If strBrand.ToUpper = "CLOUD" Then
                                strDevCode = strUniqueId
                            End If
                            ' On a failed connection the flag is cleared, the controls unlocked
                            ' and the handler left without touching the tabs.
                            Dim ChkConnection As Boolean = ModDev.Connect_TimmySecurEye(strDevCode, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand)
                            If ChkConnection = False Then
                                blnDevConStat = False
                                EnableDisable(True)
                                Exit Sub
                            ElseIf ChkConnection = True Then
                                Me.tcDevice.TabPages.Clear()
                                Dim ChkFuncRet As Boolean
                                ' Disabling uses ModDev.intDeviceCode for cloud and parsed
                                ' strDevCode otherwise; a non-numeric code throws into the Catch.
                                If strBrand.ToUpper = "CLOUD" Then
                                    ChkFuncRet = TimeMain.AxFP_CLOCK.EnableDevice(ModDev.intDeviceCode, 0) 'start-disable
                                Else
                                    ChkFuncRet = TimeMain.AxFP_CLOCK.EnableDevice(Integer.Parse(strDevCode), 0) 'start-disable
                                End If
                                If ChkFuncRet = False Then
                                    lblMessage.Text = m_Variable.gstrNoDevice
                                    TimeMain.AxFP_CLOCK.CloseCommPort()
                                    EnableDisable(True)
                                    Exit Sub
                                End If
                                If strBrand.ToUpper = "CLOUD" Then
                                    ' EmptyEnrollData removes the enrolled fingerprint records
                                    ' rather than all terminal data.
                                    ChkFuncRet = TimeMain.AxFP_CLOCK.EmptyEnrollData(ModDev.intDeviceCode) 'begin empty 'max=200
                                Else
                                    ChkFuncRet = TimeMain.AxFP_CLOCK.EmptyEnrollData(Convert.ToInt32(strDevCode)) 'begin empty 'max=200
                                End If
                                ' On success the controls are unlocked before the message box
                                ' opens, the reverse of the clear-all handler's order.
                                If ChkFuncRet = True Then 'end of empty enroll data success
                                    lblMessage.Text = "Success!"
                                    EnableDisable(True)
                                    MessageBox.Show("Fingerprint deleted successfully", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Else
                                    ' Failure reads the SDK's last error into the label,
                                    ' re-enables the terminal and closes the port.
                                    Dim errorValue As Integer
                                    TimeMain.AxFP_CLOCK.GetLastError(errorValue)
                                    lblMessage.Text = ModDev.ErrorPrint(errorValue)
                                    MessageBox.Show("Sorry... Operation Fail", "Try Again", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    If strBrand.ToUpper = "CLOUD" Then
                                        TimeMain.AxFP_CLOCK.EnableDevice(ModDev.intDeviceCode, True) 'enable end of enable or no success
                                    Else
                                        TimeMain.AxFP_CLOCK.EnableDevice(Convert.ToInt32(strDevCode), True) 'enable end of enable or no success
                                    End If
                                    TimeMain.AxFP_CLOCK.CloseCommPort()
                                    EnableDisable(True)
                                End If
                                ' Runs after both the success and the failure branch, so re-enable
                                ' and port close happen here whatever EmptyEnrollData returned.
                                If strBrand.ToUpper = "CLOUD" Then
                                    TimeMain.AxFP_CLOCK.EnableDevice(ModDev.intDeviceCode, True) 'enable end of enable or no success
                                Else
                                    TimeMain.AxFP_CLOCK.EnableDevice(Convert.ToInt32(strDevCode), True) 'enable end of enable or no success
                                End If
                                TimeMain.AxFP_CLOCK.CloseCommPort()
                                EnableDisable(True)
                            Else
                                Exit Sub
                            End If
                        ElseIf strBrand = "Standard" Or strBrand = "Picture" Or strBrand = "Cloud" Or strBrand = "Face and Finger" Then
                            ' A new frmDeviceSdk hosts the AxSBXPC control for this click and is
                            ' disposed on each exit below.
                            Dim obj As New frmDeviceSdk
                            obj.AxSBXPC.DotNET()
                            If strBrand.ToUpper = "CLOUD" Then
                                strDevCode = strUniqueId
                            End If
                            ' The hosted control is passed in so the connection is opened on it;
                            ' False clears the flag and disposes the host.
                            Dim ChkConnection As Boolean = ModDev.Connect_SecurEye(obj.AxSBXPC, strDevCode, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand)
                            If ChkConnection = False Then
                                blnDevConStat = False
                                obj.Dispose()
                                EnableDisable(True)
                                Exit Sub
                            ElseIf ChkConnection = True Then
                                Me.tcDevice.TabPages.Clear()
                                Dim ChkFuncRet As Boolean
                                If strBrand.ToUpper = "CLOUD" Then
                                    ChkFuncRet = obj.AxSBXPC.EnableDevice(ModDev.intDeviceCode, 0) 'start-disable
                                Else
                                    ChkFuncRet = obj.AxSBXPC.EnableDevice(Integer.Parse(strDevCode), 0) 'start-disable
                                End If
                                ' If disabling fails, the handler disconnects, disposes, unlocks
                                ' and leaves before any data is touched.
                                If ChkFuncRet = False Then
                                    lblMessage.Text = m_Variable.gstrNoDevice
                                    obj.AxSBXPC.Disconnect()
                                    obj.Dispose()
                                    EnableDisable(True)
                                    Exit Sub
                                End If
                                ' EmptyEnrollData runs against the same device code used for
                                ' disabling.
                                If strBrand.ToUpper = "CLOUD" Then
                                    ChkFuncRet = obj.AxSBXPC.EmptyEnrollData(ModDev.intDeviceCode)
                                Else
                                    ChkFuncRet = obj.AxSBXPC.EmptyEnrollData(Convert.ToInt32(strDevCode))
                                End If
                                ' Success is reported only in lblMessage here; no message box is
                                ' shown.
                                If ChkFuncRet = True Then 'end of empty enroll data success
                                    lblMessage.Text = "Success!"
                                    EnableDisable(True)
                                Else
                                    ' Failure re-enables, disconnects, disposes and exits, so the
                                    ' cleanup after this If runs only after success.
                                    Dim errorValue As Integer
                                    obj.AxSBXPC.GetLastError(errorValue)
                                    lblMessage.Text = ModDev.ErrorPrint(errorValue)
                                    If strBrand.ToUpper = "CLOUD" Then
                                        obj.AxSBXPC.EnableDevice(ModDev.intDeviceCode, True) 'enable end of enable or no success
                                    Else
                                        obj.AxSBXPC.EnableDevice(Convert.ToInt32(strDevCode), True) 'enable end of enable or no success
                                    End If
                                    obj.AxSBXPC.Disconnect()
                                    obj.Dispose()
                                    EnableDisable(True)
                                    Exit Sub
                                End If
                                ' Cleanup after success: re-enable, disconnect, dispose the host
                                ' form and unlock.
                                If strBrand.ToUpper = "CLOUD" Then
                                    obj.AxSBXPC.EnableDevice(ModDev.intDeviceCode, True) 'enable end of enable or no success
                                Else
                                    obj.AxSBXPC.EnableDevice(Convert.ToInt32(strDevCode), True) 'enable end of enable or no success
                                End If
                                obj.AxSBXPC.Disconnect()
                                obj.Dispose()
                                EnableDisable(True)
                            Else
                                GoTo endoffunc
                            End If
                        ElseIf strBrand = "Face" And strCommunication = "NETWORK" Then
                            ' For S-FB5K the branch connects through ModDev.Connect_Zkeeper,
                            ' stores the outcome in blnDevConStat and disconnects axCZKEM1 on
                            ' success.
                            If strProduct = "S-FB5K" Then
                                Dim ChkConnection As Boolean = ModDev.Connect_Zkeeper(strCommunication, strIpAddress, intPortNum)
                                If ChkConnection = False Then
                                    blnDevConStat = False
                                ElseIf ChkConnection = True Then
                                    blnDevConStat = True
                                    axCZKEM1.Disconnect()
                                Else
                                    GoTo endoffunc
                                End If
                            ElseIf strProduct = "S-F1k" Or strProduct = "S-F2k" Then
                            End If

' After this label control leaves the If chain and reaches the Exit Sub below; the GoTo statements
' in other branches jump here to skip their remaining steps.
endoffunc:
                        ElseIf strBrand = "Face With Temperature" Then
                            ' Without a unique id the device code is sent with False; with one,
                            ' the unique id is sent with True.
                            Dim ChkConnection As Boolean
                            If strUniqueId.Length = 0 Then
                                ChkConnection = ModDev.Connect_SecurEye_Temperature_SB6CB(strDevCode, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand, False)
                            Else
                                ChkConnection = ModDev.Connect_SecurEye_Temperature_SB6CB(strUniqueId, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand, True)
                            End If
                            If ChkConnection = False Then
                            ElseIf ChkConnection = True Then
                                Dim intDeviceCode As Integer
                                Dim ChkFuncRet As Boolean
                                ' intDeviceCode comes from ModDev.intDeviceCode when a unique id
                                ' exists, else from strDevCode parsed as an integer.
                                If strUniqueId.Length > 0 Then
                                    intDeviceCode = ModDev.intDeviceCode
                                Else
                                    intDeviceCode = Integer.Parse(strDevCode)
                                End If
                                ' Here the tabs are cleared after the device code is worked out,
                                ' so a non-numeric strDevCode throws before the tabs are touched.
                                Me.tcDevice.TabPages.Clear()
                                ChkFuncRet = SBXPCDLL.EnableDevice(intDeviceCode, 0) 'start-disable
                                If ChkFuncRet = False Then
                                    lblMessage.Text = m_Variable.gstrNoDevice
                                    SBXPCDLL.Disconnect(intDeviceCode)
                                    EnableDisable(True)
                                    Exit Sub
                                End If
                                ' EmptyEnrollData removes the fingerprint records of the terminal
                                ' addressed by intDeviceCode.
                                ChkFuncRet = SBXPCDLL.EmptyEnrollData(intDeviceCode)
                                If ChkFuncRet = True Then 'end of empty enroll data success
                                    lblMessage.Text = "Success!"
                                    EnableDisable(True)
                                Else
                                    Dim errorValue As Integer
                                    ' The last error is read with a second argument of 0 and shown
                                    ' through ModDev.ErrorPrint.
                                    SBXPCDLL.GetLastError(errorValue, 0)
                                    lblMessage.Text = ModDev.ErrorPrint(errorValue)
                                    SBXPCDLL.EnableDevice(intDeviceCode, True) 'enable end of enable or no success
                                    SBXPCDLL.Disconnect(intDeviceCode)
                                    EnableDisable(True)
                                End If
                                ' Re-enable and disconnect run after both success and failure.
                                SBXPCDLL.EnableDevice(intDeviceCode, True) 'enable end of enable or no success
                                SBXPCDLL.Disconnect(intDeviceCode)
                                EnableDisable(True)
                                ' Skips the two lines below, so they run only when the connection
                                ' failed.
                                GoTo endoffunc
                            Else
                                GoTo endoffunc
                            End If
                            ' Reached only when Connect_SecurEye_Temperature_SB6CB returned False:
                            ' the flag is cleared and the controls unlocked.
                            blnDevConStat = False
                            EnableDisable(True)
                        End If
                    End If
                Else
                    ' Offline path: restore the Connect caption and icon, show the offline notice
                    ' in red and paint it at once with Refresh.
                    btnConnect.Text = "&Connect"
                    lblMessage.Text = "Device is offline ...!"
                    lblMessage.ForeColor = Color.Red
                    lblMessage.Refresh()
                    btnConnect.Image = My.Resources.Resources.connect_creating__1_
                    ' Everything stays locked except the device combo, so the user can only choose
                    ' a device and reconnect.
                    EnableDisable(False)
                    cboDeviceName.Enabled = True
                End If
            End If
            ' Leaving here keeps the normal path out of the Catch block.
            Exit Sub
        Catch ex As Exception
            EnableDisable(True)
            Call ModGeneral.ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Opens frmEmpUpDown in "UPLOAD" mode with the current device's connection settings, brand,
    ''' product, unique id and strDatatbaseType. ShowDialog blocks until the dialog closes, so the
    ''' form's controls stay locked the whole time it is open and are unlocked afterwards.
    ''' </summary>
    Private Sub btnUploadName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUploadName.Click
        Try
            EnableDisable(False)
            Dim obj As New frmEmpUpDown(strDevCode, strCommunication, strIpAddress, intPortNum, intPassword, intCommPort, intbaudRate, strDevStatus, strBrand, strProduct, "UPLOAD", strUniqueId, strDatatbaseType)
            obj.ShowDialog()
            EnableDisable(True)
            Exit Sub
        Catch ex As Exception
            EnableDisable(True)
            Call ModGeneral.ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the same employee dialog in "ADMIN" mode with the same device settings, keeping the
    ''' form's controls locked until ShowDialog returns.
    ''' </summary>
    Private Sub btnPermission_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPermission.Click
        Try
            EnableDisable(False)
            Dim obj As New frmEmpUpDown(strDevCode, strCommunication, strIpAddress, intPortNum, intPassword, intCommPort, intbaudRate, strDevStatus, strBrand, strProduct, "ADMIN", strUniqueId, strDatatbaseType)
            obj.ShowDialog()
            EnableDisable(True)
            Exit Sub
        Catch ex As Exception
            Call ModGeneral.ShowErrorMessage(ex)
        End Try
    End Sub

End Class
