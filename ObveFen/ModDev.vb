' Connects to a device over USB, a serial port or the network and returns True only when the
' chosen FK_ connect call gives a positive handle. Before connecting, it searches the server's
' client grid from the last row upward for a row matching the IP address and device code. On a
' network connection, a match reuses that row's port and the socket at the same index in mTcpList.
' Otherwise it opens a new network connection.
Imports System.IO.Ports
Imports System.Net.IPAddress
Imports System.Net


Module ModDev

    Function Connect_PelvivelLocalAndRemote(ByRef mTcpList As List(Of Net.Sockets.TcpClient), lngDeviceCode As Long, strIpAddress As String, strCommunicationType As String, intPortNum As Int32, intPassword As UInt32, intCommPort As Integer, intbaudRate As Integer, strBrandNm As String, intLic As Int32, blnModem As Boolean) As Boolean
        ' Starts at 0, so an unrecognised communication type reports failure.
        Dim lngHandle As Integer = 0
        Dim strConnPass As String = "801"
        Dim lngDiallDelay As Long = 20
        Dim lngTimeout As Long = 3000

        Dim blnTcpExist As Boolean = False
        Try
            Dim z As Integer = 0
            ' The search runs only when both the server's socket list and the grid have entries; z
            ' then holds the matching row index.
            If (MdlGeneral.ServerClient.TcpList.Count > 0 AndAlso TcpServerClient.GridClientView.Items.Count > 0) Then
                z = (TcpServerClient.GridClientView.Items.Count - 1)

                While (z >= 0)

                    If TcpServerClient.GridClientView.Items(z).SubItems(1).Text = strIpAddress And TcpServerClient.GridClientView.Items(z).SubItems(3).Text = lngDeviceCode Then
                        ' The grid's port column replaces the port passed in by the caller.
                        intPortNum = TcpServerClient.GridClientView.Items(z).SubItems(2).Text
                        blnTcpExist = True
                        Exit While
                    End If
                    z = (z + -1)
                End While


            End If


            Select Case strCommunicationType.ToUpper
                Case "USB"
                    lngHandle = FK_ConnectUSB(lngDeviceCode, intLic)


                Case "COMM PORT"
                    If blnModem Then
                        If lngDiallDelay < 10 And lngDiallDelay > 60 Then
                            lngDiallDelay = 10
                        End If
                    Else
                        ' Without a modem, no connection password or dial delay is sent.
                        strConnPass = ""
                        lngDiallDelay = 0
                    End If

                    lngHandle = FK_ConnectComm(lngDeviceCode, intCommPort, intbaudRate, strConnPass, lngDiallDelay, intLic, lngTimeout)

                Case "NETWORK"
                    ' Network links get 5000 ms instead of the 3000 ms used by the other cases.
                    lngTimeout = 5000

                    ' Requires a grid match, because z indexes mTcpList.
                    If (MdlGeneral.ServerClient.TcpList.Count > 0 And blnTcpExist) Then
                        Dim tmpDeviceCode As Long = lngDeviceCode
                        Dim ipEndClient As System.Net.IPEndPoint = mTcpList(z).Client.RemoteEndPoint
                        lngHandle = FK_ConnectNet_CS(tmpDeviceCode, mTcpList.Item(z).Client.Handle, strIpAddress, intPortNum, lngTimeout, 0, intPassword, intLic)
                    Else
                        lngHandle = FK_ConnectNet(lngDeviceCode, strIpAddress, intPortNum, lngTimeout, 0, intPassword, intLic)
                    End If
            End Select

            If lngHandle > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception

        End Try

        ' Nothing converts to False, so any exception reports failure.
        Return Nothing
    End Function

End Module
