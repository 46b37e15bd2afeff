Imports BCLWeldaRo
''' <summary>
''' The attendance screen TimeMain puts in its main panel. CALCULATE_DAYS processes the punches of
''' the ticked employees over a period into their days and the period's totals
''' (ATTENDANCE_PROCESS_ALL). PUNCH (employee-wise) lists the punches of the chosen employee over
''' the period, PUNCH_DAILY (date-wise) those of every employee on one day; in both, New adds a
''' manual punch at the punch time for the chosen employee, Modify moves the chosen punch to that
''' time and Delete removes it.
''' </summary>
Public Class UserControl_Attendance
    Dim strFrmTag As String
    Dim strFrmHeader As String
    Dim strDbtype As String
    Dim Dt_Emp As DataTable
    Dim Dt_Punch As DataTable

    Public Sub New(ByVal strTag As String, ByVal strHeader As String)
        strFrmTag = strTag.Trim.ToUpper
        strFrmHeader = strHeader
        InitializeComponent()
    End Sub

    Private Sub UserControl_Attendance_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Dock = DockStyle.Fill
            If blnSqlServer Then
                strDbtype = "SQL"
            ElseIf blnAccess Then
                strDbtype = "ACCESS"
            Else
                strDbtype = "ORACLE"
            End If
            lbl_Header.Text = strFrmHeader
            dtp_From.Value = New Date(Date.Today.Year, Date.Today.Month, 1)
            dtp_To.Value = dtp_From.Value.AddMonths(1).AddDays(-1)
            dtp_PunchTime.Value = Date.Today.AddHours(9)
            If strFrmTag = "CALCULATE_DAYS" Then
                For Each ctl As Control In {lbl_PunchTime, dtp_PunchTime, btn_New, btn_Modify, btn_Delete}
                    ctl.Visible = False
                Next
                btn_Show.Visible = False
            Else
                btn_Process.Visible = False
                chk_All.Visible = False
                If strFrmTag = "PUNCH_DAILY" Then
                    ' One day: the punch list is of every employee on the From date.
                    lbl_From.Text = "Date"
                    dtp_From.Value = Date.Today
                    lbl_To.Visible = False
                    dtp_To.Visible = False
                End If
            End If
            Fill_EmpGrid()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>The employees the user may see, with a tick column (REP_EMP_LIST).</summary>
    Private Sub Fill_EmpGrid()
        Using objMaster As New BCLCommonMaster(G_ConString, "REP_EMP_LIST", strDbtype, intGlobalUserID)
            Dt_Emp = objMaster.GetMaster(0, strDbtype).Tables("Master_info")
        End Using
        dgv_Emp.AutoGenerateColumns = False
        dgv_Emp.DataSource = Dt_Emp
        dgv_Emp.CreateCheckBox("chk", "", 30, strFrmTag <> "CALCULATE_DAYS", strFrmTag = "CALCULATE_DAYS", False, False)
        dgv_Emp.CreateTextBox("Employee Code", "Employee Code", 100)
        dgv_Emp.CreateTextBox("Card No", "Card No", 70)
        dgv_Emp.CreateTextBox("Employee Name", "Employee Name", 180)
    End Sub

    Private Sub Fill_PunchGrid()
        Dim dtFrom As Date = dtp_From.Value.Date
        Dim dtTo As Date = If(strFrmTag = "PUNCH_DAILY", dtFrom, dtp_To.Value.Date)
        Dim intEmpId As Integer = 0
        If strFrmTag = "PUNCH" Then
            Dim drEmp As DataRow = SelectedEmployee()
            If drEmp Is Nothing Then Exit Sub
            intEmpId = CInt(drEmp("employee_id"))
        End If
        Using objMaster As New BCLCommonMaster(G_ConString, "PUNCH", strDbtype, intGlobalUserID)
            Dt_Punch = objMaster.Execute_StoredProcedure("", dtFrom, dtTo, intEmpId, strDbtype).Tables("Attendance_info")
        End Using
        dgv_Punch.AutoGenerateColumns = False
        dgv_Punch.DataSource = Dt_Punch
        dgv_Punch.CreateTextBox("employee_code", "Employee Code", 100)
        dgv_Punch.CreateTextBox("employee_fname", "Name", 120)
        dgv_Punch.CreateTextBox("Card_Number", "Card No", 70)
        dgv_Punch.CreateDatePicker("Att_PunchRecDate", "Punch Time", 130, True, True, "dd/MM/yyyy HH:mm")
        dgv_Punch.CreateTextBox("Punch_Tag", "Source", 70)
        dgv_Punch.CreateTextBox("Dev_Id", "Device", 60)
    End Sub

    ''' <summary>The employee of the current row, or Nothing (after a message) when none is chosen.</summary>
    Private Function SelectedEmployee() As DataRow
        If dgv_Emp.CurrentRow Is Nothing Then
            MessageBox.Show("Please select an employee.", "Require", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return Nothing
        End If
        Return CType(dgv_Emp.CurrentRow.DataBoundItem, DataRowView).Row
    End Function

    Private Function SelectedPunch() As DataRow
        If dgv_Punch.CurrentRow Is Nothing Then
            MessageBox.Show("Please select a punch.", "Require", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return Nothing
        End If
        Return CType(dgv_Punch.CurrentRow.DataBoundItem, DataRowView).Row
    End Function

    ''' <summary>
    ''' Stores a manual punch of the employee at dtPunch (Punch_Tag Manual, approved M by the user);
    ''' False when that card already has a punch at that time.
    ''' </summary>
    Private Function Add_Punch(ByVal drEmp As DataRow, ByVal dtPunch As Date) As Boolean
        Dim dtNew As DataTable
        Using objMaster As New BCLCommonMaster(G_ConString, "PUNCH", strDbtype, intGlobalUserID)
            dtNew = objMaster.GetNewMasterDS().Tables("Master_info")
        End Using
        Dim dr As DataRow = dtNew.NewRow
        dr("Punch_month") = New Date(dtPunch.Year, dtPunch.Month, 1)
        dr("Emp_id") = drEmp("employee_id")
        dr("Card_Number") = drEmp("Card No").ToString
        dr("Att_PunchDownDate") = Date.Now
        dr("Att_PunchRecDate") = dtPunch
        dr("Punch_RawDate") = dtPunch
        dr("Dev_Id") = "0"
        dr("Dev_Location") = drEmp("branch_id")
        dr("Dev_Direction") = "NA"
        dr("Dev_Verify") = "Manual"
        dr("Punch_Tag") = "Manual"
        dr("Aprved_Tag") = "M"
        dr("Apl_userid") = intGlobalUserID
        dr("comp_id") = drEmp("comp_id")
        dtNew.Rows.Add(dr)
        Using objMaster As New BCLCommonMaster(G_ConString, "ATTENDANCE", strDbtype, intGlobalUserID)
            Return objMaster.InsertFromTableReturn(dtNew, strDbtype).Tables("Attendance_info").Rows.Count > 0
        End Using
    End Function

    ''' <summary>The punch time of the picker to the minute.</summary>
    Private Function PunchTime() As Date
        Dim dt As Date = dtp_PunchTime.Value
        Return New Date(dt.Year, dt.Month, dt.Day, dt.Hour, dt.Minute, 0)
    End Function

    Private Sub btn_Show_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Show.Click
        Try
            Fill_PunchGrid()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub dgv_Emp_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_Emp.CellClick
        If strFrmTag = "PUNCH" And e.RowIndex >= 0 Then btn_Show.PerformClick()
    End Sub

    Private Sub btn_New_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_New.Click
        Try
            Dim drEmp As DataRow = SelectedEmployee()
            If drEmp Is Nothing Then Exit Sub
            If Add_Punch(drEmp, PunchTime) Then
                MessageBox.Show(ResultMessage(MessageBoxMessage.Save), GetCaption(Caption.Save), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("This employee already has a punch at " & PunchTime.ToString("dd/MM/yyyy HH:mm") & ".", GetCaption(Caption.Save), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            Fill_PunchGrid()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>Moves the chosen punch to the punch time (the old punch goes, the new one is manual).</summary>
    Private Sub btn_Modify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Modify.Click
        Try
            Dim drPunch As DataRow = SelectedPunch()
            If drPunch Is Nothing Then Exit Sub
            Dim drEmp() As DataRow = Dt_Emp.Select("employee_id=" & CInt(drPunch("employee_id")))
            If drEmp.Length = 0 Then Exit Sub
            Using objMaster As New BCLCommonMaster(G_ConString, "PUNCH", strDbtype, intGlobalUserID)
                objMaster.DeleteMaster(drPunch("Card_Number").ToString, CDate(drPunch("Att_PunchRecDate")), 0, strDbtype)
            End Using
            Add_Punch(drEmp(0), PunchTime)
            MessageBox.Show(ResultMessage(MessageBoxMessage.Update), GetCaption(Caption.Update), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Fill_PunchGrid()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btn_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Delete.Click
        Try
            Dim drPunch As DataRow = SelectedPunch()
            If drPunch Is Nothing Then Exit Sub
            If MessageBox.Show(ConfirmationMessage(MessageBoxMessage.Delete), GetCaption(Caption.Delete), MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
            Using objMaster As New BCLCommonMaster(G_ConString, "PUNCH", strDbtype, intGlobalUserID)
                objMaster.DeleteMaster(drPunch("Card_Number").ToString, CDate(drPunch("Att_PunchRecDate")), 0, strDbtype)
            End Using
            MessageBox.Show(ResultMessage(MessageBoxMessage.Delete), GetCaption(Caption.Delete), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Fill_PunchGrid()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Processes the ticked employees' attendance of the period (ATTENDANCE_PROCESS_ALL over the
    ''' selection table) and shows the processed days.
    ''' </summary>
    Private Sub btn_Process_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Process.Click
        Try
            Dt_Emp.DefaultView.RowFilter = "chk=1"
            Dim dtSelected As DataTable = Dt_Emp.DefaultView.ToTable(True, "employee_id")
            Dt_Emp.DefaultView.RowFilter = ""
            If dtSelected.Rows.Count = 0 Then
                MessageBox.Show("Please select at least one employee.", "Require", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            If dtp_To.Value.Date < dtp_From.Value.Date Then
                MessageBox.Show("To date should not be before from date.", "Require", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            CraeteStaticBulk_EmpTable(dtSelected, strDbtype)
            Using objMaster As New BCLCommonMaster(G_ConString, "ATTENDANCE_PROCESS_ALL", strDbtype, intGlobalUserID)
                Dt_Punch = objMaster.Execute_StoredProcedure(strstaticTable, dtp_From.Value.Date, dtp_To.Value.Date, 0, strDbtype).Tables("Attendance_info")
            End Using
            Me.Cursor = Cursors.Default
            dgv_Punch.AutoGenerateColumns = True
            dgv_Punch.DataSource = Dt_Punch
            MessageBox.Show("Attendance processed for " & dtSelected.Rows.Count & " employee(s).", "Attendance Process", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub chk_All_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_All.CheckedChanged
        If Dt_Emp Is Nothing Then Exit Sub
        For Each dr As DataRow In Dt_Emp.Rows
            dr("chk") = If(chk_All.Checked, 1, 0)
        Next
    End Sub

    Private Sub btn_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Exit.Click
        Me.Dispose()
    End Sub
End Class
