''' <summary>
''' Holds the single shared TcpServerClient and the helpers the forms call around it.
''' StartTcpServerClient creates a new instance into ServerClient and StopTcpServerClient disposes
''' it, and each shows any exception in a message box instead of throwing. The CheckIt functions
''' report whether a ListView already lists a device by scanning its rows for an IP in column 1
''' paired with a port, a device id or a MAC. Delay pauses while still pumping window messages.
''' </summary>
Module MdlGeneral
    Public ServerClient As TcpServerClient

    Sub StartTcpServerClient()
        Try
            ServerClient = New TcpServerClient
        Catch ex As Exception
            MessageBox.Show(ex.Message, "TcpServerClient_Error_In_Sub_New", MessageBoxButtons.OKCancel)
        End Try
    End Sub

    ''' <summary>
    ''' Stops listening for terminals and closes their sockets. StartTcpServerClient listens again.
    ''' </summary>
    Sub StopTcpServerClient()
        Try
            If ServerClient IsNot Nothing Then
                ServerClient.Dispose()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "TcpServerClient_Error_In_Stop", MessageBoxButtons.OKCancel)
        End Try
    End Sub

    ''' <summary>
    ''' Text is compared exactly, so the port is matched as its decimal string. A row with too few
    ''' subitems throws and the message box shows; the result then stays False unless a match came
    ''' first.
    ''' </summary>
    Public Function CheckIt(ByVal sRef As String, ByVal sPort As Integer, ByRef lvw As ListView) As Boolean
        Try
            CheckIt = False
            For i As Integer = 0 To lvw.Items.Count - 1
                If lvw.Items(i).SubItems(1).Text = sRef And lvw.Items(i).SubItems(2).Text = sPort.ToString Then
                    CheckIt = True
                    Exit For
                End If
            Next

        Catch ex As Exception
            MessageBox.Show(ex.Message, "TcpServerClient_Error_In_Sub_New", MessageBoxButtons.OKCancel)
        End Try
    End Function

    Public Function CheckItByIPAndMacAddress(ByVal sRef As String, ByVal sMac As String, ByRef lvw As ListView) As Boolean
        Try
            CheckItByIPAndMacAddress = False
            For i As Integer = 0 To lvw.Items.Count - 1
                ' Same row scan as CheckIt, but column 5 holds the value paired with the IP; a row
                ' with fewer than six subitems ends the scan through the message box.
                If lvw.Items(i).SubItems(1).Text = sRef And lvw.Items(i).SubItems(5).Text = sMac Then
                    CheckItByIPAndMacAddress = True
                    Exit For
                End If
            Next

        Catch ex As Exception
            MessageBox.Show(ex.Message, "TcpServerClient_Error_In_Sub_New", MessageBoxButtons.OKCancel)
        End Try
    End Function
    Public Function CheckItByIPAndDeviceId(ByVal sRef As String, ByVal sDevId As String, ByRef lvw As ListView) As Boolean
        Try
            CheckItByIPAndDeviceId = False
            For i As Integer = 0 To lvw.Items.Count - 1
                If lvw.Items(i).SubItems(1).Text = sRef And lvw.Items(i).SubItems(3).Text = sDevId Then
                    CheckItByIPAndDeviceId = True
                    Exit For
                End If
            Next

        Catch ex As Exception
            MessageBox.Show(ex.Message, "TcpServerClient_Error_In_Sub_New", MessageBoxButtons.OKCancel)
        End Try
    End Function
    ''' <summary>
    ''' Waits by polling the clock every 50 ms while calling DoEvents, so the UI keeps painting and
    ''' other event handlers can run during the wait; 2 seconds gives about 40 passes. The test
    ''' comes after the body, so zero or negative seconds still sleeps once.
    ''' </summary>
    Public Sub Delay(ByVal DelayInSeconds As Integer)
        Try
            Dim Delay As DateTime = DateTime.Now.AddSeconds(DelayInSeconds)
            Dim TimeLeft As TimeSpan
            Do
                TimeLeft = Delay.Subtract(DateTime.Now)
                Application.DoEvents()
                System.Threading.Thread.Sleep(50)
            Loop Until TimeLeft.TotalSeconds <= 0
        Catch ex As Exception
            MessageBox.Show(ex.Message, "TcpServerClient_Error_In_Sub_New", MessageBoxButtons.OKCancel)
        End Try
    End Sub

End Module
