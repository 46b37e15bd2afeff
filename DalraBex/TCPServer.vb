Imports System
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Public Class TCPServer
    Implements IDisposable

    Private disposedValue As Boolean = False        ' To detect redundant calls

    Private server As TcpListener
    Private sc As SynchronizationContext
    Private isConnected As Boolean

    Public Event AppendDevice(ByVal txt As Object)
    Public Event Connection(ByVal isConnected As Boolean)

    Private Sub OnAppenDevice(ByVal state As Object)
        Try
            RaiseEvent AppendDevice(state)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DoAccept(ByVal ar As IAsyncResult)
        Try
            If Not isConnected Then Return

            Dim l As TcpListener = DirectCast(ar.AsyncState, TcpListener)
            Dim client As TcpClient
            Try
                client = l.EndAcceptTcpClient(ar)
                client.ReceiveTimeout = 5000

                Dim endpoint As IPEndPoint = DirectCast(client.Client.RemoteEndPoint, IPEndPoint)
            Catch e As ObjectDisposedException
                Return
            Catch e As SocketException
                ' A client that drops while being accepted does not end the accept chain.
                server.BeginAcceptTcpClient(New AsyncCallback(AddressOf DoAccept), server)
                Return
            End Try

            ' post notice to main thread
            sc.Post(New SendOrPostCallback(AddressOf OnAppenDevice), client)

            server.BeginAcceptTcpClient(New AsyncCallback(AddressOf DoAccept), server)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DoFinish(ByVal ar As IAsyncResult)
        Try

        Catch ex As Exception

        End Try
    End Sub

    Public Sub Connect(ByVal serverPort As String)
        sc = SynchronizationContext.Current

        Try
            server = New TcpListener(IPAddress.Parse("0.0.0.0"), serverPort)
        Catch ex As Exception
        End Try

        Try
            With server
                .Start()
                .BeginAcceptTcpClient(New AsyncCallback(AddressOf DoAccept), server)
                isConnected = True
            End With
        Catch ex As Exception
            isConnected = False
        Finally
            RaiseEvent Connection(isConnected)
        End Try
    End Sub

    Public Sub Disconnect()
        Try
            isConnected = False
            server.Stop()
        Catch ex As Exception
            isConnected = True
        Finally
            RaiseEvent Connection(isConnected)
        End Try
    End Sub

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Try
            If Not Me.disposedValue Then

                sc = Nothing
                server = Nothing
                isConnected = Nothing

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
