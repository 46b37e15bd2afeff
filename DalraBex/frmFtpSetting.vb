' Edits the FTP connection settings kept in an encrypted, caret-separated file in the application
' folder. On load the fields are read from that file into the five text boxes. On save they are
' checked, joined back into one string, and optionally sent to the database. The file is then
' rewritten behind a temporary backup. The borderless window is moved by dragging the header
' panel, its blue border is redrawn on every resize, and Upload streams a local file to the server
' named in the private connection fields.
Imports System.IO

Public Class frmFtpSetting
#Region "Variables"
    Private strServerIP As String
    Private strUserID As String
    Private strPassword As String
    Private strEmail As String
    Private strFTP_ServerInfo As String
    Private df As New MyProgress
    ''' <summary>
    ''' Fields read from the settings file, by index: 0 server, 1 user name, 2 password, 3 email, 4
    ''' file prefix.
    ''' </summary>
    Private strSplitData() As String
#End Region

    ''' <summary>
    ''' Sending WM_NCLBUTTONDOWN with HT_CAPTION makes Windows treat a click as a click on a title
    ''' bar, which starts a window drag.
    ''' </summary>
    Public Const WM_NCLBUTTONDOWN As Integer = &HA1
    Public Const HT_CAPTION As Integer = &H2

    <System.Runtime.InteropServices.DllImportAttribute("user32.dll")> _
    Public Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    End Function
    <System.Runtime.InteropServices.DllImportAttribute("user32.dll")> _
    Public Shared Function ReleaseCapture() As Boolean
    End Function

    ''' <summary>
    ''' Draws only when the sender is the form itself. Width-1 and Height-1 are used because
    ''' DrawRectangle includes its right and bottom edges, so a 300x200 form gets lines at x 0 and
    ''' 299 and at y 0 and 199.
    ''' </summary>
    Private Sub BorderPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim ctrl As Control = CType(sender, Control)
        If ctrl.Name = Me.Name Then
            Using penBorder As New System.Drawing.Pen(Drawing.Color.Blue)
                e.Graphics.DrawRectangle(penBorder, New System.Drawing.Rectangle(0, 0, Me.Width - 1, Me.Height - 1))
            End Using
        End If
        GC.Collect()
    End Sub
    ''' <summary>
    ''' Repaints the whole form on resize so the border is drawn at the new edges instead of leaving
    ''' old lines inside the client area.
    ''' </summary>
    Private Sub Invalidate(ByVal sender As Object, ByVal e As System.EventArgs)
        MyBase.Invalidate()
    End Sub

    Private Sub lbl_Header_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnl_Header.MouseDown
        ' Mouse capture must be released first so that Windows handles the caption message as a
        ' drag of this form.
        Call ReleaseCapture()
        Call SendMessage(Handle, WM_NCLBUTTONDOWN, HT_CAPTION, 0)
    End Sub
    Private Sub Form4_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If System.IO.File.Exists(m_Variable.G_AplPath & "\FTPstart_up.ini") Then
                ' Saved strings end with a trailing caret, so the split yields one extra empty
                ' element. A file with fewer than five fields throws at the first missing index,
                ' and the Catch reports it.
                strSplitData = ReadDecriptFile(m_Variable.G_AplPath & "\FTPstart_up.ini").ToString().Split("^"c)
                txtServerIP.Text = strSplitData(0).ToString
                txtUsername.Text = strSplitData(1).ToString
                txtPassword.Text = strSplitData(2).ToString
                txtEmail_ID.Text = strSplitData(3).ToString
                txtFileprefix.Text = strSplitData(4).ToString
            End If

            AddHandler Me.Paint, AddressOf BorderPaint
            AddHandler Me.Resize, AddressOf Invalidate

        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the file under its own name to the server root in binary mode, so no line endings are
    ''' translated. The declared length is the file size, and KeepAlive False drops the connection
    ''' after this one transfer.
    ''' </summary>
    Private Sub Upload(ByVal filename As String)

        Dim fi As New System.IO.FileInfo(filename)
        Dim ftp As String = "ftp://" & strServerIP & "/" & fi.Name
        Dim request As System.Net.FtpWebRequest = DirectCast(System.Net.FtpWebRequest.Create(New Uri("ftp://" & strServerIP & "/" & fi.Name)), System.Net.FtpWebRequest)
        request.Credentials = New System.Net.NetworkCredential(strUserID, strPassword)
        request.KeepAlive = False
        request.Method = System.Net.WebRequestMethods.Ftp.UploadFile
        request.UseBinary = True
        request.ContentLength = fi.Length
        Dim buffLength As Int32 = 2048
        Dim buff(buffLength - 1) As Byte
        Dim fs As System.IO.FileStream = fi.OpenRead()
        Dim stream As System.IO.Stream
        Try
            stream = request.GetRequestStream()
            ' Read returns 0 only at end of file, so each pass writes just the bytes actually
            ' read. For example, a 5000-byte file goes out as 2048, 2048 and 904.
            Dim contentLen As Integer = fs.Read(buff, 0, buffLength)
            Do While contentLen <> 0
                stream.Write(buff, 0, contentLen)
                contentLen = fs.Read(buff, 0, buffLength)
            Loop
            stream.Close()
            fs.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Upload Error")
        End Try
    End Sub


    Private Sub btn_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Exit.Click
        Me.Close() : Me.Dispose()
    End Sub

    Private Sub btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save.Click
        Try
            If Not CheckControl() Then
                Exit Sub
            End If

            ' Builds "server^user^password^email^prefix^" from trimmed values, in the order Load
            ' reads them back. A caret inside any value would shift the later fields on reload.
            strFTP_ServerInfo = String.Empty
            strFTP_ServerInfo = strFTP_ServerInfo & txtServerIP.Text.Trim & "^"
            strFTP_ServerInfo = strFTP_ServerInfo & txtUsername.Text.Trim & "^"
            strFTP_ServerInfo = strFTP_ServerInfo & txtPassword.Text.Trim & "^"
            strFTP_ServerInfo = strFTP_ServerInfo & txtEmail_ID.Text.Trim & "^"
            strFTP_ServerInfo = strFTP_ServerInfo & txtFileprefix.Text.Trim & "^"

            ' For this one serial number only, the stored procedure must succeed first. If it
            ' fails, the settings file is left untouched.
            If m_Variable.strSerialNo = "F41757007" Then
                If Not SaveFtpConfig(txtServerIP.Text.Trim, txtUsername.Text.Trim, txtPassword.Text.Trim) Then
                    MessageBox.Show("Sorry...! FTP Settings not applied...!", "Try again", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If

            ' The old file is copied aside and deleted so the new write starts from no file. The
            ' Finally block restores the copy when saving returned False or threw, and deletes the
            ' backup in every case.
            Dim strBackupPath As String = m_Variable.G_AplPath & "\FTPstart_up.ini.bak"
            Dim blnSaved As Boolean = False
            If System.IO.File.Exists(m_Variable.G_AplPath & "\FTPstart_up.ini") Then
                System.IO.File.Copy(m_Variable.G_AplPath & "\FTPstart_up.ini", strBackupPath, True)
                System.IO.File.Delete(m_Variable.G_AplPath & "\FTPstart_up.ini")
            End If

            Try
                blnSaved = IOFunction.SaveEncriptFile(m_Variable.G_AplPath & "\FTPstart_up.ini", strFTP_ServerInfo)
            Finally
                If System.IO.File.Exists(strBackupPath) Then
                    If Not blnSaved Then System.IO.File.Copy(strBackupPath, m_Variable.G_AplPath & "\FTPstart_up.ini", True)
                    System.IO.File.Delete(strBackupPath)
                End If
            End Try

            If Not blnSaved Then
                MessageBox.Show("Sorry...! FTP Settings not applied...!", "Try again", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            MessageBox.Show("FTP Settings Save Successfully...!", "Record saved", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close() : Me.Dispose()

        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
    Function CheckControl() As Boolean
        ep.BlinkStyle = ErrorBlinkStyle.AlwaysBlink
        ' Exit Function returns the Boolean default False, so checking stops at the first field
        ' for which IsInvalidField returns False.
        If Not IsInvalidField(txtServerIP, ep, "FTP Server IP is Required", "Require!") Then Exit Function
        If Not IsInvalidField(txtUsername, ep, "User Name is Required !", "Require!") Then Exit Function
        If Not IsInvalidField(txtPassword, ep, "Password is Required!", "Require!") Then Exit Function
        If Not IsInvalidField(txtEmail_ID, ep, "A Valid Email ID is Required !", "Require!") Then Exit Function
        ' The email format is checked only when something was typed.
        If txtEmail_ID.Text.Trim.Length > 0 Then If Not ValidateEmail(txtEmail_ID, "Please enter a valid email id") Then Return False

        If txtFileprefix.Text = "" Then
            ' A blank prefix is allowed only after the user confirms with Yes.
            If MessageBox.Show("Do you want to continue with file prefix blank", "File Prefix should be Mandatory", MessageBoxButtons.YesNo, MessageBoxIcon.Information) <> Windows.Forms.DialogResult.Yes Then
                Return False
            End If
        End If
        Return True
    End Function
    Private Function SaveFtpConfig(ByVal strServer As String, ByVal strUser As String, ByVal strPassword As String) As Boolean
        Try
            Dim dt As New DataTable
            Dim strSql As String
            Using cbsNew As New BCLWeldaRo.BCLDevice(m_Variable.G_ConString, 0, "SQL")
                ' Single quotes are doubled so values stay inside the SQL literals; for example,
                ' ab'c becomes ab''c. The returned table is not used, so True means only that no
                ' exception was raised.
                strSql = "Exec SP_FtpConfig '" & strServer.Replace("'", "''") & "','" & strUser.Replace("'", "''") & "','" & strPassword.Replace("'", "''") & "'  "
                dt = cbsNew.ExecuteProcedure(strSql, "SQL")
            End Using
            Return True
        Catch ex As Exception
            ShowErrorMessage(ex)
            Return False
        End Try
    End Function

    Private Sub txtUsername_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUsername.Enter
        Dim server = txtServerIP.Text
        If server.Contains("://") Then
            txtServerIP.Text = server.Substring(server.IndexOf("/"c) + 2)
        End If
    End Sub
End Class
