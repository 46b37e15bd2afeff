Imports BCLWeldaRo
''' <summary>
''' Roster scheduler: a roster (roster_master, BCLCommonMaster key ROSTERMASTER) is an employee
''' group's shift group laid over a period, its weekly offs off and its shifts taken in turn for
''' the given days each. Save stores the roster; Apply lays it over the days of the ticked
''' employees of the group (SHIFT_SCHEDULE) and makes it their roster. Opened from the home screen
''' and from UserControlMain's roster list (on the roster chosen there).
''' </summary>
Public Class frm_RosterAssign
    Dim strDbType As String
    Dim intRosterId As Integer
    Dim Dt_Roster As DataTable
    Dim Dt_EmpGroup As DataTable
    Dim Dt_ShiftGroup As DataTable
    Dim Dt_Employee As DataTable
    Dim blnLoad As Boolean


    Public Sub New(ByVal strDbtype As String, Optional ByVal intRoster_Id As Integer = 0)
        Me.strDbType = strDbtype
        intRosterId = intRoster_Id
        InitializeComponent()
    End Sub

    Private Function MasterTable(ByVal strKey As String) As DataTable
        Using objMaster As New BCLCommonMaster(G_ConString, strKey, strDbType, intGlobalUserID)
            Return objMaster.GetMaster(0, strDbType).Tables("Master_info")
        End Using
    End Function

    Private Sub FillCombo(ByVal ddl As CustomComboBox, ByVal dt As DataTable)
        ddl.SelectedIndex = -1
        ddl.Items.Clear()
        ddl.LoadingType = CustomComboBox.CaricamentoCombo.DataTable
        ddl.SourceDataString = New String() {"name", "id"}
        ddl.SourceDataTable = dt
    End Sub

    Private Sub frm_RosterAssign_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            blnLoad = True
            Dim strWeekDays() As Object = {"None", "Sunday", "Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday"}
            ddl_WeeklyOff_I.Items.AddRange(strWeekDays)
            ddl_WeeklyOff_II.Items.AddRange(strWeekDays)
            ddl_Pattern.Items.AddRange(New Object() {"Fixed", "Rotation"})
            txt_OnDays.InputType = CustomTextBox.CustomTextBox.KTB_INPUTTYPES_SETTINGS.KTB_INTEGER_ONLY
            Dt_EmpGroup = MasterTable("CATEGORY").DefaultView.ToTable(True, "id", "name")
            FillCombo(ddl_EmpGroup, Dt_EmpGroup)
            Dt_ShiftGroup = MasterTable("SHIFTGROUP").DefaultView.ToTable(True, "id", "name")
            FillCombo(ddl_ShiftGroup, Dt_ShiftGroup)
            Fill_Roster()
            ddl_Roster.SelectedIndex = 0
            Dt_Employee = MasterTable("REP_EMP_LIST")
            Dim intChosen As Integer = intRosterId
            Clear_Roster()
            blnLoad = False
            If intChosen <> 0 Then ddl_Roster.Text = NameOfRoster(intChosen)
        Catch ex As Exception
            blnLoad = False
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>The stored rosters, with "New" (id 0) first for a roster not yet stored.</summary>
    Private Sub Fill_Roster()
        Dt_Roster = MasterTable("ROSTERMASTER")
        Dim dtList As DataTable = Dt_Roster.DefaultView.ToTable(False, "id", "name")
        Dim dr As DataRow = dtList.NewRow
        dr("id") = 0 : dr("name") = "New"
        dtList.Rows.InsertAt(dr, 0)
        FillCombo(ddl_Roster, dtList)
    End Sub

    Private Function NameOfRoster(ByVal intId As Integer) As String
        For Each dr As DataRow In Dt_Roster.Select("id=" & intId.ToString)
            Return dr("name").ToString
        Next
        Return "New"
    End Function

    Private Sub Clear_Roster()
        intRosterId = 0
        txt_Name.Text = ""
        ddl_EmpGroup.SelectedIndex = If(ddl_EmpGroup.Items.Count > 0, 0, -1)
        ddl_ShiftGroup.SelectedIndex = If(ddl_ShiftGroup.Items.Count > 0, 0, -1)
        dtp_Start.Value = New Date(Date.Today.Year, Date.Today.Month, 1)
        dtp_End.Value = dtp_Start.Value.AddMonths(1).AddDays(-1)
        ddl_WeeklyOff_I.Text = "Sunday"
        ddl_WeeklyOff_II.Text = "None"
        ddl_Pattern.SelectedIndex = 0
        txt_OnDays.Text = "7"
        Fill_Employee()
    End Sub

    ''' <summary>Shows the roster chosen in ddl_Roster ("New" clears the fields).</summary>
    Private Sub ddl_Roster_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ddl_Roster.SelectedIndexChanged
        Try
            If blnLoad Or ddl_Roster.SelectedItem Is Nothing Then Exit Sub
            Dim intId As Integer = CInt(Val(ddl_Roster.SelectedItem.Col2))
            If intId = 0 Then
                Clear_Roster()
                Exit Sub
            End If
            Dim dr As DataRow = Dt_Roster.Select("id=" & intId.ToString)(0)
            intRosterId = intId
            txt_Name.Text = dr("name").ToString
            ddl_EmpGroup.Text = NameOfId(Dt_EmpGroup, dr("category_id"))
            ddl_ShiftGroup.Text = NameOfId(Dt_ShiftGroup, dr("shift_grp_id"))
            If Not IsDBNull(dr("start_date")) Then dtp_Start.Value = CDate(dr("start_date"))
            If Not IsDBNull(dr("end_date")) Then dtp_End.Value = CDate(dr("end_date"))
            ddl_WeeklyOff_I.Text = If(dr("first_weekly_off").ToString = "", "None", dr("first_weekly_off").ToString)
            ddl_WeeklyOff_II.Text = If(dr("second_weekly_off").ToString = "", "None", dr("second_weekly_off").ToString)
            ddl_Pattern.Text = If(dr("pattern_type").ToString = "", "Fixed", dr("pattern_type").ToString)
            txt_OnDays.Text = dr("on_days").ToString
            Fill_Employee()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Function NameOfId(ByVal dt As DataTable, ByVal objId As Object) As String
        If IsDBNull(objId) Then Return ""
        For Each dr As DataRow In dt.Select("id=" & Val(objId.ToString).ToString)
            Return dr("name").ToString
        Next
        Return ""
    End Function

    ''' <summary>The employees of the employee group chosen, none ticked.</summary>
    Private Sub Fill_Employee()
        If Dt_Employee Is Nothing Then Exit Sub
        Dim intGroup As Integer = If(ddl_EmpGroup.SelectedItem Is Nothing, -1, CInt(Val(ddl_EmpGroup.SelectedItem.Col2)))
        Dt_Employee.DefaultView.RowFilter = "category_id=" & intGroup.ToString
        Dim dt As DataTable = Dt_Employee.DefaultView.ToTable(False, "chk", "Employee Code", "Employee Name", "employee_id")
        dgv_Employee.DataSource = Nothing
        dgv_Employee.AutoGenerateColumns = False
        dgv_Employee.DataSource = dt
        dgv_Employee.CreateCheckBox("chk", "", 40, False, True, False, False)
        dgv_Employee.CreateTextBox("Employee Code", "Employee Code", 150, True, True)
        dgv_Employee.CreateTextBox("Employee Name", "Employee Name", 300, True, True)
        dgv_Employee.CreateTextBox("employee_id", "employee_id", 0, True, False)
        chk_All.Checked = False
    End Sub

    Private Sub ddl_EmpGroup_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ddl_EmpGroup.SelectedIndexChanged
        If blnLoad Then Exit Sub
        Fill_Employee()
    End Sub

    Private Sub chk_All_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_All.CheckedChanged
        If dgv_Employee.DataSource Is Nothing Then Exit Sub
        For Each dr As DataRow In CType(dgv_Employee.DataSource, DataTable).Rows
            dr("chk") = If(chk_All.Checked, 1, 0)
        Next
    End Sub

    ''' <summary>True when name, groups and a period are given and no other roster has the name.</summary>
    Public Function CheckControl() As Boolean
        ep.BlinkStyle = ErrorBlinkStyle.AlwaysBlink
        If IsInvalidField(txt_Name, ep, "Roster Name is Required !", "Require!") = False Then Return False
        If ddl_EmpGroup.SelectedItem Is Nothing Or ddl_ShiftGroup.SelectedItem Is Nothing Then
            MessageBox.Show("Employee Group and Shift Group are Required !", "Require!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        If dtp_End.Value.Date < dtp_Start.Value.Date Then
            MessageBox.Show("End Date should not be before Start Date.", "Invalid Period", MessageBoxButtons.OK, MessageBoxIcon.Error)
            dtp_End.Focus()
            Return False
        End If
        Using objMaster As New BCLCommonMaster(G_ConString, "ROSTERMASTER", strDbType, intGlobalUserID)
            If objMaster.IsAlreadyMasterName(txt_Name.Text.Trim, intRosterId, 0, strDbType, Date.MinValue) Then
                MessageBox.Show("Please Check Roster Name....", "Duplicate Roster Name", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txt_Name.Focus()
                Return False
            End If
        End Using
        Return True
    End Function

    Private Sub btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save.Click
        Try
            If CheckControl() = False Then Exit Sub
            Using objMaster As New BCLCommonMaster(G_ConString, "ROSTERMASTER", strDbType, intGlobalUserID)
                Dim objDataSet As DataSet = objMaster.GetNewMasterDS
                Dim dr As DataRow = objDataSet.Tables("Master_info").NewRow
                Dim blnNew As Boolean = (intRosterId = 0)
                If blnNew Then intRosterId = objMaster.GetMaxMasterID(strDbType)
                dr("id") = intRosterId
                dr("name") = txt_Name.Text.Trim
                dr("category_id") = CInt(Val(ddl_EmpGroup.SelectedItem.Col2))
                dr("shift_grp_id") = CInt(Val(ddl_ShiftGroup.SelectedItem.Col2))
                dr("pattern_type") = ddl_Pattern.Text
                dr("start_date") = dtp_Start.Value.Date
                dr("end_date") = dtp_End.Value.Date
                dr("first_weekly_off") = ddl_WeeklyOff_I.Text
                dr("second_weekly_off") = ddl_WeeklyOff_II.Text
                dr("on_days") = CInt(Val(txt_OnDays.Text)).ToString
                objDataSet.Tables("Master_info").Rows.Add(dr)
                If blnNew Then
                    objMaster.AddMaster(objDataSet, strDbType)
                Else
                    objMaster.UpdateMaster(objDataSet, strDbType)
                End If
            End Using
            MessageBox.Show(ResultMessage(MessageBoxMessage.Save), GetCaption(Caption.Save), MessageBoxButtons.OK, MessageBoxIcon.Information)
            blnLoad = True
            Fill_Roster()
            ddl_Roster.Text = txt_Name.Text.Trim
            blnLoad = False
        Catch ex As Exception
            blnLoad = False
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>Lays the stored roster over the days of each ticked employee and makes it his roster.</summary>
    Private Sub btn_Apply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Apply.Click
        Try
            dgv_Employee.EndEdit()
            If intRosterId = 0 Then
                MessageBox.Show("Please save or choose a roster first.", "Require", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            Dim drChecked() As DataRow = CType(dgv_Employee.DataSource, DataTable).Select("chk=1")
            If drChecked.Length = 0 Then
                MessageBox.Show("Sorry... No Employee Selected...", "Require", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If MessageBox.Show("Are you sure to apply roster..", "Save Roster", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then Exit Sub
            For Each drEmp As DataRow In drChecked
                Dim intEmpId As Integer = CInt(drEmp("employee_id"))
                Using objBCL As New BCLCommonMaster(G_ConString, "SHIFT_SCHEDULE", strDbType, 1)
                    objBCL.DeleteMaster(intEmpId, Date.MinValue, intRosterId, strDbType)
                    Dim objDataSet As DataSet = objBCL.GetNewMasterDS
                    objDataSet.Tables("Master_info").Rows.Add(intEmpId, intRosterId)
                    objBCL.AddMaster(objDataSet, strDbType)
                End Using
                Using objEmp As New BCLCommonMaster(G_ConString, "EMPMST", strDbType, 1)
                    Dim objDataSet As DataSet = objEmp.GetNewMasterDS
                    Dim dr As DataRow = objDataSet.Tables("Master_info").NewRow
                    dr("employee_id") = intEmpId
                    dr("shift_roasterid") = intRosterId
                    objDataSet.Tables("Master_info").Rows.Add(dr)
                    objEmp.UpdateMaster(objDataSet, strDbType)
                End Using
            Next
            MessageBox.Show("Roster applied to " & drChecked.Length.ToString & " employee(s).", "Roster", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btn_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Exit.Click
        Me.Close()
    End Sub
End Class
