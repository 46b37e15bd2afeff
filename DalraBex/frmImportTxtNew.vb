Imports BCLWeldaRo
''' <summary>
''' Imports a terminal's attendance (general) log file, the AGL log: one punch a line, the enroll
''' number, the time (yyyy-MM-dd HH:mm:ss), the verify mode, the in/out status, the photo and,
''' when measured, the temperature, separated by tabs. The punches are stored as read from the
''' device chosen; Upload checks the lines (the enroll number must be an employee's card, the time
''' real), Save stores the correct punches not stored yet.
''' </summary>
Public Class frmImportTxtNew
    Dim strDatabaseType As String
    Dim Dt_Correct As DataTable
    Dim Dt_Error As DataTable
    Dim Dt_Punch As DataTable

    Public Sub New(Optional ByVal strDbtype As String = "SQL")
        strDatabaseType = strDbtype
        InitializeComponent()
    End Sub

    Private Sub frmImportTxtNew_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            btn_Save.Enabled = False
            Using objDevice As New BCLDevice(G_ConString, 0, strDatabaseType)
                cbo_Device.DataSource = objDevice.GetDevice(strDatabaseType).Tables(0)
            End Using
            cbo_Device.DisplayMember = "Dev_Name"
            cbo_Device.ValueMember = "Dev_Code"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btn_Browse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Browse.Click
        Dim dlg As New OpenFileDialog
        dlg.Filter = "Log files (*.txt;*.log)|*.txt;*.log|All files (*.*)|*.*"
        If dlg.ShowDialog = DialogResult.OK Then txt_Path.Text = dlg.FileName
    End Sub

    ''' <summary>The name of a verify mode as the punch reports show it.</summary>
    Public Shared Function VerifyName(ByVal strMode As String) As String
        Select Case strMode
            Case "1" : Return "Fp"
            Case "2" : Return "Password"
            Case "3" : Return "Card"
            Case "20", "30" : Return "Face"
            Case Else : Return strMode
        End Select
    End Function

    Private Sub btn_Upload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Upload.Click
        Try
            If txt_Path.Text.Trim = "" Then
                MessageBox.Show("Please Select file to upload first", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If cbo_Device.SelectedValue Is Nothing Then
                MessageBox.Show("Please select the device of the log.", "Require", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            Dim strDevice As String = cbo_Device.SelectedValue.ToString
            Dim dtEmp As DataTable = frmImportTxt.GetEmployees(strDatabaseType)
            Dt_Punch = frmImportTxt.NewPunchTable(strDatabaseType)
            Dt_Correct = frmImportTxt.NewLineTable()
            Dt_Error = frmImportTxt.NewLineTable()
            Dim intLine As Integer = 0
            For Each strLine As String In IO.File.ReadAllLines(txt_Path.Text.Trim)
                intLine += 1
                If strLine.Trim = "" Or strLine.StartsWith("#") Then Continue For
                Dim strFields() As String = strLine.Split(ControlChars.Tab)
                Dim strReason As String = ""
                Dim dtPunch As Date
                Dim strCard As String = strFields(0).Trim
                Dim strTime As String = If(strFields.Length > 1, strFields(1).Trim, "")
                Dim drEmp() As DataRow = dtEmp.Select("card_no='" & strCard.Replace("'", "''") & "'")
                If Not Date.TryParseExact(strTime, "yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, dtPunch) Then
                    strReason = "Invalid time (yyyy-MM-dd HH:mm:ss)"
                ElseIf drEmp.Length = 0 Then
                    strReason = "Enroll No not found"
                End If
                Dim drOut As DataRow = If(strReason = "", Dt_Correct.NewRow, Dt_Error.NewRow)
                drOut("Line No") = intLine
                drOut("Card No") = strCard
                drOut("Punch Time") = strTime
                drOut("Device") = strDevice
                If strReason = "" Then
                    Dt_Correct.Rows.Add(drOut)
                    frmImportTxt.AddPunch(Dt_Punch, drEmp(0), dtPunch, strDevice, VerifyName(If(strFields.Length > 2, strFields(2).Trim, "")), "Device")
                    If strFields.Length > 5 AndAlso strFields(5).Trim <> "" Then Dt_Punch.Rows(Dt_Punch.Rows.Count - 1)("temperature") = strFields(5).Trim
                Else
                    drOut("Reason") = strReason
                    Dt_Error.Rows.Add(drOut)
                End If
            Next
            dgv_Correct.DataSource = Dt_Correct
            dgv_Error.DataSource = Dt_Error
            btn_Save.Enabled = Dt_Correct.Rows.Count > 0
            MessageBox.Show("Total " & Dt_Correct.Rows.Count & " Correct Records...!" & If(Dt_Error.Rows.Count > 0, vbCrLf & "Total " & Dt_Error.Rows.Count & " Invalid Records...!", ""), "Correct Records From Log", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save.Click
        Try
            Dim intSaved As Integer = frmImportTxt.SavePunches(Dt_Punch, strDatabaseType)
            MessageBox.Show("Total " & intSaved & " Employee Punch Updated...!", "Record Save", MessageBoxButtons.OK, MessageBoxIcon.Information)
            btn_Save.Enabled = False
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btn_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Exit.Click
        Me.Close()
    End Sub
End Class
