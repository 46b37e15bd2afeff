' Reads a biometric attendance device's capacity, record counts, date separator, verification mode
' and serial number, and shows them on the device-information tab of frmDevAdmin. A single
' function branches on the product code (strProduct), brand (strBrand) and unique ID
' (strUniqueId), which are fields set outside this file. Each branch talks to a different device
' interface: the FK_ functions, CmdGetSystemInfo, the AxFP_CLOCK control on TimeMain, the AxSBXPC
' control hosted on a temporary frmDeviceSdk, or the zkemkeeper connection helper. The SDK
' branches follow the same order: connect, call EnableDevice with 0, read values, call
' EnableDevice again with 1 or -1, then disconnect.
Option Explicit On

Imports System
Imports System.Text
Imports System.ServiceProcess
Imports DalraBex.H_Bio
Imports zkemkeeper
Imports DalraBex.ModDev

Partial Public Class frmDevAdmin
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when a branch reads its values and reaches its success Return; failed
    ''' reads, unmatched products, an offline device and any exception all return False. The
    ''' progress window created at the start is disposed on every exit path, so any new early Return
    ''' also needs a df.Dispose() before it.
    ''' </summary>
    Private Function Get_DeviceInfo() As Boolean
        ' Clearing and re-adding leaves tpDevInfo as the only tab, so other device tabs are hidden
        ' while this information is shown.
        tcDevice.TabPages.Clear()
        tcDevice.TabPages.Add(tpDevInfo)
        Dim intResult As Integer, i As Integer, intInfoValue As Integer, intStatusPara As Integer
        Dim intRetVal As Integer, iRet As Integer, stateInfo(0) As Integer
        Dim lngRet As Long
        Dim StrName As String = ""
        Dim securD As frmDeviceSdk = Nothing
        Try
            ' The compare ignores case. If the device is not online, only a message box is shown,
            ' and the function ends without setting a return value, so it returns False.
            If strDevStatus.ToUpper = "ONLINE" Then
                df = New MyProgress
                df.show_data("Please Wait ...")
                ' Products read through the FK_ functions with machine number 1. A product code
                ' that matches none of the listed values falls through to the later ElseIf
                ' branches.
                If (strProduct = "S-BC70") Or (strProduct = "S-B8CB") Or (strProduct = "S-B251CB") Or _
                    (strProduct = "S-B20CB") Or (strProduct = "S-B25CB") Or (strProduct = "F7") Or _
                    (strProduct = "F30") Then
                    Application.DoEvents()
                    ' Called with 0 before any read; each normal exit from this branch after this
                    ' point calls it again with 1, either on a failed status read or after all
                    ' reads finish. Any result other than 1 means the device could not be
                    ' prepared, and nothing is read.
                    intResult = FK_EnableDevice(1, 0)
                    If intResult <> 1 Then
                        df.Dispose()
                        Return False
                    End If
                    ' Status indices 1 to 10 are all requested, and any failure stops the whole
                    ' read. Device info is fetched only for indices 1, 2 and 10, which fill the
                    ' manager capacity, the device ID and the date separator.
                    For i = 1 To 10
                        ' intRetVal from FK_GetDeviceInfo is not checked, so a failed info read
                        ' leaves the label showing whatever intInfoValue held from an earlier
                        ' call.
                        If (i = 1) Or (i = 2) Or (i = 10) Then
                            intRetVal = FK_GetDeviceInfo(1, i, intInfoValue)
                            If i = 1 Then
                                lblMaxManager.Text = intInfoValue
                            ElseIf i = 2 Then
                                lblDevId.Text = intInfoValue
                            ElseIf i = 10 Then
                                If intStatusPara = 0 Then
                                    lblDateSaprate.Text = "/"
                                ElseIf intStatusPara = 1 Then
                                    lblDateSaprate.Text = "-"
                                End If
                            End If
                        End If
                        ' Each status index must return 1; on the first failure the device gets
                        ' FK_EnableDevice(1, 1) again, and the function returns False with the
                        ' labels partly filled.
                        intResult = FK_GetDeviceStatus(1, i, intStatusPara)
                        If intResult <> 1 Then
                            FK_EnableDevice(1, 1)
                            df.Dispose()
                            Return False
                        End If
                        ' Indices 5 and 7 are requested and their failure still aborts the loop,
                        ' but they have no Case here, so no label shows their values.
                        Select Case i
                            Case 1
                                lblManagerCnt.Text = intStatusPara
                            Case 2
                                lblUserCnt.Text = intStatusPara
                            Case 3
                                lblFingerCnt.Text = intStatusPara
                            Case 4
                                lblPswCnt.Text = intStatusPara
                            Case 6
                                lblSlogCnt.Text = intStatusPara
                            Case 8
                                lblTotRec.Text = intStatusPara
                            Case 9
                                lblCardCnt.Text = intStatusPara
                            Case 10
                                If intStatusPara = 0 Then
                                    lblDateSaprate.Text = "/"
                                ElseIf intStatusPara = 1 Then
                                    lblDateSaprate.Text = "-"
                                End If
                        End Select
                    Next
                    ' The serial number is passed back through StrName by reference. lngRet is not
                    ' checked, and the box shows StrName either way.
                    lngRet = FuncGetProductData(1, StrName)
                    txt_DevSno.Text = StrName
                    ' These products report no verification mode here, so a placeholder is shown.
                    lblVerifyMod.Text = "--"
                    FK_EnableDevice(1, 1)
                    df.Dispose()
                    Return True
                ElseIf (strProduct = "S-B7C") Or (strProduct = "S-B10CB") Then
                    Application.DoEvents()
                    Dim st As New SySystemInfo()
                    ' The byte arrays are allocated before the call so that it has buffers to
                    ' fill. New Byte(12) {} holds 13 bytes, indices 0 to 12, which matches the 13
                    ' bytes later decoded for the serial number.
                    st.cSerialNum = New Byte(12) {}
                    st.cManuName = New Byte(15) {}
                    st.cDevName = New Byte(7) {}
                    st.cAlgVer = New Byte(15) {}
                    st.cFirmwareVer = New Byte(23) {}
                    Application.DoEvents()
                    intResult = 66
                    ' Code page 20936 is used only to decode the serial bytes below. GetEncoding
                    ' throws if that code page is not available, and the outer Catch then handles
                    ' it.
                    Dim enc As Encoding = Encoding.GetEncoding(20936)
                    Try
                        ' The inner Try has an empty Finally and no Catch, so an exception from
                        ' the call still reaches the outer Catch. There securD is Nothing, so only
                        ' the progress window is disposed.
                        intResult = CmdGetSystemInfo(st)
                    Finally
                    End Try
                    ' Labels change only on result 0. The device ID label is set from strDevCode,
                    ' the configured code, because this structure does not supply an ID.
                    If intResult = 0 Then
                        lblDevId.Text = strDevCode
                        lblManagerCnt.Text = String.Format("{0}", st.wAdminCnt)
                        lblUserCnt.Text = String.Format("{0}", st.wUserCnt)
                        lblFingerCnt.Text = String.Format("{0}", st.wFpCnt)
                        lblPswCnt.Text = String.Format("{0}", st.wPwsCnt)
                        lblSlogCnt.Text = String.Format("{0}", st.wLogCnt)
                        lblTotRec.Text = String.Format("{0}", st.wAttLogCnt)
                        lblCardCnt.Text = String.Format("{0}", st.wCardCnt)
                        lblDateSaprate.Text = "-"
                        ' Converts the 13 serial bytes from code page 20936 into the system
                        ' default encoding, then decodes them into a string. Any unused trailing
                        ' bytes are decoded as well.
                        txt_DevSno.Text = System.Text.Encoding.Default.GetString(System.Text.Encoding.Convert(enc, System.Text.Encoding.Default, st.cSerialNum, 0, 13))
                        lblVerifyMod.Text = "--"
                    End If
                    df.Dispose()
                    ' Returns True only when CmdGetSystemInfo returned 0.
                    Return intResult = 0
                ElseIf strProduct = "S-FBD4K" Then
                    ' Connection parameters are the form-level fields. On False nothing is read
                    ' and the progress window is the only thing released.
                    Dim intret As Boolean = ModDev.Connect_TimmySecurEye(strDevCode, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand)
                    If intret = False Then
                        df.Dispose()
                        Return False
                    ElseIf intret = True Then
                        Dim bRet As Boolean
                        ' The device number is strDevCode parsed as an Integer. A non-numeric code
                        ' throws here and goes to the outer Catch, where securD is Nothing, so no
                        ' disconnect is attempted for this control.
                        bRet = TimeMain.AxFP_CLOCK.EnableDevice(Integer.Parse(strDevCode), 0)
                        If bRet = False Then
                            lblMessage.Text = strDevCode
                            df.Dispose()
                            TimeMain.AxFP_CLOCK.CloseCommPort()
                            Return False
                        Else
                            lblDevId.Text = strDevCode
                            ' intStatusPara is reused as the loop counter. stateInfo is a
                            ' one-element array, and its element 0 receives each value by
                            ' reference. For example, index 5 fills the log count label and index
                            ' 7 fills the card count label.
                            For intStatusPara = 1 To 7
                                bRet = TimeMain.AxFP_CLOCK.GetDeviceStatus(Integer.Parse(strDevCode), intStatusPara, stateInfo(0))
                                If bRet = True Then
                                    Select Case intStatusPara
                                        Case 1
                                            lblManagerCnt.Text = CStr(stateInfo(0))
                                        Case 2
                                            lblUserCnt.Text = CStr(stateInfo(0))
                                        Case 3
                                            lblFingerCnt.Text = CStr(stateInfo(0))
                                        Case 4
                                            lblPswCnt.Text = CStr(stateInfo(0))
                                        Case 5
                                            lblSlogCnt.Text = CStr(stateInfo(0))
                                        Case 6
                                            lblTotRec.Text = CStr(stateInfo(0))
                                        Case 7
                                            lblCardCnt.Text = CStr(stateInfo(0))
                                    End Select
                                Else
                                    df.Dispose()
                                    ' The error code is fetched before EnableDevice and
                                    ' CloseCommPort run, so it belongs to the failed
                                    ' GetDeviceStatus call. ErrorPrint turns it into the message
                                    ' text.
                                    Call TimeMain.AxFP_CLOCK.GetLastError(iRet)
                                    lblMessage.Text = ModDev.ErrorPrint(iRet)
                                    ' EnableDevice with -1 undoes the earlier call with 0 before
                                    ' the port closes, so the device is not left in that state
                                    ' after a failed read.
                                    bRet = TimeMain.AxFP_CLOCK.EnableDevice(Integer.Parse(strDevCode), -1)
                                    TimeMain.AxFP_CLOCK.CloseCommPort()
                                    Return False
                                End If
                            Next
                            ' strDevSerial is a field filled by reference. If the call fails, the
                            ' box shows NA instead of a stale serial number.
                            If TimeMain.AxFP_CLOCK.GetSerialNumber(Integer.Parse(strDevCode), strDevSerial) = True Then
                                txt_DevSno.Text = strDevSerial.ToString()
                            Else
                                txt_DevSno.Text = "NA"
                            End If
                            ' intret is reused to hold the result of the final EnableDevice call.
                            ' That result is not checked, and the branch returns True once all
                            ' seven status reads have succeeded.
                            intret = TimeMain.AxFP_CLOCK.EnableDevice(Integer.Parse(strDevCode), -1)
                            TimeMain.AxFP_CLOCK.CloseCommPort()
                            df.Dispose()
                            Return True
                        End If
                    End If
                ElseIf ((strBrand = "Standard") Or (strBrand = "Picture") Or (strBrand = "Face and Finger") Or (strBrand = "Face With Temperature")) And (strUniqueId.Length = 0) Then
                    ' A new frmDeviceSdk is created on each call to host the AxSBXPC control.
                    ' Every exit from this branch disposes it, and the outer Catch also
                    ' disconnects and disposes it if it exists.
                    securD = New frmDeviceSdk
                    securD.AxSBXPC.DotNET()
                    ' Connects with strDevCode as the identity. The calls below address the device
                    ' by strDevCode parsed as an Integer.
                    Dim intret As Boolean = ModDev.Connect_SecurEye(securD.AxSBXPC, strDevCode, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand)
                    If intret = False Then
                        securD.Dispose()
                        df.Dispose()
                        Return False
                    ElseIf intret = True Then
                        Dim bRet As Boolean
                        ' On failure, strDevCode is written to lblMessage, the connection is
                        ' closed and securD is released before returning False.
                        bRet = securD.AxSBXPC.EnableDevice(Integer.Parse(strDevCode), 0)
                        If bRet = False Then
                            lblMessage.Text = strDevCode
                            df.Dispose()
                            If strBrand.ToUpper = "FACE" Then
                                axCZKEM1.Disconnect()
                            Else
                                securD.AxSBXPC.Disconnect()
                            End If
                            securD.Dispose()
                            Return False
                        Else
                            ' Same seven status indices as the FP_CLOCK branch, read into the same
                            ' labels. Any failed read records the SDK error text and releases the
                            ' device, connection and form.
                            For intStatusPara = 1 To 7
                                bRet = securD.AxSBXPC.GetDeviceStatus(Integer.Parse(strDevCode), intStatusPara, stateInfo(0))
                                If bRet = True Then
                                    Select Case intStatusPara
                                        Case 1
                                            lblManagerCnt.Text = CStr(stateInfo(0))
                                        Case 2
                                            lblUserCnt.Text = CStr(stateInfo(0))
                                        Case 3
                                            lblFingerCnt.Text = CStr(stateInfo(0))
                                        Case 4
                                            lblPswCnt.Text = CStr(stateInfo(0))
                                        Case 5
                                            lblSlogCnt.Text = CStr(stateInfo(0))
                                        Case 6
                                            lblTotRec.Text = CStr(stateInfo(0))
                                        Case 7
                                            lblCardCnt.Text = CStr(stateInfo(0))
                                    End Select
                                Else
                                    df.Dispose()
                                    securD.AxSBXPC.GetLastError(iRet)
                                    lblMessage.Text = ModDev.ErrorPrint(iRet)
                                    bRet = securD.AxSBXPC.EnableDevice(Integer.Parse(strDevCode), -1)
                                    If strBrand.ToUpper = "FACE" Then
                                        axCZKEM1.Disconnect()
                                    Else
                                        securD.AxSBXPC.Disconnect()
                                    End If
                                    securD.Dispose()
                                    Return False
                                End If
                            Next
                            ' Limits the device-info reads. For "S-B20" the loop reads indices 1
                            ' to 4, so the date separator (12) and verification mode (13) are
                            ' never read and their labels keep their earlier text. Other products
                            ' read all 13.
                            If strProduct.ToUpper = "S-B20" Then
                                intUpto = 4
                            Else
                                intUpto = 13
                            End If
                            ' Indices 3 to 11 have empty Cases. They are still requested, and a
                            ' failure on any of them aborts the read.
                            For intInfoValue = 1 To intUpto
                                bRet = securD.AxSBXPC.GetDeviceInfo(Integer.Parse(strDevCode), intInfoValue, stateInfo(0))
                                If bRet = True Then
                                    Select Case intInfoValue
                                        Case 1
                                            lblMaxManager.Text = CStr(stateInfo(0))
                                        Case 2
                                            lblDevId.Text = CStr(stateInfo(0))
                                        Case 3
                                        Case 4
                                        Case 5
                                        Case 6
                                        Case 7
                                        Case 8
                                        Case 9
                                        Case 10
                                        Case 11
                                        Case 12
                                            ' Only Case 12 reaches this test, because VB Case
                                            ' blocks do not fall through. A value of 0 shows "/",
                                            ' 1 shows "-", and any other value leaves the label
                                            ' unchanged.
                                            If stateInfo(0) = 0 Then
                                                lblDateSaprate.Text = "/"
                                            ElseIf stateInfo(0) = 1 Then
                                                lblDateSaprate.Text = "-"
                                            End If
                                        Case 13
                                            ' Verification mode codes 0 to 4 map to the texts
                                            ' below. Any other value leaves the label as it was.
                                            If stateInfo(0) = 0 Then
                                                lblVerifyMod.Text = "FP or Card or PWD"
                                            ElseIf stateInfo(0) = 1 Then
                                                lblVerifyMod.Text = "FP & Card"
                                            ElseIf stateInfo(0) = 2 Then
                                                lblVerifyMod.Text = "FP & PWD"
                                            ElseIf stateInfo(0) = 3 Then
                                                lblVerifyMod.Text = "Card & PWD"
                                            ElseIf stateInfo(0) = 4 Then
                                                lblVerifyMod.Text = "FP & Card & PWD"
                                            End If
                                    End Select
                                Else
                                    ' Here the error text is written after the device has been
                                    ' released, not before as in the status loop. The reads that
                                    ' follow do not affect the code already saved in iRet.
                                    df.Dispose()
                                    Call securD.AxSBXPC.GetLastError(iRet)
                                    bRet = securD.AxSBXPC.EnableDevice(Integer.Parse(strDevCode), -1)
                                    If strBrand.ToUpper = "FACE" Then
                                        axCZKEM1.Disconnect()
                                    Else
                                        securD.AxSBXPC.Disconnect()
                                    End If
                                    securD.Dispose()
                                    lblMessage.Text = ModDev.ErrorPrint(iRet)
                                    Return False
                                End If
                            Next
                            ' Same serial handling as the FP_CLOCK branch: the strDevSerial field,
                            ' or NA when the call fails.
                            If securD.AxSBXPC.GetSerialNumber(Integer.Parse(strDevCode), strDevSerial) = True Then
                                txt_DevSno.Text = strDevSerial.ToString()
                            Else
                                txt_DevSno.Text = "NA"
                            End If
                            ' EnableDevice with -1 undoes the call with 0 made before the reads.
                            ' The connection is then closed and the hosting form disposed before
                            ' the progress window goes and True is returned.
                            bRet = securD.AxSBXPC.EnableDevice(Integer.Parse(strDevCode), -1)
                            If strBrand.ToUpper = "FACE" Then
                                axCZKEM1.Disconnect()
                            Else
                                securD.AxSBXPC.Disconnect()
                            End If
                            securD.Dispose()
                            df.Dispose()
                            Return True
                        End If
                    End If
                ElseIf ((strBrand = "Cloud") Or (strBrand = "Face With Temperature")) And strUniqueId.Length > 0 Then
                    securD = New frmDeviceSdk
                    securD.AxSBXPC.DotNET()
                    Dim intret As Boolean = ModDev.Connect_SecurEye(securD.AxSBXPC, strUniqueId, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand)
                    If intret = False Then
                        securD.Dispose()
                        df.Dispose()
                        Return False
                    ElseIf intret = True Then
                        Dim bRet As Boolean
                        ' The steps match the Standard branch, but the device number is
                        ' intDeviceCode throughout, including in the release calls on each failure
                        ' path.
                        bRet = securD.AxSBXPC.EnableDevice(intDeviceCode, 0)
                        If bRet = False Then
                            lblMessage.Text = strDevCode
                            df.Dispose()
                            If strBrand.ToUpper = "FACE" Then
                                axCZKEM1.Disconnect()
                            Else
                                securD.AxSBXPC.Disconnect()
                            End If
                            securD.Dispose()
                            Return False
                        Else
                            For intStatusPara = 1 To 7
                                bRet = securD.AxSBXPC.GetDeviceStatus(intDeviceCode, intStatusPara, stateInfo(0))
                                If bRet = True Then
                                    Select Case intStatusPara
                                        Case 1
                                            lblManagerCnt.Text = CStr(stateInfo(0))
                                        Case 2
                                            lblUserCnt.Text = CStr(stateInfo(0))
                                        Case 3
                                            lblFingerCnt.Text = CStr(stateInfo(0))
                                        Case 4
                                            lblPswCnt.Text = CStr(stateInfo(0))
                                        Case 5
                                            lblSlogCnt.Text = CStr(stateInfo(0))
                                        Case 6
                                            lblTotRec.Text = CStr(stateInfo(0))
                                        Case 7
                                            lblCardCnt.Text = CStr(stateInfo(0))
                                    End Select
                                Else
                                    df.Dispose()
                                    securD.AxSBXPC.GetLastError(iRet)
                                    lblMessage.Text = ModDev.ErrorPrint(iRet)
                                    bRet = securD.AxSBXPC.EnableDevice(intDeviceCode, -1)
                                    If strBrand.ToUpper = "FACE" Then
                                        axCZKEM1.Disconnect()
                                    Else
                                        securD.AxSBXPC.Disconnect()
                                    End If
                                    securD.Dispose()
                                    Return False
                                End If
                            Next
                            ' Only info indices 1 and 2 are read here, for manager capacity and
                            ' device ID. Indices 3 to 11 are skipped entirely, so a failure on
                            ' them cannot abort this branch.
                            For intInfoValue = 1 To 2
                                bRet = securD.AxSBXPC.GetDeviceInfo(intDeviceCode, intInfoValue, stateInfo(0))
                                If bRet = True Then
                                    Select Case intInfoValue
                                        Case 1
                                            lblMaxManager.Text = CStr(stateInfo(0))
                                        Case 2
                                            lblDevId.Text = CStr(stateInfo(0))
                                        Case 3
                                        Case 4
                                        Case 5
                                        Case 6
                                        Case 7
                                        Case 8
                                        Case 9
                                        Case 10
                                        Case 11
                                        Case 12
                                            If stateInfo(0) = 0 Then
                                                lblDateSaprate.Text = "/"
                                            ElseIf stateInfo(0) = 1 Then
                                                lblDateSaprate.Text = "-"
                                            End If
                                        Case 13
                                            If stateInfo(0) = 0 Then
                                                lblVerifyMod.Text = "FP or Card or PWD"
                                            ElseIf stateInfo(0) = 1 Then
                                                lblVerifyMod.Text = "FP & Card"
                                            ElseIf stateInfo(0) = 2 Then
                                                lblVerifyMod.Text = "FP & PWD"
                                            ElseIf stateInfo(0) = 3 Then
                                                lblVerifyMod.Text = "Card & PWD"
                                            ElseIf stateInfo(0) = 4 Then
                                                lblVerifyMod.Text = "FP & Card & PWD"
                                            End If
                                    End Select
                                Else
                                    df.Dispose()
                                    Call securD.AxSBXPC.GetLastError(iRet)
                                    bRet = securD.AxSBXPC.EnableDevice(intDeviceCode, -1)
                                    If strBrand.ToUpper = "FACE" Then
                                        axCZKEM1.Disconnect()
                                    Else
                                        securD.AxSBXPC.Disconnect()
                                    End If
                                    securD.Dispose()
                                    lblMessage.Text = ModDev.ErrorPrint(iRet)
                                    Return False
                                End If
                            Next
                            ' A second loop reads only indices 12 and 13, the date separator and
                            ' verification mode. The Cases for 1 to 11 in this Select cannot be
                            ' reached from this loop.
                            For intInfoValue = 12 To 13
                                bRet = securD.AxSBXPC.GetDeviceInfo(intDeviceCode, intInfoValue, stateInfo(0))
                                If bRet = True Then
                                    Select Case intInfoValue
                                        Case 1
                                            lblMaxManager.Text = CStr(stateInfo(0))
                                        Case 2
                                            lblDevId.Text = CStr(stateInfo(0))
                                        Case 3
                                        Case 4
                                        Case 5
                                        Case 6
                                        Case 7
                                        Case 8
                                        Case 9
                                        Case 10
                                        Case 11
                                        Case 12
                                            If stateInfo(0) = 0 Then
                                                lblDateSaprate.Text = "/"
                                            ElseIf stateInfo(0) = 1 Then
                                                lblDateSaprate.Text = "-"
                                            End If
                                        Case 13
                                            If stateInfo(0) = 0 Then
                                                lblVerifyMod.Text = "FP or Card or PWD"
                                            ElseIf stateInfo(0) = 1 Then
                                                lblVerifyMod.Text = "FP & Card"
                                            ElseIf stateInfo(0) = 2 Then
                                                lblVerifyMod.Text = "FP & PWD"
                                            ElseIf stateInfo(0) = 3 Then
                                                lblVerifyMod.Text = "Card & PWD"
                                            ElseIf stateInfo(0) = 4 Then
                                                lblVerifyMod.Text = "FP & Card & PWD"
                                            End If
                                    End Select
                                Else
                                    df.Dispose()
                                    Call securD.AxSBXPC.GetLastError(iRet)
                                    bRet = securD.AxSBXPC.EnableDevice(intDeviceCode, -1)
                                    If strBrand.ToUpper = "FACE" Then
                                        axCZKEM1.Disconnect()
                                    Else
                                        securD.AxSBXPC.Disconnect()
                                    End If
                                    securD.Dispose()
                                    lblMessage.Text = ModDev.ErrorPrint(iRet)
                                    Return False
                                End If
                            Next
                            ' The serial number is read with intDeviceCode, and NA is shown when
                            ' the call fails.
                            If securD.AxSBXPC.GetSerialNumber(intDeviceCode, strDevSerial) = True Then
                                txt_DevSno.Text = strDevSerial.ToString()
                            Else
                                txt_DevSno.Text = "NA"
                            End If
                            bRet = securD.AxSBXPC.EnableDevice(intDeviceCode, -1)
                            If strBrand.ToUpper = "FACE" Then
                                axCZKEM1.Disconnect()
                            Else
                                securD.AxSBXPC.Disconnect()
                            End If
                            securD.Dispose()
                            df.Dispose()
                            Return True
                        End If
                    End If
                ElseIf strBrand = "Face" And strCommunication = "NETWORK" Then
                    If strProduct = "S-FB5K" Then
                        ' Whether or not the connection succeeds, no device values are read. After
                        ' success axCZKEM1 is disconnected and Exit Function returns False. After
                        ' failure control reaches the Dispose below and the function also returns
                        ' False.
                        Dim intret As Boolean = ModDev.Connect_Zkeeper(strCommunication, strIpAddress, intPortNum)
                        If intret = False Then

                        ElseIf intret = True Then
                            axCZKEM1.Disconnect()
                            df.Dispose()
                            Exit Function
                        End If
                    ElseIf (strProduct = "S-F1k") Or (strProduct = "S-F2k") Then

                    End If
                End If
                ' Reached by the Face branch and by any product and brand pairing that matched no
                ' branch. The progress window is released, and the function returns False.
                df.Dispose()
            Else
                MessageBox.Show("Offline device could not perform operation...!", "Device is offline.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            ' Releases everything that may still be open. securD is set only in the AxSBXPC
            ' branches, so other branches skip the device cleanup.
            df.Dispose()
            If securD IsNot Nothing Then
                ' The device number is chosen the way the branches did: intDeviceCode when a
                ' unique ID is present, otherwise strDevCode. TryParse is used so that a
                ' non-numeric code, which may itself have caused the exception, does not throw
                ' again here.
                If strUniqueId.Length > 0 Then
                    securD.AxSBXPC.EnableDevice(intDeviceCode, -1)
                ElseIf Integer.TryParse(strDevCode, intRetVal) Then
                    securD.AxSBXPC.EnableDevice(intRetVal, -1)
                End If
                securD.AxSBXPC.Disconnect()
                securD.Dispose()
            End If
            ' Every exception ends with the error shown to the user and False returned, and the
            ' labels may be partly filled.
            Call ShowErrorMessage(ex)
            Return False
        End Try
    End Function
End Class
