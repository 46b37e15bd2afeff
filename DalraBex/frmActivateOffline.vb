Option Explicit On

Imports BCLWeldaRo
Public Class frmActivateOffline

    Private DateActivation As Date
    Private dtValid As Date
    Private strActStatus As String
    Private strValidStatus As String
    Private strLicpath As String

    Public Declare Function SendMessage Lib "user32.dll" (ByVal hWnd As IntPtr, _
                                                          ByVal Msg As Integer, _
                                                          ByVal wParam As Integer, _
                                                          ByVal lParam As Integer) As Integer
    Public Declare Function ReleaseCapture Lib "user32.dll" Alias "ReleaseCapture" () As Boolean
    Public Const WM_NCLBUTTONDOWN As Integer = &HA1
    Public Const HT_CAPTION As Integer = &H2

    Private Sub frmActivateOffline_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            AddHandler Me.Paint, AddressOf BorderPaint
            AddHandler Me.Resize, AddressOf Invalidate
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Activation needs Lic_Offline.ini in G_AplPath holding today's date, so the file only works
    ''' on the day the generate button wrote it; a missing or stale file stops here before any
    ''' licence is written.
    ''' </summary>
    Private Sub btn_Activate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Activate.Click
        Try
            If IO.File.Exists(G_AplPath & "\Lic_Offline.ini") Then
                ' The decrypted text is parsed with CDate, so unparsable content throws and is
                ' reported through ShowErrorMessage.
                DateActivation = CDate(ReadDecriptFile(G_AplPath & "\Lic_Offline.ini"))
                ' Both sides are midnight values, because the generator stores Now.Date, so the
                ' check compares calendar days only.
                If DateActivation <> Now.Date Then
                    MessageBox.Show("Lic_Offline file is not Valid", "Mismatch System Date", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            Else
                MessageBox.Show("Lic_Offline file not found", "Lic_Offline file missing", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            If Save_DemoLic(DateActivation) Then
                MessageBox.Show("DalraBex License Successfully Activated for one year", "Please restart application", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the encrypted Lic_Offline.ini that the activate button reads back, replacing any
    ''' earlier copy.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            If MessageBox.Show("Are you sure to generate Lic_Offline", "Please confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            If IO.File.Exists(G_AplPath & "\Lic_Offline.ini") Then
                IO.File.Delete(G_AplPath & "\Lic_Offline.ini")
            End If
            ' AddDays(0) leaves the value unchanged, so the file holds today's date at midnight
            ' and CStr gives the date alone.
            DateActivation = Now.Date.AddDays(0)
            If SaveEncriptFile(G_AplPath & "\Lic_Offline.ini", CStr(DateActivation)) Then
                MessageBox.Show("File Lic_Offline generated successfully", "Generated ", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the licence record to strWindowPath and an encrypted copy into company_rules row 1.
    ''' Returns False if the file write fails or anything throws; the message box on success is
    ''' shown by the caller.
    ''' </summary>
    Private Function Save_DemoLic(ByVal dtActivation As Date) As Boolean
        ' Expiry is the last second of the day before the anniversary: activation on 10 March
        ' gives 9 March of the next year at 23:59:59. For 29 February, AddYears gives 28 February,
        ' so expiry is 27 February.
        dtValid = dtActivation.Date.AddYears(1).AddHours(23).AddMinutes(59).AddSeconds(59).AddDays(-1)
        strActStatus = "A"
        strValidStatus = "V"
        strLicpath = G_AplPath
        intValid_Machine = 10
        intValid_Emp = 500
        Try
            ' Gives "A^<expiry as MM/dd/yyyy HH:mm:ss>^V^10^500", with status, expiry, validity
            ' flag, machine limit and employee limit joined by carets.
            Dim strData As String = strActStatus & "^" & dtValid.ToString("MM/dd/yyyy HH:mm:ss") & "^" & strValidStatus & "^" & intValid_Machine.ToString() & "^" & intValid_Emp.ToString()
            ' The old file is deleted first, so a failed write leaves no licence file at that
            ' path.
            If IO.File.Exists(strWindowPath) Then IO.File.Delete(strWindowPath)
            If Not SaveEncriptFile(strWindowPath, strData) Then
                MessageBox.Show("Sorry product could not be activate..", "Please contact support team!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            Dim strSQL As String = ""
            ' blnAccess picks the column name, value_data or value, for the same encrypted record.
            If blnAccess Then
                strSQL = "Update company_rules set value_data='" & EncryptData(strData) & "' where id=1"
            Else
                strSQL = "Update company_rules set value='" & EncryptData(strData) & "' where id=1"
            End If
            ' The update statement is handed to DeleteBackup on a BCLDevice opened with
            ' G_ConString. Using disposes the device even when the call throws.
            Using ObjBCL As New BCLWeldaRo.BCLDevice(G_ConString, 0, "SQL")
                ObjBCL.DeleteBackup(strSQL, "SQL")
            End Using
            Return True
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Width - 1 and Height - 1 keep the right and bottom edges of the grey border inside the form.
    ''' </summary>
    Private Sub BorderPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim myPanel As Control = DirectCast(sender, Control)
        ' Only the form itself gets the border, although any control's Paint event could reach
        ' this handler.
        If myPanel.Name = Me.Name Then
            e.Graphics.DrawRectangle(New Pen(Color.Gray), New Rectangle(0, 0, Me.Width - 1, Me.Height - 1))
        End If
        System.GC.Collect()
    End Sub

    Private blnWindowState As Boolean
    ''' <summary>
    ''' After the minimize button sets blnWindowState, resizes no longer repaint the form, since
    ''' nothing in this class clears the flag.
    ''' </summary>
    Private Sub Invalidate(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If blnWindowState Then Exit Sub
        MyBase.Invalidate()
    End Sub

    ''' <summary>
    ''' Despite its name, this runs on every mouse move over the form or the header label. It
    ''' releases mouse capture and posts a caption click, so Windows drags the window as if its
    ''' title bar were held.
    ''' </summary>
    Private Sub pnl_Header_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove, Lbl_Header.MouseMove
        ReleaseCapture()
        SendMessage(Me.Handle, WM_NCLBUTTONDOWN, HT_CAPTION, 0)
    End Sub

    Private Sub btn_Minimize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Minimize.Click
        blnWindowState = True
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub btn_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Exit.Click
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Writes LicServer.ini by encrypting the LicServer app setting, replacing any existing file.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Try
            If MessageBox.Show("Are you sure to generate Lic Server File", "Please confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            If IO.File.Exists(G_AplPath & "\LicServer.ini") Then
                IO.File.Delete(G_AplPath & "\LicServer.ini")
            End If

            ' The licence server "server^port^user^password" comes from the setting LicServer (app.config).
            Dim str As String = System.Configuration.ConfigurationManager.AppSettings("LicServer")
            If SaveEncriptFile(G_AplPath & "\LicServer.ini", str) Then
                MessageBox.Show("File Lic Server File generated successfully", "Generated ", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
End Class
