Imports BCLWeldaRo
''' <summary>
''' Imports employees from a spreadsheet (.xlsx, .xls or .csv, first sheet, a header row in the
''' template's order). Upload checks every row and lists the correct ones and the rejected ones
''' with their reason; Save adds the correct ones to the employee master.
''' </summary>
Public Class frmImportEmp
    ''' <summary>The template's columns, in order.</summary>
    Public Shared ReadOnly TemplateColumns() As String = {"Employee Code", "Card No", "Device Code", "First Name", "Last Name", "Birth Date", "Join Date",
        "Employment Type", "Confirmation Date", "Location", "Department", "Designation", "Grade", "Gender"}
    Dim strDatabaseType As String
    Dim Dt_Record As DataTable
    Dim Dt_Correct As DataTable
    Dim Dt_Error As DataTable

    Public Sub New(Optional ByVal strDbtype As String = "SQL")
        strDatabaseType = strDbtype
        InitializeComponent()
    End Sub

    Private Sub frmImportEmp_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        btn_Save.Enabled = False
    End Sub

    Private Sub btn_Browse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Browse.Click
        Dim dlg As New OpenFileDialog
        dlg.Filter = "Excel files (*.xlsx;*.xls;*.csv)|*.xlsx;*.xls;*.csv"
        If dlg.ShowDialog = DialogResult.OK Then txt_Path.Text = dlg.FileName
    End Sub

    ''' <summary>
    ''' The first sheet of the workbook as a table: the first row gives the column names, the
    ''' other rows the values.
    ''' </summary>
    Public Shared Function Get_Record(ByVal strPath As String) As DataTable
        Dim dt As New DataTable
        Dim objApp As New Microsoft.Office.Interop.Excel.Application
        Try
            Dim objBook As Microsoft.Office.Interop.Excel.Workbook = objApp.Workbooks.Open(strPath)
            Dim objSheet As Microsoft.Office.Interop.Excel.Worksheet = objBook.Worksheets(1)
            ' The used range's values, first row the column names (bounds as the array gives them).
            Dim objUsed As Object = objSheet.UsedRange.Value
            If TypeOf objUsed Is Object(,) Then
                Dim values(,) As Object = CType(objUsed, Object(,))
                Dim r0 As Integer = values.GetLowerBound(0), c0 As Integer = values.GetLowerBound(1)
                For c As Integer = c0 To values.GetUpperBound(1)
                    dt.Columns.Add(Convert.ToString(values(r0, c)).Trim, GetType(Object))
                Next
                For r As Integer = r0 + 1 To values.GetUpperBound(0)
                    Dim dr As DataRow = dt.NewRow
                    Dim blnEmpty As Boolean = True
                    For c As Integer = c0 To values.GetUpperBound(1)
                        If values(r, c) Is Nothing OrElse Convert.ToString(values(r, c)).Trim = "" Then
                            dr(c - c0) = DBNull.Value
                        Else
                            dr(c - c0) = values(r, c)
                            blnEmpty = False
                        End If
                    Next
                    If Not blnEmpty Then dt.Rows.Add(dr)
                Next
            End If
            objBook.Close(False)
        Finally
            objApp.Quit()
        End Try
        Return dt
    End Function

    ''' <summary>A cell as text ("" when empty); whole numbers without their decimals.</summary>
    Public Shared Function CellText(ByVal objValue As Object) As String
        If objValue Is Nothing OrElse IsDBNull(objValue) Then Return ""
        If TypeOf objValue Is Double AndAlso CDbl(objValue) = Math.Floor(CDbl(objValue)) Then Return CLng(objValue).ToString
        Return Convert.ToString(objValue).Trim
    End Function

    ''' <summary>A cell as a date (a date cell, or text dd/MM/yyyy); Nothing when it is none.</summary>
    Public Shared Function CellDate(ByVal objValue As Object) As Date?
        If objValue Is Nothing OrElse IsDBNull(objValue) Then Return Nothing
        If TypeOf objValue Is Date Then Return CDate(objValue)
        Dim dtValue As Date
        If Date.TryParseExact(CellText(objValue), {"dd/MM/yyyy", "d/M/yyyy", "dd-MM-yyyy", "yyyy-MM-dd"}, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, dtValue) Then Return dtValue
        Return Nothing
    End Function

    ''' <summary>
    ''' True when the file's columns are the template's, by position (names compared without case);
    ''' otherwise tells which column differs.
    ''' </summary>
    Public Shared Function MappingDatatable(ByVal dtFile As DataTable, ByVal strTemplate() As String) As Boolean
        If dtFile.Columns.Count <> strTemplate.Length Then
            MessageBox.Show("Number of column is not matched !!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
        For i As Integer = 0 To strTemplate.Length - 1
            If dtFile.Columns(i).ColumnName.Trim.ToUpper <> strTemplate(i).ToUpper Then
                MessageBox.Show("Import File Column " & dtFile.Columns(i).ColumnName & " does not match with Grid column " & strTemplate(i), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>The id of the master row named strName (without case), or 0.</summary>
    Private Shared Function MasterId(ByVal dtMaster As DataTable, ByVal strName As String) As Integer
        For Each dr As DataRow In dtMaster.Rows
            If dr("name").ToString.Trim.ToUpper = strName.ToUpper Then Return CInt(dr("id"))
        Next
        Return 0
    End Function

    Private Function GetMaster(ByVal strKey As String) As DataTable
        Using objMaster As New BCLCommonMaster(G_ConString, strKey, strDatabaseType, intGlobalUserID)
            Return objMaster.GetMaster(0, strDatabaseType).Tables("Master_info")
        End Using
    End Function

    ''' <summary>
    ''' Reads the file and checks each row: code, first name, card (a number) and gender given,
    ''' code and card not in the master nor twice in the file, the location (branch), department,
    ''' designation and grade known, the dates real dates.
    ''' </summary>
    Private Sub btn_Upload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Upload.Click
        Try
            If txt_Path.Text.Trim = "" Then
                MessageBox.Show("Please Select file to upload first", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            Dt_Record = Get_Record(txt_Path.Text.Trim)
            If Not MappingDatatable(Dt_Record, TemplateColumns) Then Exit Sub
            Dim dtEmp As DataTable = GetMaster("EMPMST")
            Dim dtBranch As DataTable = GetMaster("BRANCH")
            Dim dtDepartment As DataTable = GetMaster("DEPARTMENT")
            Dim dtDesignation As DataTable = GetMaster("DESIGNATION")
            Dim dtGrade As DataTable = GetMaster("GRADE")
            Dt_Correct = New DataTable
            For Each strCol As String In TemplateColumns
                Dt_Correct.Columns.Add(strCol, GetType(String))
            Next
            Dt_Error = Dt_Correct.Clone
            Dt_Error.Columns.Add("Reason", GetType(String))
            Dim lstCodes As New List(Of String), lstCards As New List(Of String)
            For Each dr As DataRow In Dt_Record.Rows
                Dim strErrors As New List(Of String)
                Dim strCode As String = CellText(dr("Employee Code"))
                Dim strCard As String = CellText(dr("Card No"))
                If strCode = "" Then
                    strErrors.Add("Employee Code cannot be blank")
                ElseIf lstCodes.Contains(strCode.ToUpper) Then
                    strErrors.Add("Employee Code existed more than once in the file")
                ElseIf dtEmp.Select("employee_code='" & strCode.Replace("'", "''") & "'").Length > 0 Then
                    strErrors.Add("Employee Code already exists")
                End If
                If CellText(dr("First Name")) = "" Then strErrors.Add("First Name cannot be blank")
                If strCard = "" OrElse Not IsNumeric(strCard) Then
                    strErrors.Add("Card No should be a number")
                ElseIf lstCards.Contains(strCard) Then
                    strErrors.Add("Card No existed more than once in the file")
                ElseIf dtEmp.Select("card_no='" & strCard & "'").Length > 0 Then
                    strErrors.Add("Card No already exists")
                End If
                If MasterId(dtBranch, CellText(dr("Location"))) = 0 Then strErrors.Add("Location not found")
                If CellText(dr("Department")) <> "" AndAlso MasterId(dtDepartment, CellText(dr("Department"))) = 0 Then strErrors.Add("Department not found")
                If CellText(dr("Designation")) <> "" AndAlso MasterId(dtDesignation, CellText(dr("Designation"))) = 0 Then strErrors.Add("Designation not found")
                If CellText(dr("Grade")) <> "" AndAlso MasterId(dtGrade, CellText(dr("Grade"))) = 0 Then strErrors.Add("Grade not found")
                For Each strDate As String In {"Birth Date", "Join Date", "Confirmation Date"}
                    If CellText(dr(strDate)) <> "" AndAlso Not CellDate(dr(strDate)).HasValue Then strErrors.Add(strDate & " is not a date (dd/MM/yyyy)")
                Next
                If Not {"MALE", "FEMALE"}.Contains(CellText(dr("Gender")).ToUpper) Then strErrors.Add("Gender should be Male or Female")
                lstCodes.Add(strCode.ToUpper)
                lstCards.Add(strCard)
                Dim drOut As DataRow = If(strErrors.Count = 0, Dt_Correct.NewRow, Dt_Error.NewRow)
                For Each strCol As String In TemplateColumns
                    drOut(strCol) = CellText(dr(strCol))
                    If strCol.EndsWith("Date") AndAlso CellDate(dr(strCol)).HasValue Then drOut(strCol) = CellDate(dr(strCol)).Value.ToString("dd/MM/yyyy")
                Next
                If strErrors.Count = 0 Then
                    Dt_Correct.Rows.Add(drOut)
                Else
                    drOut("Reason") = String.Join(", ", strErrors)
                    Dt_Error.Rows.Add(drOut)
                End If
            Next
            dgv_Correct.DataSource = Dt_Correct
            dgv_Error.DataSource = Dt_Error
            btn_Save.Enabled = Dt_Correct.Rows.Count > 0
            MessageBox.Show("Total " & Dt_Correct.Rows.Count & " Correct Records...!" & If(Dt_Error.Rows.Count > 0, vbCrLf & "Total " & Dt_Error.Rows.Count & " Duplicate/Invalid Records...!", ""), "Correct Records From Excel", MessageBoxButtons.OK, MessageBoxIcon.Information)
            tab_Import.SelectedIndex = If(Dt_Correct.Rows.Count = 0 And Dt_Error.Rows.Count > 0, 1, 0)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>Adds the correct rows to the employee master (in the first company).</summary>
    Private Sub btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save.Click
        Try
            If MessageBox.Show("Do You want to Import Correct Records?", GetCaption(Caption.Save), MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
            Dim dtBranch As DataTable = GetMaster("BRANCH")
            Dim dtDepartment As DataTable = GetMaster("DEPARTMENT")
            Dim dtDesignation As DataTable = GetMaster("DESIGNATION")
            Dim dtGrade As DataTable = GetMaster("GRADE")
            Dim dtCompany As DataTable = GetMaster("COMPMST")
            Using objMaster As New BCLCommonMaster(G_ConString, "EMPMST", strDatabaseType, intGlobalUserID)
                Dim intEmpId As Integer = objMaster.GetMaxMasterID(strDatabaseType)
                Dim dsEmp As DataSet = objMaster.GetNewMasterDS()
                For Each dr As DataRow In Dt_Correct.Rows
                    Dim drEmp As DataRow = dsEmp.Tables("Master_info").NewRow
                    drEmp("employee_id") = intEmpId
                    drEmp("employee_code") = dr("Employee Code")
                    drEmp("card_no") = dr("Card No")
                    drEmp("employee_fname") = dr("First Name")
                    If dr("Last Name").ToString <> "" Then drEmp("employee_lname") = dr("Last Name")
                    If dr("Device Code").ToString <> "" Then drEmp("machine_no") = dr("Device Code")
                    If dr("Employment Type").ToString <> "" Then drEmp("employment_type") = dr("Employment Type")
                    For Each pair As String() In {New String() {"Birth Date", "birth_date"}, New String() {"Join Date", "join_date"}, New String() {"Confirmation Date", "confirm_date"}}
                        If CellDate(dr(pair(0))).HasValue Then drEmp(pair(1)) = CellDate(dr(pair(0))).Value
                    Next
                    drEmp("branch_id") = MasterId(dtBranch, dr("Location").ToString)
                    If MasterId(dtDepartment, dr("Department").ToString) > 0 Then drEmp("department_id") = MasterId(dtDepartment, dr("Department").ToString)
                    If MasterId(dtDesignation, dr("Designation").ToString) > 0 Then drEmp("designation_id") = MasterId(dtDesignation, dr("Designation").ToString)
                    If MasterId(dtGrade, dr("Grade").ToString) > 0 Then drEmp("grade_id") = MasterId(dtGrade, dr("Grade").ToString)
                    If dtCompany.Rows.Count > 0 Then drEmp("comp_id") = dtCompany.Rows(0)("id")
                    drEmp("gender") = StrConv(dr("Gender").ToString, VbStrConv.ProperCase)
                    dsEmp.Tables("Master_info").Rows.Add(drEmp)
                    intEmpId += 1
                Next
                objMaster.AddMaster(dsEmp, strDatabaseType)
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
