' Connects to fingerprint terminals through two native interfaces, the FK_ calls and the H_Bio
' wrapper, and copies what they hold into ADO.NET tables for the UI. The connect functions choose
' USB, serial or network by the communication type text and report the outcome as a Boolean; the
' Pelvivel FK_ connect calls count a positive result as success, while the H_Bio calls count zero.
' DelAdmin_Hseries opens its own H_Bio session, turns each user's card, password and finger slots
' into rows of a permission table, then closes the port. The two backup functions need a session
' already open for the handle they are given; they disable the device while they walk its enrol
' list and enable it again after a complete walk. Shared state lives in H_Bio's static members,
' ModDev.mActiveDevice and the TCP server's client grid.
Imports CustomGridView
Imports BCLWeldaRo
Imports System.Math
Imports System.Net.Mail

Imports ADODB
Imports System.Net
Imports System.Net.Sockets
Imports System.Management
Imports System.Data.OleDb
Imports System.Runtime.InteropServices


Partial Module ModDev
    ''' <summary>
    ''' Lists the users on an H-series device as rows of Ds_Permission's first table and returns
    ''' that same DataSet with the rows added. A user yields one row for a non-zero card ID, one for
    ''' a non-zero password and one per MbIndex slot above zero, so a user with a card and two
    ''' fingers adds three rows. Names and branch come from dsEnrolls matched on CardNo against the
    ''' device user ID; unmatched users get code "0", name "NA" and an empty location.
    ''' </summary>
    Public Function DelAdmin_Hseries(ByVal dgvDisp As CustomGridView.CustomGridView.CustomGridView, ByVal lngDeviceCode As Long, ByVal strIpAddress As String, ByVal strCommunicationType As String, ByVal intPortNum As Integer, ByVal intPassword As UInteger, ByVal intCommPort As Integer, ByVal intbaudRate As Integer, ByVal strBrandNm As String, ByVal strProduct As String, ByVal dsEnrolls As DataSet, ByVal Ds_Permission As DataSet, ByVal strDbType As String) As DataSet
        Dim intReturn As Integer = 0
        Dim i As UShort = 0
        Dim user As H_Bio.SyFingerTemplate
        Dim intEmpCode As Integer
        Dim dtrowper As DataRow() = Nothing
        ' The busy cursor and DoEvents let the form repaint before the blocking connect.
        Cursor.Current = Cursors.WaitCursor
        Application.DoEvents()
        Dim strEmpId As String, strEmpName As String, strCardId As String, strLocation As String, strPermi As String
        If Connect_HSeries(lngDeviceCode, strIpAddress, strCommunicationType, intPortNum, intPassword, intCommPort, intbaudRate, strBrandNm, strProduct) = True Then
            ' CmdGetCount writes the user count into i and reports success as 0; a count of zero
            ' skips the read entirely.
            intReturn = H_Bio.CmdGetCount(i)
            If i > 0 And intReturn = 0 Then
                ' VB array bounds are inclusive, so dwUsers(i) holds i+1 entries: with 5 users,
                ' indices 0 to 4 are for IDs and index 5 is the extra slot zeroed by Array.Clear.
                Dim dwUsers(i) As UShort
                Array.Clear(dwUsers, 0, dwUsers.Length)
                ' dwUsers(0) is passed by reference as the start of the buffer, with i as the
                ' number of IDs to return.
                intReturn = H_Bio.CmdGetAllValidUserID(dwUsers(0), i)
                ' One SyUserInfoExt is reused for every user and filled by CmdGetUserInfo on each
                ' pass.
                Dim user1 As H_Bio.SyUserInfoExt = New H_Bio.SyUserInfoExt
                Dim j As Integer = 1, intIdx As Integer, dw As UShort
                Dim TRow As DataRow, Trow1 As DataRow, Trow2 As DataRow
                ' The loop runs to i inclusive, so it reaches the zeroed extra slot; the dw = 0
                ' test at the bottom ends the walk there or at any earlier zero ID.
                For intIdx = 0 To i
                    If dwUsers(intIdx) >= 0 Then
                            dw = dwUsers(intIdx)
                    End If

                    If dwUsers(intIdx) < 0 Then
                            dw = 65536 + dwUsers(intIdx)
                    End If

                    ' IDs 0 and 65535 are not queried; 65535 lets the loop continue to the next
                    ' ID, while 0 ends it below.
                    If dw < 65535 And dw > 0 Then

                        intReturn = H_Bio.CmdGetUserInfo(user1, dw)
                        ' A failed lookup skips the user without adding rows.
                        If intReturn <> 0 Then Continue For
                            If user1.dwCardID <> 0 Then
                                ' The filter compares CardNo as text with the device user ID, e.g.
                                ' dw 123 gives CardNo='123'; only the first matching row is used,
                                ' and the filter stays set on dsEnrolls' default view after
                                ' return.
                                dsEnrolls.Tables(0).DefaultView.RowFilter = "CardNo='" & dw & "'"
                                If (dsEnrolls.Tables(0).DefaultView.ToTable.Rows.Count > 0) Then
                                    intEmpCode = dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0)("employee_id")
                                    strEmpId = dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0)("Employee Code").ToString
                                    strCardId = dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0)("CardNo").ToString
                                    strEmpName = dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0)("Employee Name").ToString
                                    strPermi = dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0)("dev_admin").ToString
                                    strLocation = dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0)("Branch").ToString
                                Else
                                    intEmpCode = 0
                                    strEmpId = "0"
                                    strCardId = dw.ToString
                                    strEmpName = "NA"
                                    strLocation = ""

                                End If
                                ' chk starts at 0, and the role text comes from the device's
                                ' sUserType (above 0 gives ADMIN), not from dsEnrolls' dev_admin
                                ' value.
                                Trow = Ds_Permission.Tables(0).NewRow
                                Trow("chk") = 0
                                Trow("Employee_Code") = strEmpId
                                Trow("Name") = strEmpName
                                Trow("card_no") = strCardId
                                Trow("Location") = strLocation
                                If Convert.ToInt16(user1.sUserInfo.sUserType) > 0 Then
                                    Trow("dev_admin") = "ADMIN"
                                Else
                                    Trow("dev_admin") = "USER"
                                End If


                                Ds_Permission.Tables(0).Rows.Add(Trow)
                                ' Refreshing after each row redraws dgvDisp while the loop is
                                ' still running.
                                dgvDisp.Refresh()
                            End If
                            ' The password is checked independently of the card, so a user with
                            ' both adds two rows with the same details.
                            If user1.dwPws <> 0 Then
                                dsEnrolls.Tables(0).DefaultView.RowFilter = "CardNo='" & dw & "'"
                                If (dsEnrolls.Tables(0).DefaultView.ToTable.Rows.Count > 0) Then
                                    intEmpCode = dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0)("employee_id")
                                    strEmpId = dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0)("Employee Code").ToString
                                    strCardId = dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0)("CardNo").ToString
                                    strEmpName = dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0)("Employee Name").ToString
                                    strPermi = dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0)("dev_admin").ToString
                                    strLocation = dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0)("Branch").ToString
                                Else
                                    intEmpCode = 0
                                    strEmpId = "0"
                                    strCardId = dw.ToString
                                    strEmpName = "NA"
                                    strLocation = ""

                                End If
                                Trow1 = Ds_Permission.Tables(0).NewRow
                                Trow1("chk") = 0
                                Trow1("Employee_Code") = strEmpId
                                Trow1("Name") = strEmpName
                                Trow1("card_no") = strCardId
                                Trow1("Location") = strLocation
                                If Convert.ToInt16(user1.sUserInfo.sUserType) > 0 Then
                                    Trow1("dev_admin") = "ADMIN"
                                Else
                                    Trow1("dev_admin") = "USER"
                                End If
                                Ds_Permission.Tables(0).Rows.Add(Trow1)
                                dgvDisp.Refresh()
                            End If
                        ' MbIndex slots 0 to 4 are checked, one row for each slot above zero.
                        For dw1 As Integer = 0 To 4
                            If user1.sUserInfo.MbIndex(dw1) > 0 Then
                                dsEnrolls.Tables(0).DefaultView.RowFilter = "CardNo='" & dw & "'"
                                If (dsEnrolls.Tables(0).DefaultView.ToTable.Rows.Count > 0) Then
                                    intEmpCode = dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0)("employee_id")
                                    strEmpId = dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0)("Employee Code").ToString
                                    strCardId = dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0)("CardNo").ToString
                                    strEmpName = dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0)("Employee Name").ToString
                                    strPermi = dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0)("dev_admin").ToString
                                    strLocation = dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0)("Branch").ToString
                                Else
                                    intEmpCode = 0
                                    strEmpId = "0"
                                    strCardId = dw.ToString
                                    strEmpName = "NA"
                                    strLocation = ""

                                End If
                                Trow2 = Ds_Permission.Tables(0).NewRow
                                Trow2("chk") = 0
                                Trow2("Employee_Code") = strEmpId
                                Trow2("Name") = strEmpName
                                Trow2("card_no") = strCardId
                                Trow2("Location") = strLocation
                                If Convert.ToInt16(user1.sUserInfo.sUserType) > 0 Then
                                    Trow2("dev_admin") = "ADMIN"
                                Else
                                    Trow2("dev_admin") = "USER"
                                End If
                                Ds_Permission.Tables(0).Rows.Add(Trow2)
                                dgvDisp.Refresh()
                            End If
                        Next
                        j += 1

                    End If

                    ' A zero ID ends the walk; users skipped by Continue For bypass this check and
                    ' the DoEvents call.
                    If dw = 0 Then Exit For
                    Application.DoEvents()
                Next intIdx
            End If
        End If
        Cursor.Current = Cursors.Default
        ' CloseCom runs whether or not Connect_HSeries succeeded.
        H_Bio.CloseCom()
        Return Ds_Permission

    End Function
    ''' <summary>
    ''' Opens a Pelvivel device over USB, serial or network. For network, a socket already accepted
    ''' by the local TCP server is reused when its grid row matches the device code.
    ''' </summary>
    Public Function Connect_PelvivelLocalAndRemote(ByRef mTcpList As List(Of TcpClient), ByVal lngDeviceCode As Long, ByVal strIpAddress As String, ByVal strCommunicationType As String, ByVal intPortNum As Integer, ByVal intPassword As UInteger,
                        ByVal intCommPort As Integer, ByVal intbaudRate As Integer, ByVal strBrandNm As String, ByVal intLic As Integer, ByVal blnModem As Boolean) As Boolean
        ' A positive ReturnValue from any FK_ connect call means success; it stays 0 for an
        ' unknown communication type, which yields False.
        Dim ReturnValue As Integer = 0
        ' strModm and lgTimeOut reach the serial call only; fgTCP 5000 is passed to both the
        ' serial and network calls.
        Dim strModm As String = "801", lgTimeOut As Long = 20, fgTCP As Long = 5000, intTncn As Integer = 0
        Dim objTcpClient As IPEndPoint
        Dim blnIsTrue As Boolean = False
        Dim blnIsfirst As Boolean = True
        Try

            ' The grid is scanned last row first, and the first row whose device code column
            ' (SubItems 3) equals lngDeviceCode wins; its port column (SubItems 2) replaces
            ' intPortNum. blnIsfirst is never cleared, so the IP column (SubItems 1) is not
            ' compared.
            If MdlGeneral.ServerClient.TcpList.Count > 0 Then
                If TcpServerClient.GridClientView.Items.Count > 0 Then
                    For intTncn = TcpServerClient.GridClientView.Items.Count - 1 To 0 Step -1
                        If blnIsfirst Then

                            If TcpServerClient.GridClientView.Items(intTncn).SubItems(3).Text = lngDeviceCode Then
                                intPortNum = CInt(TcpServerClient.GridClientView.Items(intTncn).SubItems(2).Text)
                                blnIsTrue = True
                                ' mActiveDevice is set to the IP text followed directly by the
                                ' device code, with no separator.
                                ModDev.mActiveDevice = strIpAddress & lngDeviceCode
                                ' Exit For keeps intTncn at the matched row, which the NETWORK
                                ' branch uses as an index into mTcpList, so grid rows and list
                                ' entries must share order. Without a match the loop ends with
                                ' intTncn at -1 and blnIsTrue False.
                                Exit For
                            End If
                        Else
                            If TcpServerClient.GridClientView.Items(intTncn).SubItems(1).Text = strIpAddress And TcpServerClient.GridClientView.Items(intTncn).SubItems(3).Text = lngDeviceCode Then
                                intPortNum = CInt(TcpServerClient.GridClientView.Items(intTncn).SubItems(2).Text)
                                blnIsTrue = True
                                ModDev.mActiveDevice = strIpAddress & lngDeviceCode
                                Exit For
                            End If
                        End If

                    Next
                End If

            End If
            Select Case strCommunicationType.ToUpper
                Case "USB"
                    ReturnValue = FK_ConnectUSB(lngDeviceCode, intLic)
                Case "COMM PORT"
                    ' Without a modem the serial call gets an empty modem string and a zero
                    ' timeout; with one it keeps "801" and 20.
                    If blnModem Then
                        If lgTimeOut < 10 And lgTimeOut > 60 Then

                            lgTimeOut = 10
                        End If
                    Else
                        strModm = ""
                        lgTimeOut = 0
                    End If
                    ReturnValue = FK_ConnectComm(lngDeviceCode, intCommPort, intbaudRate, strModm, lgTimeOut, intLic, fgTCP)
                Case "NETWORK"
                    ' A matched, still-connected accepted socket is reused by passing its handle
                    ' to FK_ConnectNet_CS; a matched but disconnected socket returns False without
                    ' a fresh attempt. With no match the device is dialled directly through
                    ' FK_ConnectNet.
                    If MdlGeneral.ServerClient.TcpList.Count > 0 And blnIsTrue Then
                        If mTcpList(intTncn).Connected Then
                            lngDeviceCode = lngDeviceCode
                            objTcpClient = CType(mTcpList(intTncn).Client.RemoteEndPoint, IPEndPoint)
                            ReturnValue = FK_ConnectNet_CS(lngDeviceCode, mTcpList(intTncn).Client.Handle, strIpAddress, intPortNum, fgTCP, 0, intPassword, intLic)
                        Else
                            ReturnValue = 0
                        End If
                    Else
                        ReturnValue = FK_ConnectNet(lngDeviceCode, strIpAddress, intPortNum, fgTCP, 0, intPassword, intLic)


                    End If
            End Select

            If ReturnValue > 0 Then Return True Else Return False
        Catch ex As Exception
            ' After an exception the function falls off its end and returns False, the Boolean
            ' default.
            ShowErrorMessage(ex)
        End Try
    End Function


    ''' <summary>
    ''' Reports the connection status stored in the database rather than asking the device: a
    ''' con_status above 0 in the first FRMDEVICECONSTATUS row for strUniqueId gives True; no row, a
    ''' value of 0 or an exception gives False.
    ''' </summary>
    Public Function Connect_PelvivelLocalAndRemote(ByVal strUniqueId As String, ByVal strDbtype As String) As Boolean
        Try
            Dim dtTable As DataTable, iconnstatus As Integer = 0
            Using objDevice As New BCLWeldaRo.BCLCommonMaster(G_ConString, "FRMDEVICECONSTATUS", strDbtype, 1)
                dtTable = objDevice.GetMaster(strUniqueId, strDbtype).Tables(0)
                If dtTable.Rows.Count > 0 Then iconnstatus = Convert.ToInt16(dtTable.Rows(0).Item("con_status"))
            End Using

            If iconnstatus > 0 Then Return True Else Return False
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Function

    ''' <summary>
    ''' Opens an H_Bio session and confirms it with CmdTestConn2Device. The device number, IP bytes
    ''' and port are written into H_Bio's shared devInfoArray for every communication type, though
    ''' only the network branch marshals it. A failure shows a retry message; an exception returns
    ''' False without that message.
    ''' </summary>
    Public Function Connect_Sylvia(ByVal lngDeviceCode As Long, ByVal strIpAddress As String, ByVal strCommunicationType As String,
                                  ByVal intPortNum As Integer, ByVal intPassword As UInteger, ByVal intCommPort As Integer, ByVal intbaudRate As Integer,
                                  ByVal strBrandNm As String, ByVal blnModem As Boolean, ByVal strProduct As String) As Boolean
        Try
            Dim ReturnValue As Integer = 1
            Dim strModm As String = "801", lgTimeOut As Long = 20, fgTCP As Long = 5000
            Dim iIsTCP As Boolean

            Dim sTCPDesc As UInteger, iBaudRate As Integer

            Dim tTCPPort As String, iWorkCode As UInteger
            Dim iret As Integer
            Dim sStrSize As Integer
            sStrSize = Marshal.SizeOf(H_Bio.devInfoArray)

            iIsTCP = True

            H_Bio.gEquNo = lngDeviceCode
            H_Bio.devInfoArray.IsTCP = 1

            H_Bio.devInfoArray.port = CInt(Trim$(intPortNum))
            ' ReDim with bound 3 gives four bytes, one per IPv4 octet, for pubIPAddrToByteArray to
            ' fill.
            ReDim H_Bio.devInfoArray.IpAddr(3)
            iret = H_Bio.pubIPAddrToByteArray(strIpAddress, H_Bio.devInfoArray.IpAddr)

            ' A zero password is sent as the all-bits-set work code &HFFFFFFFF; any other value is
            ' sent as is. Values above Int32.MaxValue overflow CInt, land in the Catch and return
            ' False.
            If CInt(Trim$(intPassword)) = 0 Then
                iWorkCode = &HFFFFFFFFUI
            Else
                iWorkCode = CInt(Trim$(intPassword))
            End If

            ' -1 remains the result for an unrecognised communication type, so that case fails.
            ReturnValue = -1
            Select Case strCommunicationType.ToUpper
                Case "USB"
                    tTCPPort = "Finger Module USB Device"
                    sTCPDesc = &HFFFFFFFFUI
                    ReturnValue = H_Bio.CmdOpenDeviceByUsb(tTCPPort, lngDeviceCode, sTCPDesc, 0)
                    If ReturnValue = 0 Then
                        ReturnValue = H_Bio.CmdTestConn2Device
                    End If

                Case "COMM PORT"
                    ' The port text is intCommPort plus one, e.g. 0 opens "1" and 2 opens "3"; a
                    ' result of "0" (input -1) is raised to "1".
                    tTCPPort = intCommPort + 1
                    If tTCPPort = "0" Then tTCPPort = "1"
                    iBaudRate = intbaudRate
                    ' A baud rate of 0 falls back to 57600.
                    If iBaudRate = 0 Then iBaudRate = 57600
                    ' Closing first releases any port an earlier H_Bio session left open before
                    ' reopening.
                    H_Bio.CloseCom()
                    ' OpenCom's result is negated, then mapped to this branch's 0-means-success
                    ' code: a negated value above 0 becomes 0, anything else becomes 1. If OpenCom
                    ' yields a Boolean, True converts to -1, negates to 1 and ends as 0.
                    ReturnValue = -CInt(H_Bio.OpenCom(tTCPPort, lngDeviceCode, iBaudRate))
                    If ReturnValue > 0 Then ReturnValue = 0 Else ReturnValue = 1
                    If ReturnValue = 0 Then
                        ReturnValue = H_Bio.CmdTestConn2Device
                    End If
                Case "NETWORK"
                    Dim objDEVINFO As IntPtr
                    ' The structure is copied into unmanaged memory for the native call and freed
                    ' in Finally whether or not CmdOpenDevice throws; fDeleteOld is False because
                    ' the block is fresh.
                    objDEVINFO = Marshal.AllocHGlobal(Marshal.SizeOf(H_Bio.devInfoArray))
                    Try
                        Marshal.StructureToPtr(H_Bio.devInfoArray, objDEVINFO, False)
                        ' iIsTCP is set True above, so mode 3 is the one used.
                        If iIsTCP Then
                            ReturnValue = H_Bio.CmdOpenDevice(3, objDEVINFO, lngDeviceCode, iWorkCode, 0)
                        Else
                            ReturnValue = H_Bio.CmdOpenDevice(2, objDEVINFO, lngDeviceCode, iWorkCode, 0)
                        End If
                    Finally
                        Marshal.FreeHGlobal(objDEVINFO)
                    End Try
                    If ReturnValue = 0 Then
                        ReturnValue = H_Bio.CmdTestConn2Device
                    End If
            End Select

            ' Unlike the Pelvivel calls, 0 means success here. Each branch reaches 0 only after
            ' CmdTestConn2Device also returns 0.
            If ReturnValue = 0 Then
                Return True
            Else
                ' Any nonzero result, including -1 for an unknown type, shows this prompt.
                MsgBox("Wait a moment and try again ", MsgBoxStyle.Exclamation)
                Return False
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Function

    ''' <summary>
    ''' Reads every enrolled template from a Pelvivel device and appends one row per template to
    ''' dbEnrollTble. Returns Nothing when the device cannot be disabled or the user list cannot be
    ''' read.
    ''' </summary>
    Public Function Backup_PelviVel(ByVal dbEnrollTble As DataTable, ByVal intDevId As Integer, ByVal intDevStat As Integer, Optional ByVal strDbType As String = "SQL") As DataTable
        ' Upper bound 20079 gives 20080 bytes, exactly the largest copy below (backup number 12).
        Dim FingerData(20000 + 79) As Byte, FPTempData As Byte()
        Dim drnew As DataRow, intEnrollNo As Integer, intBackupupNo As Integer
        Dim intEnableFlag As Integer, intPrivilige As Integer
        Dim inttblFlag As Boolean
        Dim intFlag As Integer = 0
        Dim dtCheck As DataSet
        Dim strName As String
        Dim strTmpFgBuffer() As Byte
        Dim intSizeofData As Long
        Try
            Application.DoEvents()
            ' The device is disabled for the whole read; any result other than 1 skips the backup
            ' and returns Nothing.
            intFlag = FK_EnableDevice(intDevStat, 0)
            If intFlag = 1 Then
                ' ReadAllUserID loads the list that FK_GetAllUserID then walks; if it fails, the
                ' device is enabled again and Nothing is returned.
                intFlag = FK_ReadAllUserID(intDevStat)
                If intFlag <> 1 Then
                    FK_EnableDevice(intDevStat, 1)
                    Exit Function
                End If
                dtCheck = New DataSet
                ' The employee list is loaded once and reused for every enrol entry.
                Using clsDevice As New BCLDevice(G_ConString, 0, strDbType)
                    dtCheck = clsDevice.GetDeviceEmployee(strDbType)
                End Using
                Cursor.Current = Cursors.WaitCursor
                inttblFlag = True
                Do
                    ' Each call yields the next enrol entry; -7 marks the end of the list, and
                    ' every other non-1 code also stops the walk, after which the collected table
                    ' is returned.
                    intFlag = FK_GetAllUserID(intDevStat, intEnrollNo, intBackupupNo, intPrivilige, intEnableFlag)
                    If intFlag <> 1 Then
                        If intFlag = -7 Then
                            intFlag = 1
                        End If
                        Exit Do
                    End If

                    ' 1 means data was read; -6 moves to the next backup number for the same user
                    ' and retries, e.g. 3 then 4; any other code abandons this entry without
                    ' adding a row.
                    While True
                        intFlag = FK_GetEnrollData(intDevStat, intEnrollNo, intBackupupNo, intPrivilige, FingerData, intSizeofData)
                        If intFlag = 1 Then Exit While
                        If intFlag <> -6 Then Continue Do
                        intBackupupNo += 1
                    End While
                    ' The employee name is looked up by CardNo as text; the filter is left set on
                    ' dtCheck's default view.
                    dtCheck.Tables(0).DefaultView.RowFilter = "CardNo='" & intEnrollNo & "'"
                    If (dtCheck.Tables(0).DefaultView.ToTable.Rows.Count > 0) Then
                        strName = dtCheck.Tables(0).DefaultView.ToTable.Rows(0).Item("Employee Name").ToString
                    Else
                        strName = "NA"
                    End If
                    drnew = dbEnrollTble.NewRow()
                    drnew("Device_Id") = intDevId
                    drnew("Enroll_No") = intEnrollNo
                    drnew("Finger_No") = intBackupupNo
                    drnew("Privilige") = intPrivilige

                    ' The copy length depends on the backup number: 10 or 11 gives 40 bytes, 0 to
                    ' 9 gives 1680 bytes passed through ConvFpDataToSaveInDbForCompatibility, 12
                    ' gives 20080 and 20 gives 3080; any other number leaves FP_Data unset.
                    If (intBackupupNo = 10 Or intBackupupNo = 11) Then
                        FPTempData = New Byte(40 - 1) {}
                        Array.Copy(FingerData, FPTempData, 40)
                        drnew("FP_Data") = FPTempData
                    ElseIf (intBackupupNo >= 0 And intBackupupNo <= 9) Then
                        FPTempData = New Byte(1680 - 1) {}
                        strTmpFgBuffer = New Byte(1680 - 1) {}
                        Array.Copy(FingerData, FPTempData, 1680)
                        ConvFpDataToSaveInDbForCompatibility(FPTempData, strTmpFgBuffer)
                        drnew("FP_Data") = strTmpFgBuffer
                    ElseIf (intBackupupNo = 12) Then
                        FPTempData = New Byte(20080 - 1) {}
                        Array.Copy(FingerData, FPTempData, 20080)
                        drnew("FP_Data") = FPTempData
                    ElseIf (intBackupupNo = 20) Then
                        FPTempData = New Byte(3080 - 1) {}
                        Array.Copy(FingerData, FPTempData, 3080)
                        drnew("FP_Data") = FPTempData
                    End If
                    ' Only today's date part is stored; the time is midnight.
                    drnew("Backup_Date") = New Date(Date.Today.Year, Date.Today.Month, Date.Today.Day)

                    dbEnrollTble.Rows.Add(drnew)
                    ' AcceptChanges after each Add marks the new rows, and any pending ones
                    ' already in the table, as Unchanged, so the caller receives them without the
                    ' Added state.
                    dbEnrollTble.AcceptChanges()
                    System.Windows.Forms.Application.DoEvents()
                Loop
                Cursor.Current = Cursors.Default
                System.Windows.Forms.Application.DoEvents()
                FK_EnableDevice(intDevStat, 1)
                Return dbEnrollTble
            End If
        Catch ex As Exception
            ' An exception shows the error, and the function returns Nothing.
            ShowErrorMessage(ex)
        End Try
    End Function
    ''' <summary>
    ''' Follows the same walk as Backup_PelviVel, but with larger templates and with enrolment photos
    ''' for backup numbers 50 and above.
    ''' </summary>
    Public Function Backup_PelviVel_SFB14K(ByVal dbEnrollTble As DataTable, ByVal intDevId As Integer, ByVal intDevStat As Integer, Optional ByVal strDbType As String = "SQL") As DataTable
        ' Upper bound 602370 gives 602371 bytes, room for photo data as well as the 40080-byte
        ' template of number 30.
        Dim FingerData(600000 + 2370) As Byte, FPTempData As Byte()
        Dim drnew As DataRow, intEnrollNo As Integer, intBackupupNo As Integer
        Dim intTemplateNo As Integer, intPrivilige As Integer, intEnableFlag As Integer
        Dim inttblFlag As Boolean
        Dim intFlag As Integer = 0
        Dim dtCheck As DataSet
        Dim strName As String
        Dim strTmpFgBuffer() As Byte
        Dim intSizeofData As Long
        Dim retvalue As Integer
        Dim iImageSize As Integer = 0
        Try
            Application.DoEvents()
            intFlag = FK_EnableDevice(intDevStat, 0)
            If intFlag = 1 Then
                intFlag = FK_ReadAllUserID(intDevStat)
                If intFlag <> 1 Then
                    FK_EnableDevice(intDevStat, 1)
                    Exit Function
                End If
                dtCheck = New DataSet
                Using clsDevice As New BCLDevice(G_ConString, 0, strDbType)
                    dtCheck = clsDevice.GetDeviceEmployee(strDbType)
                End Using
                Cursor.Current = Cursors.WaitCursor
                inttblFlag = True
                Do
                    intFlag = FK_GetAllUserID(intDevStat, intEnrollNo, intBackupupNo, intPrivilige, intEnableFlag)
                    If intFlag <> 1 Then
                        If intFlag = -7 Then
                            intFlag = 1
                        End If
                        Exit Do
                    End If

                    ' intTemplateNo tracks photo reads for this entry: 0 means none yet, 1 means
                    ' the photo call was made, and 2 means it returned -6, after which later
                    ' retries skip it.
                    intTemplateNo = 0
                    While True
                        retvalue = 0
                        iImageSize = 0
                        ' The buffer is cleared on each pass so bytes from an earlier entry or
                        ' attempt do not carry into a shorter copy.
                        Array.Clear(FingerData, 0, FingerData.Length)
                        ' For backup numbers 50 and above, FK_GetEnrollPhoto is called up to
                        ' twice, stopping early only on -6, in which case the image size is taken
                        ' as 20080.
                        If (intBackupupNo >= 50 And intTemplateNo <> 2) Then
                            For i As Integer = 1 To 2
                                retvalue = FK_GetEnrollPhoto(intDevStat, intEnrollNo, FingerData, iImageSize)
                                intTemplateNo = 1
                                If retvalue = -6 Then
                                    intTemplateNo = 2
                                    iImageSize = 20080
                                    Exit For
                                End If

                            Next
                        End If
                        ' GetEnrollData runs only when the photo step returned 0 or -6 (retvalue
                        ' is reset to 0, so numbers below 50 always qualify). Otherwise intFlag
                        ' keeps its last value; on the first pass that is the 1 from
                        ' FK_GetAllUserID, so the entry is recorded with whatever photo size was
                        ' reported.
                        If retvalue = 0 Or retvalue = -6 Then
                            intFlag = FK_GetEnrollData(intDevStat, intEnrollNo, intBackupupNo, intPrivilige, FingerData, intSizeofData)
                        End If
                        If intFlag = 1 Then Exit While
                        If intFlag <> -6 Then Continue Do
                        intBackupupNo += 1

                    End While
                    dtCheck.Tables(0).DefaultView.RowFilter = "CardNo='" & intEnrollNo & "'"
                    If (dtCheck.Tables(0).DefaultView.ToTable.Rows.Count > 0) Then
                        strName = dtCheck.Tables(0).DefaultView.ToTable.Rows(0).Item("Employee Name").ToString
                    Else
                        strName = "NA"
                    End If
                    drnew = dbEnrollTble.NewRow()
                    drnew("Device_Id") = intDevId
                    drnew("Enroll_No") = intEnrollNo
                    drnew("Finger_No") = intBackupupNo
                    drnew("Privilige") = intPrivilige

                    If (intBackupupNo = 10 Or intBackupupNo = 11) Then
                        FPTempData = New Byte(40 - 1) {}
                        Array.Copy(FingerData, FPTempData, 40)
                        drnew("FP_Data") = FPTempData
                    ElseIf (intBackupupNo >= 0 And intBackupupNo <= 9) Then
                        FPTempData = New Byte(1680 - 1) {}
                        strTmpFgBuffer = New Byte(1680 - 1) {}
                        Array.Copy(FingerData, FPTempData, 1680)
                        ConvFpDataToSaveInDbForCompatibility(FPTempData, strTmpFgBuffer)
                        drnew("FP_Data") = strTmpFgBuffer
                    ElseIf (intBackupupNo = 12) Then
                        FPTempData = New Byte(20080 - 1) {}
                        Array.Copy(FingerData, FPTempData, 20080)
                        drnew("FP_Data") = FPTempData
                    ElseIf (intBackupupNo = 20) Then
                        FPTempData = New Byte(3080 - 1) {}
                        Array.Copy(FingerData, FPTempData, 3080)
                        drnew("FP_Data") = FPTempData
                    ElseIf (intBackupupNo = 30) Then
                        FPTempData = New Byte(40080 - 1) {}
                        Array.Copy(FingerData, FPTempData, 40080)
                        drnew("FP_Data") = FPTempData
                    ElseIf (intBackupupNo >= 50) Then
                        FPTempData = New Byte(iImageSize - 1) {}
                        drnew("Finger_No") = 50
                        Array.Copy(FingerData, FPTempData, iImageSize)
                        drnew("FP_Data") = FPTempData
                    End If
                    drnew("Backup_Date") = New Date(Date.Today.Year, Date.Today.Month, Date.Today.Day)

                    dbEnrollTble.Rows.Add(drnew)
                    dbEnrollTble.AcceptChanges()
                    System.Windows.Forms.Application.DoEvents()
                Loop
                Cursor.Current = Cursors.Default
                System.Windows.Forms.Application.DoEvents()
                FK_EnableDevice(intDevStat, 1)
                ' Returns the same table that was passed in, now holding the appended rows.
                Return dbEnrollTble
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Function
End Module
