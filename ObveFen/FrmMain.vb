' Collects attendance punches from terminals by two routes and stores each one through
' insertPunchdata as a single '^'-separated line. The first route is the realtime events raised by
' the AxRealSvrOcxTcp1 control. The second is a pull of stored logs from every device listed in
' the database. Starting monitoring, from the Start button or from form load when MyAction returns
' True, starts the TCP server; LoadDbDevices then fills the shared Ds_Device table, and
' GetPunchData walks its rows and calls Download_PelvivelPunch for each device. The JSON-based
' realtime handlers answer the terminal with a compact JSON object that echoes log_id. The form
' lives mostly in the tray: it hides on load and on minimise, reappears on an icon double-click,
' and reloads devices whenever it is activated while monitoring runs.
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.net
Imports System.Drawing.Imaging
Imports Newtonsoft.Json

Public Class FrmMain
    Dim mbOpenFlag As Boolean
    Private Const DEF_MAX_LOGCOUNT As Int64 = 200000
    Private Const DEF_MAX_DISPCOUNT As Int64 = 30000
    Private Const DEF_MUL_TWIPS As Int16 = 15
    Private mnCommHandleIndex As Long
    ''' <summary>
    ''' Filled by LoadDbDevices and read by GetPunchData, which works on a copy of its first table.
    ''' An unmatched database type leaves the previous value in place.
    ''' </summary>
    Private Ds_Device As DataSet
    Const gMaxLow As Int16 = 30000
    Dim i As Integer = 1
    Dim n As Integer
    Dim vMaxLogCnt As Integer

    ''' <summary>
    ''' Size in bytes (&amp;H2000, that is 8192) of the photo buffer that Download_PelvivelPunch
    ''' allocates on each call.
    ''' </summary>
    Public Const gCompressPhotoSize As Integer = &H2000
    Dim dt_start As Date
    Dim dt_end As Date
    Dim intStartDay As Integer
    ''' <summary>
    ''' Verify-mode code of the record that Download_PelvivelPunch has just read. Because it is a
    ''' form field, each record overwrites the previous one.
    ''' </summary>
    Dim vVerifyMode As Integer
    Dim m_BlnMachineOpenStat As Boolean
    ''' <summary>
    ''' blnNewRec is read by the date filter in Download_PelvivelPunch. When it is True, every
    ''' downloaded record is stored; at its default of False, only records dated today are kept.
    ''' </summary>
    Dim m_blnRet, blnNewRec As Boolean
    Dim bRet As Boolean
    ''' <summary>
    ''' m_IntSEnrollNumber is passed to FK_GetGeneralLogData and then written as the user field of
    ''' each downloaded punch, so it holds the user of the record just read.
    ''' </summary>
    Dim m_intTMachineNumber, m_IntSMachineNumber, m_IntSEnrollNumber, m_IntVerifyMode, m_intYear, m_IntMonth, m_IntDay, m_IntHour, m_IntMinute, m_IntSecond, m_intErrorCode As Integer


    Dim idwInOutMode As Integer
    Dim idwWorkcode As Integer
    ''' <summary>
    ''' Set by the Start and Stop buttons. FrmMain_Activated reads it to decide whether to reload
    ''' devices and download logs again.
    ''' </summary>
    Public IsRunning As Boolean = False
    ''' <summary>
    ''' Win32 message and hit-test code that pnlHeader_MouseDown sends, so that a press on the
    ''' header is treated as a press on the title bar.
    ''' </summary>
    Public Const WM_NCLBUTTONDOWN = &HA1
    Public Const HT_CAPTION = &H2

    ''' <summary>
    ''' Win32 SendMessage. It is called right after ReleaseCapture so that dragging the header panel
    ''' moves the window.
    ''' </summary>
    Declare Function SendMessage Lib "user32.dll" _
    Alias "SendMessage" (ByVal hWnd As IntPtr, _
                         ByVal Msg As Integer, _
                         ByVal wParam As Integer, _
                         ByVal lParam As Integer) As Integer

    Declare Function ReleaseCapture Lib "user32.dll" Alias "ReleaseCapture" () As Boolean


#Region "VerifyMode To String Conversion"
    ''' <summary>
    ''' Maps the terminal's numeric verify-mode code to the text stored in the punch line. Codes 1
    ''' to 7, 9 and 20 to 24 are mapped here; for example, 21 gives "Face+Card". Every other code,
    ''' including 8, falls through to GetStringVerifyMode.
    ''' </summary>
    Friend Function getVerifymodeToString(ByVal anVerifyMode As Integer) As String
        Dim strVerifyMode As String = ""


        Select Case anVerifyMode

            Case 1
                strVerifyMode = "Fp"
                Return strVerifyMode
            Case 2
                strVerifyMode = "Password"
                Return strVerifyMode
            Case 3
                strVerifyMode = "Card"
                Return strVerifyMode
            Case 4
                strVerifyMode = "Fp+Password"
                Return strVerifyMode
            Case 5
                strVerifyMode = "Fp+Card"
                Return strVerifyMode
            Case 6
                strVerifyMode = "Password+Fp"
                Return strVerifyMode
            Case 7
                strVerifyMode = "Card+Fp"
                Return strVerifyMode
            Case 9
                strVerifyMode = "Card+Pass"
                Return strVerifyMode
            Case 20
                strVerifyMode = "Face"
                Return strVerifyMode
            Case 21
                strVerifyMode = "Face+Card"
                Return strVerifyMode
            Case 22
                strVerifyMode = "Face+Pass"
                Return strVerifyMode
            Case 23
                strVerifyMode = "Card+Face"
                Return strVerifyMode
            Case 24
                strVerifyMode = "Pass+Face"
                Return strVerifyMode
            Case Else
                ' Codes outside the cases above, for example 8 or 25, get whatever text
                ' GetStringVerifyMode returns for them.
                strVerifyMode = GetStringVerifyMode(anVerifyMode)
                Return strVerifyMode
        End Select
        Return strVerifyMode
    End Function

#End Region

#Region "I/O mode To String Conversion"
    ''' <summary>
    ''' Builds the io-mode text from the in/out state and door mode that GetIoModeAndDoorMode
    ''' derives from anIoMode. Door mode 0 gives just "NA". Door modes 1 to 12 give the state in
    ''' brackets followed by the door text; state 1 with door mode 9 gives "(  1 ) &amp;  Open
    ''' door". Any other door mode leaves only the bracketed prefix.
    ''' </summary>
    Friend Function getIOmodeToString(ByVal anIoMode As Integer) As String

        Dim strIoMode As String
        Dim anDoorMode As Int64
        Dim anInOutState As Int64
        GetIoModeAndDoorMode(anIoMode, anInOutState, anDoorMode)
        If anDoorMode = 0 Then
            strIoMode = "NA"
        Else
            ' Str puts a leading space before a non-negative number, so state 1 becomes " 1" and
            ' the prefix reads "(  1 ) &  ".
            strIoMode = "( " & Str(anInOutState) & " ) &  "
        End If
        Select Case anDoorMode
            Case 1
                strIoMode += "Close Door"
            Case 2           ' manual
                strIoMode += "Hand Open"
            Case 3           ' program
                strIoMode += "Prog Open"
            Case 4
                strIoMode += "Prog Close"
            Case 5
                strIoMode += "Illegal Open"
            Case 6
                strIoMode += "Illegal Close"
            Case 7
                strIoMode += "Cover Open"
            Case 8
                strIoMode += "Cover Close"
            Case 9
                strIoMode += "Open door"
            Case 10
                strIoMode += "Open Door as Threat"
            Case 11
                strIoMode += "Force Open"
            Case 12
                strIoMode += "Force Close"
        End Select
        If strIoMode = "" Then
            strIoMode = "--"
        End If
        Return strIoMode
    End Function
#End Region


#Region "Convert Hex String to Byte Array"
    ''' <summary>
    ''' Reads the string two hex digits at a time from each even index. For example, "0A1F" takes
    ''' "0A" at index 0 and "1F" at index 2, giving bytes 10 and 31. An empty string gives an empty
    ''' array. An odd-length string throws at the last Substring, and a non-hex pair throws in
    ''' Convert.ToByte.
    ''' </summary>
    Public Shared Function StringToByteArray(ByVal hex As String) As Byte()
        Return Enumerable.Range(0, hex.Length).Where(Function(x) x Mod 2 = 0).[Select](Function(x) Convert.ToByte(hex.Substring(x, 2), 16)).ToArray()
    End Function
#End Region

#Region "Display Log Image"
    ''' <summary>
    ''' Shows the hex-encoded JPEG from a realtime log in AxAxImage1. Any failure, whether bad hex,
    ''' an empty image or a control error, is caught and ignored, so the caller always carries on.
    ''' </summary>
    Private Sub showLogImage(ByVal astrBuffer As String)
        Dim nSize As Integer
        Dim nIndex As Integer
        Dim bytBuf() As Byte
        Dim arrZero0() As Byte
        Dim anImageFormat As Integer
        Dim status As Integer
        Dim strBuf As String
        Dim bytImageData() As Byte = Nothing
        Dim intRead As Integer
        Dim intRead1 As Integer
        Dim nPos As Integer

        Try

            bytImageData = StringToByteArray(astrBuffer)
            intRead = bytImageData.Length()

            If intRead < 1 Then Return
            Dim bytes As Object
            ' The VariantWrapper makes COM interop hand the byte array to the ActiveX image
            ' control as a variant.
            bytes = New System.Runtime.InteropServices.VariantWrapper(bytImageData)
            AxAxImage1.SetJpgImage(bytes)

        Catch ex As Exception

        End Try

    End Sub
#End Region

#Region "Receive Realtime Log handler "
    '------------------------------------------------------------
    ' Print r/t log
    '
    ' Input:  anLogDate        Log date/time
    '         anDeviceID       Device ID
    '         anSEnrollNumber  User ID
    '         anVerifyMode     Verify mode
    '         anInOmode        Inout mode
    '         anImageFormat    Image format
    '         abyImage()       Image data
    '------------------------------------------------------------
#End Region
    ''' <summary>
    ''' Stores a realtime punch from the extended log event. The verify and io modes are turned into
    ''' text with the two converters above, and the photo field is the literal "Photo=No".
    ''' </summary>
    Private Sub AxRealSvrOcxTcp1_OnReceiveGLogDataExtend(ByVal sender As System.Object, ByVal e As AxRealSvrOcxTcpLib._DRealSvrOcxTcpEvents_OnReceiveGLogDataExtendEvent) Handles AxRealSvrOcxTcp1.OnReceiveGLogDataExtend
        Dim Query As String
        Dim intval As Integer
        Dim blnqryok As Boolean
        Dim bytbinnary() As Byte
        Dim hex As String
        Dim decvalue As UInt32
        Dim buff As String
        Dim strDate As String
        Dim strParts As String()
        Dim lngId As Long
        Dim lngDeviceID As Long

        ' Gives the form yyyy-MM-dd HH:mm:ss. Trim removes the leading space that Str adds to the
        ' year, and Format with "0#" pads single digits, so month 3 becomes "03".
        strDate = Trim(Str(Year(e.anLogDate))) & "-" & _
               Format(Month(e.anLogDate), "0#") & "-" & _
               Format(DateAndTime.Day(e.anLogDate), "0#") & " " & _
               Format(Hour(e.anLogDate), "0#") & ":" & _
               Format(Minute(e.anLogDate), "0#") & ":" & _
               Format(Second(e.anLogDate), "0#")


        ' insertPunchdata reads nine "^"-separated fields in this order: user, date, device,
        ' verify mode, "0", photo, empty, io mode, "NA". The same layout is built in the other three
        ' places that store punches.
        buff = e.anSEnrollNumber.ToString & _
               "^" & _
               strDate & _
               "^" & e.anDeviceID.ToString & _
               "^" & getVerifymodeToString(CInt(e.anVerifyMode.ToString)) & _
               "^0" & _
               "^" & "Photo=No" & _
               "^" & "" & _
               "^" & getIOmodeToString(CInt(e.anInOutMode.ToString)) & _
               "^" & "NA"


        ' Splitting gives nine parts only when no field contains '^' itself. A mode text holding
        ' one would add parts, and the punch would then not be stored.
        strParts = buff.ToString.Split("^")

        If strParts.Length = 9 Then
            blnqryok = insertPunchdata(buff)
            ' A buff that split into nine parts always contains '^', so this branch clears the
            ' label.
            If buff.Contains("^") Then
                lblLastPunchDtls.Text = ""
            Else
                lblLastPunchDtls.Text = buff
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles a realtime punch that arrives as JSON text plus a hex image. It stores the punch and
    ''' then acknowledges it to the sending client by log_id.
    ''' </summary>
    Private Sub AxRealSvrOcxTcp1_OnReceiveGLogTextAndImage(ByVal sender As System.Object, ByVal e As AxRealSvrOcxTcpLib._DRealSvrOcxTcpEvents_OnReceiveGLogTextAndImageEvent) Handles AxRealSvrOcxTcp1.OnReceiveGLogTextAndImage
        '--- Save the punch log
        Dim json As Newtonsoft.Json.Linq.JObject = Newtonsoft.Json.Linq.JObject.Parse(e.astrLogText)
        Dim Query As String
        Dim intval As Integer
        Dim blnqryok As Boolean
        Dim bytbinnary() As Byte
        Dim hex As String
        Dim decvalue As UInt32
        Dim buff As String
        Dim strDate As String
        Dim str As String()
        Dim lngId As Long
        Dim lngDeviceID As Long
        ' A missing key makes json(...) return Nothing, so ToString throws. The handler then
        ' exits before the terminal gets any response.
        Dim log_id As String = json("log_id").ToString()
        Dim fk_user_id As String = json("user_id").ToString()
        Dim fk_device_id As String = json("fk_device_id").ToString()
        Dim verify_mode As String = json("verify_mode").ToString()
        Dim io_mode As String = json("io_mode").ToString()
        Dim io_time As String = json("io_time").ToString()

        ' io_time is read as fourteen digits laid out as yyyyMMddHHmmss and rewritten as
        ' yyyy-MM-dd HH:mm:ss. A shorter value throws ArgumentOutOfRangeException, and then no
        ' response is sent.
        strDate = io_time.Substring(0, 4) & "-" & io_time.Substring(4, 2) & "-" & io_time.Substring(6, 2) & " " & io_time.Substring(8, 2) & ":" & io_time.Substring(10, 2) & ":" & io_time.Substring(12, 2)
        '-- Response to device
        Dim responseObj As Newtonsoft.Json.Linq.JObject = New Newtonsoft.Json.Linq.JObject
        ' log_id is echoed back as a JSON string, even when the terminal sent it as a number.
        responseObj.Add("log_id", log_id)
        responseObj.Add("result", "OK")
        Dim response As String = responseObj.ToString
        ' JObject.ToString is indented. The loop strips the spaces after each line break until
        ' none remain, and the next line removes the breaks, so the object collapses to {"log_id":
        ' "x","result": "OK"} with one space left after each colon.
        While response.Contains(Environment.NewLine & " ")
            response = response.Replace(Environment.NewLine & " ", Environment.NewLine)
        End While
        response = response.Replace(Environment.NewLine, "")
        ' Removes that remaining space only where the value starts with a quote, giving
        ' {"log_id":"x","result":"OK"}.
        response = response.Replace("""" & ":" & " " & """", """" & ":" & """")
        ' Here field 6 holds the image, its hex turned to the Base64 that insertPunchdata reads, and
        ' field 7 is empty. Verify mode and io mode stay as the numbers the terminal sent, not as text.
        buff = fk_user_id & _
              "^" & _
              strDate & _
              "^" & fk_device_id & _
              "^" & verify_mode & "^0" & _
              "^" & Convert.ToBase64String(StringToByteArray(e.astrLogImage.ToString)) & _
              "^^" & _
              io_mode & _
              "^" & "NA"

        str = buff.ToString.Split("^")
        If str.Length = 9 Then
            blnqryok = insertPunchdata(buff)
            If buff.Contains("^") Then
                lblLastPunchDtls.Text = ""
            Else
                lblLastPunchDtls.Text = buff
            End If
        End If
        '--- Response
        AxRealSvrOcxTcp1.SendResponse(e.astrClientIP, e.anClientPort, response)
    End Sub

    ''' <summary>
    ''' Door-open variant of the JSON handler. It also shows the photo on screen, stores the punch
    ''' in the same layout, and replies through SendRtLogResponseV3 with an extra "mode" key.
    ''' </summary>
    Private Sub AxRealSvrOcxTcp1_OnReceiveGLogTextOnDoorOpen(ByVal sender As System.Object, ByVal e As AxRealSvrOcxTcpLib._DRealSvrOcxTcpEvents_OnReceiveGLogTextOnDoorOpenEvent) Handles AxRealSvrOcxTcp1.OnReceiveGLogTextOnDoorOpen
        '--- Save the punch log
        Dim json As Newtonsoft.Json.Linq.JObject = Newtonsoft.Json.Linq.JObject.Parse(e.astrLogText)
        ' Assigning a JToken to a String gives Nothing for a missing key instead of throwing at
        ' this line. A missing io_time then fails at the Substring calls below.
        Dim log_id As String = json("log_id")
        Dim fk_user_id As String = json("user_id")
        Dim fk_device_id As String = json("fk_device_id")
        Dim verify_mode As String = json("verify_mode")
        Dim io_mode As String = json("io_mode")
        Dim io_time As String = json("io_time")
        Dim strDate As String
        strDate = io_time.Substring(0, 4) & "-" & io_time.Substring(4, 2) & "-" & io_time.Substring(6, 2) & " " & io_time.Substring(8, 2) & ":" & io_time.Substring(10, 2) & ":" & io_time.Substring(12, 2)
        ' Errors inside showLogImage are swallowed. However, the same hex is parsed again two
        ' lines down outside any Try, so a malformed image still ends the handler there.
        showLogImage(e.astrLogImage)
        ' The punch is stored as the text-and-image handler stores it.
        Dim buff As String = fk_user_id & "^" & strDate & "^" & fk_device_id & "^" & verify_mode & "^0" & _
              "^" & Convert.ToBase64String(StringToByteArray(e.astrLogImage)) & "^^" & io_mode & "^" & "NA"
        ' The result of insertPunchdata is not checked here, and unlike the other handlers this
        ' one leaves lblLastPunchDtls unchanged.
        If buff.Split("^").Length = 9 Then insertPunchdata(buff)
        '-- Response to device
        Dim responseObj As Newtonsoft.Json.Linq.JObject = New Newtonsoft.Json.Linq.JObject
        responseObj.Add("log_id", log_id)
        responseObj.Add("result", "OK")
        Dim mode As String
        Dim emergency As String
        Dim is_support_string_id As String
        Try
            ' If emergency is "yes", no mode key is sent. Any other value adds "mode":"nothing". A
            ' missing emergency key leaves Nothing, so Equals throws and the Catch adds the same
            ' "nothing" mode.
            emergency = json("emergency")
            is_support_string_id = json("is_support_string_id")
            If emergency.Equals("yes") Then
            Else
                responseObj.Add("mode", "nothing")
            End If
        Catch ex As Exception
            responseObj.Add("mode", "nothing")
        End Try
        Dim response As String = responseObj.ToString
        While response.Contains(Environment.NewLine & " ")
            response = response.Replace(Environment.NewLine & " ", Environment.NewLine)
        End While
        response = response.Replace(Environment.NewLine, "")
        ' Unlike the text-and-image handler, this one does not remove the space after each colon,
        ' so the reply keeps "key": "value" spacing.
        AxRealSvrOcxTcp1.SendRtLogResponseV3(e.astrClientIP, e.anClientPort, response)
    End Sub

#Region "Buttons"
    ''' <summary>
    ''' Port text that is empty or non-numeric throws FormatException here, before the server
    ''' starts. When FrmMain_Load calls this handler, that exception is swallowed by its Try.
    ''' </summary>
    Private Sub cmdStartMonitoring_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStartMonitoring.Click
        Dim ret As Long
        Dim lngPortNo As Int64
        lngPortNo = Convert.ToInt32(txtPortNo.Text)


        ret = 1
        If ret <> 1 Then
            MsgBox(ReturnResultPrint((ret)), MsgBoxStyle.OkOnly, "error")
            cmdStartMonitoring.Enabled = True
            cmdStopMonitoring.Enabled = False
            txtPortNo.Enabled = True
            Exit Sub
        Else
            ' The server is started before the device list is loaded, so GetPunchData can look up
            ' connected clients in ServerClient.TcpList and the client grid. Only after that are
            ' the buttons switched and IsRunning set.
            StartPelvivelServer()
            LoadDbDevices()
            mbOpenFlag = True
            cmdStartMonitoring.Enabled = False
            cmdStopMonitoring.Enabled = True
            txtPortNo.Enabled = False
            IsRunning = True
        End If
    End Sub

    ''' <summary>
    ''' Calls StopTcpServerClient directly rather than through StopPelvivelServer, so an exception
    ''' from it is not caught in this handler.
    ''' </summary>
    Private Sub cmdStopMonitoring_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStopMonitoring.Click
        Call StopTcpServerClient()
        cmdStartMonitoring.Enabled = True
        cmdStopMonitoring.Enabled = False
        txtPortNo.Enabled = True
        IsRunning = False
    End Sub
#End Region

    ''' <summary>
    ''' While monitoring runs, every activation of the form, including restoring it from the tray,
    ''' reloads the device list and downloads logs again.
    ''' </summary>
    Private Sub FrmMain_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If IsRunning Then
            If (IsRunning = True) Then
                LoadDbDevices()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The form hides itself on load and is reached through the tray icon. Any exception during
    ''' start-up, including one from starting monitoring, is swallowed silently.
    ''' </summary>
    Private Sub FrmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            NotifyIcon1.Visible = True
            ' Hide our form.
            Me.Hide()
            lblLastPunchDtls.Text = ""
            ' The SMS configuration is loaded and monitoring starts automatically only when
            ' MyAction returns True.
            If MyAction() = True Then
                get_sms_config(G_ConString)
                Call cmdStartMonitoring_Click(sender, e)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnPunchDetails_Click(sender As Object, e As EventArgs) Handles btnPunchDetails.Click
        Dim lForm As New frmPunchDetails
        lForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Application.Exit runs only after the user answers Yes. No other clean-up is done here.
    ''' </summary>
    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Try
            Dim result As DialogResult = MessageBox.Show("Do you want to exit?", "Confirm", MessageBoxButtons.YesNo)
            If result = DialogResult.Yes Then
                Application.Exit()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnMinimise_Click(sender As Object, e As EventArgs) Handles btnMinimise.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' Minimising sends the form to the tray. NotifyIcon1_MouseDoubleClick reverses this and hides
    ''' the icon again.
    ''' </summary>
    Private Sub FrmMain_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        Try

            If (Me.WindowState = FormWindowState.Minimized) Then
                WindowState = FormWindowState.Minimized
                ' Hide Main screen from taskbar.
                NotifyIcon1.Visible = True
                Me.Hide()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Restores the form from the tray. It is shown before the window state is reset so that it
    ''' comes back at normal size.
    ''' </summary>
    Private Sub NotifyIcon1_MouseDoubleClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick
        Try
            ' Show our form.
            Me.Show()
            Me.WindowState = FormWindowState.Normal

            ' Remove our icon from the system tray.
            NotifyIcon1.Visible = False
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Wraps StartTcpServerClient so that a start failure is reported in a message box instead of
    ''' propagating to the Start button handler.
    ''' </summary>
    Private Sub StartPelvivelServer()
        Try
            StartTcpServerClient()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error_StartWiteayServer", MessageBoxButtons.OKCancel)
        End Try
    End Sub

    Private Sub StopPelvivelServer()
        Try
            StopTcpServerClient()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error_StopWiteayServer", MessageBoxButtons.OKCancel)
        End Try
    End Sub

    ''' <summary>
    ''' Draws a one-pixel blue frame only when the sender is the form itself. Width-1 and Height-1
    ''' keep the right and bottom edges inside the drawable area.
    ''' </summary>
    Private Sub BorderPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim c As Control = CType(sender, Control)
        If c.Name = Me.Name Then
            Dim rc As Rectangle = New Rectangle(0, 0, Me.Width - 1, Me.Height - 1)
            Using p As New Pen(Color.Blue)
                e.Graphics.DrawRectangle(p, rc)
            End Using
        End If
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Releasing the mouse capture first and then sending a non-client button-down with HT_CAPTION
    ''' lets Windows move the window as if the title bar had been dragged.
    ''' </summary>
    Private Sub pnlHeader_MouseDown(sender As Object, e As MouseEventArgs) Handles pnlHeader.MouseDown
        ReleaseCapture()
        SendMessage(Handle, WM_NCLBUTTONDOWN, HT_CAPTION, 0)
    End Sub


#Region "Get Data from Pelvivel and Save into database "
    ''' <summary>
    ''' Loads every device except products S-F1K and S-F2K into Ds_Device, together with its branch
    ''' name, ordered numerically by device code. If any row is returned, it starts the download
    ''' pass.
    ''' </summary>
    Private Sub LoadDbDevices()
        Dim strSql As String = ""
        Dim strMessage As String = ""
        Dim lCnt As Integer

        Try
            Select Case strDbtype.ToUpper

                ' The SQL Server and Oracle form casts Dev_Code to int so that ordering is numeric
                ' and reads through GetdataSetLocal with G_ConString. For example, codes 2 and 10
                ' sort as 2 then 10, not 10 then 2.
                Case "SQL", "ORACLE" '
                    strSql = "select 1 as chk, " & _
                             "Dev_Id," & _
                            "cast(Dev_Code as int) as Dev_Code," & _
                             "Dev_Name," & _
                             "Dev_SortName," & _
                             "b.name as Dev_Location," & _
                             "Dev_Direction," & _
                             "Dev_ConType," & _
                             "Dev_Type," & _
                             "Dev_Ip," & _
                             "Dev_PortNum," & _
                             "Dev_BaudRate," & _
                             "Dev_Pwd," & _
                             "Dev_ComPort," & _
                             "Dev_LastLogDown," & _
                             "Dev_WorkingStat," & _
                             "Dev_Location as Branch_id," & _
                             "Product,UniqueId " & _
                             "from Device_info a inner join branch_master b on a.Dev_Location=b.id " & _
                             "where a.product not in('S-F1K','S-F2K') " & _
                             "Order by Dev_Code"
                    Ds_Device = GetdataSetLocal(strSql, G_ConString)

                ' The Access form trims the text columns, converts Dev_Code with clng, and
                ' compares Dev_Location to cstr(b.id) so that a text location matches a numeric
                ' branch id.
                Case "ACCESS"
                    strSql = "select 1 as chk, " & _
                             "Dev_Id," & _
                             "clng(trim(Dev_Code)) as Dev_Code ," & _
                             "trim(Dev_Name) as Dev_Name," & _
                             "trim(Dev_SortName) as Dev_SortName," & _
                             "trim(b.name) as Dev_Location," & _
                             "trim(Dev_Direction) as Dev_Direction," & _
                             "trim(Dev_ConType) as Dev_ConType," & _
                             "trim(Dev_Type) as Dev_Type," & _
                             "trim(Dev_Ip) as Dev_Ip," & _
                             "Dev_PortNum," & _
                             "Dev_BaudRate," & _
                             "Dev_Pwd," & _
                             "Dev_ComPort," & _
                             "Dev_LastLogDown," & _
                             "trim(Dev_WorkingStat) as Dev_WorkingStat," & _
                             "trim(Dev_Location) as Branch_id," & _
                             "trim(Product) as Product,UniqueId " & _
                             "from Device_info a inner join branch_master b on a.Dev_Location=cstr(b.id) " & _
                             "where a.product not in('S-F1K','S-F2K') " & _
                             "Order by clng(trim(Dev_Code))"
                    Ds_Device = GetdataSet(strSql)
            End Select

            ' Check DataSet is Empty or not
            If Ds_Device.Tables(0).Rows.Count > 0 Then
                ' Downloading starts only when rows exist. If the first call meets an unmatched
                ' strDbtype, Ds_Device is still Nothing, the row check throws, and the message box
                ' below reports it.
                Call Delay(10)
                Call GetPunchData()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Walks the device rows and pulls each device's stored logs through Download_PelvivelPunch,
    ''' one device at a time.
    ''' </summary>
    Private Sub GetPunchData()
        Dim i As Integer = 0
        Dim dtDevice As DataTable
        Dim lngDeviceCode As String
        Dim strPunchVerifyMode As String = ""
        Dim strCommunicationType As String
        Dim strIpAddress As String
        Dim strLocation As String
        Dim strBrandNm As String
        Dim strProduct As String
        Dim intLic As Integer
        Dim intPortNum As Integer
        Dim intCommPort As Integer
        Dim intBaudRate As Integer
        Dim intIndex As Integer
        Dim intSrNo As Integer
        Dim strStatus As String
        Dim strUniqueid As String
        Dim lngDoorNo As Integer

        Try
            intIndex = 0
            '--- Copy the Ds table 
            dtDevice = Ds_Device.Tables(0).Copy()
            '--- Check whether the table has rows or not
            If dtDevice.Rows.Count > 0 Then
                ' The Try encloses the whole loop. A single bad row, such as DBNull in a numeric
                ' column or a non-numeric Branch_id, therefore ends the pass, and later devices
                ' are skipped until the next load.
                For IntI As Integer = 0 To dtDevice.Rows.Count - 1
                    lngDeviceCode = Trim(dtDevice.Rows(IntI)("Dev_Code").ToString())
                    strLocation = Trim(dtDevice.Rows(IntI)("Dev_Location").ToString())
                    intLic = Trim(dtDevice.Rows(IntI)("Branch_id").ToString())
                    strBrandNm = Trim(dtDevice.Rows(IntI)("Dev_Direction").ToString())
                    strPunchVerifyMode = Trim(dtDevice.Rows(IntI)("Dev_Type").ToString())
                    strProduct = Trim(dtDevice.Rows(IntI)("Product").ToString())
                    strCommunicationType = Trim(dtDevice.Rows(IntI)("Dev_ConType").ToString())
                    strIpAddress = Trim(dtDevice.Rows(IntI)("Dev_Ip").ToString())
                    intPortNum = dtDevice.Rows(IntI)("Dev_PortNum")
                    intPassword = dtDevice.Rows(IntI)("Dev_Pwd")
                    intCommPort = dtDevice.Rows(IntI)("Dev_ComPort")
                    intBaudRate = dtDevice.Rows(IntI)("Dev_BaudRate")
                    strStatus = dtDevice.Rows(IntI)("Dev_WorkingStat").ToString()
                    strUniqueid = dtDevice.Rows(IntI)("UniqueId").ToString()
                    ' get port no. from the tcplist
                    If ServerClient.TcpList.Count > 0 Then
                        If TcpServerClient.GridClientView.Items.Count > 0 Then
                            ' The scan runs from the last grid entry backwards. The entry furthest
                            ' down that matches both the IP (column 1) and the device code (column
                            ' 3) supplies the port, replacing the database value.
                            For IntR As Integer = TcpServerClient.GridClientView.Items.Count - 1 To 0 Step -1
                                If TcpServerClient.GridClientView.Items(IntR).SubItems(1).Text = strIpAddress And TcpServerClient.GridClientView.Items(IntR).SubItems(3).Text = lngDeviceCode Then
                                    ' The grid port text is converted implicitly to Integer.
                                    ' Non-numeric text throws and ends the pass.
                                    intPortNum = TcpServerClient.GridClientView.Items(IntR).SubItems(2).Text
                                    Exit For
                                End If
                            Next
                        End If
                    End If
                    ' Dev_Type is passed as the strBrandNm argument and lngLicNo as intLic.
                    ' Dev_Code must convert to Int64, or the pass ends.
                    Call Download_PelvivelPunch(ServerClient.TcpList, Convert.ToInt64(lngDeviceCode), strIpAddress, strCommunicationType, intPortNum, intPassword, intCommPort, intBaudRate, strPunchVerifyMode, lngLicNo, False)

                Next

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Connects to one device and reads its general log records one by one. Records that pass the
    ''' date filter are written through insertPunchdata in the nine-field layout. It returns False
    ''' when the connection fails or an exception occurs, and True otherwise.
    ''' </summary>
    Public Function Download_PelvivelPunch(ByRef mTcpList As List(Of System.Net.Sockets.TcpClient), ByVal lngDeviceCode As Long, ByVal strIpAddress As String, ByVal strCommunicationType As String, ByVal intPortNum As Integer, ByVal intPassword As UInteger, ByVal intCommPort As Integer, ByVal intbaudRate As Integer, ByVal strBrandNm As String, ByVal intLic As Integer, ByVal blnModem As Boolean) As Boolean
        Dim dtLogTime As DateTime
        Dim intInOutMode As Integer
        Dim dtFromDate As DateTime
        Dim dtLogTable As DataTable
        Dim dtToDate As DateTime
        Dim intWorkCode As UShort
        Dim bytMonth, bytDay, bytHour, bytMinute, bytSecond As Byte
        Dim strVerifyMode As String
        Dim bytPhotoImage() As Byte
        Dim bytAttendStatus As Byte
        Dim intPhotoSize, vRet As Integer
        Dim strLogDate As String
        Dim strLogDateTime As String = String.Empty
        Dim strMonthStart As String = String.Empty

        vMaxLogCnt = 30000
        ReDim bytPhotoImage(gCompressPhotoSize - 1)
        vRet = 66
        Dim intReadCount As Integer = 0
        Dim intSaveCount As Integer = 0
        intPhotoSize = 0
        bytAttendStatus = 0
        bytSecond = 0
        bytMonth = 0
        bytMinute = 0
        bytHour = 0
        bytDay = 0
        intWorkCode = 0
        strVerifyMode = ""
        dtLogTable = New DataTable

        Dim intRecordNo As Integer
        Dim intReadMark As Integer
        Dim vResult As Integer
        Dim strProductData As String
        Dim blnQryOk As Boolean
        Dim strBuff As String
        Dim strDate As String
        Dim strParts As String()

        Try
            Application.DoEvents()
            ' Nothing has been opened yet when the connection fails, so this is the only exit that
            ' skips the FK_EnableDevice(1, 1) and FK_DisConnect(1) pair used on every later exit.
            If Connect_PelvivelLocalAndRemote(ServerClient.TcpList, Convert.ToInt64(lngDeviceCode), strIpAddress, strCommunicationType, intPortNum, intPassword, intCommPort, intbaudRate, strBrand, lngLicNo, False) = False Then
                Return False
            End If

            ' A non-1 result here is still reported as True, after the device is re-enabled and
            ' disconnected.
            vRet = FK_EnableDevice(1, 0)
            If vRet <> 1 Then
                FK_EnableDevice(1, 1)
                FK_DisConnect(1)
                Return True
            End If

            strProductData = String.Empty
            ' The product data is only read and trimmed. Nothing later in this method uses it.
            vRet = FK_GetProductData(1, 1, strProductData)
            If vRet = 1 Then
                strProductData = Trim(strProductData)
            End If

            intReadMark = 1
            ' Loading must succeed before the record loop; otherwise the method exits with True
            ' after re-enabling and disconnecting.
            vRet = FK_LoadGeneralLogData(1, intReadMark)
            If vRet <> 1 Then
                FK_EnableDevice(1, 1)
                FK_DisConnect(1)
                Return True
            End If

            ' Both bounds are today at midnight, and strLogDate carries no time. So unless
            ' blnNewRec is set, only records dated today pass the filter.
            dtFromDate = DateTime.Today
            dtToDate = DateTime.Today
            intRecordNo = 1
            Do
                ' Each call reads the next record into the form fields m_IntSEnrollNumber and
                ' vVerifyMode and into the locals. Any result other than 1 ends the loop.
                vResult = FK_GetGeneralLogData(1, m_IntSEnrollNumber, vVerifyMode, intInOutMode, dtLogTime)
                If vResult <> 1 Then
                    If vResult = -7 Then
                        vResult = 1
                    End If
                    Exit Do
                End If

                ' Mod 9 can only give 0 to 8, so the text comes from the remainder. For example,
                ' 10 gives 1, "Fp", and 49 gives 4, "Fp+Password".
                Select Case vVerifyMode Mod 9
                    Case 1
                        strVerifyMode = "Fp"
                    Case 2
                        strVerifyMode = "Password"
                    Case 3
                        strVerifyMode = "Card"
                    Case 4
                        strVerifyMode = "Fp+Password"
                    Case 5
                        strVerifyMode = "Fp+Card"
                    Case 6
                        strVerifyMode = "Password+Fp"
                    Case 7
                        strVerifyMode = "Card+Fp"
                    Case 8
                        strVerifyMode = "Job No"
                    Case 9
                        strVerifyMode = "Card+Pass"
                    Case Else
                        strVerifyMode = "--"
                End Select

                ' Integer division picks the door suffix. 49 \ 48 is 1, which gives " & Open Door
                ' as Threat". 10 \ 9 is 1 while 10 \ 48 is 0, which gives " & Open Door".
                If vVerifyMode \ 48 = 1 Then
                    strVerifyMode += " & Open Door as Threat"
                ElseIf vVerifyMode \ 9 = 1 Then
                    strVerifyMode += " & Open Door"
                Else
                    strVerifyMode = strVerifyMode
                End If

                ' String.Format here uses the number itself as the format string and ignores "0#",
                ' so nothing is padded; month 3 stays "3". CDate below parses strLogDate using the
                ' current culture.
                strMonthStart = CStr(dtLogTime.Year) & "/" & String.Format(CStr(dtLogTime.Month), "0#") & "/" & String.Format(CStr(1), "0#")
                strLogDateTime = CStr(dtLogTime.Year) & "/" & String.Format(CStr(dtLogTime.Month), "0#") & "/" & String.Format(CStr(dtLogTime.Day), "0#") & " " & String.Format(CStr(dtLogTime.Hour), "0#") & ":" & String.Format(CStr(dtLogTime.Minute), "0#")
                strLogDate = CStr(dtLogTime.Year) & "/" & String.Format(CStr(dtLogTime.Month), "0#") & "/" & String.Format(CStr(dtLogTime.Day), "0#")

                ' And binds tighter than OrElse, so this reads as blnNewRec OrElse (from <= date
                ' And date <= to).
                If blnNewRec OrElse dtFromDate <= CDate(strLogDate) And CDate(strLogDate) <= dtToDate Then
                    ' strDevVerifyMod gets the Mod 9 text with any door suffix. The stored line,
                    ' however, uses getVerifymodeToString on the raw code.
                    strDevVerifyMod = strVerifyMode

                    ' Uses VB Format, which does pad, so this date has the same yyyy-MM-dd
                    ' HH:mm:ss form as the realtime handlers.
                    strDate = Trim(Str(dtLogTime.Year)) & "-" & _
                              Format(dtLogTime.Month, "0#") & "-" & _
                              Format(dtLogTime.Day, "0#") & " " & _
                              Format(dtLogTime.Hour, "0#") & ":" & _
                              Format(dtLogTime.Minute, "0#") & ":" & _
                              Format(dtLogTime.Second, "0#")

                    strBuff = m_IntSEnrollNumber.ToString & _
                              "^" & _
                              strDate & _
                              "^" & lngDeviceCode.ToString & _
                              "^" & getVerifymodeToString(CInt(vVerifyMode.ToString)) & _
                              "^0" & _
                              "^" & "Photo=No" & _
                              "^" & "" & _
                              "^" & getIOmodeToString(CInt(intInOutMode.ToString)) & _
                              "^" & "NA"

                    strParts = strBuff.ToString.Split("^")
                    If strParts.Length = 9 Then
                        blnQryOk = insertPunchdata(strBuff)
                        If strBuff.Contains("^") Then
                            lblLastPunchDtls.Text = ""
                        Else
                            lblLastPunchDtls.Text = strBuff
                        End If
                    End If
                    ' Adds one to the form-level i for each record that passes the date filter,
                    ' whether or not the insert succeeded.
                    i = i + 1
                End If

                If vResult = 0 Then
                    Exit Do
                End If
                intRecordNo = intRecordNo + 1
            Loop

            ' Normal end of the loop: the device is re-enabled and disconnected before True is
            ' returned.
            FK_EnableDevice(1, 1)
            FK_DisConnect(1)
            Return True
        Catch ex As Exception
            ' On any exception, the same re-enable and disconnect run before False is returned.
            ' Records stored before the failure stay stored.
            FK_EnableDevice(1, 1)
            FK_DisConnect(1)
            Return False
        End Try
    End Function


#End Region

End Class
