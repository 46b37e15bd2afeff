Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' An FTP server (Debian's pure-ftpd) and an SFTP server (openssh-server's sshd with its internal
''' sftp) on loopback for the punch upload tests, both logging in the system user dalrabexftp
''' (made here when missing, so the tests run as root). The SFTP server listens on port 22, the
''' port the upload code connects to; the FTP server on a free port, given with its address. A
''' server that does not start fails the tests that need it.
''' </summary>
Public Class FileServers
    Implements IDisposable

    Public Const User As String = "dalrabexftp"
    Public Const Password As String = "Ftp#Pass1"
    ''' <summary>The FTP server's root (the user's home) and the SFTP server's root.</summary>
    Public ReadOnly FtpFolder As String, SftpFolder As String
    Public ReadOnly FtpPort As Integer
    Private ReadOnly Folder As String
    Private ReadOnly servers As New List(Of Process)

    Public Sub New()
        ' sshd refuses a root folder below a folder others may write to (such as /tmp, which may hold
        ' the checkout): every parent of /var/lib is root's and closed to others.
        Folder = Path.Combine("/var/lib", "dalrabex-test-servers_" & Guid.NewGuid.ToString("N"))
        FtpFolder = Path.Combine(Folder, "ftp")
        SftpFolder = Path.Combine(Folder, "sftp")
        Directory.CreateDirectory(FtpFolder)
        Directory.CreateDirectory(Path.Combine(SftpFolder, "uploads_direct_dialogue"))
        Run("/bin/sh", "-c ""id " & User & " >/dev/null 2>&1 && usermod -d '" & FtpFolder & "' " & User & " || useradd -M -s /bin/sh -d '" & FtpFolder & "' " & User & """")
        Run("/bin/sh", "-c ""echo '" & User & ":" & Password & "' | chpasswd""")
        Run("/bin/chown", User & " '" & FtpFolder & "' '" & Path.Combine(SftpFolder, "uploads_direct_dialogue") & "'")
        Run("/bin/chmod", "755 '" & Folder & "' '" & SftpFolder & "'")

        FtpPort = FreePort()
        Start("/usr/sbin/pure-ftpd", "-S 127.0.0.1," & FtpPort & " -l unix -E -A -p 30100:30199", FtpPort)

        Run("/usr/bin/ssh-keygen", "-q -t ed25519 -N """" -f '" & Path.Combine(Folder, "hostkey") & "'")
        File.WriteAllText(Path.Combine(Folder, "sshd_config"), String.Join(vbLf,
            "ListenAddress 127.0.0.1:22", "HostKey " & Path.Combine(Folder, "hostkey"), "PidFile none", "UsePAM no",
            "PasswordAuthentication yes", "KbdInteractiveAuthentication no", "AllowUsers " & User,
            "Subsystem sftp internal-sftp", "ForceCommand internal-sftp", "ChrootDirectory " & SftpFolder) & vbLf)
        Directory.CreateDirectory("/run/sshd")
        Start("/usr/sbin/sshd", "-D -e -f '" & Path.Combine(Folder, "sshd_config") & "'", 22)
    End Sub

    Private Shared Function FreePort() As Integer
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim intPort As Integer = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
        Return intPort
    End Function

    Private Shared Sub Run(ByVal strFile As String, ByVal strArgs As String)
        Using p As Process = Process.Start(New ProcessStartInfo(strFile, strArgs) With {.UseShellExecute = False, .RedirectStandardError = True})
            Dim strError As String = p.StandardError.ReadToEnd()
            p.WaitForExit()
            If p.ExitCode <> 0 Then Throw New InvalidOperationException(strFile & " " & strArgs & ": " & strError)
        End Using
    End Sub

    ''' <summary>Starts a server and waits until it takes connections on intPort.</summary>
    Private Sub Start(ByVal strFile As String, ByVal strArgs As String, ByVal intPort As Integer)
        Dim p As Process = Process.Start(New ProcessStartInfo(strFile, strArgs) With {.UseShellExecute = False, .RedirectStandardError = True})
        servers.Add(p)
        Dim log As New Text.StringBuilder
        AddHandler p.ErrorDataReceived,
            Sub(s, e)
                SyncLock log
                    log.AppendLine(e.Data)
                End SyncLock
            End Sub
        p.BeginErrorReadLine()
        For i As Integer = 1 To 50
            Try
                Using c As New TcpClient("127.0.0.1", intPort)
                    Return
                End Using
            Catch ex As SocketException
                If p.HasExited Then Exit For
                Threading.Thread.Sleep(100)
            End Try
        Next
        Throw New InvalidOperationException(strFile & " did not start on port " & intPort & ": " & log.ToString)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each p As Process In servers
            ' The SFTP session the upload leaves open outlives its server and keeps the error pipe.
            If Not p.HasExited Then p.Kill()
            p.WaitForExit(5000)
        Next
        Directory.Delete(Folder, True)
    End Sub
End Class
