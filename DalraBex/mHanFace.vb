' Talks to face-recognition terminals through the native HwDev library by sending text commands
' and reading text replies. GetDeviceInfo builds the connection descriptor. The managed
' HwDev_Execute overload copies a command into unmanaged global memory, calls the native entry
' point, turns the reply pointer into a string and releases it. The other public functions build
' one or more commands on top of that: a connectivity probe, log download to a file, face backup
' into a DataTable, face restore, name upload with failed rows collected, and admin reset. Most
' judge success from the reply text through CommonFun.isCmdExecSuccess rather than from the native
' return code.
Imports System.IO
Imports System.Data.OleDb
Imports System.Text
Imports System.Runtime.InteropServices


Module mHanFace

    ''' <summary>
    ''' Module-level state written by Connect_hanvon; the other command functions declare locals
    ''' with the same names, which hide these fields.
    ''' </summary>
    Private devInfo As String
    Private cmdStr As String
    Private retStr As String
    ''' <summary>
    ''' Keeping the progress delegate in a field holds a reference to it while native code may call
    ''' it, so the garbage collector does not reclaim it during the call.
    ''' </summary>
    Private myCallBack As CallBack

#Region "import dll"


    <DllImport("HDCP_Utils.dll", CharSet:=CharSet.Ansi, SetLastError:=True, ExactSpelling:=True, EntryPoint:="HDCP_Base64Decode")> Public Function HDCP_Base64Decode(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef pInputInfo As String, ByRef pSizeInput As UInteger) As String

    End Function
    '/* execute
    '*@param pDevInfoBuf[in]device infomation, include com type(such as IP), device type, password of device
    '*@param nDevInfoLen[in]the length of device infomation
    '*@param pSendBuf[in]the send buffer of the command
    '*@param nSendLen[in]the length of the command
    '*@param pRecvBuf[out]the receive buffer of the command
    '*@param pRecvLen[out]the length of the receive buffer of the command
    '* 
    '*@return><0: failed
    '*         0: succeed>
    '*@reference API:HwDev_Finish
    '*/

    <DllImport("HwDevComm.dll", CharSet:=CharSet.Ansi, SetLastError:=True, ExactSpelling:=True, EntryPoint:="HwDev_Execute")> Public Function HwDev_Execute(ByVal pDevInfoBuf As String, ByVal nDevInfoLen As Integer, ByVal pSendBuf As IntPtr, ByVal nSendLen As Integer, ByRef pRecvBuf As IntPtr, ByRef pRecvLen As UInteger, ByVal pFuncTotalDone As CallBack) As Integer

    End Function

    '/* the flag of the service
    ' * start the service: nSwith = 0
    ' * stop the service:  nSwith = 1
    ' * @return  <0: failed
    ' *           0: succeed
    ' *@reference API:HwDev_ProcessData
    ' */

    <DllImport("HwDevComm.dll", CharSet:=CharSet.Ansi, SetLastError:=True, ExactSpelling:=True, EntryPoint:="HwDev_Server")> Public Function HwDev_Server(nSwith As Integer, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef pServerInfo As String, nServerInfoLen As Integer, pFuncProcessData As FuncProcessData) As Integer

    End Function
    '/* free the buffer of HwDev_Execute
    '* @return <0: failed
    '           0: succeed >
    '*/

    <DllImport("HwDevComm.dll", CharSet:=CharSet.Ansi, SetLastError:=True, ExactSpelling:=True, EntryPoint:="HwDev_Finish")> Public Function HwDev_Finish(ByRef pRecvBuf As IntPtr) As Integer

    End Function


    ''' <summary>
    ''' A flags value of 0 requests fixed memory, for which GlobalLock returns the same address, so
    ''' the result can serve directly as the copy target.
    ''' </summary>
    <DllImport("kernel32.dll", CharSet:=CharSet.Ansi, SetLastError:=True, ExactSpelling:=True, EntryPoint:="GlobalAlloc")> Public Function GlobalAlloc(uFlags As Integer, dwBytes As Integer) As IntPtr

    End Function

    <DllImport("kernel32.dll", CharSet:=CharSet.Ansi, SetLastError:=True, ExactSpelling:=True, EntryPoint:="GlobalFree")> Public Function GlobalFree(hMem As IntPtr) As IntPtr

    End Function

    <DllImport("kernel32.dll", CharSet:=CharSet.Ansi, SetLastError:=True, ExactSpelling:=True, EntryPoint:="GlobalLock")> Public Function GlobalLock(hMem As IntPtr) As IntPtr

    End Function

    <DllImport("kernel32.dll", CharSet:=CharSet.Ansi, SetLastError:=True, ExactSpelling:=True, EntryPoint:="GlobalUnlock")> Public Function GlobalUnlock(hMem As IntPtr) As Boolean

    End Function

#End Region

    Private ret As IntPtr = IntPtr.Zero
    ''' <summary>
    ''' Receives the reply length from the call in Connect_hanvon; nothing else in this module reads
    ''' it.
    ''' </summary>
    Private retlen As UInt32 = 0
    Public Function GetDeviceInfo(ByVal ip_addr As String, ByVal devPort As Integer, ByVal password As String) As String
        ' A password of "0" is treated as no password and sent as an empty value.
        If password = "0" Then
            password = ""
        End If
        Dim deviceInstr As String = "DeviceInfo( dev_id = ""1"" dev_type = ""HW_HDCP"" comm_type = ""ip"" ip_address = " & """" & ip_addr & """" & " password = """ & password & """" & ")"
        ' Inserting at Length - 1 places the port just before the closing parenthesis; for port
        ' 5005 the string ends with password = "" port_number = "5005").
        deviceInstr = deviceInstr.Insert(deviceInstr.Length - 1, " port_number = """ & devPort & """")
        Return deviceInstr
    End Function

    ''' <summary>
    ''' Progress callback that Connect_hanvon passes to the native call with total and completed
    ''' counts; it ignores both and returns 0.
    ''' </summary>
    Public Function BeCalled(nTotal As UInt32, nDone As UInt32) As Integer
        Return 0
    End Function

    ''' <summary>
    ''' This overload is chosen over the native declaration whenever the command is passed as a
    ''' String. The native call receives the byte count of the encoded command and the character
    ''' length of pDevInfoBuf, not nSendLen or nDevInfoLen.
    ''' </summary>
    Public Function HwDev_Execute(pDevInfoBuf As String, nDevInfoLen As Integer, pSendBuf As String, nSendLen As Integer, ByRef pRecvBuf As String, ByRef pRecvLen As UInt32, pFuncTotalDone As CallBack) As Integer
        Dim sendBuf As Byte()
        Dim rtn As Integer = 0
        Dim lenResp As Integer
        Dim pointSend As IntPtr = IntPtr.Zero
        Dim p As IntPtr = IntPtr.Zero
        Try

            ' Encoding.Default is the system ANSI code page, matching the ANSI marshalling on the
            ' native side, so the byte count can differ from the character count for non-ASCII
            ' text.
            sendBuf = System.Text.Encoding.Default.GetBytes(pSendBuf)
            lenResp = sendBuf.Length
            pointSend = GlobalAlloc(0, lenResp)
            If pointSend = IntPtr.Zero Then
                Return -1
            End If
            pointSend = GlobalLock(pointSend)
            If pointSend = IntPtr.Zero Then
                Return -1
            End If
            System.Runtime.InteropServices.Marshal.Copy(sendBuf, 0, pointSend, lenResp)
            ' The reply pointer p belongs to the library: it is read as an ANSI string first and
            ' only then handed back through HwDev_Finish, so the text outlives the freed buffer.
            rtn = HwDev_Execute(pDevInfoBuf, pDevInfoBuf.Length, pointSend, lenResp, p, pRecvLen, pFuncTotalDone)
            pRecvBuf = System.Runtime.InteropServices.Marshal.PtrToStringAnsi(p)
            HwDev_Finish(p)

        Catch ex As Exception
            rtn = -1
            ' Any failure, including one from marshalling, reaches the caller as an
            ' OperationCanceledException carrying the original message; the rtn value set here is
            ' never returned.
            Throw New OperationCanceledException(ex.Message)
        Finally
            ' Runs on every exit, including the early returns, and releases the command buffer
            ' once the native call has finished with it.
            GlobalUnlock(pointSend)
            GlobalFree(pointSend)
            sendBuf = Nothing

        End Try
        Return rtn
    End Function
    Public Function Connect_hanvon(ByVal strIpAddress As String, ByVal intPortNum As Integer, ByVal intPassword As String) As Boolean

        Dim ret As Integer


        retStr = ""
        devInfo = GetDeviceInfo(strIpAddress, intPortNum, intPassword)
        cmdStr = "GetDeviceInfo()"
        myCallBack = AddressOf BeCalled
        ' Sends GetDeviceInfo() only to probe the terminal; the reply in retStr is not inspected,
        ' and success depends only on a zero return code.
        ret = HwDev_Execute(devInfo, devInfo.Length, cmdStr, cmdStr.Length, retStr, retlen, myCallBack)
        If ret = 0 Then
            Return True
        Else
            Return False

        End If
    End Function
    Public Function Download_hanvonLog(ByVal strIpAddress As String, ByVal intPortNum As Integer, ByVal intPassword As String, ByVal strStDt As String, ByVal strEndDt As String) As Boolean
        Dim retStr As String = ""
        Dim devInfo As String
        Dim cmdStr As String
        Dim ret As Integer
        Dim ptr As IntPtr = IntPtr.Zero
        Dim len As UInt32 = 0
        devInfo = GetDeviceInfo(strIpAddress, intPortNum, intPassword)
        ' For a start of "A" and an end of "B" this yields GetRecord(start_time= "A"end_time="B"),
        ' with no space before end_time.
        cmdStr = "GetRecord(start_time= """ & strStDt & """end_time=""" & strEndDt & """)"
        myCallBack = AddressOf BeCalled
        ret = HwDev_Execute(devInfo, devInfo.Length, cmdStr, cmdStr.Length, retStr, len, Nothing)
        If ret = 0 Then
            writeAllDeviceRecord(retStr)
            Return True
        Else
            Return False
        End If
    End Function
    Public Sub writeAllDeviceRecord(ByVal resultStr As String)

        ' FileMode.Create replaces any earlier GetAllDeviceLog.txt, so only the latest raw reply,
        ' unparsed, is kept.
        Dim fs As New FileStream(G_AplPath & "/GetAllDeviceLog.txt", FileMode.Create)
        Dim sw As New StreamWriter(fs)
        sw.WriteLine(resultStr)
        sw.Flush()
        sw.Close()
        fs.Close()
    End Sub
    Public Function Backup_HanvonFace(ByVal strDeviceCode As String, ByVal strIpAddress As String, ByVal intPortNum As Integer, ByVal intPassword As String, ByVal dbFaceTble As DataTable) As Boolean
        Dim retStr As String = ""
        Dim devInfo As String
        Dim cmdStr As String
        Dim ret As Integer
        Dim ptr As IntPtr = IntPtr.Zero
        Dim len As UInt32 = 0
        Dim empFace As String
        devInfo = GetDeviceInfo(strIpAddress, intPortNum, intPassword)
        cmdStr = "GetEmployeeID()"
        myCallBack = AddressOf BeCalled
        ret = HwDev_Execute(devInfo, devInfo.Length, cmdStr, cmdStr.Length, retStr, len, Nothing)
        ' Success is read from the reply text, not from ret; on failure nothing is written and
        ' False is returned.
        If CommonFun.isCmdExecSuccess(retStr) Then
            FileAces.writeAllEmployeeInfo(retStr)
            Dim AllEmpIdList As List(Of String)
            AllEmpIdList = CommonFun.getAllEmployeeID(retStr)
            ' The full ID-list reply has already been saved through FileAces; each ID is now
            ' fetched with its own GetEmployee command, reusing retStr for the reply.
            For Each id As String In AllEmpIdList
                cmdStr = "GetEmployee(id=""" & id & """)"
                ptr = IntPtr.Zero
                len = 0
                ret = HwDev_Execute(devInfo, devInfo.Length, cmdStr, cmdStr.Length, retStr, len, Nothing)
                If CommonFun.isCmdExecSuccess(retStr) Then
                    ' Drops the first 23 characters and the last one of the reply; a 100-character
                    ' reply gives characters 23 through 98, 76 in all, stored as the face data. A
                    ' reply shorter than 23 characters throws.
                    empFace = retStr.Substring(23, retStr.Length - 24)
                    ' Splitting on double quotes makes words(3) the text inside the second quoted
                    ' value of the reply, which is stored as the card number.
                    Dim words As String() = retStr.ToString.Split(ControlChars.Quote)

                    Dim drFaceRow As DataRow
                    drFaceRow = dbFaceTble.NewRow()
                    drFaceRow("Dev_Id") = strDeviceCode
                    drFaceRow("Card_No") = words(3).ToString
                    drFaceRow("Face_Data") = empFace
                    drFaceRow("Backup_Date") = New Date(Date.Today.Year, Date.Today.Month, Date.Today.Day)
                    dbFaceTble.Rows.Add(drFaceRow)
                    ' AcceptChanges leaves each added row in the Unchanged state rather than
                    ' Added.
                    dbFaceTble.AcceptChanges()
                End If
            Next

            ' True means the ID list was read; employees whose fetch failed are skipped without
            ' changing the result.
            Return True
        Else
            Return False
        End If
    End Function

    Public Function Restore_HanvonFace(ByVal strDeviceCode As String, ByVal strIpAddress As String, ByVal intPortNum As Integer, ByVal intPassword As String, ByVal dbEnrollTble As DataTable, ByVal Dt_Emp_Failed As DataTable) As DataTable

        Dim retStr As String = ""
        Dim devInfo As String
        Dim cmdStr As String
        Dim ret As Integer
        Dim ptr As IntPtr = IntPtr.Zero
        Dim len As UInt32 = 0
        Dim empFace As String
        devInfo = GetDeviceInfo(strIpAddress, intPortNum, intPassword)

        ' With no rows, no command is sent and the failed table comes back untouched.
        If dbEnrollTble.Rows.Count = 0 Then
            Return Dt_Emp_Failed
        End If
        Dim dr As DataRow
        For Each dr In dbEnrollTble.Rows
            empFace = dr("Face_Data")
            ' Face_Data is placed verbatim between the parentheses of SetEmployee, with no quoting
            ' added.
            cmdStr = "SetEmployee(" & empFace & ")"
            ptr = IntPtr.Zero
            len = 0
            ret = HwDev_Execute(devInfo, devInfo.Length, cmdStr, cmdStr.Length, retStr, len, Nothing)
            If CommonFun.isCmdExecSuccess(retStr) Then
            Else
                ' Copying ItemArray relies on Dt_Emp_Failed having the same column order and
                ' compatible types as dbEnrollTble; the table returned is the same object that was
                ' passed in.
                Dim ItemArray = dr.ItemArray
                Dim drFailed As DataRow
                drFailed = Dt_Emp_Failed.NewRow()
                drFailed.ItemArray = ItemArray
                Dt_Emp_Failed.Rows.Add(drFailed)
                Dt_Emp_Failed.AcceptChanges()
            End If
        Next

        Return Dt_Emp_Failed
    End Function

    Public Function DelAdmin_HanvonFace(ByVal strDeviceCode As String, ByVal strIpAddress As String, ByVal intPortNum As Integer, ByVal intPassword As String) As Boolean
        Dim retStr As String = ""
        Dim devInfo As String
        Dim cmdStr As String
        Dim ret As Integer
        Dim ptr As IntPtr = IntPtr.Zero
        Dim len As UInt32 = 0
        devInfo = GetDeviceInfo(strIpAddress, intPortNum, intPassword)
        ' Success is judged from the reply text, as in the other command functions.
        cmdStr = "InitDeviceAdmin()"
        ret = HwDev_Execute(devInfo, devInfo.Length, cmdStr, cmdStr.Length, retStr, len, Nothing)
        If CommonFun.isCmdExecSuccess(retStr) Then
            Return True
        Else
            Return False
        End If
    End Function


    Public Function SetName_HanvonFace(ByVal strDeviceCode As String, ByVal strIpAddress As String, ByVal intPortNum As Integer, ByVal intPassword As String, ByVal DSEnrollTble As DataSet, ByVal Dt_Emp_Failed As DataTable) As DataTable
        Dim retStr As String = ""
        Dim devInfo As String
        Dim cmdStr As String
        Dim ret As Integer
        Dim ptr As IntPtr = IntPtr.Zero
        Dim len As UInt32 = 0
        devInfo = GetDeviceInfo(strIpAddress, intPortNum, intPassword)
        Dim dr As DataRow
        Dim i As Integer
        Dim setname_string As String
        If DSEnrollTble.Tables(0).Rows.Count = 0 Then
            Return Dt_Emp_Failed
        End If
        Dim cardNo As String
        Dim empName As String

        For i = 0 To DSEnrollTble.Tables(0).Rows.Count - 1
            ' The first table must have card_no and name columns; a DBNull in either throws when
            ' converted to String.
            cardNo = DSEnrollTble.Tables(0).Rows(i)("card_no")
            empName = DSEnrollTble.Tables(0).Rows(i)("name")
            ' setname_string is never reset, so each command carries every pair so far: rows (101,
            ' A) then (102, B) send SetNameTable(101="A" ) and then SetNameTable(101="A" 102="B"
            ' ). A row is recorded as failed when the command ending with its pair fails.
            ' Concatenating onto the initial Nothing acts as an empty string.
            setname_string = setname_string & cardNo & "=""" & empName & """ "
            cmdStr = "SetNameTable(" & setname_string & ")"
            ptr = IntPtr.Zero
            len = 0
            ret = HwDev_Execute(devInfo, devInfo.Length, cmdStr, cmdStr.Length, retStr, len, Nothing)
            If CommonFun.isCmdExecSuccess(retStr) Then
                Continue For
            Else
                dr = DSEnrollTble.Tables(0).Rows(i)
                Dim ItemArray = dr.ItemArray
                Dim drFailed As DataRow
                drFailed = Dt_Emp_Failed.NewRow()
                drFailed.ItemArray = ItemArray
                Dt_Emp_Failed.Rows.Add(drFailed)
                Dt_Emp_Failed.AcceptChanges()
            End If
        Next

        Return Dt_Emp_Failed
    End Function
End Module
