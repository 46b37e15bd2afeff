Imports BCLWeldaRo
''' <summary>
''' Imports leave entries from a spreadsheet (.xlsx, .xls or .csv, first sheet, a header row in
''' the template's order: employee code, leave type, from and to date, reason). Upload checks
''' every row and lists the correct and the rejected ones; Save stores the correct ones as
''' approved leave.
''' </summary>
Public Class frmImportEmpLeaveEntry
    Public Shared ReadOnly TemplateColumns() As String = {"Employee Code", "Leave Type", "From Date", "To Date", "Reason"}
    Dim strDatabaseType As String
    Dim Dt_Correct As DataTable
    Dim Dt_Error As DataTable

    Public Sub New(Optional ByVal strDbtype As String = "SQL")
        strDatabaseType = strDbtype
        InitializeComponent()
    End Sub

    Private Sub frmImportEmpLeaveEntry_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        btn_Save.Enabled = False
    End Sub

    Private Sub btn_Browse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Browse.Click
        Dim dlg As New OpenFileDialog
        dlg.Filter = "Excel files (*.xlsx;*.xls;*.csv)|*.xlsx;*.xls;*.csv"
        If dlg.ShowDialog = DialogResult.OK Then txt_Path.Text = dlg.FileName
    End Sub

    Private Function GetMaster(ByVal strKey As String) As DataTable
        Using objMaster As New BCLCommonMaster(G_ConString, strKey, strDatabaseType, intGlobalUserID)
            Return objMaster.GetMaster(0, strDatabaseType).Tables("Master_info")
        End Using
    End Function

    ''' <summary>
    ''' Checks each row: the employee and the leave type known, the dates real dates in order, and
    ''' no leave of the employee (stored or earlier in the file) on the same days.
    ''' </summary>
    Private Sub btn_Upload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Upload.Click
        Try
            If txt_Path.Text.Trim = "" Then
                MessageBox.Show("Please Select file to upload first", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            Dim dtRecord As DataTable = frmImportEmp.Get_Record(txt_Path.Text.Trim)
            If Not frmImportEmp.MappingDatatable(dtRecord, TemplateColumns) Then Exit Sub
            Dim dtEmp As DataTable = GetMaster("EMPMST")
            Dim dtLeaveType As DataTable = GetMaster("LEAVETYPE")
            Dt_Correct = New DataTable
            For Each strCol As String In TemplateColumns
                Dt_Correct.Columns.Add(strCol, GetType(String))
            Next
            Dt_Correct.Columns.Add("employee_id", GetType(Integer))
            Dt_Correct.Columns.Add("leave_id", GetType(Integer))
            Dt_Error = Dt_Correct.Clone
            Dt_Error.Columns.Add("Reason For Rejection", GetType(String))
            For Each dr As DataRow In dtRecord.Rows
                Dim strErrors As New List(Of String)
                Dim drEmp() As DataRow = dtEmp.Select("employee_code='" & frmImportEmp.CellText(dr("Employee Code")).Replace("'", "''") & "'")
                Dim drLeave() As DataRow = dtLeaveType.Select("name='" & frmImportEmp.CellText(dr("Leave Type")).Replace("'", "''") & "'")
                Dim dtFrom As Date? = frmImportEmp.CellDate(dr("From Date"))
                Dim dtTo As Date? = frmImportEmp.CellDate(dr("To Date"))
                If drEmp.Length = 0 Then strErrors.Add("Employee Code not found")
                If drLeave.Length = 0 Then strErrors.Add("Leave Type not found")
                If Not dtFrom.HasValue Or Not dtTo.HasValue Then
                    strErrors.Add("From Date and To Date should be dates (dd/MM/yyyy)")
                ElseIf dtTo.Value < dtFrom.Value Then
                    strErrors.Add("End Date should be greater than start date")
                ElseIf drEmp.Length > 0 Then
                    Dim intEmpId As Integer = CInt(drEmp(0)("employee_id"))
                    Using objMaster As New BCLCommonMaster(G_ConString, "LEAVE_ENTRY", strDatabaseType, intGlobalUserID)
                        For Each drOld As DataRow In objMaster.GetMaster(intEmpId, strDatabaseType).Tables("Master_info").Rows
                            If CDate(drOld("leave_from")) <= dtTo.Value And CDate(drOld("leave_till")) >= dtFrom.Value Then strErrors.Add("Leave already entered on these days")
                        Next
                    End Using
                    For Each drDone As DataRow In Dt_Correct.Select("employee_id=" & intEmpId)
                        If frmImportEmp.CellDate(drDone("From Date")).Value <= dtTo.Value And frmImportEmp.CellDate(drDone("To Date")).Value >= dtFrom.Value Then strErrors.Add("Leave existed more than once in the file")
                    Next
                End If
                Dim drOut As DataRow = If(strErrors.Count = 0, Dt_Correct.NewRow, Dt_Error.NewRow)
                For Each strCol As String In TemplateColumns
                    drOut(strCol) = frmImportEmp.CellText(dr(strCol))
                Next
                If strErrors.Count = 0 Then
                    drOut("From Date") = dtFrom.Value.ToString("dd/MM/yyyy")
                    drOut("To Date") = dtTo.Value.ToString("dd/MM/yyyy")
                    drOut("employee_id") = drEmp(0)("employee_id")
                    drOut("leave_id") = drLeave(0)("id")
                    Dt_Correct.Rows.Add(drOut)
                Else
                    drOut("Reason For Rejection") = String.Join(", ", strErrors.Distinct)
                    Dt_Error.Rows.Add(drOut)
                End If
            Next
            dgv_Correct.DataSource = Dt_Correct
            dgv_Error.DataSource = Dt_Error
            btn_Save.Enabled = Dt_Correct.Rows.Count > 0
            MessageBox.Show("Total " & Dt_Correct.Rows.Count & " Correct Records...!" & If(Dt_Error.Rows.Count > 0, vbCrLf & "Total " & Dt_Error.Rows.Count & " Duplicate/Invalid Records...!", ""), "Correct Records From Excel", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save.Click
        Try
            If MessageBox.Show("Do You want to Import Correct Records?", GetCaption(Caption.Save), MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
            Using objMaster As New BCLCommonMaster(G_ConString, "LEAVE_ENTRY", strDatabaseType, intGlobalUserID)
                Dim dsLeave As DataSet = objMaster.GetNewMasterDS()
                For Each dr As DataRow In Dt_Correct.Rows
                    Dim drNew As DataRow = dsLeave.Tables("Master_info").NewRow
                    drNew("employee_id") = dr("employee_id")
                    drNew("leave_id") = dr("leave_id")
                    drNew("leave_from") = frmImportEmp.CellDate(dr("From Date")).Value
                    drNew("leave_till") = frmImportEmp.CellDate(dr("To Date")).Value
                    drNew("is_approved") = "A"
                    drNew("reason") = dr("Reason")
                    dsLeave.Tables("Master_info").Rows.Add(drNew)
                Next
                objMaster.AddMaster(dsLeave, strDatabaseType)
            End Using
            MessageBox.Show("Total  " & Dt_Correct.Rows.Count & " Records Imported...!", "Record Save", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Dt_Correct.Rows.Clear()
            btn_Save.Enabled = False
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btn_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Exit.Click
        Me.Close()
    End Sub
End Class
