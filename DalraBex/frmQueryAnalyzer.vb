' Implements a password-gated query window: on load it shows a login dialog, and the password it
' returns decides whether the editor is revealed, the form closes, or an activation form opens
' instead. Once unlocked, the button or F5 sends the selected text, or the whole text, through
' BCLWeldaRo.BCLCommonMaster and binds the returned table to the grid. The form is borderless, so
' it drags itself through the user32 caption message and draws its own gray border on Paint and
' Resize. Other buttons open a log report or turn the license back to trial mode by deleting
' license files and clearing a company_rules value.
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Runtime.InteropServices
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.IO
Public Class frmQueryAnalyzer
    Private strQuery As String = String.Empty
    Private strError As String = String.Empty
    Private DS As DataSet
    Private DT As DataTable
    ''' <summary>
    ''' Set only by the constructor and later compared with "SQL" and "ACCESS" to gate activation,
    ''' log viewing and query execution.
    ''' </summary>
    Private strDatabaseType As String
    ''' <summary>
    ''' Set by the minimize button and cleared by the Resize handler once the window is no longer
    ''' minimized.
    ''' </summary>
    Private blnWindowState As Boolean
    ''' <summary>
    ''' Filled only through the login dialog's getPassword event; Load reads it straight after
    ''' ShowDialog returns.
    ''' </summary>
    Private strPassword As String

    Public Event MyClose()
    Private Sub frmQueryAnalyzer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The editor stays hidden until the password matches, so a failed login never exposes it.
        Call HideAll()
        lblError.Text = ""

        ''Form call to check Password
        Dim frmQuery As New frmQueryLogin
        AddHandler frmQuery.getPassword, AddressOf GetPassword
        frmQuery.ShowDialog()

        ' All comparisons uppercase both sides, so "cancel" and "Cancel" both take the second
        ' branch.
        If strPassword.ToUpper = m_Variable.strQueryAnalyzerPassword.ToUpper Then
            Call ShowAll()
        ElseIf strPassword.ToUpper = "CANCEL" Then
            Me.Dispose()
        ElseIf strPassword.ToUpper = "ACTIVATE" And strDatabaseType = "SQL" Then
            Me.Dispose()
            Dim obj As New frmActivateOffline
            obj.Show()
        Else
            MessageBox.Show("Please Enter Correct Password", GetCaption(m_Variable.Caption.Require), MessageBoxButtons.OKCancel, MessageBoxIcon.Information)
            Me.Dispose()
        End If

        txtQuery.Focus()

        ' These handlers are attached only after the login result has been handled.
        AddHandler Me.Paint, AddressOf BorderPaint
        AddHandler Me.Resize, AddressOf Invalidate

    End Sub
    Private Sub HideAll()
        Me.btnExecute.Visible = False
        Me.txtQuery.Visible = False
        Me.dgvResult.Visible = False
        Me.lblError.Visible = False
    End Sub

    Private Sub ShowAll()
        Me.btnExecute.Visible = True
        Me.txtQuery.Visible = True
        Me.dgvResult.Visible = True
        Me.lblError.Visible = True
    End Sub

    Private Sub btnExecute_Click(sender As Object, e As EventArgs) Handles btnExecute.Click

        ' A blank or whitespace-only query does nothing, which also covers F5 on an empty box.
        If txtQuery.Text.Trim = "" Then : Exit Sub : End If

        Using objdbmaster As New BCLWeldaRo.BCLCommonMaster(m_Variable.G_ConString, "", strDatabaseType, 1)
            Try
                DS = New DataSet
                DT = New DataTable
                dgvResult.DataSource = Nothing
                strError = ""
                lblError.Text = ""
                ' A non-blank selection wins, so selecting one line of a multi-line script runs
                ' only that line.
                If txtQuery.SelectedText.Trim = String.Empty Or String.IsNullOrEmpty(txtQuery.SelectedText) Then
                    strQuery = txtQuery.Text
                Else
                    strQuery = txtQuery.SelectedText
                End If
                ' ExecuteQuery is expected to fill DT and write any failure text to strError,
                ' which the Catch shows instead of the exception message.
                objdbmaster.ExecuteQuery(strQuery.Trim, strError, DT, strDatabaseType)
                DS.Tables.Add(DT)
                DT.Dispose()
                dgvResult.DataSource = DT

                dgvResult.AlternatingRowsDefaultCellStyle.BackColor = Color.Bisque
                dgvResult.ReadOnly = True
                dgvResult.AllowUserToResizeRows = False
                ' With zero rows the label stays empty, because it was cleared above.
                If DT.Rows.Count > 0 Then
                    lblError.Text = "Total Row = " & DT.Rows.Count & "  And Total Columns =  " & DT.Columns.Count
                    lblError.ForeColor = Color.White
                End If

            Catch ex As Exception
                lblError.Text = strError
            End Try

        End Using
    End Sub

    Private Sub frmQueryAnalyzer_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        RaiseEvent MyClose()
    End Sub
    Private Sub GetPassword(ByVal str As String)
        strPassword = str
    End Sub

    Private Sub txtQuery_KeyDown(sender As Object, e As KeyEventArgs) Handles txtQuery.KeyDown
        Try
            ' F5 takes the same path as the Execute button.
            If e.KeyValue = Keys.F5 Then
                btnExecute_Click(Me, e)
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
    Private Sub BorderPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)


        Dim vForm As Control = CType(sender, Control)


        ' The border is drawn only when the paint sender is this form itself.
        If vForm.Name = Me.Name Then


            Using borderPen As New Pen(Color.Gray)
                e.Graphics.DrawRectangle(borderPen, New Rectangle(0, 0, Me.Width - 1, Me.Height - 1))
            End Using

        End If

        System.GC.Collect()
    End Sub
    Private Sub Invalidate(ByVal sender As Object, e As EventArgs)
        ' Repainting is skipped while the form stays minimised after the minimise button set this flag.
        If blnWindowState = True And Me.WindowState <> FormWindowState.Minimized Then blnWindowState = False
        If blnWindowState = True Then : Exit Sub : End If
        ' The Resize handler calls the base Invalidate so the border rectangle is redrawn at the
        ' new size.
        MyBase.Invalidate()
    End Sub

#Region"Variable Decleration"

    ''Win API to drag the borderless window
    Public Const WM_NCLBUTTONDOWN = &HA1
    Public Const HT_CAPTION = &H2

    <DllImportAttribute("user32.dll")>
    Public Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    End Function

    <DllImportAttribute("user32.dll")>
    Public Shared Function ReleaseCapture() As Boolean
    End Function

#End Region
    ''' <summary>
    ''' Despite its name, this handles MouseMove on the form and header label. While the left button
    ''' is held, it releases the mouse capture and tells Windows the caption was pressed, so the
    ''' borderless form can be dragged.
    ''' </summary>
    Private Sub pnl_Header_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove, Lbl_Header.MouseMove
        If e.Button <> MouseButtons.Left Then : Exit Sub : End If
        ReleaseCapture()
        SendMessage(Me.Handle, WM_NCLBUTTONDOWN, HT_CAPTION, 0)
    End Sub
    Private Sub btn_ViewLog_Click(sender As Object, e As EventArgs) Handles btn_ViewLog.Click
        ' The uppercase test skips Access databases whatever their casing, for example "access".
        If strDatabaseType.ToUpper = "ACCESS" Then : Exit Sub : End If
        Dim _frmReport As New frm_logReport("LOG REPORT", "Log Report (Master/Transaction)", 25, strDatabaseType)
        _frmReport.ShowInTaskbar = False
        _frmReport.ShowDialog()
    End Sub

    Private Sub btn_Exit_Click(sender As Object, e As EventArgs) Handles btn_Exit.Click
        Try
            Me.Dispose()
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
    ''' <summary>
    ''' The database type defaults to "SQL" and is stored before InitializeComponent runs.
    ''' </summary>
    Public Sub New(Optional ByVal strDbtype As String = "SQL")
        strDatabaseType = strDbtype
        InitializeComponent()
    End Sub

    Private Sub btn_Trial_Click(sender As Object, e As EventArgs) Handles btn_Trial.Click
        Try
            Dim strPath As String = String.Empty
            strPath = m_Variable.G_AplPath

            ' Read.txt in the application folder must be present; it is deleted at the end, so a
            ' second click reports the file as missing.
            If File.Exists(strPath & "\Read.txt") Then
                If MessageBox.Show("Are you sure to make this license as Trial", "Trial Version", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
                If File.Exists(m_Variable.strWindowPath) Then
                    File.Delete(m_Variable.strWindowPath)
                End If
                If File.Exists(strPath & "\Lic.ini") Then
                    File.Delete(strPath & "\Lic.ini")
                End If

                Using ObjDevMst As New BCLWeldaRo.BCLDevice(m_Variable.G_ConString, 0, strDatabaseType)
                    ' The column is chosen by m_Variable.blnAccess, not by strDatabaseType:
                    ' value_data when it is set, value otherwise.
                    If m_Variable.blnAccess Then
                        ObjDevMst.DeleteBackup("Update company_rules set value_data='' where id=1", strDatabaseType)
                    Else
                        ObjDevMst.DeleteBackup("Update company_rules set value='' where id=1", strDatabaseType)
                    End If

                End Using

                ' Read.txt is removed last, so if an earlier delete or the update throws, it
                ' remains and the reset can be run again.
                File.Delete(strPath & "\Read.txt")
                MessageBox.Show("License updated in Trial mode... Please Restart the Application", "Confirmation", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Sorry... License not updated as trial mode", "File missing", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub btn_Minimize_Click(sender As Object, e As EventArgs) Handles btn_Minimize.Click
        Try
            ' The flag is set before minimizing so the Resize event raised by minimizing skips the
            ' repaint.
            blnWindowState = True
            Me.WindowState = FormWindowState.Minimized
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Handling DataError, even with an empty body, stops the grid from showing its default error
    ''' dialog for cells it cannot format.
    ''' </summary>
    Private Sub dgvResult_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles dgvResult.DataError

    End Sub
End Class
