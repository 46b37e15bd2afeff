' Code behind a device-administration form that clears attendance logs on biometric devices and
' shows a user photo fetched from one. The clear-log button confirms with the user, checks that
' the device is online, picks a connect-and-clear path from the product code or brand, and
' re-enables the form's controls on every exit. ClearAttLog and ClearAttLog_Timmy run the same
' steps on two different SDK controls: disable the device, read a record count, read the serial
' number, empty the log, re-enable the device, then record the count in the devlog_deleted table.
' State such as strBrand, strDevCode, intDeviceCode and intAttCount is shared with the rest of the
' class and must be set before these handlers run.
Imports System.IO
Imports System.IO.File
Imports System.IO.Stream
Imports System.Runtime.InteropServices
Imports BCLWeldaRo
Imports CrystalDecisions.ReportSource

Partial Public Class frmDevAdmin
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A VB array bound is its upper index, so this holds 355 integers and the next one 1771 bytes.
    ''' </summary>
    Dim gTemplngEnrollData(354) As Integer
    Dim gbytEnrollData(1770) As Byte


    'Common variables


    Private Sub btn_Exit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Exit.Click
        ' Only the listed product codes are disconnected through FK_DisConnect, and only when the
        ' connect button's caption shows the device is connected; in every case the form is then
        ' closed and disposed.
        If (strProduct = "S-B8CB" Or strProduct = "S-B251CB" Or strProduct = "S-B20CB" Or strProduct = "S-B25CB" Or strProduct = "F7" Or strProduct = "F30") And btnConnect.Text = "&Dis-Connect" Then
            FK_DisConnect(strDevCode)

            Me.Close() : Me.Dispose()
        Else
            Me.Close() : Me.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Draws a one-pixel blue frame only when the paint comes from the form itself. Width - 1 and
    ''' Height - 1 keep the right and bottom edges inside the drawable area.
    ''' </summary>
    Private Sub BorderPaint(ByVal sender As Object, ByVal e As PaintEventArgs)

        Dim tempcontrol As Control = sender

        If tempcontrol.Name = Me.Name Then
            Dim g As Graphics = e.Graphics
            Dim p As New Pen(Color.Blue)
            Dim r As New Rectangle(0, 0, Width - 1, Height - 1)
            g.DrawRectangle(p, r)
            p.Dispose()
        End If

        GC.Collect()

    End Sub

    ''' <summary>
    ''' Hides the inherited Invalidate with an event-handler signature so it can be attached to
    ''' events, and forwards to the base repaint.
    ''' </summary>
    Private Sub Invalidate(ByVal sender As Object, ByVal e As System.EventArgs)
        MyBase.Invalidate()
    End Sub
 
    Private Sub lbl_Header_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnl_Header.MouseDown, lbl_Header.MouseDown
        ' Releasing mouse capture and then sending a non-client button-down on the caption makes
        ' Windows treat a drag on the header as a title-bar drag, so the form can be moved.
        ReleaseCapture()
        SendMessage(Me.Handle, WM_NCLBUTTONDOWN, HT_CAPTION, 0)
    End Sub

    ''' <summary>
    ''' Starts a command for GeneralOperationXML. Each XML_Add call appends to xml, so callers add
    ''' their own parameters to the returned string before sending it.
    ''' </summary>
    Public Function MakeXMLCommandHeader(ByVal request As String) As String
        Dim xml As String = ""

        frmDeviceSdk.AxSBXPC.XML_AddString(xml, "REQUEST", request)
        frmDeviceSdk.AxSBXPC.XML_AddString(xml, "MSGTYPE", "request")
        frmDeviceSdk.AxSBXPC.XML_AddInt(xml, "MachineID", 1)

        Return xml
    End Function

    ''' <summary>
    ''' Fetches the photo of user ID 1 (Param1). The device is switched off with 0 (False) around
    ''' the request and back on with -1 (True), whether the request succeeds or fails.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim Param1 As Long = 1
        Dim Param2 As Long = 1
        Dim bRes As Boolean
        Dim ex2 As Integer

        lblMessage.Text = "Working..."
        Application.DoEvents()

        If strBrand.ToUpper = "CLOUD" Then
            bRes = frmDeviceSdk.AxSBXPC.EnableDevice(intDeviceCode, 0)
        Else
            bRes = frmDeviceSdk.AxSBXPC.EnableDevice(Integer.Parse(strDevCode), 0)
        End If

        If Not bRes Then
            lblMessage.Text = gstrNoDevice
            Exit Sub
        End If

        ' The XML_AddLong call appends the user ID to the header. After GeneralOperationXML, the
        ' same xml variable is what PhotoData is parsed from.
        Dim xml As String = MakeXMLCommandHeader("GetUserPhotoData")
        frmDeviceSdk.AxSBXPC.XML_AddLong(xml, "UserID", Param1)

        bRes = frmDeviceSdk.AxSBXPC.GeneralOperationXML(xml)

        If Not bRes Then
            frmDeviceSdk.AxSBXPC.GetLastError(ex2)
            lblMessage.Text = ErrorPrint(ex2)
            MsgBox(ErrorPrint(ex2))
            ClearUserPhoto()
        Else
            lblMessage.Text = "GetUserPhotoData OK"

            ' The buffer size comes from the shared gCompressPhotoSize. Pinning the array keeps
            ' the garbage collector from moving it while the ActiveX control writes to its raw
            ' address.
            Dim gCompressPhotoData(gCompressPhotoSize - 1) As Byte
            Dim ghUser As GCHandle
            Dim gpUser As IntPtr
            ghUser = GCHandle.Alloc(gCompressPhotoData, GCHandleType.Pinned)
            gpUser = ghUser.AddrOfPinnedObject()
            bRes = frmDeviceSdk.AxSBXPC.XML_ParseBinaryLong(xml, "PhotoData", gpUser.ToInt64, gCompressPhotoSize)

            ' Disposing the shown image first releases the file lock that Bitmap.FromFile holds on
            ' gTempPhotoFile, so the delete and re-create below can succeed.
            ClearUserPhoto()

            If Not bRes Then
                lblMessage.Text = "GetGlogPhotoData - XML Parse Error"
            Else
                If File.Exists(gTempPhotoFile) Then File.Delete(gTempPhotoFile)
                Dim fs As FileStream = File.Create(gTempPhotoFile)
                fs.Write(gCompressPhotoData, 0, gCompressPhotoSize)
                fs.Close()
                fs.Dispose()
                fs = Nothing

                ' The bitmap stays tied to gTempPhotoFile until ClearUserPhoto disposes it on the
                ' next fetch.
                PictureBox1.Image = Bitmap.FromFile(gTempPhotoFile)
                PictureBox1.Text = gTempPhotoFile
            End If
        End If
        If strBrand.ToUpper = "CLOUD" Then
            bRes = frmDeviceSdk.AxSBXPC.EnableDevice(intDeviceCode, -1)
        Else
            bRes = frmDeviceSdk.AxSBXPC.EnableDevice(Integer.Parse(strDevCode), -1)
        End If

    End Sub

    ''' <summary>
    ''' On Error Resume Next lets this run when no image is loaded: the failed Dispose on Nothing is
    ''' skipped and Image is still cleared.
    ''' </summary>
    Private Sub ClearUserPhoto()
        On Error Resume Next
        PictureBox1.Image.Dispose()
        PictureBox1.Image = Nothing
    End Sub


    ''' <summary>
    ''' strDatatbaseType is set before InitializeComponent so later code sees it. It defaults to
    ''' "SQL", and the log-writing code adds del_time itself only when it is "ACCESS".
    ''' </summary>
    Public Sub New(Optional ByVal strDbtype As String = "SQL")
        ' This call is required by the designer.
        strDatatbaseType = strDbtype
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub


    Private Sub btn_VideoHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_VideoHelp.Click
        Dim fobj As New frmVideo("DEVICE_ADMIN")
        fobj.ShowInTaskbar = True
        fobj.ShowDialog()
    End Sub

    ''' <summary>
    ''' Each tick swaps the help button between yellow-on-black and red-on-white, which makes it
    ''' flash for as long as the timer runs.
    ''' </summary>
    Private Sub Timer_VidoHelp_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_VidoHelp.Tick
        Try
            If btn_VideoHelp.BackColor = Color.Yellow Then
                btn_VideoHelp.BackColor = Color.Red
                btn_VideoHelp.ForeColor = Color.White
            Else
                btn_VideoHelp.BackColor = Color.Yellow
                btn_VideoHelp.ForeColor = Color.Black
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
    Private Sub ddl_Branch_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ddl_Branch.SelectedIndexChanged
        Try
            If ddl_Branch.Text.Trim.Length = 0 Then Exit Sub
            ' Apostrophes in the branch name are doubled so they stay inside the quoted literal of
            ' the DataTable.Select expression.
            Dim row() As DataRow = Dt_Branch.Select("name='" & ddl_Branch.Text.Trim.Replace("'", "''") & "'")

            If row.Length > 0 Then
                intBranchId = CInt(row(0).Item("id"))
            Else
                ' With no matching branch the id becomes 0, which selects the unfiltered branch
                ' below.
                intBranchId = "0"
            End If

            ' For a branch with id 3 the filter is "dev_location_id=3 ". Otherwise "dev_id>0"
            ' shows every device with a positive id.
            If intBranchId > 0 Then
                Dt_Device.DefaultView.RowFilter = "dev_location_id=" & intBranchId.ToString & " "
            Else
                Dt_Device.DefaultView.RowFilter = "dev_id>0 "
            End If

            cboDeviceName.Items.Clear()
            cboDeviceName.LoadingType = CustomComboBox.CaricamentoCombo.Da_DataTable
            ' The combo is rebuilt from a ToTable snapshot of the filtered view, so later filter
            ' changes do not reach it until this handler runs again.
            cboDeviceName.SourceDataString = New String(2) {"Dev_Name", "Dev_Code", "Dev_Id"}
            cboDeviceName.SourceDataTable = Dt_Device.DefaultView.ToTable

            If Dt_Device.DefaultView.ToTable.Rows.Count > 0 Then
                cboDeviceName.SelectedIndex = 0
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Every path that tries a clear calls EnableDisable(True) before it ends. The offline branch
    ''' instead leaves the controls disabled except the device combo.
    ''' </summary>
    Private Sub btn_ClearLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ClearLog.Click
        Try
            If MessageBox.Show("Are you sure you want to Clear All Attendance Log..?", "Confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                EnableDisable(False)

                If strDevStatus.ToUpper = "ONLINE" Then
                    ' Easy series path; the device is addressed by code 1 in EmptyAttLog_PelviVel.
                    If strProduct = "S-BC70" Or strProduct = "S-B8CB" Or strProduct = "S-B251CB" Or strProduct = "S-B20CB" Or strProduct = "S-B25CB" Or strProduct = "F7" Or strProduct = "F30" Then
                        'called from easy series device
                        tcDevice.TabPages.Clear()

                        ' A MyProgress window is shown while the clear runs and disposed
                        ' afterwards, whatever the result.
                        df = New MyProgress
                        df.show_data("Please Wait ...")
                        If EmptyAttLog_PelviVel(1) = True Then

                            Dim msg As String = "Device attendance log deleted successfully"
                            MessageBox.Show(msg, "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)

                            EnableDisable(True)
                        Else
                            MessageBox.Show("Sorry... Operation Fail", "Try Again", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            EnableDisable(True)
                        End If
                        df.Dispose()

                    ElseIf strProduct = "S-B7C" Or strProduct = "S-B10CB" Then
                        'called from H7 & H10 series device
                        tcDevice.TabPages.Clear()

                        df = New MyProgress
                        df.show_data("Please Wait ...")

                        ' Same sequence as the Easy series branch, but the log is emptied through
                        ' EmptyAttLog_HSeries.
                        If EmptyAttLog_HSeries(1) = True Then
                            Dim msg As String = "Device attendance log deleted successfully"
                            MessageBox.Show(msg, "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            EnableDisable(True)
                        Else
                            MessageBox.Show("Sorry... Operation Fail", "Try Again", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            EnableDisable(True)
                        End If
                        df.Dispose()
                    ElseIf strProduct = "S-FBD4K" Then
                        Dim intTmp As Boolean

                        Dim Dcode As String
                        ' Cloud devices are addressed by their unique ID and all others by device
                        ' code.
                        If strBrand.ToUpper = "CLOUD" Then
                            Dcode = strUniqueId
                        Else
                            Dcode = strDevCode
                        End If

                        intTmp = Connect_TimmySecurEye(Dcode, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand)

                        ' On a failed connection the status flag is cleared and the handler
                        ' returns before any tab or log work.
                        If intTmp = False Then
                            blnDevConStat = False
                            EnableDisable(True)
                            Exit Sub
                        ElseIf intTmp = True Then
                            tcDevice.TabPages.Clear()
                            If ClearAttLog_Timmy() = True Then
                                Dim msg As String = "Device attendance log deleted successfully"


                                MessageBox.Show(msg, "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                EnableDisable(True)
                            Else
                                MessageBox.Show("Sorry... Operation Fail", "Try Again", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                EnableDisable(True)
                            End If
                            ' The comm port is closed after the clear attempt, on success or
                            ' failure, once the connection was opened.
                            TimeMain.AxFP_CLOCK.CloseCommPort()

                        End If
                    ElseIf strBrand = "Standard" Or strBrand = "Picture" Or strBrand = "Cloud" Or strBrand = "Face and Finger" Then
                        ' A fresh frmDeviceSdk hosts its own AxSBXPC control for this one
                        ' operation. DotNET is called on it before connecting, and the control is
                        ' disconnected and the form disposed afterwards.
                        Dim tmpSdk As New frmDeviceSdk
                        Dim intTmp As Boolean


                        tmpSdk.AxSBXPC.DotNET()


                        Dim Dcode As String
                        If strBrand.ToUpper = "CLOUD" Then
                            Dcode = strUniqueId
                        Else
                            Dcode = strDevCode
                        End If


                        intTmp = Connect_SecurEye(tmpSdk.AxSBXPC, Dcode, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand)

                        If intTmp = False Then
                            blnDevConStat = False
                            tmpSdk.Dispose()
                            EnableDisable(True)
                            Exit Sub
                        ElseIf intTmp = True Then
                            tcDevice.TabPages.Clear()
                            If ClearAttLog(tmpSdk.AxSBXPC) = True Then
                                Dim msg As String = "Device attendance log deleted successfully"
                                MessageBox.Show(msg, "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                EnableDisable(True)
                            Else
                                MessageBox.Show("Sorry... Operation Fail", "Try Again", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                EnableDisable(True)
                            End If
                            tmpSdk.AxSBXPC.Disconnect()
                            tmpSdk.Dispose()

                        End If
                    ElseIf strBrand = "Face With Temperature" Then
                        Dim intTmp As Boolean

                        ' A non-empty unique ID selects the unique-ID connection, with True as the
                        ' final argument; otherwise the device code is used with False.
                        If strUniqueId.Length = 0 Then


                            intTmp = Connect_SecurEye_Temperature_SB6CB(strDevCode, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand, False)
                        Else
                            intTmp = Connect_SecurEye_Temperature_SB6CB(strUniqueId, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand, True)
                        End If


                        If intTmp = False Then
                            blnDevConStat = False
                            EnableDisable(True)
                            Exit Sub
                        ElseIf intTmp = True Then
                            tcDevice.TabPages.Clear()
                            If ClearAttLog_temperature_sb6cb() = True Then
                                Dim msg As String = "Device attendance log deleted successfully"
                                MessageBox.Show(msg, "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                EnableDisable(True)
                            Else
                                MessageBox.Show("Sorry... Operation Fail", "Try Again", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                EnableDisable(True)
                            End If
                        End If

                        ' The disconnect uses the same choice as the connect: intDeviceCode when a
                        ' unique ID exists, strDevCode otherwise. It runs only after a successful
                        ' connection, because a failed one exits above.
                        If strUniqueId.Length > 0 Then
                            SBXPCDLL.Disconnect(intDeviceCode)

                        Else
                            SBXPCDLL.Disconnect(strDevCode)
                        End If

                    End If
                Else
                    btnConnect.Text = "&Connect"
                    lblMessage.Text = "Device is offline ...!"
                    lblMessage.ForeColor = Color.Red
                    lblMessage.Refresh()
                    btnConnect.Image = My.Resources.connect_creating__1_
                    EnableDisable(False)
                    cboDeviceName.Enabled = True
                End If
            End If
        Catch ex As Exception
            EnableDisable(True)
            ShowErrorMessage(ex)
        End Try
    End Sub
 

    ''' <summary>
    ''' Runs the same sequence as ClearAttLog, but on TimeMain.AxFP_CLOCK. The caller must already
    ''' have connected that control.
    ''' </summary>
    Private Function ClearAttLog_Timmy() As Boolean
        Try
            Dim ex2 As Integer
            Dim r As DataRow
            Dim bReTrue As Boolean
            lblMessage.Text = "Working..."
            If strBrand.ToUpper = "CLOUD" Then
                bReTrue = TimeMain.AxFP_CLOCK.EnableDevice(intDeviceCode, 0)
            Else
                bReTrue = TimeMain.AxFP_CLOCK.EnableDevice(Integer.Parse(strDevCode), 0)
            End If

            If bReTrue = False Then
                lblMessage.Text = gstrNoDevice
                ' Return Nothing from a Boolean function yields False, so the caller reports
                ' failure.
                Return Nothing
            End If

            intAttCount = 0


            If strBrand.ToUpper = "CLOUD" Then
                ' Status item 6 is read into the shared intAttCount, which is later stored as
                ' rec_count. If this call fails, bReTrue stays False, the serial read and the
                ' empty are skipped, and the failure path below runs.
                bReTrue = TimeMain.AxFP_CLOCK.GetDeviceStatus(intDeviceCode, 6, intAttCount)
            Else
                bReTrue = TimeMain.AxFP_CLOCK.GetDeviceStatus(Integer.Parse(strDevCode), 6, intAttCount)
            End If


            If bReTrue Then

                strDevSerial = ""
                If strBrand.ToUpper = "CLOUD" Then
                    TimeMain.AxFP_CLOCK.GetSerialNumber(intDeviceCode, strDevSerial)
                Else
                    TimeMain.AxFP_CLOCK.GetSerialNumber(Integer.Parse(strDevCode), strDevSerial)
                End If

                If strBrand.ToUpper = "CLOUD" Then
                    bReTrue = TimeMain.AxFP_CLOCK.EmptyGeneralLogData(intDeviceCode)
                Else
                    bReTrue = TimeMain.AxFP_CLOCK.EmptyGeneralLogData(Integer.Parse(strDevCode))
                End If

            End If


            ' On failure the SDK error code is shown and the device is switched back on before
            ' returning False through Nothing.
            If bReTrue = False Then
                TimeMain.AxFP_CLOCK.GetLastError(ex2)
                lblMessage.Text = ErrorPrint(ex2)
                If strBrand.ToUpper = "CLOUD" Then
                    TimeMain.AxFP_CLOCK.EnableDevice(intDeviceCode, -1)
                Else
                    TimeMain.AxFP_CLOCK.EnableDevice(Integer.Parse(strDevCode), -1)
                End If
                Return Nothing
            End If
            If strBrand.ToUpper = "CLOUD" Then
                TimeMain.AxFP_CLOCK.EnableDevice(intDeviceCode, -1)
            Else
                TimeMain.AxFP_CLOCK.EnableDevice(Integer.Parse(strDevCode), -1)
            End If

            lblMessage.Text = "Success!"

            ' A deletion is logged only when the device reported records. For example, a count of
            ' 250 adds one row with rec_count 250 to devlog_deleted.
            If intAttCount > 0 Then

                'add the record count into log tbl.
                Grid_DataTable()

                r = Dt_AttLog.NewRow
                r("dev_id") = intDevId
                r("dev_code") = strDevCode
                r("dev_sno") = strDevSerial
                r("rec_count") = intAttCount
                r("del_by") = intGlobalUserID

                If strDatatbaseType.ToUpper = "ACCESS" Then
                    ' Only Access rows get del_time here; for other database types the column is
                    ' left unset in the row.
                    r("del_time") = DateTime.Now
                End If

                Dt_AttLog.Rows.Add(r)

                Using ClsDevice As New BCLWeldaRo.BCLDevice(G_ConString, 0, strDatatbaseType)
                    ClsDevice.BulkRecordInsert(Dt_AttLog, "devlog_deleted", strDatatbaseType)
                End Using
            End If


            Return True
        Catch ex As Exception
            ' Exceptions, including a non-numeric strDevCode rejected by Integer.Parse, are shown.
            ' The device is then switched back on and False is returned.
            ShowErrorMessage(ex)
            If strBrand.ToUpper = "CLOUD" Then
                TimeMain.AxFP_CLOCK.EnableDevice(intDeviceCode, -1)
            Else
                TimeMain.AxFP_CLOCK.EnableDevice(Integer.Parse(strDevCode), -1)
            End If
            Return False
        End Try
    End Function


    ''' <summary>
    ''' The caller supplies an already-connected control and keeps ownership of it: this function
    ''' neither connects nor disconnects.
    ''' </summary>
    Private Function ClearAttLog(ByVal AxSBXPC As AxSBXPCLib.AxSBXPC) As Boolean
        Try
            Dim ex2 As Integer
            Dim r As DataRow
            Dim bReTrue As Boolean
            lblMessage.Text = "Working..."
            If strBrand.ToUpper = "CLOUD" Then

                bReTrue = AxSBXPC.EnableDevice(intDeviceCode, 0)
            Else
                bReTrue = AxSBXPC.EnableDevice(Integer.Parse(strDevCode), 0)
            End If


            If bReTrue = False Then
                lblMessage.Text = gstrNoDevice
                ' Nothing converts to False here, which the caller treats as a failed clear.
                Return Nothing
            End If

            intAttCount = 0


            If strBrand.ToUpper = "CLOUD" Then
                ' The count must be read before EmptyGeneralLogData runs, because only the
                ' pre-clear value can be logged as rec_count.
                bReTrue = AxSBXPC.GetDeviceStatus(intDeviceCode, 6, intAttCount)
            Else
                bReTrue = AxSBXPC.GetDeviceStatus(Integer.Parse(strDevCode), 6, intAttCount)
            End If

            If bReTrue Then

                ' strDevSerial is reset first so a failed serial read leaves it empty rather than
                ' holding a previous device's serial.
                strDevSerial = ""
                If strBrand.ToUpper = "CLOUD" Then
                    AxSBXPC.GetSerialNumber(intDeviceCode, strDevSerial)
                Else
                    AxSBXPC.GetSerialNumber(Integer.Parse(strDevCode), strDevSerial)
                End If

                If strBrand.ToUpper = "CLOUD" Then
                    bReTrue = AxSBXPC.EmptyGeneralLogData(intDeviceCode)
                Else
                    bReTrue = AxSBXPC.EmptyGeneralLogData(Integer.Parse(strDevCode))
                End If
            End If


            If bReTrue = False Then
                AxSBXPC.GetLastError(ex2)
                lblMessage.Text = ErrorPrint(ex2)
                If strBrand.ToUpper = "CLOUD" Then
                    AxSBXPC.EnableDevice(intDeviceCode, -1)
                Else
                    AxSBXPC.EnableDevice(Integer.Parse(strDevCode), -1)
                End If

                Return Nothing
            End If
            If strBrand.ToUpper = "CLOUD" Then

                AxSBXPC.EnableDevice(intDeviceCode, -1)
            Else
                AxSBXPC.EnableDevice(Integer.Parse(strDevCode), -1)
            End If
            lblMessage.Text = "Success!"

            ' Same logging as ClearAttLog_Timmy: one devlog_deleted row with device id, code,
            ' serial, count and the current user, bulk-inserted through BCLDevice.
            If intAttCount > 0 Then

                'add the record count into log tbl.
                Grid_DataTable()

                r = Dt_AttLog.NewRow
                r("dev_id") = intDevId
                r("dev_code") = strDevCode
                r("dev_sno") = strDevSerial
                r("rec_count") = intAttCount
                r("del_by") = intGlobalUserID

                If strDatatbaseType.ToUpper = "ACCESS" Then
                    r("del_time") = DateTime.Now
                End If

                Dt_AttLog.Rows.Add(r)

                Using ClsDevice As New BCLWeldaRo.BCLDevice(G_ConString, 0, strDatatbaseType)
                    ClsDevice.BulkRecordInsert(Dt_AttLog, "devlog_deleted", strDatatbaseType)
                End Using
            End If


            Return True
        Catch ex As Exception
            ShowErrorMessage(ex)
            ' The device is switched back on even after an exception, so a failed clear does not
            ' leave it disabled.
            If strBrand.ToUpper = "CLOUD" Then
                AxSBXPC.EnableDevice(intDeviceCode, -1)
            Else
                AxSBXPC.EnableDevice(Integer.Parse(strDevCode), -1)
            End If
            Return False
        End Try
    End Function

End Class
