Imports BCLWeldaRo
''' <summary>
''' Imports punches from a text file, one punch a line: card number, date (dd/MM/yyyy), time
''' (HH:mm or HH:mm:ss) and optionally the device code, separated by commas or tabs. Upload reads
''' and checks the lines (the card must be an employee's, the date and time real), Save stores the
''' correct punches that are not stored yet.
''' </summary>
Public Class frmImportTxt
    Dim strDatabaseType As String
    Dim Dt_Correct As DataTable
    Dim Dt_Error As DataTable
    Dim Dt_Punch As DataTable

    Public Sub New(Optional ByVal strDbtype As String = "SQL")
        strDatabaseType = strDbtype
        InitializeComponent()
    End Sub

    Private Sub frmImportTxt_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        btn_Save.Enabled = False
    End Sub

    Private Sub btn_Browse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Browse.Click
        Dim dlg As New OpenFileDialog
        dlg.Filter = "Text files (*.txt;*.csv;*.dat)|*.txt;*.csv;*.dat|All files (*.*)|*.*"
        If dlg.ShowDialog = DialogResult.OK Then txt_Path.Text = dlg.FileName
    End Sub

    ''' <summary>The employees (with card_no, employee_id, branch_id and comp_id).</summary>
    Public Shared Function GetEmployees(ByVal strDbType As String) As DataTable
        Using objMaster As New BCLCommonMaster(G_ConString, "EMPMST", strDbType, intGlobalUserID)
            Return objMaster.GetMaster(0, strDbType).Tables("Master_info")
        End Using
    End Function

    ''' <summary>An empty table of punches (the columns of the punch table).</summary>
    Public Shared Function NewPunchTable(ByVal strDbType As String) As DataTable
        Using objMaster As New BCLCommonMaster(G_ConString, "PUNCH", strDbType, intGlobalUserID)
            Return objMaster.GetNewMasterDS().Tables("Master_info")
        End Using
    End Function

    ''' <summary>Adds the punch of employee drEmp at dtPunch, read from device strDevId, to dtPunchTbl.</summary>
    Public Shared Sub AddPunch(ByVal dtPunchTbl As DataTable, ByVal drEmp As DataRow, ByVal dtPunch As Date, ByVal strDevId As String, ByVal strVerify As String, ByVal strTag As String)
        Dim dr As DataRow = dtPunchTbl.NewRow
        dr("Punch_month") = New Date(dtPunch.Year, dtPunch.Month, 1)
        dr("Emp_id") = drEmp("employee_id")
        dr("Card_Number") = drEmp("card_no").ToString
        dr("Att_PunchDownDate") = Date.Now
        dr("Att_PunchRecDate") = dtPunch
        dr("Punch_RawDate") = dtPunch
        dr("Dev_Id") = If(strDevId = "", "0", strDevId)
        dr("Dev_Location") = drEmp("branch_id")
        dr("Dev_Direction") = "NA"
        dr("Dev_Verify") = strVerify
        dr("Punch_Tag") = strTag
        dr("Aprved_Tag") = strTag.Substring(0, 1)
        dr("Apl_userid") = intGlobalUserID
        dr("comp_id") = drEmp("comp_id")
        dtPunchTbl.Rows.Add(dr)
    End Sub

    ''' <summary>Stores the punches not stored yet (same card and time); returns how many.</summary>
    Public Shared Function SavePunches(ByVal dtPunchTbl As DataTable, ByVal strDbType As String) As Integer
        Using objMaster As New BCLCommonMaster(G_ConString, "ATTENDANCE", strDbType, intGlobalUserID)
            Return objMaster.InsertFromTableReturn(dtPunchTbl, strDbType).Tables("Attendance_info").Rows.Count
        End Using
    End Function

    ''' <summary>A table of lines read: line number, the line, and (for the rejected) the reason.</summary>
    Public Shared Function NewLineTable() As DataTable
        Dim dt As New DataTable
        dt.Columns.Add("Line No", GetType(Integer))
        dt.Columns.Add("Card No", GetType(String))
        dt.Columns.Add("Punch Time", GetType(String))
        dt.Columns.Add("Device", GetType(String))
        dt.Columns.Add("Reason", GetType(String))
        Return dt
    End Function

    Private Sub btn_Upload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Upload.Click
        Try
            If txt_Path.Text.Trim = "" Then
                MessageBox.Show("Please Select file to upload first", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            Dim dtEmp As DataTable = GetEmployees(strDatabaseType)
            Dt_Punch = NewPunchTable(strDatabaseType)
            Dt_Correct = NewLineTable()
            Dt_Error = NewLineTable()
            Dim intLine As Integer = 0
            For Each strLine As String In IO.File.ReadAllLines(txt_Path.Text.Trim)
                intLine += 1
                If strLine.Trim = "" Then Continue For
                Dim strFields() As String = strLine.Split({","c, ControlChars.Tab}).Select(Function(s) s.Trim).ToArray
                Dim strReason As String = ""
                Dim dtPunch As Date
                Dim strCard As String = strFields(0)
                Dim strTime As String = If(strFields.Length > 2, strFields(1) & " " & strFields(2), "")
                Dim strDevice As String = If(strFields.Length > 3, strFields(3), "")
                Dim drEmp() As DataRow = dtEmp.Select("card_no='" & strCard.Replace("'", "''") & "'")
                If strFields.Length < 3 Then
                    strReason = "Card No, Date and Time are required"
                ElseIf Not Date.TryParseExact(strTime, {"dd/MM/yyyy HH:mm", "dd/MM/yyyy HH:mm:ss", "d/M/yyyy H:mm", "d/M/yyyy H:mm:ss"}, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, dtPunch) Then
                    strReason = "Invalid date or time (dd/MM/yyyy HH:mm)"
                ElseIf drEmp.Length = 0 Then
                    strReason = "Card No not found"
                End If
                Dim drOut As DataRow = If(strReason = "", Dt_Correct.NewRow, Dt_Error.NewRow)
                drOut("Line No") = intLine
                drOut("Card No") = strCard
                drOut("Punch Time") = strTime
                drOut("Device") = strDevice
                If strReason = "" Then
                    Dt_Correct.Rows.Add(drOut)
                    AddPunch(Dt_Punch, drEmp(0), dtPunch, strDevice, "File", "Text")
                Else
                    drOut("Reason") = strReason
                    Dt_Error.Rows.Add(drOut)
                End If
            Next
            dgv_Correct.DataSource = Dt_Correct
            dgv_Error.DataSource = Dt_Error
            btn_Save.Enabled = Dt_Correct.Rows.Count > 0
            MessageBox.Show("Total " & Dt_Correct.Rows.Count & " Correct Records...!" & If(Dt_Error.Rows.Count > 0, vbCrLf & "Total " & Dt_Error.Rows.Count & " Invalid Records...!", ""), "Correct Records From File", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save.Click
        Try
            Dim intSaved As Integer = SavePunches(Dt_Punch, strDatabaseType)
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
