' Pulls punch records for a chosen period from the SQL database, writes them to a CSV file under
' the application folder, and sends that file to a remote server. On load, GetConnection reads the
' server address, user, password and file prefix from a decrypted settings file into form fields.
' Get Data fills tblDataSQL and sets dtFrom and dtTill. Save then picks an export layout by the
' licensed serial number, and the export sets strFilePath. UploadFile sends that file by SFTP or
' FTP, and InsertLog records the period. Save stays disabled until Get Data has returned rows, so
' the two buttons must be used in that order.
Imports System.Data.SqlClient
Imports System.Net
Imports System.IO
Imports Renci.SshNet

Public Class frmFTPMannual


    ''' <summary>
    ''' Holds the caret-separated settings fields. Index 0 is the server, 1 the user, 2 the password
    ''' and 4 the file prefix; index 3 is not read here.
    ''' </summary>
    Dim strSplitData() As String
    Dim obj As BCLWeldaRo.BCLCommonMaster
    Dim tblDataSQL As New DataTable
    ''' <summary>
    ''' GetConnection fills the server, user, password and prefix fields, and UploadFile and the
    ''' export methods read them. Each export method sets strFilePath, and UploadFile reads it.
    ''' </summary>
    Dim strServerIP As String
    Dim strUserID As String
    Dim strPassword As String
    Dim strFilePath As String
    Dim strFilePrefix As String
    Dim dateMaxPunch As Date
    ''' <summary>
    ''' Set by Get Data and written to the log table by InsertLog, so a log row carries the period
    ''' of the last query.
    ''' </summary>
    Dim dtFrom As Date
    Dim dtTill As Date

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' The Get Data button has no Handles clause, so its click is wired here at construction.
        AddHandler btn_GetData.Click, AddressOf btn_Apply_Click
    End Sub

    Private Sub GetConnection()

        Try

            ' Without the settings file the form closes, and Exit Sub stops any attempt to read
            ' it.
            If Not IO.File.Exists(m_Variable.G_AplPath & "\FTPstart_up.ini") Then
                MessageBox.Show("FTP Setting ini not found", "Require", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Me.Close()
                Exit Sub
            End If


            If IO.File.Exists(m_Variable.G_AplPath & "\FTPstart_up.ini") Then
                ' The file is decrypted as a whole and then split on "^" into positional fields.
                strSplitData = IOFunction.ReadDecriptFile(m_Variable.G_AplPath & "\FTPstart_up.ini").ToString().Split("^")

                If strSplitData.Length > 0 Then
                    If strSplitData.Length > 0 Then
                        If strSplitData.Length > 0 Then
                            strServerIP = strSplitData(0).ToString()
                            strUserID = strSplitData(1).ToString()
                            strPassword = strSplitData(2).ToString()
                            strFilePrefix = strSplitData(4).ToString()
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            ' If reading fails, the message is shown and the connection fields keep whatever
            ' values they had, which is Nothing on first load.
            MsgBox(ex.Message)
        End Try

    End Sub
    Private Sub frmERPMannual_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' Save becomes available only after Get Data finds at least one row.
            btn_Save.Enabled = False
            GetConnection()
            ' Paint draws the border, and Resize forces a full repaint so the border follows the
            ' new size.
            AddHandler Me.Paint, AddressOf BorderPaint
            AddHandler Me.Resize, AddressOf Invalidate

            ' For this serial the period controls are hidden, and Get Data uses whatever values
            ' the pickers hold.
            If m_Variable.strSerialNo = "F41757007" Then grp_Period.Visible = False

        Catch ex As Exception
            ModGeneral.ShowErrorMessage(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Get Data: the punches of the chosen period (whole days) into tblDataSQL and the grid; Upload
    ''' is offered only when there are some.
    ''' </summary>
    Private Sub btn_Apply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            dtFrom = dtp_From.Value.Date
            ' Extends the end to the last second of the chosen day: a To value of day 7 gives day
            ' 7 at 23:59:59, so punches made during that whole day are included.
            dtTill = dt_to.Value.Date.AddDays(1).AddSeconds(-1)
            ' The master object is disposed as soon as the "Master_info" table has been taken from
            ' its result.
            Using cls As New BCLWeldaRo.BCLCommonMaster(G_ConString, "FTP", "SQL", 1)
                tblDataSQL = cls.GetERPDataFromSQL(dtFrom, dtTill, "SQL", "").Tables("Master_info")
            End Using
            ' Clearing the source first makes the grid drop the previous table's columns before it
            ' binds the new one.
            dgv_Data.DataSource = Nothing
            dgv_Data.DataSource = tblDataSQL
            btn_Save.Enabled = tblDataSQL.Rows.Count > 0
            If tblDataSQL.Rows.Count = 0 Then
                MessageBox.Show("Punch not found for selected criteria ", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            ModGeneral.ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub btn_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Exit.Click

        Me.Close() : Me.Dispose()

    End Sub
    Private Sub btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save.Click

        Try
            ' The serial number picks the file layout. The first group gets plain rows with no
            ' header, the next two serials get a column-name header, and all others get the
            ' caret-header layout.
            If m_Variable.strSerialNo = "Trial" Or _
               m_Variable.strSerialNo = "S21981260" Or _
               m_Variable.strSerialNo = "F41757007" Or _
               m_Variable.strSerialNo = "F71840468" Or _
               m_Variable.strSerialNo = "F71863836" Or _
               m_Variable.strSerialNo = "S71628620" Or _
               m_Variable.strSerialNo = "S81352365" _
               Then
                ExportData_FromGridIsource(tblDataSQL)
            ElseIf m_Variable.strSerialNo = "F81759374" Or m_Variable.strSerialNo = "S51564512" Then
                ExportDataWithColumns_FromGrid(tblDataSQL)
            Else
                ExportData_FromGrid(tblDataSQL)
            End If


            ' Uploads the path the chosen export just set.
            UploadFile(strFilePath)

            ' UploadFile catches and shows its own errors, so the log insert and the form close
            ' still run after a failed upload.
            InsertLog()
            Me.Close() : Me.Dispose()
        Catch ex As Exception
            ModGeneral.ShowErrorMessage(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Writes every column of every row as comma-separated text with no header. Commas inside
    ''' values become semicolons, and each line ends with a trailing comma.
    ''' </summary>
    Public Sub ExportData_FromGridIsource(ByVal _DataTable As DataTable)

        Try
            Try
                If _DataTable.Rows.Count = 0 Then
                    Exit Sub
                End If

                If Not System.IO.Directory.Exists(m_Variable.G_AplPath & "\PunchFile") Then
                    System.IO.Directory.CreateDirectory(m_Variable.G_AplPath & "\PunchFile")
                End If

                ' For this serial the name is "Punch" followed by yyyyMMddHHmm. Other serials use
                ' the prefix, then the day without padding, two-digit month, two-digit year and
                ' HHmmss. For example, day 5 at 14:07:09 gives prefix + "5" + month + year +
                ' "140709", while day 15 gives "15", so the name length varies.
                If m_Variable.strSerialNo = "F41757007" Then
                    strFilePath = m_Variable.G_AplPath & "\PunchFile\" & "Punch" & Now.Year &
                    Now.Month.ToString.PadLeft(2, "0") & Now.Day.ToString.PadLeft(2, "0") & Now.Hour.ToString.PadLeft(2, "0") & Now.Minute.ToString.PadLeft(2, "0") & ".CSV"
                Else
                    strFilePath = m_Variable.G_AplPath & "\PunchFile\" & strFilePrefix & Now.Day & Now.Month.ToString.PadLeft(2, "0") &
                    Now.ToString("yy").PadLeft(2, "0") & Now.Hour.ToString.PadLeft(2, "0") & Now.Minute.ToString.PadLeft(2, "0") & Now.Second.ToString.PadLeft(2, "0") & ".CSV"

                End If


                Dim strText As String = ""

                For intI = 0 To _DataTable.Rows.Count - 1
                    For intJ = 0 To _DataTable.Columns.Count - 1
                        strText = strText & _DataTable.Rows(intI)(intJ).ToString.Replace(",", ";") & ","
                    Next
                    strText = strText & vbNewLine
                Next
                ' WriteAllText replaces any file of the same name, so two exports in the same
                ' named second or minute end up as one file.
                System.IO.File.WriteAllText(strFilePath, strText)
            Catch ex As Exception
                ModGeneral.ShowErrorMessage(ex)
            End Try

        Finally

        End Try
    End Sub
    ''' <summary>
    ''' Writes a caret-separated header line. Each line after it holds only the value of the table's
    ''' first column, and one blank line ends the file.
    ''' </summary>
    Public Sub ExportData_FromGrid(ByVal _DataTable As DataTable)

        Try
            Try
                If _DataTable.Rows.Count = 0 Then
                    Exit Sub
                End If

                If Not System.IO.Directory.Exists(m_Variable.G_AplPath & "\PunchFile") Then
                    System.IO.Directory.CreateDirectory(m_Variable.G_AplPath & "\PunchFile")
                End If

                ' The name is the prefix followed by yyyyMMddHHmm, for example prefix +
                ' "202403051407"-style digits built from year, month, day, hour and minute.
                strFilePath = m_Variable.G_AplPath & "\PunchFile\" & strFilePrefix & Now.Year &
                Now.Month.ToString.PadLeft(2, "0") & Now.Day.ToString.PadLeft(2, "0") & Now.Hour.ToString.PadLeft(2, "0") & Now.Minute.ToString.PadLeft(2, "0") & ".CSV"


                Dim strText As String = ""

                strText = "Employee code^In Date^Out Date^In Location^Out Location^Attendance Date" & System.Environment.NewLine.ToString()

                For intI = 0 To _DataTable.Rows.Count - 1
                    strText = strText & _DataTable.Rows(intI)(0).ToString() & ""
                    strText = strText & System.Environment.NewLine.ToString()
                Next
                strText = strText & System.Environment.NewLine.ToString()
                ' StreamWriter creates or overwrites the file in UTF-8, and Close flushes the text
                ' to disk.
                Dim textwriter As TextWriter = New StreamWriter(strFilePath)
                textwriter.Write(strText)
                textwriter.Close()
            Catch ex As Exception
                ModGeneral.ShowErrorMessage(ex)
            End Try

        Finally

        End Try
    End Sub
    ''' <summary>
    ''' Same row format as the no-header export, preceded by one line of column names that gets the
    ''' same comma-to-semicolon replacement.
    ''' </summary>
    Public Sub ExportDataWithColumns_FromGrid(ByVal _DataTable As DataTable)


        Try
            If _DataTable.Rows.Count = 0 Then
                Exit Sub
            End If

            If Not System.IO.Directory.Exists(m_Variable.G_AplPath & "\PunchFile") Then
                System.IO.Directory.CreateDirectory(m_Variable.G_AplPath & "\PunchFile")
            End If

            strFilePath = m_Variable.G_AplPath & "\PunchFile\" & strFilePrefix & Now.Year &
                Now.Month.ToString.PadLeft(2, "0") & Now.Day.ToString.PadLeft(2, "0") & Now.Hour.ToString.PadLeft(2, "0") & Now.Minute.ToString.PadLeft(2, "0") & ".CSV"



            Dim strText As String = ""

            For Each c1 As DataColumn In _DataTable.Columns
                strText = strText & c1.ColumnName.ToString().Replace(",", ";") & ","
            Next
            strText = strText & vbNewLine
            For intI = 0 To _DataTable.Rows.Count - 1
                For intJ = 0 To _DataTable.Columns.Count - 1
                    strText = strText & _DataTable.Rows(intI)(intJ).ToString.Replace(",", ";") & ","
                Next
                strText = strText & vbNewLine
            Next

            System.IO.File.WriteAllText(strFilePath, strText)

        Catch ex As Exception
            ModGeneral.ShowErrorMessage(ex)
        Finally

        End Try

    End Sub
    ''' <summary>
    ''' Writes one file per distinct "branch" value into
    ''' BranchWise\&lt;branch&gt;\&lt;branch&gt;yyyyMMddHHmm.CSV. The "employee name" and "branch"
    ''' columns are removed before writing. If either column is absent, the exception is shown and
    ''' the remaining branches are skipped.
    ''' </summary>
    Public Sub SaveDataBranchWise_FromGrid(ByVal _DataTable As DataTable)


        Try
            Dim dt As DataTable
            Dim empCode As String

            If _DataTable.Rows.Count = 0 Then
                Exit Sub
            End If

            Dim objdt As DataTable
            ' Filtering a copy leaves the caller's table and its DefaultView filter untouched.
            objdt = _DataTable.Copy

            ' ToTable with distinct set to True yields one row per branch value.
            Dim dtb As DataTable = objdt.DefaultView.ToTable(True, "branch")

            For intK = 0 To dtb.Rows.Count - 1

                empCode = dtb.Rows(intK)("branch").ToString()

                ' Each pass narrows the view to one branch, and ToTable takes a standalone table
                ' from it. Removing columns from that table later does not affect objdt.
                objdt.DefaultView.RowFilter = "branch='" & empCode & "'"
                dt = objdt.DefaultView.ToTable


                If Not System.IO.Directory.Exists(m_Variable.G_AplPath & "\BranchWise\" & empCode) Then
                    System.IO.Directory.CreateDirectory(m_Variable.G_AplPath & "\BranchWise\" & empCode)
                End If


                ' strFilePath is overwritten on each pass, so after the loop it names the last
                ' branch's file.
                strFilePath = m_Variable.G_AplPath & "\BranchWise\" & empCode & "\" & empCode & Now.Year &
                Now.Month.ToString.PadLeft(2, "0") & Now.Day.ToString.PadLeft(2, "0") & Now.Hour.ToString.PadLeft(2, "0") & Now.Minute.ToString.PadLeft(2, "0") & ".CSV"



                Dim strText As String = ""
                dt.Columns.Remove("employee name")
                dt.Columns.Remove("branch")
                For Each c1 As DataColumn In dt.Columns
                    strText = strText & c1.ColumnName.ToString().Replace(",", ";") & ","
                Next
                strText = strText & vbNewLine

                For intI = 0 To dt.Rows.Count - 1
                    For intJ = 0 To dt.Columns.Count - 1
                        strText = strText & dt.Rows(intI)(intJ).ToString.Replace(",", ";") & ","
                    Next
                    strText = strText & vbNewLine
                Next
                System.IO.File.WriteAllText(strFilePath, strText)
            Next


        Catch ex As Exception
            ModGeneral.ShowErrorMessage(ex)
        Finally

        End Try

    End Sub
    ''' <summary>
    ''' For one serial the file goes by SFTP into a fixed remote directory. For all others it goes
    ''' by FTP to the server root under the local file name.
    ''' </summary>
    Private Sub UploadFile(ByVal filename As String)


        Dim fi As New IO.FileInfo(filename)

        If m_Variable.strSerialNo = "F81759374" Then
            Try
                ' Uses password authentication with the user and password from the settings file.
                Dim sftp As New SftpClient(strServerIP, strUserID, strPassword)

                'Connect to the SFTP server
                sftp.Connect()
                Using ms As IO.Stream = IO.File.OpenRead(filename)
                    sftp.UploadFile(ms, "/uploads_direct_dialogue/" & fi.Name)
                End Using
                MessageBox.Show(fi.Name + "  " + "Uploaded on SFTP Server", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                ModGeneral.ShowErrorMessage(ex)
            End Try
        Else
            Dim ftpPath As String
            ftpPath = "ftp://" + strServerIP + "/" & fi.Name
            'FTP REQUEST CREATED OR OBJECT OF IT IS CREATED
            Dim request As FtpWebRequest = DirectCast(WebRequest.Create(New Uri("ftp://" + strServerIP + "/" & fi.Name)), FtpWebRequest)
            'FOR AUTHENTICATION PUPROSE USERNAME AND PASSWORD IS GIVEN
            request.Credentials = New NetworkCredential(strUserID, strPassword)

            'DO NOT KEEP CONNECTION ALIVE
            request.KeepAlive = False
            'TYPE OF OPERATION THAT WE WANT TO DO INTO THE FTP SERVER
            request.Method = WebRequestMethods.Ftp.UploadFile
            ' Binary mode sends the CSV bytes unchanged, without line-ending conversion.
            request.UseBinary = True
            'MOST IMPORTANT, LENGTH OF THE FILE
            request.ContentLength = fi.Length
            ' Copies in 2048-byte chunks. FileStream.Read returns 0 at end of file, which ends the
            ' loop.
            Dim buffLength As Integer = 2048
            Dim buff(buffLength - 1) As Byte
            'PHYSICALLY OPEN THE FILE
            Dim fs As FileStream = fi.OpenRead


            Try
                'STREAM TO UPLOAD IN FTP SERVER
                Dim contentLen As Integer
                Dim strm As Stream = request.GetRequestStream()
                'READ THE CONTENT OF THE FILE AND WRITE IT INTO FTP SERVER
                contentLen = fs.Read(buff, 0, buffLength)
                Do While contentLen <> 0
                    strm.Write(buff, 0, contentLen)
                    contentLen = fs.Read(buff, 0, buffLength)
                Loop
                'STREAM CLOSE.
                strm.Close()
                'FILESTREAM CLOSED, SINCE FILE IS TRANSFER ON FTP SERVER
                fs.Close()
                MessageBox.Show(fi.Name + "  " + "Uploaded on FTP Server", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                ModGeneral.ShowErrorMessage(ex)
            End Try
        End If


    End Sub
    ''' <summary>
    ''' Logging is skipped for the listed serials. Otherwise one row is inserted into ERPstatus with
    ''' the queried period and the current time.
    ''' </summary>
    Private Sub InsertLog()
        If m_Variable.strSerialNo = "Trial" Or
            m_Variable.strSerialNo = "S21981260" Or
            m_Variable.strSerialNo = "F81759374" Or
            m_Variable.strSerialNo = "F71840468" Or
            m_Variable.strSerialNo = "F71863836" Or
            m_Variable.strSerialNo = "S71628620" Or
            m_Variable.strSerialNo = "S81352365" Then

            Exit Sub
        End If
        Try

            Dim strDeviceno, strSql As String
            Dim cnt As SqlConnection
            Dim cmd As SqlCommand

            strDeviceno = dateMaxPunch

            ' Has no column list, so the values map to the table's columns by position.
            strSql = ("insert into ERPstatus values(@FromDate,@TillDate,@LogDate)")


            cnt = New SqlConnection(m_Variable.G_ConString)
            ' The Using block closes the connection even when ExecuteNonQuery throws.
            Using cnt
                cmd = New SqlCommand(strSql)
                ' Dates are passed as "yyyy-MM-dd HH:mm:ss" strings; dtTill therefore logs as the
                ' end-of-day second set by Get Data.
                cmd.Parameters.AddWithValue("@FromDate", dtFrom.ToString("yyyy-MM-dd HH:mm:ss"))
                cmd.Parameters.AddWithValue("@TillDate", dtTill.ToString("yyyy-MM-dd HH:mm:ss"))
                cmd.Parameters.AddWithValue("@LogDate", Date.Now.ToString("yyyy-MM-dd HH:mm:ss"))

                cnt.Open()
                cmd.Connection = cnt
                cmd.ExecuteNonQuery()
                cnt.Close()
            End Using
        Catch ex As Exception
            ModGeneral.ShowErrorMessage(ex)
        End Try


    End Sub

    ''' <summary>
    ''' Draws a one-pixel blue frame. Width - 1 and Height - 1 keep the right and bottom edges
    ''' inside the drawable area.
    ''' </summary>
    Private Sub BorderPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim ctrl As Control = DirectCast(sender, Control)
        ' Only paints on behalf of the form itself, not a child control.
        If ctrl.Name = Me.Name Then
            Using p As New Pen(Color.Blue)
                e.Graphics.DrawRectangle(p, New Rectangle(0, 0, Me.Width - 1, Me.Height - 1))
            End Using
        End If
        System.GC.Collect()
    End Sub
    ''' <summary>
    ''' Overloads Invalidate with an event-handler signature so that Resize can trigger a repaint of
    ''' the whole form.
    ''' </summary>
    Private Sub Invalidate(sender As System.Object, e As System.EventArgs)
        MyBase.Invalidate()
    End Sub

    ''' <summary>
    ''' These Win32 imports let the borderless form be dragged by its header.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("user32.dll")> _
    Public Shared Function SendMessage(ByVal hWnd As System.IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    End Function
    <System.Runtime.InteropServices.DllImportAttribute("user32.dll")> _
    Public Shared Function ReleaseCapture() As Boolean
    End Function
    Public Const WM_NCLBUTTONDOWN As Integer = &HA1
    Public Const HT_CAPTION As Integer = &H2

    ''' <summary>
    ''' Releasing mouse capture and then sending WM_NCLBUTTONDOWN with HT_CAPTION makes Windows
    ''' treat the press as a click on a title bar, which starts a normal window move.
    ''' </summary>
    Private Sub lbl_Header_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnl_Header.MouseDown, lbl_Header.MouseDown
        ReleaseCapture()
        SendMessage(Me.Handle, WM_NCLBUTTONDOWN, HT_CAPTION, 0)
    End Sub

End Class
