Imports System
Imports System.Net.Sockets
Imports System.Collections.Generic
Imports System.Data
Imports System.Net


''' <summary>
''' Owns the device grid and starts listening on port 7005 when constructed. Grid row i and
''' MdlGeneral.ServerClient.TcpList(i) refer to the same terminal. Every add or replace below keeps
''' their positions matched.
''' </summary>
Public Class TcpServerClient
    Implements IDisposable

    Private WithEvents MyServer As TCPServer = New TCPServer
#Region "Variables and Constants"
    Dim disposedValue As Boolean = False        ' To detect redundant calls

    Dim VnServerPort As Long = 7005
    Dim Dt_Device As DataTable
    ''' <summary>
    ''' Shared, so every instance uses one grid, and constructing another instance replaces it.
    ''' </summary>
    Public Shared WithEvents GridClientView As ListView
    Public mIPList As New List(Of String)
    Public TcpList As New List(Of TcpClient)
    Const gMaxLow As Int16 = 30000
    Dim i As Integer = 1
    Dim n As Integer
    Dim vMaxLogCnt As Integer
    Public Const gCompressPhotoSize As Integer = 8192

    Dim dt_start As DateTime
    Dim dt_end As DateTime
    Dim intStartDay As Integer
    Dim vVerifyMode As Integer
    Dim m_BlnMachineOpenStat As Boolean
    Dim m_blnRet As Boolean
    Dim blnNewRec As Boolean
    Dim bRet As Boolean
    Dim m_intTMachineNumber As Integer
    Dim m_IntSMachineNumber As Integer
    Dim m_IntSEnrollNumber As Integer
    Dim m_IntVerifyMode As Integer
    Dim m_intYear As Integer
    Dim m_IntMonth As Integer
    Dim m_IntDay As Integer
    Dim m_IntHour As Integer
    Dim m_IntMinute As Integer
    Dim m_IntSecond As Integer
    Dim m_intErrorCode As Integer
    Dim idwInOutMode As Integer
    Dim idwWorkcode As Integer
#End Region

#Region "Event Handlers"

    Sub New()
        Dim strColName As String()
        Dim iCol As String
        Try
            ' Column order is row number, IP, port, device number, status, MAC. AddDevice and
            ' Download_Data read cells by these indexes.
            strColName = {"", "Client Ip", "Port", "DevID", "Status", "MacAddress"}
            GridClientView = New ListView
            With GridClientView

                .Items.Clear()
                .Columns.Clear()
                For Each iCol In strColName
                    .Columns.Add(iCol, 120, HorizontalAlignment.Center)
                Next
                .Columns(0).Width = 48
                .Columns(2).Width = 48
                .Columns(3).Width = 48
                Application.DoEvents()
            End With
            ' The Long port becomes the string "7005" here, and TCPServer turns it back into an
            ' integer with CInt.
            MyServer.Connect(VnServerPort)


        Catch ex As Exception

            MessageBox.Show(ex.Message, "TcpServerClient_Error_In_Sub_New", MessageBoxButtons.OKCancel)

        End Try

    End Sub

    ''' <summary>
    ''' Runs on the thread whose context TCPServer.Connect captured. A terminal that reports device
    ''' number 0 gets no row and no list entry.
    ''' </summary>
    Private Sub AddDevice(ByVal state As Object) Handles MyServer.AppendDevice

        Try
            Dim strMac As String = ""
            Dim VnDevID As Long = 0
            Dim tcp As TcpClient
            tcp = CType(state, TcpClient)

            Dim point As System.Net.IPEndPoint
            point = CType(tcp.Client.RemoteEndPoint, System.Net.IPEndPoint)
            Dim strIP As String = point.Address.ToString

            ' MacAddress
            Dim VsPort As String = point.Port.ToString
            strMac = getMac(tcp)

            mdlPublic.FK_GetDeviceID(tcp.Client.Handle, VnDevID)
            If Val(VnDevID) = 0 Then
                Return
            End If

            ' A terminal already listed under the same IP and device number keeps its row. Only
            ' the port and socket are replaced, so row numbers and positions stay stable.
            If Not MdlGeneral.CheckItByIPAndDeviceId(strIP, VnDevID, GridClientView) Then
                ' For add multiple client with same ip
                Dim objViewLstItem = New ListViewItem()
                ' Row numbers start at 1. Str adds a leading space to positive numbers, which Trim
                ' removes.
                objViewLstItem.Text = Trim(Str((GridClientView.Items.Count) + 1))
                objViewLstItem.SubItems.Add(Trim(strIP))
                objViewLstItem.SubItems.Add(Trim(VsPort))
                objViewLstItem.SubItems.Add(Trim(VnDevID))
                objViewLstItem.SubItems.Add(Trim("Disconnect"))
                objViewLstItem.SubItems.Add(strMac)
                AddItem(objViewLstItem)
                MdlGeneral.ServerClient.TcpList.Add(tcp)
            Else
                For i As Integer = GridClientView.Items.Count - 1 To 0 Step -1
                    If GridClientView.Items(i).SubItems(1).Text = strIP And GridClientView.Items(i).SubItems(3).Text = VnDevID Then
                        GridClientView.Items(i).SubItems(2).Text = VsPort
                        ' RemoveAt followed by Insert at the same index keeps the list position
                        ' matched to grid row i.
                        MdlGeneral.ServerClient.TcpList(i).Close()
                        MdlGeneral.ServerClient.TcpList.RemoveAt(i)
                        MdlGeneral.ServerClient.TcpList.Insert(i, tcp)
                        Exit For

                    End If
                Next
                GridClientView.Refresh()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error_AppendDevice", MessageBoxButtons.OKCancel)

        End Try
    End Sub

    ''' <summary>
    ''' Returns the MAC for the client's IP. It looks first in mIPList, whose entries are stored as
    ''' "&lt;ip&gt; &lt;mac&gt;", and otherwise asks the terminal.
    ''' </summary>
    Private Function getMac(ByVal iClient As TcpClient) As String
        Dim point As System.Net.IPEndPoint
        point = CType(iClient.Client.RemoteEndPoint, System.Net.IPEndPoint)
        Dim strIP As String = point.Address.ToString

        ' The all-zero MAC marks an unknown address. Only non-zero results are cached, so a failed
        ' lookup is tried again on the next connection.
        Dim StrMac As String = "00:00:00:00:00:00"
        For Each strEntry As String In mIPList
            If Not strEntry.StartsWith(strIP & " ") Then
                Continue For
            End If
            ' Index 1 is the MAC because entries are written as IP, a space, then MAC.
            Dim macArr = strEntry.Split(" ")
            StrMac = macArr(1)
            Exit For
        Next
        If StrMac <> "00:00:00:00:00:00" Then
            Return StrMac
        End If
        Try
            mdlPublic.FK_GetMACAddress(iClient.Client.Handle, StrMac)
            If StrMac <> "00:00:00:00:00:00" Then
                mIPList.Add(strIP & " " & StrMac)
                Return StrMac
            End If
        Catch ex As Exception
            Return StrMac
        End Try
        Return StrMac

    End Function
    Private Sub AddItem(ByVal item As ListViewItem)
        Try
            GridClientView.Items.Add(item)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error_AddItem", MessageBoxButtons.OKCancel)

        End Try
    End Sub

    ''' <summary>
    ''' When listening stops or fails to start, every tracked socket is closed. The loop walks
    ''' backward so that removing an item does not shift the ones not yet visited.
    ''' </summary>
    Private Sub Connection(ByVal status As Boolean) Handles MyServer.Connection
        Try
            If status = False Then
                For i As Integer = TcpList.Count - 1 To 0 Step -1
                    Dim client = TcpList(i)

                    client.Client.Close()

                    TcpList.Remove(client)
                Next

            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error_Connection", MessageBoxButtons.OKCancel)

        End Try

    End Sub

#End Region

#Region " IDisposable Support "
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Try
            If Not Me.disposedValue Then
                MyServer.Disconnect()
                MyServer = Nothing
                VnServerPort = Nothing
            End If
            Me.disposedValue = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error_Dispose", MessageBoxButtons.OKCancel)

        End Try
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
            Dispose(True)
            GC.SuppressFinalize(Me)
        Catch ex As Exception

            MessageBox.Show(ex.Message, "Error_Dispose_1", MessageBoxButtons.OKCancel)

        End Try
    End Sub
#End Region

#Region "Download Data"
    ''' <summary>
    ''' Downloads the log of each listed terminal, last row first. It returns True when there are no
    ''' sockets or no rows, and it ignores each per-device result.
    ''' </summary>
    Private Function Download_Data() As Boolean
        Dim vLngDeviceCode As Long
        Dim vIpAddress As String
        Dim intport As Integer
        Dim vCommType As String
        Dim vPassword As UInt32 = 0
        Dim intCommPort As Integer = 0
        Dim intbaudRate As Integer = 1
        Dim ReadLog As Boolean = False
        Dim i As Integer = 0
        Dim strLog As String = "801"
        Dim intGmtValue As Long = 20
        Dim intConnTimeout As Long = 3000

        If Not MdlGeneral.ServerClient.TcpList.Count > 0 Then Return True
        If Not GridClientView.Items.Count > 0 Then Return True
        For i = GridClientView.Items.Count - 1 To 0 Step -1
            vIpAddress = GridClientView.Items(i).SubItems(1).Text
            vLngDeviceCode = GridClientView.Items(i).SubItems(3).Text
            If GridClientView.Items(i).SubItems(1).Text = vIpAddress And GridClientView.Items(i).SubItems(3).Text = vLngDeviceCode Then
                intport = CInt(GridClientView.Items(i).SubItems(2).Text)
                ReadLog = True
                vCommType = "NETWORK"
                vPassword = 0
                intCommPort = 0
                intbaudRate = 0
                Dim blnModem As Boolean
                Dim strDefaultDeviceModel = "STANDARD"
                Dim intMachNum As Integer = 1263

                blnModem = False

                Download_PelvivelPunch(MdlGeneral.ServerClient.TcpList, vLngDeviceCode, vIpAddress, vCommType, intport, vPassword, intCommPort, intbaudRate, strBrand, lngLicNo, False)
            End If
        Next
        Return True
    End Function
    ''' <summary>
    ''' Reads one terminal's general log and stores today's entries. Every path after a successful
    ''' connect calls FK_EnableDevice(1, 1), so the terminal is re-enabled before returning.
    ''' </summary>
    Private Function Download_PelvivelPunch(ByRef mTcpList As List(Of TcpClient), ByVal lngDeviceCode As Long, ByVal strIpAddress As String, ByVal strCommunicationType As String, ByVal intPortNum As Integer, ByVal intPassword As UInt32, ByVal intCommPort As Integer, ByVal intbaudRate As Integer, ByVal strBrandNm As String, ByVal intLic As Integer, ByVal blnModem As Boolean) As Boolean
        Dim strDate As String
        Dim strTDate As String
        Dim strWIODate As String = String.Empty
        Dim strFOnlyDate As String = String.Empty
        vMaxLogCnt = 30000
        Dim photoData(gCompressPhotoSize - 1) As Byte
        Dim blnIsConnected As Integer = 66
        Dim intPage As Integer = 0
        Dim intLogRemainCnt As Integer = 0
        Dim idwYear As Integer = 0
        Dim idwMonth As Byte = 0
        Dim idwDay As Byte = 0
        Dim idwHour As Byte = 0
        Dim idwMinute As Byte = 0
        Dim idwSecond As Byte = 0
        Dim dwWorkcode As Byte = 0
        Dim dwStatus As UShort = 0
        Dim strYear, strMonth, strDay, strHour, strMinut As String
        Dim strDevVerifyMod As String = ""
        Dim dtRec As New DataTable
        Dim dwIoMode As Integer
        Dim dtLogTime As DateTime
        Dim strPunchData As String
        Try

            Application.DoEvents()

            If Not Connect_PelvivelLocalAndRemote(MdlGeneral.ServerClient.TcpList, lngDeviceCode, strIpAddress, strCommunicationType, intPortNum, intPassword, intCommPort, intbaudRate, strBrand, lngLicNo, False) Then
                Return False
            End If

            ' Any result other than 1 counts as failure. The method still returns True, so
            ' Download_Data moves on to the next row.
            blnIsConnected = FK_EnableDevice(1, 0)
            If blnIsConnected <> 1 Then
                FK_EnableDevice(1, 1)
                FK_DisConnect(1)
                Return True
            End If

            blnIsConnected = FK_LoadGeneralLogData(1, 1)
            If blnIsConnected <> 1 Then
                FK_EnableDevice(1, 1)
                FK_DisConnect(1)
                Return True
            End If

            Dim dtstartdate As Date = Date.Today
            Dim dtEndDate As Date = Date.Today
            Dim loopDay = 1
            Do
                ' Fetches one log entry per call. A result of 1 means an entry was read, and any
                ' other value, including -7, ends the loop.
                Dim getLogValue = FK_GetGeneralLogData(1, m_IntSEnrollNumber, vVerifyMode, dwIoMode, dtLogTime)
                If getLogValue <> 1 Then
                    If getLogValue <> -7 Then
                        Exit Do
                    Else
                        getLogValue = 1
                        Exit Do
                    End If
                End If

                ' For example, a verify mode of 13 gives 13 Mod 9 = 4, which is "Fp+Password", and
                ' 13 \ 9 = 1, which appends " & Open Door". A verify mode of 50 gives "Fp+Card"
                ' plus the threat suffix, since 50 \ 48 = 1.
                Select Case vVerifyMode Mod 9
                    Case 1
                        strDevVerifyMod = "Fp"
                    Case 2
                        strDevVerifyMod = "Password"
                    Case 3
                        strDevVerifyMod = "Card"
                    Case 4
                        strDevVerifyMod = "Fp+Password"
                    Case 5
                        strDevVerifyMod = "Fp+Card"
                    Case 6
                        strDevVerifyMod = "Password+Fp"
                    Case 7
                        strDevVerifyMod = "Card+Fp"
                    Case 8
                        strDevVerifyMod = "Job No"
                    Case 9
                        strDevVerifyMod = "Card+Pass"
                    Case Else
                        strDevVerifyMod = "--"
                End Select

                If vVerifyMode \ 48 = 1 Then
                    strDevVerifyMod = strDevVerifyMod & " & Open Door as Threat"
                ElseIf vVerifyMode \ 9 = 1 Then
                    strDevVerifyMod = strDevVerifyMod & " & Open Door"
                Else
                    strDevVerifyMod = strDevVerifyMod
                End If

                strFOnlyDate = CStr(dtLogTime.Year) & "/" & String.Format(CStr(dtLogTime.Month), "0#") & "/" & String.Format(CStr(1), "0#")
                strWIODate = CStr(dtLogTime.Year) & "/" & String.Format(CStr(dtLogTime.Month), "0#") & "/" & String.Format(CStr(dtLogTime.Day), "0#") & " " & String.Format(CStr(dtLogTime.Hour), "0#") & ":" & String.Format(CStr(dtLogTime.Minute), "0#")
                strDate = CStr(dtLogTime.Year) & "/" & String.Format(CStr(dtLogTime.Month), "0#") & "/" & String.Format(CStr(dtLogTime.Day), "0#")

                ' And binds tighter than OrElse, so this reads as blnNewRec OrElse (date in
                ' range). Both bounds are today, so only today's entries pass unless blnNewRec is
                ' set. CDate parses the text under the current culture.
                If blnNewRec OrElse dtstartdate <= CDate(strDate) And CDate(strDate) <= dtEndDate Then
                    mVariable.strDevVerifyMod = strDevVerifyMod
                    ' Zero-padded timestamp, for example 2024-03-05 08:07:09.
                    strTDate = Trim(Str(dtLogTime.Year)) & "-" & Format(dtLogTime.Month, "0#") & "-" & Format(dtLogTime.Day, "0#") & " " & Format(dtLogTime.Hour, "0#") & ":" & Format(dtLogTime.Minute, "0#") & ":" & Format(dtLogTime.Second, "0#")
                    ' Nine caret-separated fields: enroll number, time, device number, verify
                    ' mode, 0, Photo=No, an empty field, IO mode and NA.
                    strPunchData = m_IntSEnrollNumber.ToString() & "^" & strTDate & "^" & lngDeviceCode.ToString() & "^" & mVariable.getVerifymodeToString(CInt(vVerifyMode.ToString())) & "^0^Photo=No^^" & mVariable.getIOmodeToString(CInt(dwIoMode.ToString())) & "^NA"
                    Dim punchParts As String() = strPunchData.ToString().Split("^"c)
                    ' If a mode string contains a caret, the field count changes and the entry is
                    ' skipped rather than stored.
                    If punchParts.Length = 9 Then
                        Dim blnInserted As Boolean = mVariable.insertPunchdata(strPunchData)
                        ' A stored record comes back rewritten as the punch details, without carets.
                        If strPunchData.Contains("^") Then
                            My.Forms.FrmMain.lblLastPunchDtls.Text = ""
                        Else
                            My.Forms.FrmMain.lblLastPunchDtls.Text = strPunchData
                        End If
                    End If
                    i = i + 1
                End If

                If getLogValue = 0 Then
                    Exit Do
                End If
                loopDay = loopDay + 1
            Loop

            FK_EnableDevice(1, 1)
            Return True
        Catch ex As Exception
            FK_EnableDevice(1, 1)
            FK_DisConnect(1)
            Return False
        End Try
    End Function

#End Region

End Class
