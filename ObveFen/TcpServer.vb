Option Strict On

Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

''' <summary>
''' Listens on all IPv4 interfaces and hands each accepted TcpClient to AppendDevice handlers
''' through the SynchronizationContext captured in Connect, so those handlers run on that context's
''' thread.
''' </summary>
Public Class TCPServer
    Implements IDisposable

    ''' <summary>
    ''' SynchronizationContext for the current thread.
    ''' </summary>
    ''' <remarks></remarks>
    Private sc As SynchronizationContext

    ''' <summary>
    ''' The underlying async TCP Connection
    ''' </summary>
    ''' <remarks></remarks>
    Private server As TcpListener

    ''' <summary>
    ''' If the server is currently listening for clients
    ''' </summary>
    ''' <remarks></remarks>
    Private isConnected As Boolean

    ''' <summary>
    ''' Will be raised when the state of the connection changes.
    ''' </summary>
    ''' <param name="isConnected"></param>
    ''' <remarks></remarks>
    Public Event Connection(ByVal isConnected As Boolean)

    ''' <summary>
    ''' Will be raised when a new client connects.
    ''' </summary>
    ''' <param name="txt"></param>
    ''' <remarks></remarks>
    Public Event AppendDevice(ByVal txt As Object)

    Private disposedValue As Boolean = False        ' To detect redundant calls

    Private Sub OnAppenDevice(ByVal state As Object)
        Try
            RaiseEvent AppendDevice(state)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "TcpServer_Error_In_OnAppenDevice", MessageBoxButtons.OKCancel)

        End Try
    End Sub
    ''' <summary>
    ''' Completion callback for BeginAcceptTcpClient. Each call accepts one client and then starts
    ''' the next accept, so the listener keeps taking clients until isConnected is False.
    ''' </summary>
    Private Sub DoAccept(ByVal ar As IAsyncResult)
        Try
            If isConnected = False Then Return
            Dim client As TcpClient

            Try
                Dim t As TcpListener
                t = CType(ar.AsyncState, TcpListener)
                client = t.EndAcceptTcpClient(ar)

                ' A blocking read on this client throws if no data arrives within 5000 ms.
                client.ReceiveTimeout = 5000

                Dim point As System.Net.IPEndPoint
                point = CType(client.Client.RemoteEndPoint, System.Net.IPEndPoint)
            Catch ex As ObjectDisposedException

                ' Stopping the listener completes the pending accept with this exception.
                ' Returning here ends the accept chain.
                Return

            Catch ex As SocketException

                ' A client that drops while being accepted does not end the accept chain.
                server.BeginAcceptTcpClient(AddressOf DoAccept, server)
                Return

            End Try
            ' Post is asynchronous, so the handler may run after the next accept has already
            ' started.
            sc.Post(AddressOf OnAppenDevice, client)

            server.BeginAcceptTcpClient(AddressOf DoAccept, server)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "TcpServer_Error_In_OnAppenDevice", MessageBoxButtons.OKCancel)
        End Try
    End Sub
    Private Sub DoFinish(ByVal ar As IAsyncResult)
        Try


        Catch ex As System.Exception
            MessageBox.Show(ex.Message, "TcpServer_Error_In_DoFinish", MessageBoxButtons.OKCancel)
        End Try
    End Sub

    Public Sub Connect(ByVal serverPort As String)
        ' Captured before listening starts, because DoAccept runs on a pool thread and relies on
        ' this context to return clients.
        sc = SynchronizationContext.Current
        Try
            server = New TcpListener(IPAddress.Parse("0.0.0.0"), CInt(serverPort))

        Catch ex As Exception
            MessageBox.Show(ex.Message, "TcpServer_Error_In_Connect_1", MessageBoxButtons.OKCancel)

        End Try

        Try
            With server
                .Start()
                .BeginAcceptTcpClient(AddressOf DoAccept, server)

                ' Set only after Start and BeginAcceptTcpClient both succeed, so a failure in
                ' either reports False below.
                isConnected = True
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message, "TcpServer_Error_In_Connect_2", MessageBoxButtons.OKCancel)

        Finally

            ' Raised in Finally so subscribers get the outcome whether or not startup failed.
            RaiseEvent Connection(isConnected)
        End Try
    End Sub

    ''' <summary>
    ''' Stop listening for clients.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Disconnect()
        Try
            ' Cleared before Stop so a DoAccept callback triggered by stopping returns early
            ' instead of starting another accept.
            isConnected = False
            If Not IsNothing(server) Then
                server.Stop()
                With server
                    .Stop()

                    isConnected = False
                End With
            End If
        Catch ex As Exception
            isConnected = True
            MessageBox.Show(ex.Message, "TcpServer_Error_In_Disconnect", MessageBoxButtons.OKCancel)

        Finally
            RaiseEvent Connection(isConnected)

        End Try

    End Sub
    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The listener is stopped here too, after isConnected is cleared so a pending DoAccept
            ' callback returns early, and then the references are dropped.
            If Not Me.disposedValue Then
                isConnected = False
                If Not IsNothing(server) Then server.Stop()
                sc = Nothing
                server = Nothing
                isConnected = False
            End If
            Me.disposedValue = True
        Catch ex As Exception

            MessageBox.Show(ex.Message, "TcpServer_Error_In_Dispose_1", MessageBoxButtons.OKCancel)

        End Try
    End Sub

#Region " IDisposable Support "
    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
            Dispose(True)
            GC.SuppressFinalize(Me)
        Catch ex As Exception

            MessageBox.Show(ex.Message, "TcpServer_Error_In_Dispose_2", MessageBoxButtons.OKCancel)

        End Try
    End Sub
#End Region

End Class
