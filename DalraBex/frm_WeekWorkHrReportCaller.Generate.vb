' Loads employees for the listed branches into a checkable grid, then turns the checked employees
' and a date range into a working-hours report that is exported and emailed. Fill_GridEmployee
' fills Dt_EmpList, and btn_Generate_Click reads its chk column later, so the grid must be filled
' before Generate is used. The click checks the period through Validation, converts the typed hour
' limit to minutes and runs a stored procedure. It exports to Excel or CSV, then sends by SMTP or
' Outlook according to the default email setting. Each outcome of the click is put in strErrorMsg
' and written to the error log.
Imports System.IO.StringReader
Imports System.Drawing.Printing
Imports BCLWeldaRo

Imports CrystalDecisions.Shared

Imports CrystalDecisions.CrystalReports.Engine

Imports System.Text
Imports Microsoft.Office.Interop


Partial Public Class frm_WeekWorkHrReportCaller
    Inherits System.Windows.Forms.Form

    Private Sub Fill_GridEmployee()
        Try
            Dim DRow1() As DataRow

            ' Doubling single quotes keeps a branch name such as O'Neil from breaking the Select
            ' filter expression; when no name matches, intBranchID falls back to 0.
            DRow1 = Dt_Branch.Select("name='" + ddl_Branch.Text.Trim().Replace("'", "''") + "'")
            If DRow1.Length > 0 Then
                intBranchID = DRow1(0)("id")
            Else
                intBranchID = 0
            End If

            Using aBLLEmployee As New BCLWeldaRo.BCLCommonMaster(G_ConString, "REP_EMP_LIST", strDbType, intGlobalUserID)
                Dt_EmpList = aBLLEmployee.GetMaster(0, strDbType).Tables("Master_info")
            End Using

            strBranchID = New StringBuilder
            ' Builds a comma list of every non-zero branch id in Dt_Branch, not only the one
            ' chosen in ddl_Branch.
            For intRow = 0 To Dt_Branch.Rows.Count - 1
                intRec = IIf(IsDBNull(Dt_Branch.Rows(intRow).Item("id").ToString()) = True, 0, Dt_Branch.Rows(intRow).Item("id").ToString)
                If intRec <> 0 Then
                    strBranchID.Append(Dt_Branch.Rows(intRow).Item("id").ToString() + ",")
                End If
            Next
            ' With no usable branch the list becomes "0,", so the filter below reads "branch_id in
            ' (0)" instead of an empty, invalid "in ()".
            If strBranchID.Length = 0 Then strBranchID.Append(0 & ",")

            ' Mid drops the trailing comma: ids 3 and 7 give "3,7," and then "branch_id in (3,7)
            ' ".
            Dt_EmpList.DefaultView.RowFilter = "branch_id in (" & Mid(strBranchID.ToString(), 1, strBranchID.Length - 1) & ") "
            ' ToTable copies only the filtered rows into a new table, so Dt_EmpList itself now
            ' holds just these employees and no longer depends on the view filter.
            Dt_EmpList = Dt_EmpList.DefaultView.ToTable
            ' The grid is unbound before the chk column is moved and the table rebound, so the new
            ' column order is picked up.
            dgv_EmpList.DataSource = Nothing
            Dt_EmpList.Columns("chk").SetOrdinal(0)
            dgv_EmpList.DataSource = Dt_EmpList

            dgv_EmpList.GridDateFormat = "dd/MM/yyyy"

            dgv_EmpList.CreateCheckBox("chk", "", 30, False, True, False, False)
            dgv_EmpList.CreateTextBox("Employee Code", "Employee Code", 110, True, True)
            dgv_EmpList.CreateTextBox("Card No", "Card No", 80, True, True)
            dgv_EmpList.CreateTextBox("Employee Name", "Employee Name", 150, True, True)
            dgv_EmpList.CreateTextBox("Father Name", "Father Name", 150, True, True)
            dgv_EmpList.CreateTextBox("Birth Date", "Birth Date", 80, True, True)
            dgv_EmpList.CreateTextBox("Joining Date", "Joining Date", 95, True, True)
            dgv_EmpList.CreateTextBox("Employment Type", "Employment Type", 120, True, False)

            ' The id and date columns below get a width of 0; their values stay in the bound rows
            ' for later reading, such as employee_id in Get_EmployeeID_List.
            dgv_EmpList.CreateTextBox("employee_id", "employee_id", 0, True, False)
            dgv_EmpList.CreateTextBox("branch_id", "branch_id", 0, True, False)
            dgv_EmpList.CreateTextBox("department_id", "department_id", 0, True, False)
            dgv_EmpList.CreateTextBox("Left Date", "Left Date", 0, True, False)
            dgv_EmpList.CreateTextBox("comp_id", "comp_id", 0, True, False)
            dgv_EmpList.CreateTextBox("shift_groupid", "shift_groupid", 0, True, False)
            dgv_EmpList.CreateTextBox("shift_id", "shift_id", 0, True, False)
            dgv_EmpList.CreateTextBox("designation_id", "designation_id", 0, True, False)
            dgv_EmpList.CreateTextBox("grade_id", "grade_id", 0, True, False)
            dgv_EmpList.CreateTextBox("category_id", "category_id", 0, True, False)
            dgv_EmpList.CreateTextBox("paygroup_id", "paygroup_id", 0, True, False)
            dgv_EmpList.CreateTextBox("left_date", "left_date", 0, True, False)
            dgv_EmpList.CreateTextBox("join_date", "join_date", 0, True, False)
            dgv_EmpList.CreateTextBox("row_num", "row_num", 0, True, False)

            dgv_EmpList.MultiSelect = False
            dgv_EmpList.AllowUserToResizeRows = False
            dgv_EmpList.ColumnHeadersHeight = 24
            dgv_EmpList.Columns("chk").Frozen = True
            dgv_EmpList.Columns("Employee Name").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            dgv_EmpList.AlternatingRowsDefaultCellStyle.BackColor = Color.Bisque

            ' Copy makes a separate table, so later filtering of Dt_EmpList does not change this
            ' search snapshot.
            Dt_SearchEmpList = Dt_EmpList.Copy()

            ' Header-checkbox counters are reset to match the newly bound rows.
            TotalCheckBoxes = dgv_EmpList.RowCount
            TotalCheckedCheckBoxes = 0

            lblNoOfEmp.Text = "No of Employees :  " & Dt_EmpList.Rows.Count.ToString
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub btn_Generate_Click(sender As System.Object, e As System.EventArgs) Handles btn_Generate.Click
        Try
            Dim strTime() As String
            Dim intHrsLimit, intMinsLimit As Integer
            Dim strLimit As String
            Dim Dt_ExportData As DataTable
            Dim Dt_Select As DataTable
            Dim arrFdNm() As String

            ' A new progress form is made on every click, so the Close and Dispose calls in each
            ' branch and in Catch below always refer to a form made by this click.
            df = New MyProgress
            strErrorMsg = ""
            Dt_ExportData = New DataTable
            Dt_Select = New DataTable
            ' Filtering a copy of the current view leaves the grid's own view untouched.
            Dt_Select = Dt_EmpList.DefaultView.ToTable
            arrFdNm = ("chk,employee_id").Split(",")
            Dt_Select.DefaultView.RowFilter = "chk=1"
            ' Keeps only the employee_id column (arrFdNm(1)) of rows whose chk is 1, so
            ' Dt_ExportData is a one-column list of the selected employees.
            Dt_ExportData = Dt_Select.DefaultView.ToTable(String.Empty, False, arrFdNm(1))
            If Dt_ExportData.Rows.Count = 0 Then
                MessageBox.Show("Please Select Employee...", "Require", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                strErrorMsg = "Please Select Employee..."
                Exit Sub
            End If


            ' Validation returns True when the period is invalid and has already shown its own
            ' warning.
            If Validation() = True Then
                strErrorMsg = "Invalid Period Selection"
                Exit Sub
            End If
            ' Gets the one-column id table; the stored procedure call below is given
            ' strstaticTable.
            CraeteStaticBulk_EmpTable(Dt_ExportData, strDbType)

            strLimit = ""
            strLimit = txt_WorkHr.Text.Trim
            ' The limit is entered as hours.minutes. "9.30" gives 9 * 60 + 30 = 570 minutes, and
            ' "9.5" gives 545 minutes, not 570. Text with no dot is taken as whole hours.
            strTime = strLimit.Split(".")
            ' Val returns 0 for empty or non-numeric text, so a blank limit gives 0 minutes.
            intHrsLimit = Val(strTime(0))
            intMinsLimit = If(strTime.Length > 1, Val(strTime(1)), 0)
            intWorkHrLimit = intHrsLimit * 60 + intMinsLimit

            Using objBll As New BCLWeldaRo.BCLCommonMaster(G_ConString, "EMP_WRK_DATA", strDbType, intGlobalUserID)
                Dt_EmpWrkData = New DataTable
                ' Only the date parts of the pickers are passed, so the time of day shown in them
                ' has no effect.
                Dt_EmpWrkData = objBll.Execute_StoredProcedure(strstaticTable, dtp_From.Value.Date, dtp_Till.Value.Date, intWorkHrLimit, strDbType).Tables("Attendance_info")
            End Using
            ' Only the exact text "Excel" selects the Excel export; any other format text goes to
            ' CSV.
            If ddl_FileFormat.Text.Trim = "Excel" Then
                EmportEsicReturn(Dt_EmpWrkData)
            Else
                ExportToCsv(Dt_EmpWrkData)
            End If

            Using objBll As New BCLWeldaRo.BCLUser(G_ConString, strDbType)
                Dt_UserInfo = New DataTable
                Dt_UserInfo = objBll.GetUser_Info(strDbType).Tables("Users_info")
            End Using
            ' The recipient is always the user with id 1; if no such row exists, Rows(0) throws
            ' and the Catch branch reports it.
            Dt_UserInfo.DefaultView.RowFilter = "id=1"
            Dt_UserInfo = Dt_UserInfo.DefaultView.ToTable
            strEmailTo = Dt_UserInfo.Rows(0)("user_emailid").ToString

            Using objBll As New BCLCommonMaster(G_ConString, "EMAILCONFIQ", strDbType, 1)
                Dt_EmailSetting = New DataTable
                Dt_EmailSetting = objBll.GetMaster(0, strDbType).Tables("Master_info")
            End Using
            ' Only rows marked is_default='YES' are kept, and the first of them supplies the
            ' sender type and the SMTP values.
            Dt_EmailSetting.DefaultView.RowFilter = "is_default='YES'"
            Dt_EmailSetting = Dt_EmailSetting.DefaultView.ToTable
            If Dt_EmailSetting.Rows.Count = 0 Then
                MessageBox.Show("Please configure sender email", "No Email Setup Found", MessageBoxButtons.OK, MessageBoxIcon.Information)
                strErrorMsg = "Please configure sender email"
                Exit Sub
            End If
            strEmailSender = Dt_EmailSetting.Rows(0)("sender").ToString
            If ValidateEmail(strEmailTo) = False Then
                MessageBox.Show("Sender Email Id is not correct", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
                strErrorMsg = "Sender Email Id is not correct"
                Exit Sub
            End If
            df.show_data("Please Wait ...")
            Dim strBody As String
            strBody = ""
            strBody = GetMessageTemplate()

            Dim strSubject As String
            strSubject = "Employees Working Hrs."

            ' ToUpper makes the sender type match regardless of case, for example "smtp" or
            ' "Smtp".
            If strEmailSender.ToUpper = "SMTP" Then
                Dim strSender As String
                Dim strSenderPwd As String
                Dim strSmtpServer As String
                Dim strSmtpPort As Integer
                strSender = ""
                strSenderPwd = ""
                strSmtpServer = ""
                strSmtpPort = 0

                strSender = Dt_EmailSetting.Rows(0)("username").ToString
                strSenderPwd = Dt_EmailSetting.Rows(0)("password").ToString
                strSmtpServer = Dt_EmailSetting.Rows(0)("smtp_server").ToString
                ' smtp_port is read from the row as an object and converted to Integer, so a blank
                ' or non-numeric value throws into the Catch branch.
                strSmtpPort = Dt_EmailSetting.Rows(0)("smtp_port")
                If SendEmailGmail(strSmtpServer, strSender, strSenderPwd, strEmailTo, strSubject, strBody, strFileName, strSmtpPort) = True Then
                    df.Close()
                    df.Dispose()
                    MessageBox.Show("Email sent successfully", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    strErrorMsg = "Email sent successfully"
                Else
                    df.Close()
                    df.Dispose()
                    MessageBox.Show("Email not sent", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    strErrorMsg = "Email not sent"
                End If
            ElseIf strEmailSender.ToUpper = "OUTLOOK2007" Then
                If SendEmailOutlook7(strEmailTo, strSubject, strBody, strFileName, "DalraBex-No-Reply") = True Then
                    df.Close()
                    df.Dispose()
                    MessageBox.Show("Email sent successfully", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    strErrorMsg = "Email sent successfully"
                Else
                    df.Close()
                    df.Dispose()
                    MessageBox.Show("Email not sent", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    strErrorMsg = "Email not sent"
                End If
            Else
                ' Any sender type other than SMTP or OUTLOOK2007 ends here with the not-configured
                ' message.
                df.Close()
                df.Dispose()
                MessageBox.Show("Outlook 2007 not configured", "Validation", MessageBoxButtons.OK, MessageBoxIcon.Information)
                strErrorMsg = "Outlook 2007 not configured"
            End If

        Catch ex As Exception
            df.Close()
            df.Dispose()
            strErrorMsg = ex.Message
            ShowErrorMessage(ex)
        Finally
            ' Finally also runs after the early Exit Sub paths. It logs whatever strErrorMsg
            ' holds, which is set for this click's outcome.
            ExportErrorLog(strErrorMsg)

        End Try
    End Sub
    ''' <summary>
    ''' Close is called before Dispose, so the form's closing events run before its resources are
    ''' released.
    ''' </summary>
    Private Sub btn_Exit_Click(sender As System.Object, e As System.EventArgs) Handles btn_Exit.Click
        Try
            Me.Close()
            Me.Dispose()
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' These tables and builders are public form state shared with the other parts of this class;
    ''' Dt_Branch and Dt_EmpList are read and replaced by Fill_GridEmployee.
    ''' </summary>
    Public Dt_Company As New DataTable
    Public Dt_Branch As New DataTable
    Public Dt_Department As New DataTable
    Public Dt_Designation As New DataTable
    Public Dt_Grade As New DataTable
    Public Dt_ShiftGroup As New DataTable
    Public Dt_ShiftMst As New DataTable
    Public Dt_EmpList As New DataTable
    Public Dt_AlwMst As New DataTable
    Public Dt_CompImage As New DataTable
    Public Dt_PrintOption As New DataTable
    Public Dt_SearchCompany As New DataTable
    Public Dt_SearchDepartment As New DataTable
    Public Dt_SearchDesignation As New DataTable
    Public Dt_SearchGrade As New DataTable
    Public Dt_SearchShiftGroup As New DataTable
    Public Dt_SearchShiftMst As New DataTable
    Public Dt_SearchEmpList As New DataTable
    Public Dt_SeacrhAlwMst As New DataTable
    Public Dt_EmpGroup As New DataTable
    Public strBuildEmp As New StringBuilder
    Public strBranchID As New StringBuilder
    Public strDeptID As New StringBuilder
    Public strDesigId As New StringBuilder
    Public strGradId As New StringBuilder
    Public strShiftGrpID As New StringBuilder
    Public strShiftID As New StringBuilder
    Public strCompID As New StringBuilder
    Public strEmpGroupID As New StringBuilder
    ''' <summary>
    ''' Header-checkbox counters; Fill_GridEmployee sets the total to the grid row count and resets
    ''' the checked count to 0.
    ''' </summary>
    Dim TotalCheckedCheckBoxes As Integer = 0
    Dim TotalCheckBoxes As Integer = 0
    Private IsHeaderCheckBoxClicked As Boolean = False
    Dim Dt_EmpGrp As New DataTable
    Dim Dt_SearchEmpGrp As New DataTable
    Dim Dt_TemplateData As New DataTable
    Dim strTemplateMsg As String
    ''' <summary>
    ''' Holds the result text of the last Generate click and is logged in its Finally block.
    ''' </summary>
    Dim strErrorMsg As String = ""
    Dim strFileName As String = ""
    Dim strEmailSender As String = ""
    Dim strEmailTo As String = ""
    ''' <summary>
    ''' The work-hour limit in minutes, for example 570 for "9.30", passed to the stored procedure.
    ''' </summary>
    Dim intWorkHrLimit As Integer = 0
    ''' <summary>
    ''' Replaced by a new instance at the start of every Generate click.
    ''' </summary>
    Public df As New MyProgress
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' State is set before InitializeComponent, and blnLoad is True, so any CheckedChanged event
    ''' raised while the controls are built exits early in the select-all handlers.
    ''' </summary>
    Sub New(strCall As String, strHeaderNm As String, Optional _strDbType As String = "SQL")
        blnLoad = True
        strCallType = strCall
        strHeaderName = strHeaderNm
        strDbType = _strDbType
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Same as the constructor above but also records the Caller value; the database type defaults
    ''' to "SQL".
    ''' </summary>
    Sub New(strCall As String, strHeaderNm As String, iCaller As Integer, Optional _strDbType As String = "SQL")
        blnLoad = True
        strCallType = strCall
        strHeaderName = strHeaderNm
        Caller = iCaller
        strDbType = _strDbType
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Reads the grid instead of Dt_EmpList and leaves the checked employee ids in strEmpID as a
    ''' comma list, for example "12,40".
    ''' </summary>
    Private Sub Get_EmployeeID_List()
        Try
            strBuildEmp = New StringBuilder
            For intRow = 0 To dgv_EmpList.Rows.Count - 1
                ' A DBNull checkbox is treated as 0 so that the comparison below does not fail on
                ' unset rows.
                intRec = IIf(IsDBNull(dgv_EmpList("chk", intRow).Value) = True, 0, dgv_EmpList("chk", intRow).Value)
                If intRec <> 0 Then
                    If dgv_EmpList("chk", intRow).Value = 1 Then
                        strBuildEmp.Append(dgv_EmpList("employee_id", intRow).Value & ",")
                    End If
                End If
            Next
            ' With nothing checked the result is "0", not an empty string.
            If strBuildEmp.Length = 0 Then strBuildEmp.Append(0 & ",")
            strEmpID = Mid(strBuildEmp.ToString(), 1, strBuildEmp.Length - 1)
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when the period is invalid; if an exception is caught, no value is assigned and
    ''' the function returns False.
    ''' </summary>
    Public Function Validation() As Boolean
        Try
            Dim dtBackPeriod As Date

            dt_Startval = dtp_From.Value.Date
            dt_Endval = dtp_Till.Value.Date

            ' The latest allowed Till date is one month after From, less a day: From 15 Jan allows
            ' up to 14 Feb, and From 31 Jan gives 28 Feb minus one, so 27 Feb in a non-leap year.
            dtBackPeriod = DateAdd(DateInterval.Month, 1, dt_Startval).AddDays(-1)

            If dt_Endval > dtBackPeriod Then
                MessageBox.Show("The Date Period can't be greater than One Month", "Invalid Period Selection", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Validation = True
                dtp_Till.Focus()
                Exit Function
            End If

            ' Rejects a range that ends before it starts; its message shows in the same warning
            ' style as the one-month check.
            If dt_Startval > dt_Endval Then
                MessageBox.Show("Till Date can't be greater than From Date", "Invalid Period Selection", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Validation = True
                dtp_Till.Focus()
                Exit Function
            End If
            Validation = False
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Function

    Private Sub chk_AllComp_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chk_AllComp.CheckedChanged
        Try
            ' While blnLoad is True, programmatic changes to the checkbox do not touch the grid
            ' rows.
            If blnLoad Then Exit Sub

            If chk_AllComp.Checked = True Then
                For intRowCheck = 0 To dgv_Company.Rows.Count - 1
                    dgv_Company("chk", intRowCheck).Value = 1
                Next
            Else
                For intRowCheck = 0 To dgv_Company.Rows.Count - 1
                    dgv_Company("chk", intRowCheck).Value = 0
                Next
            End If

            ' The assignment makes Dt_SearchCompany refer to the same table object as Dt_Company,
            ' so changes through either name show in both.
            Dt_SearchCompany = New DataTable
            Dt_SearchCompany = Dt_Company
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub chk_AllDept_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chk_AllDept.CheckedChanged
        Try
            If blnLoad Then Exit Sub

            ' Sets the chk value of every department row to 1 or 0 to match the select-all box;
            ' the designation and grade handlers below follow the same pattern for their grids.
            If chk_AllDept.Checked = True Then
                For intRowCheck = 0 To dgv_Department.Rows.Count - 1
                    dgv_Department("chk", intRowCheck).Value = 1
                Next
            Else
                For intRowCheck = 0 To dgv_Department.Rows.Count - 1
                    dgv_Department("chk", intRowCheck).Value = 0
                Next
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub chk_AllDesig_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chk_AllDesig.CheckedChanged
        Try
            If blnLoad Then Exit Sub

            If chk_AllDesig.Checked = True Then
                For intRowCheck = 0 To dgv_Designation.Rows.Count - 1
                    dgv_Designation("chk", intRowCheck).Value = 1
                Next
            Else
                For intRowCheck = 0 To dgv_Designation.Rows.Count - 1
                    dgv_Designation("chk", intRowCheck).Value = 0
                Next
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub chk_AllGrade_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chk_AllGrade.CheckedChanged
        Try
            If blnLoad Then Exit Sub

            If chk_AllGrade.Checked = True Then
                For intRowCheck = 0 To dgv_Grade.Rows.Count - 1
                    dgv_Grade("chk", intRowCheck).Value = 1
                Next
            Else
                For intRowCheck = 0 To dgv_Grade.Rows.Count - 1
                    dgv_Grade("chk", intRowCheck).Value = 0
                Next
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

End Class
