Imports BCLWeldaRo
''' <summary>
''' The employee master's constructor, the lists and grids it fills (masters, leave opening and
''' calendar, shift calendar, earnings and deductions) and the handlers of its save, exit,
''' qualification, experience, leave and calendar buttons.
''' </summary>
Partial Public Class frm_EmployeeMaster

    ''' <summary>
    ''' CallType NEW, MODIFY, VIEW or ASSIGN; intEmp_Id the employee and Dt_Selected_Record his row
    ''' of the employee list (MODIFY, VIEW, ASSIGN); strEmpName the name shown in the header.
    ''' </summary>
    Public Sub New(ByVal CallType As String, ByVal intEmp_Id As Integer, ByVal Dt_Selected_Record As DataTable, ByVal strEmpName As String, Optional ByVal strDbType As String = "SQL")
        strCallType = CallType
        intMaxEmpId = intEmp_Id
        Dt_SelectedEmployee = Dt_Selected_Record
        strEmployeeName = strEmpName
        strDatabaseType = strDbType
        Arr = New ArrayList
        OpenFileDialog1 = New OpenFileDialog
        InitializeComponent()
        objEmp = New BCLCommonMaster(G_ConString, "EMPMST", strDatabaseType, 1)
    End Sub

#Region "Lists"
    Private Function MasterTable(ByVal strKey As String) As DataTable
        Using objMaster As New BCLCommonMaster(G_ConString, strKey, strDatabaseType, intGlobalUserID)
            Return objMaster.GetMaster(0, strDatabaseType).Tables("Master_info")
        End Using
    End Function

    Private Sub FillCombo(ByVal ddl As CustomComboBox, ByVal dt As DataTable, ByVal ParamArray strCols() As String)
        ddl.SelectedIndex = -1
        ddl.Items.Clear()
        ddl.LoadingType = CustomComboBox.CaricamentoCombo.DatiDaCodice
        ddl.SourceDataString = strCols
        ddl.SourceDataTable = dt
    End Sub

    ''' <summary>The id of a list's first row, the default of a new employee; 0 for an empty list.</summary>
    Private Function FirstId(ByVal dt As DataTable) As Integer
        If dt.Rows.Count = 0 Then Return 0
        Return CInt(dt.Rows(0)("id"))
    End Function

    ''' <summary>The name of record id in a list, "" when it is not there.</summary>
    Private Function NameOfId(ByVal dt As DataTable, ByVal objId As Object, Optional ByVal strCol As String = "name") As String
        If dt Is Nothing OrElse IsDBNull(objId) OrElse Val(objId.ToString) = 0 Then Return ""
        Dim dr() As DataRow = dt.Select("id=" & Val(objId.ToString).ToString)
        If dr.Length = 0 Then Return ""
        Return dr(0)(strCol).ToString
    End Function

    Private Sub Fill_All_Combo()
        Dim strWeekDays() As Object = {"None", "Sunday", "Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday"}
        Try
            blnDataLoad = True
            Dt_Company = MasterTable("COMPMST")
            FillCombo(ddl_Company, Dt_Company, "company_nm", "id")
            Dt_Branch = MasterTable("BRANCH")
            FillCombo(ddl_Branch, Dt_Branch, "name", "id")
            Dt_Department = MasterTable("DEPARTMENT")
            FillCombo(ddl_Department, Dt_Department, "name", "id")
            Dt_Desig = MasterTable("DESIGNATION")
            FillCombo(ddl_Designation, Dt_Desig, "name", "id")
            Dt_Grade = MasterTable("GRADE")
            FillCombo(ddl_Grade, Dt_Grade, "name", "id")
            ' An employee group is stored as one row for each of its rules.
            Dt_EmpGroup = MasterTable("CATEGORY").DefaultView.ToTable(True, "id", "name", "first_weekly_off", "second_weekly_off")
            FillCombo(ddl_EmpGroup, Dt_EmpGroup, "name", "id")
            ' A shift group is stored as one row for each of its shifts.
            Dt_ShiftGroup = MasterTable("SHIFTGROUP")
            FillCombo(ddl_ShiftGroup, Dt_ShiftGroup.DefaultView.ToTable(True, "name", "id"), "name", "id")
            intDef_ShiftGrp = FirstId(Dt_ShiftGroup)
            Dt_HolidayGroup = MasterTable("HOLIDAYGROUP")
            Dt_HolidayGroup.Columns.Add("group_name", GetType(String), "name")
            FillCombo(ddl_HolidayGroup, Dt_HolidayGroup, "group_name", "id")
            intDef_Holiday = FirstId(Dt_HolidayGroup)
            ' "None" (id 0) keeps an employee without a leave group.
            Dt_LeaveGroup = MasterTable("LEAVEGROUP")
            Dt_LeaveGroup.Columns.Add("group_name", GetType(String), "name")
            Dim drNone As DataRow = Dt_LeaveGroup.NewRow
            drNone("id") = 0 : drNone("name") = "None"
            Dt_LeaveGroup.Rows.InsertAt(drNone, 0)
            FillCombo(ddl_LeaveGroup, Dt_LeaveGroup, "group_name", "id")
            Dt_BloodGrp = MasterTable("BLOODGROUP")
            FillCombo(ddl_Blood_Grp, Dt_BloodGrp, "name", "id")
            intDef_BloodGrp = FirstId(Dt_BloodGrp)
            Dt_Religion = MasterTable("RELIGION")
            FillCombo(ddl_Religion, Dt_Religion, "name", "id")
            intDef_Religion = FirstId(Dt_Religion)
            Dt_Social_Status = MasterTable("SOCIALSTATUS")
            FillCombo(ddl_Social_Status, Dt_Social_Status, "name", "id")
            intDef_SocialStatus = FirstId(Dt_Social_Status)
            Dt_Nationality = MasterTable("NATIONALITY")
            FillCombo(ddl_Natinality, Dt_Nationality, "name", "id")
            intDef_Nationality = FirstId(Dt_Nationality)
            Dt_CountryStateCity = MasterTable("COUNTRY")
            Dt_CountryStateCity.Merge(MasterTable("STATE"))
            Dt_CountryStateCity.Merge(MasterTable("CITY"))
            Dt_CountryStateCity.DefaultView.RowFilter = "tag_type='COUNTRY'"
            Dt_Country_Res = Dt_CountryStateCity.DefaultView.ToTable
            Dt_Country_Per = Dt_Country_Res.Copy
            Dt_CountryStateCity.DefaultView.RowFilter = ""
            FillCombo(ddl_Country_Res, Dt_Country_Res, "name", "id")
            FillCombo(ddl_Country_Per, Dt_Country_Per, "name", "id")
            ' The shifts and rosters follow the shift group chosen (ddl_ShiftGroup_SelectedIndexChanged).
            Dt_ShiftMst = New DataTable
            Dt_ShiftMst.Columns.Add("id", GetType(Integer))
            Dt_ShiftMst.Columns.Add("name", GetType(String))
            Dt_ShiftRoster = Dt_ShiftMst.Clone

            For Each ddl As CustomComboBox In {ddl_Gender, ddl_EmploymentType, ddl_MaritalStatus, ddl_OTApply, ddl_AutoShift, ddl_PhysicalStatus, ddl_PayType, ddl_WeeklyOff_I, ddl_WeeklyOff_II}
                ddl.Items.Clear()
            Next
            ddl_Gender.Items.AddRange(New Object() {"Male", "Female"})
            ddl_EmploymentType.Items.AddRange(New Object() {"Permanent", "Probation", "Contract", "Temporary"})
            ddl_MaritalStatus.Items.AddRange(New Object() {"Married", "Unmarried"})
            ddl_OTApply.Items.AddRange(New Object() {"YES", "NO"})
            ddl_AutoShift.Items.AddRange(New Object() {"YES", "NO"})
            ddl_PhysicalStatus.Items.AddRange(New Object() {"Good", "Disabled"})
            ddl_PayType.Items.AddRange(New Object() {"Cash", "Cheque", "Bank Transfer"})
            ddl_WeeklyOff_I.Items.AddRange(strWeekDays)
            ddl_WeeklyOff_II.Items.AddRange(strWeekDays)
            For Each ddl As CustomComboBox In {ddl_Company, ddl_Branch, ddl_Department, ddl_Designation, ddl_Grade, ddl_EmpGroup, ddl_HolidayGroup, ddl_Gender, ddl_EmploymentType, ddl_PayType, ddl_PhysicalStatus}
                If ddl.Items.Count > 0 Then ddl.SelectedIndex = 0
            Next
            dtp_ForYear.Value = Date.Today
            dtp_CalenderMonth.Value = Date.Today
            dtp_ShiftMonth.Value = Date.Today
            blnDataLoad = False
        Catch ex As Exception
            blnDataLoad = False
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Fill_stateRes_Combo()
        Dt_State_Res = Children(ddl_Country_Res)
        FillCombo(ddl_State_Res, Dt_State_Res, "name", "id")
    End Sub

    Private Sub Fill_CityRes_Combo()
        Dt_City_Res = Children(ddl_State_Res)
        FillCombo(ddl_City_Res, Dt_City_Res, "name", "id")
    End Sub

    Private Sub Fill_statePer_Combo()
        Dt_State_Per = Children(ddl_Country_Per)
        FillCombo(ddl_State_Per, Dt_State_Per, "name", "id")
    End Sub

    Private Sub Fill_CityPer_Combo()
        Dt_City_Per = Children(ddl_State_Per)
        FillCombo(ddl_City_Per, Dt_City_Per, "name", "id")
    End Sub

    ''' <summary>The states of the country (or cities of the state) chosen in ddlParent.</summary>
    Private Function Children(ByVal ddlParent As CustomComboBox) As DataTable
        Dim intParent As Integer = If(ddlParent.SelectedItem Is Nothing, -1, CInt(Val(ddlParent.SelectedItem.Col2)))
        Dim dv As New DataView(Dt_CountryStateCity, "parent_id=" & intParent.ToString & " and tag_type<>'COUNTRY'", "name", DataViewRowState.CurrentRows)
        Return dv.ToTable
    End Function

    ''' <summary>Shows the employee of Dt_SelectedEmployee (a row of the employees table).</summary>
    Private Sub Fill_Data()
        Try
            blnDataLoad = True
            Dim dr As DataRow = Dt_SelectedEmployee.Rows(0)
            txt_EmpId.Text = dr("employee_code").ToString
            txt_CardNo.Text = dr("card_no").ToString
            txt_EmpFName.Text = dr("employee_fname").ToString
            txt_EmpLName.Text = dr("employee_lname").ToString
            ddl_Gender.Text = dr("gender").ToString
            SetDate(dtp_DOB, dr("birth_date"))
            SetDate(dtp_DOJ, dr("join_date"))
            SetDate(dtp_DOC, dr("confirm_date"))
            SetDate(dtp_ResignDate, dr("resig_date"))
            SetDate(dtp_Left, dr("left_date"))
            SetDate(dtp_Retired, dr("retire_date"))
            SetDate(dtp_Marriage, dr("Marriage_Date"))
            ddl_EmploymentType.Text = dr("employment_type").ToString
            txt_MachineCode.Text = dr("machine_no").ToString
            ddl_Company.Text = NameOfId(Dt_Company, dr("comp_id"), "company_nm")
            ddl_Branch.Text = NameOfId(Dt_Branch, dr("branch_id"))
            ddl_Department.Text = NameOfId(Dt_Department, dr("department_id"))
            ddl_Designation.Text = NameOfId(Dt_Desig, dr("designation_id"))
            ddl_Grade.Text = NameOfId(Dt_Grade, dr("grade_id"))
            ddl_EmpGroup.Text = NameOfId(Dt_EmpGroup, dr("category_id"))
            intCategoryId = CInt(Val(dr("category_id").ToString))
            For Each drGroup As DataRow In Dt_EmpGroup.Select("id=" & intCategoryId.ToString)
                ddl_WeeklyOff_I.Text = drGroup("first_weekly_off").ToString
                ddl_WeeklyOff_II.Text = drGroup("second_weekly_off").ToString
            Next
            ddl_ShiftGroup.Text = NameOfId(Dt_ShiftGroup, dr("shift_groupid"))
            intShiftGroup = CInt(Val(dr("shift_groupid").ToString))
            intRosterID = CInt(Val(dr("shift_roasterid").ToString))
            ddl_HolidayGroup.Text = NameOfId(Dt_HolidayGroup, dr("holiday_group"))
            intLeaveGroup = CInt(Val(dr("leave_group").ToString))
            ddl_LeaveGroup.Text = If(intLeaveGroup = 0, "None", NameOfId(Dt_LeaveGroup, intLeaveGroup))
            ddl_OTApply.Text = dr("ot_alwd").ToString
            ddl_AutoShift.Text = dr("autoshift_alwd").ToString
            chk_EmpActive.Checked = (dr("is_active").ToString = "True" Or dr("is_active").ToString = "1")
            txt_ReasonResign.Text = dr("reason_resign").ToString

            txt_FathFName.Text = dr("father_fname").ToString
            txt_FathLName.Text = dr("father_lname").ToString
            txt_MothFName.Text = dr("monther_fname").ToString
            txt_MothLName.Text = dr("monther_lname").ToString
            txt_SpouFName.Text = dr("spouse_fname").ToString
            txt_SpouLName.Text = dr("spouse_Lname").ToString
            ddl_MaritalStatus.Text = dr("marital_status").ToString
            txt_BirthPlace.Text = dr("birth_Place").ToString
            ddl_PhysicalStatus.Text = dr("physical_status").ToString
            ddl_Blood_Grp.Text = NameOfId(Dt_BloodGrp, dr("bloodgroup"))
            ddl_Religion.Text = NameOfId(Dt_Religion, dr("religion"))
            ddl_Social_Status.Text = NameOfId(Dt_Social_Status, dr("Social_Status"))
            ddl_Natinality.Text = NameOfId(Dt_Nationality, dr("nationality"))
            txt_BankName.Text = dr("bank_name").ToString
            txt_BankAC.Text = dr("bank_account").ToString
            txt_BankBranch.Text = dr("bank_branch_name").ToString
            txt_IfscCode.Text = dr("code_ifsc").ToString
            ddl_PayType.Text = dr("mode_of_payment").ToString
            txt_AadharNo.Text = dr("aadhar_no").ToString
            txt_PanNo.Text = dr("pan_no").ToString
            txt_DrivingNo.Text = dr("drive_licence_no").ToString

            txt_ResAdd1.Text = dr("res_address1").ToString
            txt_ResAdd2.Text = dr("res_address2").ToString
            txt_ResPincode.Text = dr("res_pincode").ToString
            ddl_Country_Res.Text = NameOfId(Dt_CountryStateCity, dr("res_country_id"))
            Fill_stateRes_Combo()
            ddl_State_Res.Text = NameOfId(Dt_CountryStateCity, dr("res_state_id"))
            Fill_CityRes_Combo()
            ddl_City_Res.Text = NameOfId(Dt_CountryStateCity, dr("res_city_id"))
            txt_PerAdd1.Text = dr("per_address1").ToString
            txt_PerAdd2.Text = dr("per_address2").ToString
            txt_PerPincode.Text = dr("per_pincode").ToString
            ddl_Country_Per.Text = NameOfId(Dt_CountryStateCity, dr("per_country_id"))
            Fill_statePer_Combo()
            ddl_State_Per.Text = NameOfId(Dt_CountryStateCity, dr("per_state_id"))
            Fill_CityPer_Combo()
            ddl_City_Per.Text = NameOfId(Dt_CountryStateCity, dr("per_city_id"))
            txt_Phone.Text = dr("res_phone_no").ToString
            txt_MobileNo.Text = dr("res_mobile_no").ToString
            txt_Email.Text = dr("email").ToString
            txt_EmergencyNo.Text = dr("Emergency_No").ToString
            txt_ExtensionNo.Text = dr("extension_no").ToString
            strDevAdmin = dr("dev_admin").ToString

            ' The photo kept for the employee's card number, if any.
            Using objImage As New BCLCommonMaster(G_ConString, "EMPLOYEE_IMAGE", strDatabaseType, 1)
                Dim dtImage As DataTable = objImage.GetMaster(dr("card_no").ToString, strDatabaseType).Tables("Master_info")
                If dtImage.Rows.Count > 0 AndAlso Not IsDBNull(dtImage.Rows(0)("img_data")) Then
                    pic_EmpImage.Image = Image.FromStream(New IO.MemoryStream(CType(dtImage.Rows(0)("img_data"), Byte())))
                End If
            End Using
            blnDataLoad = False
        Catch ex As Exception
            blnDataLoad = False
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub SetDate(ByVal dtp As DateTimePicker, ByVal objDate As Object)
        dtp.Value = If(IsDBNull(objDate), New Date(1900, 1, 1), CDate(objDate))
    End Sub
#End Region

#Region "Leave"
    ''' <summary>
    ''' One row a leave type for the year of dtp_ForYear: the opening given to the employee
    ''' (emp_leave_tra), the days taken (emp_leave_entry) and the balance left.
    ''' </summary>
    Private Sub Fill_LeaveGrid()
        Try
            Dim intYear As Integer = dtp_ForYear.Value.Year
            Dim dtLeaveType As DataTable = MasterTable("LEAVETYPE")
            Dim dtOpening As DataTable = GetTable("select leave_id,opening from emp_leave_tra where employee_id={0} and leave_year={1}", G_ConString, strDatabaseType, intMaxEmpId, intYear)
            Dim dtTaken As DataTable = GetTable("select leave_id,leave_from,leave_till from emp_leave_entry where employee_id={0}", G_ConString, strDatabaseType, intMaxEmpId)
            Dt_EmpLeave = New DataTable
            Dt_EmpLeave.Columns.Add("leave_id", GetType(Integer))
            Dt_EmpLeave.Columns.Add("name", GetType(String))
            Dt_EmpLeave.Columns.Add("disp_name", GetType(String))
            Dt_EmpLeave.Columns.Add("max_alwd", GetType(Decimal))
            Dt_EmpLeave.Columns.Add("opening", GetType(Decimal))
            Dt_EmpLeave.Columns.Add("taken", GetType(Decimal))
            Dt_EmpLeave.Columns.Add("balance", GetType(Decimal))
            Dim dtYearStart As New Date(intYear, 1, 1), dtYearEnd As New Date(intYear, 12, 31)
            For Each drType As DataRow In dtLeaveType.Rows
                Dim decOpening As Decimal = 0, decTaken As Decimal = 0
                For Each drOpen As DataRow In dtOpening.Select("leave_id=" & drType("id").ToString)
                    decOpening = CDec(Val(drOpen("opening").ToString))
                Next
                For Each drTaken As DataRow In dtTaken.Select("leave_id=" & drType("id").ToString)
                    Dim dtFrom As Date = If(CDate(drTaken("leave_from")).Date < dtYearStart, dtYearStart, CDate(drTaken("leave_from")).Date)
                    Dim dtTill As Date = If(CDate(drTaken("leave_till")).Date > dtYearEnd, dtYearEnd, CDate(drTaken("leave_till")).Date)
                    If dtTill >= dtFrom Then decTaken += CDec((dtTill - dtFrom).TotalDays + 1)
                Next
                Dt_EmpLeave.Rows.Add(drType("id"), drType("name"), drType("disp_name"), DBNull.Value, decOpening, decTaken, decOpening - decTaken)
            Next
            dgv_LeaveDetail.DataSource = Nothing
            dgv_LeaveDetail.AutoGenerateColumns = False
            dgv_LeaveDetail.DataSource = Dt_EmpLeave
            dgv_LeaveDetail.CreateTextBox("leave_id", "leave_id", 0, True, False)
            dgv_LeaveDetail.CreateTextBox("name", "Leave Type", 200, True, True)
            dgv_LeaveDetail.CreateTextBox("disp_name", "Short Name", 90, True, True)
            dgv_LeaveDetail.CreateTextBox("max_alwd", "Allowed", 80, True, True)
            dgv_LeaveDetail.CreateTextBox("opening", "Opening", 80, Not blnEditLeaveBalance, True)
            dgv_LeaveDetail.CreateTextBox("taken", "Taken", 80, True, True)
            dgv_LeaveDetail.CreateTextBox("balance", "Balance", 80, True, True)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The month of dtp_CalenderMonth a week a row: each day shows its number, and after a "-"
    ''' the short name of the leave taken on it.
    ''' </summary>
    Private Sub Fill_LeaveCalender()
        Try
            Dim dtMonth As New Date(dtp_CalenderMonth.Value.Year, dtp_CalenderMonth.Value.Month, 1)
            Dim dtLeaveType As DataTable = MasterTable("LEAVETYPE")
            Dt_Calender_color = New DataTable
            Dt_Calender_color.Columns.Add("disp_name", GetType(String))
            Dt_Calender_color.Columns.Add("leave_back_color", GetType(String))
            Dt_Calender_color.Columns.Add("leave_fore_color", GetType(String))
            For Each drType As DataRow In dtLeaveType.Rows
                Dt_Calender_color.Rows.Add(If(drType("disp_name").ToString = "", drType("name").ToString, drType("disp_name").ToString), "#FFA500", "#000000")
            Next
            Dt_Calender_color.Rows.Add("OD", "#87CEEB", "#000000")
            Dim dtEntries As DataTable = GetTable("select leave_id,leave_from,leave_till from emp_leave_entry where employee_id={0} and leave_till>={1} and leave_from<{2}", G_ConString, strDatabaseType, intMaxEmpId, dtMonth, dtMonth.AddMonths(1))
            Dim days As New Dictionary(Of Integer, String)
            For Each drEntry As DataRow In dtEntries.Rows
                ' On duty is kept as a leave of its own id.
                Dim strName As String = If(CInt(drEntry("leave_id")) = frmLevEntry.OnDutyLeaveId, "OD", "")
                For Each drType As DataRow In dtLeaveType.Select("id=" & drEntry("leave_id").ToString)
                    strName = If(drType("disp_name").ToString = "", drType("name").ToString, drType("disp_name").ToString)
                Next
                Dim dt As Date = CDate(drEntry("leave_from")).Date
                Do While dt <= CDate(drEntry("leave_till")).Date
                    If dt.Month = dtMonth.Month And dt.Year = dtMonth.Year Then days(dt.Day) = strName
                    dt = dt.AddDays(1)
                Loop
            Next
            Dt_Calender_Leave = MonthCalendar(dtMonth, days)
            dgv_LeaveCalender.DataSource = Nothing
            dgv_LeaveCalender.AutoGenerateColumns = True
            dgv_LeaveCalender.DataSource = Dt_Calender_Leave
            CalendarStyle(dgv_LeaveCalender)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>A month a week a row (Sunday first); a day reads "12", or "12-NAME" when days holds a name for it.</summary>
    Private Function MonthCalendar(ByVal dtMonth As Date, ByVal days As Dictionary(Of Integer, String)) As DataTable
        Dim dtCalendar As New DataTable
        For Each strDay As String In {"Sun", "Mon", "Tue", "Wed", "Thu", "Fri", "Sat"}
            dtCalendar.Columns.Add(strDay, GetType(String))
        Next
        Dim dr As DataRow = Nothing
        For intDay As Integer = 1 To Date.DaysInMonth(dtMonth.Year, dtMonth.Month)
            Dim intCol As Integer = New Date(dtMonth.Year, dtMonth.Month, intDay).DayOfWeek
            If dr Is Nothing Or intCol = 0 Then
                dr = dtCalendar.NewRow
                For i As Integer = 0 To 6
                    dr(i) = ""
                Next
                dtCalendar.Rows.Add(dr)
            End If
            dr(intCol) = intDay.ToString & If(days.ContainsKey(intDay), "-" & days(intDay), "")
        Next
        Return dtCalendar
    End Function

    Private Sub CalendarStyle(ByVal dgv As DataGridView)
        dgv.ReadOnly = True
        dgv.SelectionMode = DataGridViewSelectionMode.CellSelect
        dgv.MultiSelect = True
        For Each col As DataGridViewColumn In dgv.Columns
            col.SortMode = DataGridViewColumnSortMode.NotSortable
            col.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        Next
        dgv.RowTemplate.Height = 36
    End Sub

    Private Sub btn_ModifyLeave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ModifyLeave.Click
        blnEditLeaveBalance = True
        dgv_LeaveDetail.Columns("opening").ReadOnly = False
        dtp_ForYear.Enabled = True
        btn_SaveLeave.Enabled = True
        btn_ModifyLeave.Enabled = False
    End Sub

    ''' <summary>Stores the openings of the grid for the employee and year (emp_leave_tra).</summary>
    Private Sub btn_SaveLeave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_SaveLeave.Click
        Try
            dgv_LeaveDetail.EndEdit()
            If MessageBox.Show(ConfirmationMessage(MessageBoxMessage.Update), GetCaption(Caption.Update), MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then Exit Sub
            Dim intYear As Integer = dtp_ForYear.Value.Year
            Dim dtStored As DataTable = GetTable("select leave_id from emp_leave_tra where employee_id={0} and leave_year={1}", G_ConString, strDatabaseType, intMaxEmpId, intYear)
            Dim aryCommands As New ArrayList
            For Each dr As DataRow In Dt_EmpLeave.Rows
                Dim strSql As String = "insert into emp_leave_tra (employee_id,leave_id,leave_year,opening) values ({0},{1},{2},{3})"
                If dtStored.Select("leave_id=" & dr("leave_id").ToString).Length > 0 Then
                    strSql = "update emp_leave_tra set opening={3} where employee_id={0} and leave_id={1} and leave_year={2}"
                End If
                aryCommands.Add(New Object() {strSql, intMaxEmpId, CInt(dr("leave_id")), intYear, CDec(Val(dr("opening").ToString))})
            Next
            ExecuteCommands(aryCommands, G_ConString, strDatabaseType)
            MessageBox.Show(ResultMessage(MessageBoxMessage.Update), GetCaption(Caption.Update), MessageBoxButtons.OK, MessageBoxIcon.Information)
            blnEditLeaveBalance = False
            Fill_LeaveGrid()
            btn_SaveLeave.Enabled = False
            btn_ModifyLeave.Enabled = True
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub ddl_LeaveGroup_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ddl_LeaveGroup.SelectedIndexChanged
        If blnDataLoad Or blnFormLoad Or ddl_LeaveGroup.SelectedItem Is Nothing Then Exit Sub
        intLeaveGroup = CInt(Val(ddl_LeaveGroup.SelectedItem.Col2))
    End Sub

    Private Sub dtp_CalenderMonth_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtp_CalenderMonth.ValueChanged
        If blnDataLoad Or blnFormLoad Then Exit Sub
        Fill_LeaveCalender()
    End Sub

    Private Sub btn_PreMonth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_PreMonth.Click
        dtp_CalenderMonth.Value = dtp_CalenderMonth.Value.AddMonths(-1)
    End Sub

    Private Sub btn_NextMonth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_NextMonth.Click
        dtp_CalenderMonth.Value = dtp_CalenderMonth.Value.AddMonths(1)
    End Sub
#End Region

#Region "Shift"
    ''' <summary>The month of dtp_ShiftMonth a week a row: each day shows its number and, after a "-", its shift.</summary>
    Private Sub Fill_ShiftCalender()
        Try
            Dim dtMonth As New Date(dtp_ShiftMonth.Value.Year, dtp_ShiftMonth.Value.Month, 1)
            Dim dtSchedule As DataTable = GetTable("select a.month_date,b.name from emp_shift_schedule a inner join shift_master b on a.shift_id=b.id where a.employee_id={0} and a.month_date>={1} and a.month_date<{2}", G_ConString, strDatabaseType, intMaxEmpId, dtMonth, dtMonth.AddMonths(1))
            Dim days As New Dictionary(Of Integer, String)
            For Each dr As DataRow In dtSchedule.Rows
                days(CDate(dr("month_date")).Day) = dr("name").ToString
            Next
            Dt_Calender_Shift = MonthCalendar(dtMonth, days)
            dgv_ShiftCalender.DataSource = Nothing
            dgv_ShiftCalender.AutoGenerateColumns = True
            dgv_ShiftCalender.DataSource = Dt_Calender_Shift
            CalendarStyle(dgv_ShiftCalender)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>The rosters laid over the employee's days in the month of dtp_ShiftMonth (Col2 the roster id).</summary>
    Private Sub Fill_Combo_ShiftSchedule()
        Try
            Dim dtMonth As New Date(dtp_ShiftMonth.Value.Year, dtp_ShiftMonth.Value.Month, 1)
            Dt_RosterScheduleCombo = GetTable("select distinct b.name,b.id from emp_shift_schedule a inner join roster_master b on a.roster_id=b.id where a.employee_id={0} and a.month_date>={1} and a.month_date<{2}", G_ConString, strDatabaseType, intMaxEmpId, dtMonth, dtMonth.AddMonths(1))
            FillCombo(ddl_ShiftScheduler, Dt_RosterScheduleCombo, "name", "id")
            If ddl_ShiftScheduler.Items.Count > 0 Then ddl_ShiftScheduler.SelectedIndex = 0
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#Region "Earning and deduction"
    Private Sub Fill_AllowGrid()
        DsAlw = AllowanceDataSet("E")
        BindAllowance(dgv_Earning, DsAlw, "E")
    End Sub

    Private Sub Fill_DedGrid()
        DsDed = AllowanceDataSet("D")
        BindAllowance(dgv_Deduction, DsDed, "D")
    End Sub

    ''' <summary>
    ''' One row a salary head of the nature (E earning, D deduction) with the employee's amount: the
    ''' columns of emp_allowance_tra, which SaveAlw_Ded writes back as they are.
    ''' </summary>
    Private Function AllowanceDataSet(ByVal strNature As String) As DataSet
        Dim dtRate As DataTable = GetTable("select alw_id,rate from emp_allowance_tra where employee_id={0} and alw_nature={1}", G_ConString, strDatabaseType, intMaxEmpId, strNature)
        Dim dt As New DataTable("emp_allowance_tra")
        dt.Columns.Add("employee_id", GetType(Integer))
        dt.Columns.Add("alw_id", GetType(Integer))
        dt.Columns.Add("alw_nature", GetType(String))
        dt.Columns.Add("rate", GetType(Decimal))
        For Each drHead As DataRow In AllowanceHeads(strNature).Rows
            Dim objRate As Object = DBNull.Value
            For Each dr As DataRow In dtRate.Select("alw_id=" & drHead("id").ToString)
                objRate = dr("rate")
            Next
            dt.Rows.Add(intMaxEmpId, drHead("id"), strNature, objRate)
        Next
        Dim ds As New DataSet
        ds.Tables.Add(dt)
        Return ds
    End Function

    ''' <summary>The salary heads of the nature: the earnings (E) or deductions (D) of emp_common_master.</summary>
    Private Function AllowanceHeads(ByVal strNature As String) As DataTable
        Return GetTable("select id,name from emp_common_master where tag_type={0} order by id", G_ConString, strDatabaseType, If(strNature = "E", "EARNING", "DEDUCTION"))
    End Function

    Private Sub BindAllowance(ByVal dgv As CustomGridView.CustomGridView.CustomGridView, ByVal ds As DataSet, ByVal strNature As String)
        dgv.DataSource = Nothing
        dgv.Columns.Clear()
        dgv.AutoGenerateColumns = False
        dgv.DataSource = ds.Tables(0)
        ' The head is shown by its name from the salary heads.
        Dim colHead As New DataGridViewComboBoxColumn
        colHead.Name = "alw_id"
        colHead.DataPropertyName = "alw_id"
        colHead.HeaderText = If(strNature = "E", "Earning", "Deduction")
        colHead.DataSource = AllowanceHeads(strNature)
        colHead.DisplayMember = "name"
        colHead.ValueMember = "id"
        colHead.ReadOnly = True
        colHead.DisplayStyle = DataGridViewComboBoxDisplayStyle.Nothing
        colHead.Width = 220
        dgv.Columns.Add(colHead)
        dgv.CreateTextBox("rate", "Amount", 120, False, True)
        dgv.CreateTextBox("employee_id", "employee_id", 0, True, False)
        dgv.CreateTextBox("alw_nature", "alw_nature", 0, True, False)
    End Sub

    Private Sub dgv_Earning_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgv_Earning.EditingControlShowing
        Try
            If blnDataLoad = True Then Exit Sub
            If dgv_Earning.Columns(dgv_Earning.CurrentCell.ColumnIndex).Name = "rate" AndAlso TypeOf e.Control Is TextBox Then
                TxtBox = CType(e.Control, TextBox)
                RemoveHandler TxtBox.KeyPress, AddressOf TextBox_KeyPress
                AddHandler TxtBox.KeyPress, AddressOf TextBox_KeyPress
                TxtBox.MaxLength = 8
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>Lets digits, control keys and one decimal point into an amount being edited.</summary>
    Private Sub TextBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        Dim txt As TextBox = CType(sender, TextBox)
        If e.KeyChar = "." And Not txt.Text.Contains(".") Then
            e.Handled = False
        ElseIf Not (Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar)) Then
            e.Handled = True
        End If
    End Sub
#End Region

#Region "Qualification and experience"
    Private Sub btn_ModifyQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ModifyQ.Click
        blnNewQualification = False
        blnEditQualification = True
        For Each col As DataGridViewColumn In dgv_Qualification.Columns
            col.ReadOnly = False
        Next
        btn_NewQ.Enabled = False
        btn_ModifyQ.Enabled = False
        btn_RemoveQ.Enabled = False
        btn_SaveQ.Enabled = True
    End Sub

    Private Sub btn_SaveQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_SaveQ.Click
        Try
            dgv_Qualification.EndEdit()
            For Each dr As DataRow In Dt_QualNew.Rows
                If dr("class_name").ToString.Trim = "" Then
                    MessageBox.Show("Please select the qualification.", "Require", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            Next
            SaveRows("EMP_Q", Dt_QualNew)
            FillGrid_Qualification()
            blnNewQualification = False
            blnEditQualification = False
            btn_NewQ.Enabled = True
            btn_ModifyQ.Enabled = True
            btn_RemoveQ.Enabled = True
            btn_SaveQ.Enabled = False
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub btn_RemoveQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_RemoveQ.Click
        Try
            If RemoveRow("EMP_Q", dgv_Qualification) Then FillGrid_Qualification()
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub dgv_Qualification_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgv_Qualification.EditingControlShowing
        Dim strCol As String = dgv_Qualification.Columns(dgv_Qualification.CurrentCell.ColumnIndex).Name
        If (strCol = "marks_obtained" Or strCol = "passing_year") AndAlso TypeOf e.Control Is TextBox Then
            TxtBox = CType(e.Control, TextBox)
            RemoveHandler TxtBox.KeyPress, AddressOf TextBox_KeyPress
            AddHandler TxtBox.KeyPress, AddressOf TextBox_KeyPress
        End If
    End Sub

    ''' <summary>Marks are a percentage: above 100 they are refused.</summary>
    Private Sub dgv_Qualification_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_Qualification.CellEndEdit
        If dgv_Qualification.Columns(e.ColumnIndex).Name = "marks_obtained" AndAlso Val(dgv_Qualification.Item(e.ColumnIndex, e.RowIndex).Value.ToString) > 100 Then
            MessageBox.Show("Marks % should not be more than 100.", "Invalid Marks", MessageBoxButtons.OK, MessageBoxIcon.Error)
            dgv_Qualification.Item(e.ColumnIndex, e.RowIndex).Value = DBNull.Value
        End If
    End Sub

    Private Sub btn_NewE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_NewE.Click
        Try
            blnNewExpreience = True
            blnEditExpreience = False
            ' Only the new row can be edited, and only one new row is added at a time.
            For Each col As DataGridViewColumn In dgv_Experience.Columns
                col.ReadOnly = False
            Next
            If dgv_Experience.Rows.Count > 0 AndAlso dgv_Experience.Item("previous_company", dgv_Experience.Rows.Count - 1).Value.ToString = "" Then Exit Sub
            Dt_ExpNew.Rows.Add(Dt_ExpNew.NewRow())
            Dt_ExpNew.AcceptChanges()
            For i = 0 To dgv_Experience.Rows.Count - 2
                dgv_Experience.Rows(i).ReadOnly = True
                dgv_Experience.Rows(i).DefaultCellStyle.BackColor = Color.LightGray
            Next
            btn_NewE.Enabled = False
            btn_ModifyE.Enabled = False
            btn_RemoveE.Enabled = False
            btn_SaveE.Enabled = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btn_ModifyE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ModifyE.Click
        blnNewExpreience = False
        blnEditExpreience = True
        For Each col As DataGridViewColumn In dgv_Experience.Columns
            col.ReadOnly = False
        Next
        btn_NewE.Enabled = False
        btn_ModifyE.Enabled = False
        btn_RemoveE.Enabled = False
        btn_SaveE.Enabled = True
    End Sub

    Private Sub btn_SaveE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_SaveE.Click
        Try
            dgv_Experience.EndEdit()
            For Each dr As DataRow In Dt_ExpNew.Rows
                If dr("previous_company").ToString.Trim = "" Then
                    MessageBox.Show("Please enter the previous company.", "Require", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            Next
            SaveRows("EMP_E", Dt_ExpNew)
            FillGrid_Experience()
            blnNewExpreience = False
            blnEditExpreience = False
            btn_NewE.Enabled = True
            btn_ModifyE.Enabled = True
            btn_RemoveE.Enabled = True
            btn_SaveE.Enabled = False
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub btn_RemoveE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_RemoveE.Click
        Try
            If RemoveRow("EMP_E", dgv_Experience) Then FillGrid_Experience()
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub dgv_Experience_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgv_Experience.EditingControlShowing
        If dgv_Experience.Columns(dgv_Experience.CurrentCell.ColumnIndex).Name = "annual_salary" AndAlso TypeOf e.Control Is TextBox Then
            TxtBox = CType(e.Control, TextBox)
            RemoveHandler TxtBox.KeyPress, AddressOf TextBox_KeyPress
            AddHandler TxtBox.KeyPress, AddressOf TextBox_KeyPress
        End If
    End Sub

    ''' <summary>
    ''' Stores the rows of a qualification (EMP_Q) or experience (EMP_E) grid for the employee:
    ''' rows without a serial number are added under new ones, the others written over.
    ''' </summary>
    Private Sub SaveRows(ByVal strKey As String, ByVal dtRows As DataTable)
        Using objMaster As New BCLCommonMaster(G_ConString, strKey, strDatabaseType, intGlobalUserID)
            Dim dsNew As DataSet = objMaster.GetNewMasterDS
            Dim dsOld As DataSet = objMaster.GetNewMasterDS
            Dim intSno As Integer = objMaster.GetMaxMasterID(strDatabaseType)
            For Each dr As DataRow In dtRows.Rows
                Dim blnNewRow As Boolean = IsDBNull(dr("sno"))
                Dim drSave As DataRow = If(blnNewRow, dsNew, dsOld).Tables("Master_info").NewRow
                For Each col As DataColumn In drSave.Table.Columns
                    If dtRows.Columns.Contains(col.ColumnName) Then drSave(col.ColumnName) = dr(col.ColumnName)
                Next
                drSave("employee_id") = intMaxEmpId
                If blnNewRow Then
                    drSave("sno") = intSno
                    intSno += 1
                End If
                drSave.Table.Rows.Add(drSave)
            Next
            If dsNew.Tables("Master_info").Rows.Count > 0 Then objMaster.AddMaster(dsNew, strDatabaseType)
            If dsOld.Tables("Master_info").Rows.Count > 0 Then objMaster.UpdateMaster(dsOld, strDatabaseType)
        End Using
        MessageBox.Show(ResultMessage(MessageBoxMessage.Save), GetCaption(Caption.Save), MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>Deletes the stored row of the grid's current row after the user confirms; True when it did.</summary>
    Private Function RemoveRow(ByVal strKey As String, ByVal dgv As DataGridView) As Boolean
        If dgv.CurrentRow Is Nothing OrElse IsDBNull(dgv.CurrentRow.Cells("sno").Value) Then Return False
        If MessageBox.Show(ConfirmationMessage(MessageBoxMessage.Delete), GetCaption(Caption.Delete), MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then Return False
        Using objMaster As New BCLCommonMaster(G_ConString, strKey, strDatabaseType, intGlobalUserID)
            Return objMaster.DeleteMaster(CInt(dgv.CurrentRow.Cells("sno").Value), Date.MinValue, 0, strDatabaseType)
        End Using
    End Function
#End Region

#Region "Employee"
    ''' <summary>
    ''' True when code, card number, first name and gender are given and no other employee has the
    ''' code or the card number.
    ''' </summary>
    Public Function CheckControl() As Boolean
        ep.BlinkStyle = ErrorBlinkStyle.AlwaysBlink
        If IsInvalidField(txt_EmpId, ep, "Employee Code is Required !", "Require!") = False Then Return False
        If IsInvalidField(txt_CardNo, ep, "Card No is Required !", "Require!") = False Then Return False
        If IsInvalidField(txt_EmpFName, ep, "First Name is Required !", "Require!") = False Then Return False
        If ddl_Gender.Text.Trim = "" Then
            MessageBox.Show("Gender is Required !", "Require!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ddl_Gender.Focus()
            Return False
        End If
        Dim intOwnId As Integer = If(strCallType.ToUpper = "NEW", 0, intMaxEmpId)
        If objEmp.IsAlreadyMasterName(txt_EmpId.Text.Trim, intOwnId, 0, strDatabaseType, Date.MinValue) Then
            MessageBox.Show("Please Check Employee Code....", "Duplicate Employee Code", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txt_EmpId.Focus()
            Return False
        End If
        If CInt(GetTable("select count(*) from employees where card_no={0} and employee_id<>{1}", G_ConString, strDatabaseType, Val(txt_CardNo.Text.Trim).ToString, intOwnId).Rows(0)(0)) > 0 Then
            MessageBox.Show("Please Check Card No....", "Duplicate Card No", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txt_CardNo.Focus()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Stores the employee: a new one with AddEmployee and the roster chosen for him, a changed
    ''' one with UpdateEmployee. The form closes once it is stored.
    ''' </summary>
    Private Sub btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save.Click
        Try
            If CheckControl() = False Then Exit Sub
            If strCallType.ToUpper = "NEW" Then
                If MessageBox.Show(ConfirmationMessage(MessageBoxMessage.Save), GetCaption(Caption.Save), MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then Exit Sub
                If AddEmployee() Then
                    AddShift_Schedule()
                    MessageBox.Show(ResultMessage(MessageBoxMessage.Save), GetCaption(Caption.Save), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
                End If
            ElseIf strCallType.ToUpper = "MODIFY" Then
                If MessageBox.Show(ConfirmationMessage(MessageBoxMessage.Update), GetCaption(Caption.Update), MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then Exit Sub
                If UpdateEmployee() Then
                    MessageBox.Show(ResultMessage(MessageBoxMessage.Update), GetCaption(Caption.Update), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
                End If
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub btn_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Exit.Click
        Me.Close()
    End Sub

    ''' <summary>Delete clears the birth date to 01/01/1900, the date the form keeps for none.</summary>
    Private Sub dtp_DOB_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtp_DOB.KeyDown
        If e.KeyCode = Keys.Delete Then
            dtp_DOB.Value = New Date(1900, 1, 1)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Choosing an employee group takes its weekly offs and lists the rosters of the group for the
    ''' shift group chosen.
    ''' </summary>
    Private Sub ddl_EmpGroup_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ddl_EmpGroup.SelectedIndexChanged
        If blnDataLoad Or blnFormLoad Or ddl_EmpGroup.SelectedItem Is Nothing Then Exit Sub
        intCategoryId = CInt(Val(ddl_EmpGroup.SelectedItem.Col2))
        For Each dr As DataRow In Dt_EmpGroup.Select("id=" & intCategoryId.ToString)
            ddl_WeeklyOff_I.Text = dr("first_weekly_off").ToString
            ddl_WeeklyOff_II.Text = dr("second_weekly_off").ToString
        Next
        If ddl_ShiftGroup.Text.Trim <> "" Then ddl_ShiftGroup_SelectedIndexChanged(sender, e)
    End Sub

    ''' <summary>Same flow as designation, for the BRANCH master: a branch typed that is not listed can be created.</summary>
    Private Sub ddl_Branch_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ddl_Branch.Leave
        Try
            If Dt_Branch Is Nothing Then Exit Sub
            If Dt_Branch.Select("name='" & ddl_Branch.Text.Trim.Replace("'", "''") & "'").Length = 0 And ddl_Branch.Text.Trim <> "" Then
                Get_FormId("BRANCH")
                Dim frm_clsBal1 As UserAccess = New UserAccess(intFormID, intGlobalUserID, strDatabaseType)
                Call frm_clsBal1.Check_Master_Restriction(intFormID, intGlobalUserID)
                If blnMasterCreationDisable = True Then
                    MessageBox.Show("Sorry Branch Creation is Denied...", "Access Denied", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    ddl_Branch.Text = ""
                    ddl_Branch.Focus()
                    Exit Sub
                End If
                If MessageBox.Show("Do You Wish To Create New Branch ?", "Branch Name Not Found", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    Dim objfrm_board As New frm_BranchMaster("NEW", "Branch Master (New)", 0, Nothing, ddl_Branch.Text.Trim, strDatabaseType)
                    objfrm_board.ShowInTaskbar = False
                    objfrm_board.ShowDialog()
                    Dt_Branch = MasterTable("BRANCH")
                    FillCombo(ddl_Branch, Dt_Branch, "name", "id")
                    ddl_Branch.Focus()
                Else
                    ddl_Branch.Text = ""
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>Same flow as designation, for the DEPARTMENT master.</summary>
    Private Sub ddl_Department_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ddl_Department.Leave
        Try
            If Dt_Department Is Nothing Then Exit Sub
            If Dt_Department.Select("name='" & ddl_Department.Text.Trim.Replace("'", "''") & "'").Length = 0 And ddl_Department.Text.Trim <> "" Then
                Get_FormId("DEPARTMENT")
                Dim frm_clsBal1 As UserAccess = New UserAccess(intFormID, intGlobalUserID, strDatabaseType)
                Call frm_clsBal1.Check_Master_Restriction(intFormID, intGlobalUserID)
                If blnMasterCreationDisable = True Then
                    MessageBox.Show("Sorry Department Creation is Denied...", "Access Denied", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    ddl_Department.Text = ""
                    ddl_Department.Focus()
                    Exit Sub
                End If
                If MessageBox.Show("Do You Wish To Create New Department ?", "Department Name Not Found", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    Dim objfrm_board As New frm_CommonMaster("NEW", "Department Master (New)", "Name", "DEPARTMENT", 0, Nothing, ddl_Department.Text.Trim, strDatabaseType)
                    objfrm_board.ShowInTaskbar = False
                    objfrm_board.ShowDialog()
                    Dt_Department = MasterTable("DEPARTMENT")
                    FillCombo(ddl_Department, Dt_Department, "name", "id")
                    ddl_Department.Focus()
                Else
                    ddl_Department.Text = ""
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

End Class
