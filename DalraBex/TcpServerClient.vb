Imports System.Net
Imports System.Net.Sockets

Public Class TcpServerClient
    Implements IDisposable

    Private disposedValue As Boolean = False        ' To detect redundant calls

    Public mIPList As New List(Of String)
    Public TcpList As New List(Of TcpClient)
    Public mMyClientList As New List(Of MyClient)
    Public mActiveDevice As String
    Public gnCommHandleIndex As Long
    Private IsRemoteDeviceIPChanging As Boolean = True

    Public Shared WithEvents GridClientView As ListView
    Private WithEvents MyServer As New TCPServer

    Private VnServerPort As Long = 7005

    Sub New()
        Dim vTableHead As String()
        Dim iHead As String
        ReDim vTableHead(5)
        Try
            vTableHead(0) = ""
            vTableHead(1) = "Client Ip"
            vTableHead(2) = "Port"
            vTableHead(3) = "DevID"
            vTableHead(4) = "Status"
            vTableHead(5) = "MacAddress"

            GridClientView = New ListView
            With GridClientView
                .Items.Clear()
                .Columns.Clear()
                For Each iHead In vTableHead
                    .Columns.Add(iHead, 120, HorizontalAlignment.Center)
                Next
                .Columns.Item(0).Width = 48
                .Columns.Item(2).Width = 48
                .Columns.Item(3).Width = 48
            End With
            gnCommHandleIndex = 0
            mActiveDevice = ""
            MyServer.Connect(VnServerPort)
        Catch ex As Exception
        End Try

    End Sub

    Private Sub AddDevice(ByVal state As Object) Handles MyServer.AppendDevice
        Try
            Dim vMacAddress As String = ""
            Dim vDevId As Long = 0

            Dim client As TcpClient = DirectCast(state, TcpClient)
            Dim endpoint As IPEndPoint = DirectCast(client.Client.RemoteEndPoint, IPEndPoint)
            Dim clientIP As String = endpoint.Address.ToString
            Dim clientPort As String = endpoint.Port.ToString
            vMacAddress = getMac(client)

            FK_GetDeviceID(client.Client.Handle, vDevId)

            If Val(vDevId) = 0 Then
                client.Close()
                Exit Sub
            End If

            If Val(vDevId) > 0 Then
                If Not MdlGeneral.CheckItByIPAndDeviceId(clientIP, vDevId, GridClientView) Then
                    Dim item As New ListViewItem()

                    item.Text = Trim(Str(GridClientView.Items.Count + 1))
                    item.SubItems.Add(Trim(clientIP))
                    item.SubItems.Add(Trim(clientPort))
                    item.SubItems.Add(Trim(vDevId))
                    item.SubItems.Add(Trim("Disconnect"))
                    item.SubItems.Add(vMacAddress)

                    AddItem(item)
                    TcpList.Add(client)

                Else
                    For i = GridClientView.Items.Count - 1 To 0 Step -1
                        If IsRemoteDeviceIPChanging = False Then
                            If GridClientView.Items(i).SubItems(1).Text = clientIP And GridClientView.Items(i).SubItems(3).Text = vDevId Then
                                GridClientView.Items(i).SubItems(2).Text = clientPort
                                TcpList(i).Close()
                                TcpList.RemoveAt(i)
                                TcpList.Insert(i, client)
                                Exit For
                            End If
                        Else
                            If GridClientView.Items(i).SubItems(3).Text = vDevId Then
                                GridClientView.Items(i).SubItems(2).Text = clientPort
                                TcpList(i).Close()
                                TcpList.RemoveAt(i)
                                TcpList.Insert(i, client)
                                Exit For
                            End If
                        End If
                    Next
                    GridClientView.Refresh()
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Function getMac(iClient As TcpClient) As String
        Dim client As IPEndPoint = DirectCast(iClient.Client.RemoteEndPoint, IPEndPoint)
        Dim clientIP As String = client.Address.ToString
        Dim vMacAddress As String = "00:00:00:00:00:00"

        For Each mEachMacAddress As String In mIPList
            If mEachMacAddress.Split(" ")(0) <> clientIP Then
                Continue For
            Else
                Dim vArray As String() = mEachMacAddress.Split(" ")
                vMacAddress = vArray(1)
                Exit For
            End If
        Next
        If vMacAddress <> "00:00:00:00:00:00" Then Return vMacAddress

        Try
            FK_GetMACAddress(iClient.Client.Handle, vMacAddress)
            If vMacAddress <> "00:00:00:00:00:00" Then
                mIPList.Add(clientIP & " " & vMacAddress)
                Return vMacAddress
            End If
        Catch ex As Exception
            Return vMacAddress
        End Try

        Return vMacAddress
    End Function

    Private Sub AddItem(ByVal item As ListViewItem)
        Try
            GridClientView.Items.Add(item)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Connection(ByVal status As Boolean) Handles MyServer.Connection
        Try
            If status = False Then
                For i = TcpList.Count - 1 To 0 Step -1
                    Dim vClient As TcpClient = TcpList.Item(i)
                    vClient.Client.Close()
                    TcpList.Remove(vClient)
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Try
            If Not Me.disposedValue Then
                ' Disconnect stops the listener and, through Connection, closes the terminals' sockets.
                MyServer.Disconnect()
                MyServer.Dispose()
                Me.MyServer = Nothing
                VnServerPort = Nothing
                mActiveDevice = ""
            End If
            Me.disposedValue = True
        Catch ex As Exception
        End Try
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
            Dispose(True)
            GC.SuppressFinalize(Me)
        Catch ex As Exception
        End Try
    End Sub


End Class
