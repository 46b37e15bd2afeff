' Connects to attendance and biometric terminals through several SDKs and backs up their enrolment
' records into a DataTable. The connect routines choose an SDK from the brand, the product, the
' communication type or a P2P flag: the SBXPC control that is passed in, the FP_CLOCK control on
' TimeMain, SBXPCDLL, or zkemkeeper. They report results through module fields: intDeviceCode and
' m_intErrorCode from P2P connects, and axCZKEM1 for ZK units. Backup_Employee assumes the passed
' control already holds an open connection, and it disables, re-enables and disconnects the device
' itself. ShowWorking and HideWorking share objShow, so they are meant to be called as a pair.
Imports System.Data.OleDb
Imports BCLWeldaRo.BCLDevice
Imports System.Net.Sockets
Imports System.Net
Imports System.Runtime.InteropServices
Partial Module ModDev
    ''' <summary>
    ''' Receives the error out-parameter of every ConnectP2p call; Connect turns it into a message
    ''' box through ErrorPrint when a P2P connect fails.
    ''' </summary>
    Public m_intErrorCode As Integer
    ''' <summary>
    ''' Holds the ConnectP2p return value, which is converted to a string and implicitly back to
    ''' Integer; every P2P branch treats a value above 5 as success.
    ''' </summary>
    Public intDeviceCode As Integer
    ''' <summary>
    ''' Replaced by a fresh instance on every Connect_Zkeeper call, so it refers to the most recent
    ''' ZK connection.
    ''' </summary>
    Public axCZKEM1 As zkemkeeper.CZKEM
    Public mActiveDevice As String

    ''' <summary>
    ''' The H-series terminals' texts are read as code page 20936, which the code-pages package
    ''' provides; it is registered before the first device routine runs.
    ''' </summary>
    Sub New()
        System.Text.Encoding.RegisterProvider(System.Text.CodePagesEncodingProvider.Instance)
    End Sub
    ''' <summary>The progress window of ShowWorking, shared by the forms that run device jobs.</summary>
    Private objShow As MyProgress
    ''' <summary>
    ''' Each call creates a new window and overwrites objShow, so HideWorking disposes only the
    ''' window created last.
    ''' </summary>
    Public Sub ShowWorking()
        Try
            objShow = New MyProgress
            objShow.show_data("Working in Progress.......")

        Catch ex As Exception
            ShowErrorMessage(ex)

        End Try
    End Sub

    ''' <summary>
    ''' If ShowWorking has not run, objShow is Nothing and the Dispose call throws; the handler
    ''' passes that exception to ShowErrorMessage.
    ''' </summary>
    Public Sub HideWorking()
        Try
            objShow.Dispose()
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Maps SDK error codes 0 to 8 to their names; any other code, including a negative one, yields
    ''' an empty string. The argument is only read.
    ''' </summary>
    Public Function ErrorPrint(ByRef aErrorCode As Integer) As String
        Select Case aErrorCode
            Case 0
                Return "SUCCESS"
            Case 1
                Return "ERR_COMPORT_ERROR"
            Case 2
                Return "ERR_WRITE_FAIL"
            Case 3
                Return "ERR_READ_FAIL"
            Case 4
                Return "ERR_INVALID_PARAM"
            Case 5
                Return "ERR_NON_CARRYOUT"
            Case 6
                Return "ERR_LOG_END"
            Case 7
                Return "ERR_MEMORY"
            Case 8
                Return "ERR_MULTIUSER"
            Case Else
                Return ""
        End Select
    End Function
    ''' <summary>
    ''' The name is resolved outside the Try block, so a DNS failure propagates to the caller. Only
    ''' the first resolved address is tried, with an IPv4 TCP socket.
    ''' </summary>
    Public Function CheckPortOpen(ByVal hostname As String, ByVal portnum As Integer) As Boolean
        Dim server As IPAddress
        server = Dns.GetHostAddresses(hostname)(0)
        Dim s As Socket = Nothing
        Try
            s = New Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp)
            s.Connect(server, portnum)
            ' If Connect returns without Connected being set, execution falls out of the Try block
            ' and the function returns its default of False.
            If s.Connected Then
                s.Close()
                s = Nothing
                Return True
            End If
        Catch ex As SocketException
            ' 10061 is the Winsock "connection refused" code. Both branches return False, so any
            ' SocketException means closed, while other exception types propagate.
            If ex.ErrorCode = 10061 Then
                Return False
            End If
            Return False
        Finally
            ' On success s was already closed and set to Nothing, so this Close runs only when the
            ' connect attempt failed.
            If s IsNot Nothing Then
                s.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Checks only host reachability by ping, with no port. The result is True only when a network
    ''' is available and the ping succeeds.
    ''' </summary>
    Public Function CheckPortOpen1(ByVal hostname As String) As Boolean
        If My.Computer.Network.IsAvailable = True Then
            If My.Computer.Network.Ping(hostname) = True Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' strXML starts empty and is handed to each XML_Add call on frmDeviceSdk's control in turn;
    ''' the result is whatever those calls leave in it: the request name, a fixed "request" message
    ''' type and the machine ID.
    ''' </summary>
    Public Function MakeXMLCommandHeader(ByVal request As String, ByVal intDevId As Long) As String
        Dim strXML As String = ""
        frmDeviceSdk.AxSBXPC.XML_AddString(strXML, "REQUEST", request)
        frmDeviceSdk.AxSBXPC.XML_AddString(strXML, "MSGTYPE", "request")
        frmDeviceSdk.AxSBXPC.XML_AddInt(strXML, "MachineID", intDevId)
        Return strXML
    End Function
    ''' <summary>
    ''' Routing: the Standard, Picture, Cloud and Face and Finger brands use the passed SBXPC
    ''' control, and only Cloud goes P2P. Face over NETWORK reaches ZK only for product S-FB5K.
    ''' Every other combination, and any exception, returns False.
    ''' </summary>
    Public Function Connect(ByVal AxSBXPC As AxSBXPCLib.AxSBXPC, ByVal strDeviceCode As String, ByVal strIpAddress As String, ByVal strCommunicationType As String, ByVal intPortNum As Integer _
                         , ByVal intPassword As Integer, ByVal intCommPort As Integer, ByVal intbaudRate As Integer, ByVal strBrandNm As String, ByVal strProductNm As String) As Boolean
        Try
            If strBrandNm = "Standard" Or strBrandNm = "Picture" Or strBrandNm = "Cloud" Or strBrandNm = "Face and Finger" Then
                If strBrandNm = "Cloud" Then
                    ' On a result of 5 or below, the stored error code is shown; for example, code
                    ' 3 shows "ERR_READ_FAIL", and a code outside 0–8 shows an empty box.
                    intDeviceCode = Convert.ToString(AxSBXPC.ConnectP2p(strDeviceCode, strIpAddress, intPortNum, intPassword, m_intErrorCode))
                    If intDeviceCode > 5 Then
                        Return True
                    Else
                        MsgBox(ErrorPrint(m_intErrorCode).ToString)
                        Return False
                    End If
                Else
                    ' The type is upper-cased first, so "network" matches. An unlisted type leaves
                    ' the Select without returning and reaches the final Return False.
                    Select Case strCommunicationType.ToUpper
                        Case "USB"
                            ' USB passes port 0 and baud 0. The device code must parse as Int16:
                            ' "1" works, while "70000" overflows, and the exception is caught as a
                            ' False result.
                            Dim blnConnect As Boolean = AxSBXPC.ConnectSerial(Convert.ToInt16(strDeviceCode), 0, 0)
                            If blnConnect = False Then Return False
                            If blnConnect = True Then Return True
                        Case "NETWORK"
                            Dim blnConnect As Boolean = AxSBXPC.ConnectTcpip(Convert.ToInt16(strDeviceCode), strIpAddress, intPortNum, intPassword)
                            If blnConnect = False Then Return False
                            If blnConnect = True Then Return True

                        Case "COMM PORT"
                            Dim blnConnect As Boolean = AxSBXPC.ConnectSerial(Convert.ToInt16(strDeviceCode), intCommPort, intbaudRate)
                            If blnConnect = False Then Return False
                            If blnConnect = True Then Return True
                    End Select
                End If
            ElseIf strBrandNm = "Face" And strCommunicationType = "NETWORK" Then
                If strProductNm = "S-FB5K" Then
                    Dim blnConnect As Boolean = Connect_Zkeeper(strCommunicationType, strIpAddress, intPortNum)
                    If blnConnect = False Then Return False
                    If blnConnect = True Then Return True
                End If

            End If

            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' P2P is chosen for the Cloud or Face With Temperature brands only when the device code is 6
    ''' to 16 characters long. A 4-character Cloud code falls to the communication-type path and
    ''' must then parse as Int16. Failures show no message here, though m_intErrorCode is still set.
    ''' </summary>
    Public Function Connect_SecurEye(ByVal AxSBXPC As AxSBXPCLib.AxSBXPC, ByVal strDeviceCode As String, ByVal strIpAddress As String, ByVal strCommunicationType As String, ByVal intPortNum As Integer _
                         , ByVal intPassword As Integer, ByVal intCommPort As Integer, ByVal intbaudRate As Integer, ByVal strBrandNm As String) As Boolean
        Try
            If (strBrandNm = "Cloud" Or strBrandNm = "Face With Temperature") And Len(strDeviceCode) >= 6 And Len(strDeviceCode) <= 16 Then
                intDeviceCode = Convert.ToString(AxSBXPC.ConnectP2p(strDeviceCode, strIpAddress, intPortNum, intPassword, m_intErrorCode))
                If intDeviceCode > 5 Then
                    Return True
                Else
                    Return False
                End If

            Else
                Select Case strCommunicationType.ToUpper
                    Case "USB"
                        Dim blnConnect As Boolean = AxSBXPC.ConnectSerial(Convert.ToInt16(strDeviceCode), 0, 0)
                        If blnConnect = False Then Return False
                        If blnConnect = True Then Return True
                    Case "NETWORK"

                        Dim blnConnect As Boolean = AxSBXPC.ConnectTcpip(Convert.ToInt16(strDeviceCode), strIpAddress, intPortNum, intPassword)
                        If blnConnect = False Then Return False
                        If blnConnect = True Then Return True

                    Case "COMM PORT"
                        Dim blnConnect As Boolean = AxSBXPC.ConnectSerial(Convert.ToInt16(strDeviceCode), intCommPort, intbaudRate)
                        If blnConnect = False Then Return False
                        If blnConnect = True Then Return True

                End Select
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Uses the FP_CLOCK control on TimeMain: the connection settings are written as control
    ''' properties first, and OpenCommPort then opens with the device code as Int16.
    ''' </summary>
    Public Function Connect_TimmySecurEye(ByVal strDeviceCode As String, ByVal strIpAddress As String, ByVal strCommunicationType As String, ByVal intPortNum As Integer _
                         , ByVal intPassword As Integer, ByVal intCommPort As Integer, ByVal intbaudRate As Integer, ByVal strBrandNm As String) As Boolean
        Try

            Select Case strCommunicationType.ToUpper
                Case "USB"
                    ' IsUSB is set only in this branch; the NETWORK and COMM PORT branches leave
                    ' whatever value the control already holds.
                    TimeMain.AxFP_CLOCK.IsUSB = True
                    Dim blnConnect As Boolean = TimeMain.AxFP_CLOCK.OpenCommPort(Convert.ToInt16(strDeviceCode))
                    If blnConnect = False Then Return False
                    If blnConnect = True Then Return True
                Case "NETWORK"
                    TimeMain.AxFP_CLOCK.SetIPAddress(strIpAddress, intPortNum, intPassword)
                    Dim blnConnect As Boolean = TimeMain.AxFP_CLOCK.OpenCommPort(Convert.ToInt16(strDeviceCode))
                    If blnConnect = False Then Return False
                    If blnConnect = True Then Return True

                Case "COMM PORT"
                    TimeMain.AxFP_CLOCK.Baudrate = intbaudRate
                    TimeMain.AxFP_CLOCK.CommPort = intCommPort
                    Dim blnConnect As Boolean = TimeMain.AxFP_CLOCK.OpenCommPort(Convert.ToInt16(strDeviceCode))
                    If blnConnect = False Then Return False
                    If blnConnect = True Then Return True

            End Select
            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' The caller's IsP2p flag decides the P2P path here instead of the brand or code length, and
    ''' calls go to SBXPCDLL rather than a passed control instance.
    ''' </summary>
    Public Function Connect_SecurEye_Temperature_SB6CB(ByVal strDeviceCode As String, ByVal strIpAddress As String, ByVal strCommunicationType As String, ByVal intPortNum As Integer _
                         , ByVal intPassword As Integer, ByVal intCommPort As Integer, ByVal intbaudRate As Integer, ByVal strBrandNm As String, ByVal IsP2p As Boolean) As Boolean
        Try
            If IsP2p Then
                intDeviceCode = Convert.ToString(SBXPCDLL.ConnectP2p(strDeviceCode, strIpAddress, intPortNum, intPassword, m_intErrorCode))
                If intDeviceCode > 5 Then
                    Return True
                Else
                    Return False
                End If
            Else
                Select Case strCommunicationType.ToUpper
                    Case "USB"

                        Dim blnConnect As Boolean = SBXPCDLL.ConnectSerial(Convert.ToInt16(strDeviceCode), 0, 0)
                        If blnConnect = False Then Return False
                        If blnConnect = True Then Return True
                    Case "NETWORK"
                        Dim blnConnect As Boolean = SBXPCDLL.ConnectTcpip(Convert.ToInt16(strDeviceCode), strIpAddress, intPortNum, intPassword)
                        If blnConnect = False Then Return False
                        If blnConnect = True Then Return True

                    Case "COMM PORT"
                        Dim blnConnect As Boolean = SBXPCDLL.ConnectSerial(Convert.ToInt16(strDeviceCode), intCommPort, intbaudRate)
                        If blnConnect = False Then Return False
                        If blnConnect = True Then Return True

                End Select
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Only a network connect is made; the communication type is not consulted. The created object
    ''' stays in axCZKEM1 for later ZK calls.
    ''' </summary>
    Public Function Connect_Zkeeper(ByVal strCommunicationType As String, ByVal strIpAddress As String, ByVal intPortNum As Integer) As Boolean
        Try

            axCZKEM1 = New zkemkeeper.CZKEM
            Dim blnConnect As Boolean = axCZKEM1.Connect_Net(strIpAddress, intPortNum)
            If blnConnect = False Then Return False
            If blnConnect = True Then Return True

            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Appends to dbEnrollTble one row per new enrolment record and returns the same table. Records
    ''' already present with the same Enroll_No, Device_Id and Finger_No are skipped. The device is
    ''' disabled while reading and disconnected at the end, so the caller must reconnect before
    ''' issuing further commands.
    ''' </summary>
    Public Function Backup_Employee(ByVal AxSBXPC As AxSBXPCLib.AxSBXPC, ByVal dbEnrollTble As DataTable, ByVal intDevId As Integer, Optional ByVal strCloudId As String = "", Optional ByVal blnCloud As Boolean = False, Optional ByVal strDbType As String = "SQL") As DataTable
        ' With this in effect, a failing statement, such as a bad column lookup, is skipped and
        ' execution carries on, so errors do not reach the caller.
        On Error Resume Next
        ' buf1 has 6918 slots for the largest template (6917 values). buf2 has 34586 bytes,
        ' covering index 6916×5+4 = 34584.
        Dim buf1(6917) As Integer
        Dim buf2(34585) As Byte
        Dim inbuf1 As IntPtr
        Dim ret As Boolean
        Dim b, c As Integer
        Dim j As Integer
        Dim strMsg As String = ""
        Dim lngEmpId As Integer
        Dim lngDevId As Integer
        Dim intPassword As Integer
        Dim inBuffHandle As GCHandle
        Dim drEnroll As DataRow
        Dim dsTemp As DataSet
        Dim o2 As Integer
        Dim ErrorCode As Integer
        Dim blnGetFlag As Boolean = False
        ' Pinned so the buffer cannot move while the control writes to its address; the handle is
        ' freed on each return path shown.
        inBuffHandle = GCHandle.Alloc(buf1, GCHandleType.Pinned)
        inbuf1 = inBuffHandle.AddrOfPinnedObject
        lngDevId = intDevId
        Application.DoEvents()
        ' 0 disables the device during the read. If that fails, the table returns unchanged and
        ' the connection stays open.
        ret = AxSBXPC.EnableDevice(lngDevId, 0)
        If ret = False Then
            inBuffHandle.Free()
            Return dbEnrollTble
        End If
        ' On failure, the error code is fetched, and the device is re-enabled with -1 and
        ' disconnected before returning.
        ret = AxSBXPC.ReadAllUserID(lngDevId)
        If ret = False Then
            AxSBXPC.GetLastError(ErrorCode)
            AxSBXPC.EnableDevice(lngDevId, -1)
            AxSBXPC.Disconnect()
            inBuffHandle.Free()
            Return dbEnrollTble
        End If
        dsTemp = New DataSet
        ' The employee list is loaded once before the loop and used only to look up names by card
        ' number.
        Using objBcl As New BCLWeldaRo.BCLDevice(G_ConString, 0, strDbType)
            dsTemp = objBcl.GetDeviceEmployee(strDbType)
        End Using

        Cursor.Current = Cursors.WaitCursor
        blnGetFlag = False
        ret = AxSBXPC.GetAllUserID(lngDevId, lngEmpId, intDevId, c, o2, b)
        ' Each successful GetAllUserID supplies the next enrolment number, index c and privilege
        ' o2; the loop ends when it returns False.
        Do While ret = True
            blnGetFlag = True
            ' Only indexes below 50 are fetched; higher ones go straight to the next ID without
            ' DoEvents.
            If c < 50 Then
                ret = AxSBXPC.GetEnrollData1(lngDevId, lngEmpId, c, o2, inbuf1.ToInt64, intPassword)
                ' A failed fetch adds no row; the record is skipped.
                If ret = False Then
                    blnGetFlag = False
                    strMsg = "GetEnrollData"
                    AxSBXPC.GetLastError(ErrorCode)
                Else
                    ' Cloud backups match Device_Id against strCloudId, others against intDevId. A
                    ' match jumps past the row creation.
                    For Each drEnroll In dbEnrollTble.Rows
                        If blnCloud Then
                            If (drEnroll("Enroll_No") = lngEmpId) And (drEnroll("Device_Id") = strCloudId) And (drEnroll("Finger_No") = c) Then
                                GoTo NextRec
                            End If
                        Else
                            If (drEnroll("Enroll_No") = lngEmpId) And (drEnroll("Device_Id") = intDevId) And (drEnroll("Finger_No") = c) Then
                                strMsg = drEnroll("Enroll_No").ToString()
                                GoTo NextRec
                            End If
                        End If

                    Next
                    strMsg = "NA"
                    ' The filter is rebuilt each pass; for example, number 1024 gives
                    ' CardNo='1024'. The first match supplies the name, otherwise "NA".
                    dsTemp.Tables(0).DefaultView.RowFilter = "CardNo='" & lngEmpId & "'"
                    If dsTemp.Tables(0).DefaultView.ToTable.Rows.Count > 0 Then
                        strMsg = dsTemp.Tables(0).DefaultView.ToTable.Rows(0).Item("Employee Name").ToString
                    Else
                        strMsg = "NA"
                    End If
                    drEnroll = dbEnrollTble.NewRow
                    If blnCloud Then
                        drEnroll("Device_Id") = strCloudId
                    Else
                        drEnroll("Device_Id") = intDevId
                    End If

                    drEnroll("Enroll_No") = lngEmpId
                    drEnroll("Emp_Name") = strMsg
                    drEnroll("Finger_No") = c
                    drEnroll("Privilige") = o2
                    ' Indexes 10, 11 and 15 keep the password from GetEnrollData1 and store no
                    ' FP_Data; 17 stores the large template; any other index below 50 stores the
                    ' short one.
                    If c = 10 Then
                        drEnroll("Password") = intPassword
                    ElseIf c = 15 Then
                        drEnroll("Password") = intPassword
                    ElseIf c = 11 Then
                        drEnroll("Password") = intPassword
                    ElseIf c = 17 Then
                        drEnroll("Password") = 0
                        ' Each integer becomes 5 bytes: a sign flag (1 non-negative, 0 negative,
                        ' with the value made absolute), then 4 big-endian bytes. For example,
                        ' -300 gives 0,0,0,1,44.
                        For j = 0 To 6916
                            buf2(j * 5) = 1
                            If (buf1(j) < 0) Then
                                buf2(j * 5) = 0
                                buf1(j) = Math.Abs(buf1(j))
                            End If
                            buf2(j * 5 + 1) = buf1(j) \ 65536 \ 256
                            buf2(j * 5 + 2) = buf1(j) \ 65536 Mod 256
                            buf2(j * 5 + 3) = buf1(j) \ 256 Mod 256
                            buf2(j * 5 + 4) = buf1(j) Mod 65536 Mod 256
                        Next
                        ' Copies 6917×5 = 34585 bytes into a fresh array, so the row does not
                        ' share buf2, which the next record overwrites.
                        Dim bytetmp(34584) As Byte
                        For j = 0 To 34584
                            bytetmp(j) = buf2(j)
                        Next
                        drEnroll("FP_Data") = bytetmp
                        ' Only the date part is kept; the time is midnight.
                        drEnroll("Backup_Date") = New Date(Date.Today.Year, Date.Today.Month, Date.Today.Day)
                    Else
                        drEnroll("Password") = 0
                        For j = 0 To 353
                            buf2(j * 5) = 1
                            If (buf1(j) < 0) Then
                                buf2(j * 5) = 0
                                buf1(j) = Math.Abs(buf1(j))
                            End If
                            buf2(j * 5 + 1) = buf1(j) \ 65536 \ 256
                            buf2(j * 5 + 2) = buf1(j) \ 65536 Mod 256
                            buf2(j * 5 + 3) = buf1(j) \ 256 Mod 256
                            buf2(j * 5 + 4) = buf1(j) Mod 65536 Mod 256
                        Next
                        ' 354 values × 5 bytes = 1770 bytes for the short template.
                        Dim bytetmp(1769) As Byte
                        For j = 0 To 1769
                            bytetmp(j) = buf2(j)
                        Next
                        drEnroll("FP_Data") = bytetmp
                        drEnroll("Backup_Date") = New Date(Date.Today.Year, Date.Today.Month, Date.Today.Day)
                    End If
                    dbEnrollTble.Rows.Add(drEnroll)
                    ' Committing each added row leaves the table with no pending Added states for
                    ' the caller.
                    dbEnrollTble.AcceptChanges()
                End If
NextRec:
                ' Reached for both new and duplicate records, keeping the UI responsive during
                ' long reads.
                Application.DoEvents()
            End If
            ret = AxSBXPC.GetAllUserID(lngDevId, lngEmpId, intDevId, c, o2, b)
        Loop
        inBuffHandle.Free()
        ret = False
        Cursor.Current = Cursors.Default
        Application.DoEvents()
        ' -1 re-enables the device, which was disabled at the start; the disconnect then closes
        ' the control's connection.
        AxSBXPC.EnableDevice(lngDevId, -1)
        AxSBXPC.Disconnect()
        Return dbEnrollTble

    End Function

End Module
