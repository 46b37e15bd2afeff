Imports BCLWeldaRo

Partial Public Class frm_ReportCaller_Daily
    Inherits System.Windows.Forms.Form

#Region "Period"

    ''' <summary>
    ''' The period follows ddl_FilterBy (Date Wise: the From day; Period Wise: From to Till; Month
    ''' Wise: the month of From); an employee list narrowed by the filter grids is filtered again
    ''' for it. blnDtp_To keeps the pickers' own changes from coming back here.
    ''' </summary>
    Private Sub ddl_FilterBy_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ddl_FilterBy.SelectedIndexChanged
        Try
            blnDtp_To = True
            Select Case ddl_FilterBy.Text.ToUpper.Trim
                Case "PERIOD WISE"
                    dt_Startval = dtp_From.Value.Date
                    dt_Endval = dtp_Till.Value.Date
                Case "MONTH WISE"
                    dt_Startval = New DateTime(dtp_From.Value.Year, dtp_From.Value.Month, 1)
                    dt_Endval = Custom_Date(dt_Startval, "M", "F")
                Case Else
                    dt_Startval = dtp_From.Value.Date
                    dt_Endval = dtp_From.Value.Date
            End Select
            dtp_Till.Enabled = (ddl_FilterBy.Text.ToUpper.Trim = "PERIOD WISE")
            Lbl_DateTill.Enabled = dtp_Till.Enabled
            dtp_From.Value = dt_Startval
            dtp_Till.Value = dt_Endval
            If Dt_EmpList IsNot Nothing AndAlso Dt_EmpList.DefaultView.RowFilter <> "" Then Filter_EmployeeList()
        Catch ex As Exception
            ShowErrorMessage(ex)
        Finally
            blnDtp_To = False
        End Try
    End Sub

    Private Sub dtp_From_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtp_From.ValueChanged, dtp_Till.ValueChanged
        Try
            If blnDtp_To Or blnLoad Then Exit Sub
            ddl_FilterBy_SelectedIndexChanged(sender, e)
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' True (after telling the user) when the period is reversed or longer than a month; the
    ''' report then is not made.
    ''' </summary>
    Public Function Validation() As Boolean
        dt_Startval = dtp_From.Value.Date
        dt_Endval = dtp_Till.Value.Date
        If dt_Endval > DateAdd(DateInterval.Month, 1, dt_Startval).AddDays(-1) Then
            MessageBox.Show("The Date Period can't be greater than One Month", "Invalid Period Selection", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            dtp_Till.Focus()
            Return True
        ElseIf dt_Startval > dt_Endval Then
            MessageBox.Show("Till Date can't be greater than From Date", "Invalid Period Selection", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            dtp_Till.Focus()
            Return True
        End If
        Return False
    End Function

#End Region

#Region "Report choice"

    ''' <summary>
    ''' Radio buttons clear each other only within one page, so choosing a report of one page
    ''' clears the other's. The punch reports take the punch source and device (and the
    ''' temperature scale for the punch lists), the continuous reports the number of days.
    ''' </summary>
    Private Sub rbtn_Report_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtn_DlyAtt_Summary.CheckedChanged, rbtn_DlyAtt_Details.CheckedChanged,
        rbtn_EmpWiseSummary.CheckedChanged, rbtn_EmpWiseDtl.CheckedChanged, rbtn_ErlyArrival.CheckedChanged, rbtn_LateArrival.CheckedChanged, rbtn_ErlyDeparture.CheckedChanged,
        rbtn_LteDeparture.CheckedChanged, rbtn_present.CheckedChanged, rbtn_abs.CheckedChanged, rbtn_PunchSummary.CheckedChanged, rbtn_PunchDetails.CheckedChanged,
        rbtn_PunchMatrixDateWise.CheckedChanged, rbtn_PunchByDate.CheckedChanged, rbtn_PunchWithDetails.CheckedChanged, rbtn_Onduty.CheckedChanged, rbtn_Wo_Holiday.CheckedChanged,
        rbtn_HalfStatus.CheckedChanged, rbtn_RawPunch.CheckedChanged, rbtn_DevicePunch.CheckedChanged, rbtn_PunchInOut.CheckedChanged, rbtn_DelhiveryRep.CheckedChanged,
        rbtn_RptConAbsenti.CheckedChanged, rbtn_RptConLate.CheckedChanged, rbtn_RptEarlyDepartu.CheckedChanged, rbtn_OTDate.CheckedChanged, rbtn_OTDepartment.CheckedChanged,
        rbtn_Time_Loss.CheckedChanged, rbtn_PunchWithDetails_visitor.CheckedChanged, rbtn_MelmevoRep.CheckedChanged, rbtn_DateWiseSummary.CheckedChanged,
        rbtn_RailwayEmpStatus.CheckedChanged, rbtn_StafDailyDuty.CheckedChanged, rbt_Dailydetailed.CheckedChanged, rbt_dailysummary.CheckedChanged
        Try
            Dim rbtn As RadioButton = CType(sender, RadioButton)
            If Not rbtn.Checked Then Exit Sub
            Dim pageOther As TabPage = If(rbtn.Parent Is tp_DailyAtt, tp_MiscDailyRep, tp_DailyAtt)
            For Each rbtnOther As RadioButton In pageOther.Controls.OfType(Of RadioButton)()
                rbtnOther.Checked = False
            Next
            Dim blnPunch As Boolean = rbtn Is rbtn_PunchSummary Or rbtn Is rbtn_PunchDetails Or rbtn Is rbtn_PunchMatrixDateWise Or rbtn Is rbtn_PunchByDate Or
                rbtn Is rbtn_PunchWithDetails Or rbtn Is rbtn_RawPunch Or rbtn Is rbtn_DevicePunch Or rbtn Is rbtn_PunchInOut Or rbtn Is rbtn_PunchWithDetails_visitor
            Dim blnContinue As Boolean = rbtn Is rbtn_RptConAbsenti Or rbtn Is rbtn_RptConLate Or rbtn Is rbtn_RptEarlyDepartu
            ddl_PunchFrom.Enabled = blnPunch
            ddl_MachineNo.Enabled = blnPunch
            grptemp.Enabled = rbtn Is rbtn_PunchDetails Or rbtn Is rbtn_RawPunch Or rbtn Is rbtn_DevicePunch
            txt_ContinueDays.Visible = blnContinue
            lbl_ContinueDays.Visible = blnContinue
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

#End Region

    Private Sub btn_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Exit.Click
        Try
            Me.Close()
            Me.Dispose()
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>The ticked employees as a table of employee_id; empty (after asking for one) when none is ticked.</summary>
    Private Function SelectedEmployees() As DataTable
        Dim dt_SelectedEmployees As New DataTable
        dt_SelectedEmployees.Columns.Add("employee_id", GetType(String))
        For intRow = 0 To dgv_EmpList.Rows.Count - 1
            Dim objChk As Object = dgv_EmpList.Item("chk", intRow).Value
            If Not IsDBNull(objChk) AndAlso objChk IsNot Nothing AndAlso (objChk.ToString = "1" Or objChk.ToString = "-1" Or objChk.ToString = "True") Then
                dt_SelectedEmployees.Rows.Add(dgv_EmpList.Item("employee_id", intRow).Value.ToString)
            End If
        Next
        If dt_SelectedEmployees.Rows.Count = 0 Then
            MessageBox.Show("Please Select Employee...", "Require", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        Return dt_SelectedEmployees
    End Function

    ''' <summary>
    ''' The ticked employees go into this session's selection table, then the chosen report opens
    ''' in frmReportsViewer: presence (caller 1), punches (2), daily attendance (3), continuous
    ''' late, absence and early departure (18-20), overtime and time loss (21, 22) and the date
    ''' wise summary (23); the location/date wise report is written to Excel.
    ''' </summary>
    Private Sub btn_Generate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Generate.Click
        If m_Variable.blnGlobalLicExpired = True Then
            MessageBox.Show("Invalid argument to unary operator", "")
            Exit Sub
        End If
        Try
            Dim dt_SelectedEmployees As DataTable = SelectedEmployees()
            If dt_SelectedEmployees.Rows.Count = 0 Then Exit Sub
            If Validation() Then Exit Sub
            CraeteStaticBulk_EmpTable(dt_SelectedEmployees, strDbType)
            strEmpID = m_Variable.strstaticTable

            ' Grouping: the letter of the daily reports (A none, B location, C department, D
            ' designation) and its position for the punch reports.
            Select Case ddl_GroupBy.Text.Trim
                Case "Without Grouping" : Parameter1 = "A"
                Case "Group by Department" : Parameter1 = "C"
                Case "Group by Designation" : Parameter1 = "D"
                Case Else : Parameter1 = "B"
            End Select
            Dim rbtnReport As RadioButton = tp_DailyAtt.Controls.OfType(Of RadioButton).Concat(tp_MiscDailyRep.Controls.OfType(Of RadioButton)).FirstOrDefault(Function(r) r.Checked)
            If rbtnReport Is Nothing Then Exit Sub
            Dim ReportTitle As String = rbtnReport.Text & " Report"
            If dt_Startval = dt_Endval Then
                Parameter3 = ReportTitle & vbCr & "On Dated  : " & dt_Startval.ToString("dd/MM/yyyy")
            Else
                Parameter3 = ReportTitle & vbCr & "For Period   : " & dt_Startval.ToString("dd/MM/yyyy") & " To " & dt_Endval.ToString("dd/MM/yyyy") & " "
            End If
            Dim strSource As String = If(ddl_PunchFrom.Text = "", "ALL", ddl_PunchFrom.Text)
            drow = Dt_Device.Select("Dev_Name='" & ddl_MachineNo.Text.Replace("'", "''") & "'")
            strDevID = If(drow.Length > 0, drow(0)("Dev_Code").ToString, "ALL")
            Dim strTemp As String = If(rbtempF.Checked, "F", "C")
            Dim strCompNm As String = "", strCompAddress As String = ""
            If Dt_Company.Rows.Count > 0 Then strCompNm = Dt_Company.Rows(0)("company_nm").ToString

            Dim intRptCaller As Integer
            Parameter2 = ""
            Parameter4 = ""
            Parameter5 = ""
            Dim strCond6 As String = ""
            Select Case rbtnReport.Name
                Case "rbtn_present", "rbtn_abs", "rbtn_Onduty"
                    intRptCaller = 1
                    Parameter1 = If(rbtnReport Is rbtn_present, "PRESENT", If(rbtnReport Is rbtn_Onduty, "ONDUTY", "ABSENT"))
                    Parameter2 = ReportTitle
                    Parameter4 = Parameter1
                Case "rbtn_PunchSummary", "rbtn_PunchDetails", "rbtn_PunchMatrixDateWise", "rbtn_PunchByDate", "rbtn_PunchWithDetails", "rbtn_PunchWithDetails_visitor",
                     "rbtn_RawPunch", "rbtn_DevicePunch", "rbtn_PunchInOut", "rbtn_RailwayEmpStatus"
                    intRptCaller = 2
                    Parameter1 = ddl_GroupBy.SelectedIndex.ToString
                    Parameter2 = ReportTitle
                    Select Case rbtnReport.Name
                        Case "rbtn_PunchSummary" : Parameter4 = "SUMMARY"
                        Case "rbtn_PunchDetails" : Parameter4 = "DETAIL"
                        Case "rbtn_PunchMatrixDateWise" : Parameter4 = "MATRIX"
                        Case "rbtn_PunchByDate" : Parameter4 = "GRPBYDATE"
                        Case "rbtn_PunchWithDetails" : Parameter4 = "PUNCH_IMAGE"
                        Case "rbtn_PunchWithDetails_visitor" : Parameter4 = "PUNCH_IMAGE_VISTOR"
                        Case "rbtn_RawPunch" : Parameter4 = "RAW_PUNCH"
                        Case "rbtn_DevicePunch" : Parameter4 = "DEVICE_PUNCH"
                        Case "rbtn_PunchInOut" : Parameter4 = "IN_OUT"
                        Case Else : Parameter4 = "RSTATUS"
                    End Select
                    Parameter5 = strSource
                    strCond6 = strDevID
                Case "rbtn_RptConLate", "rbtn_RptConAbsenti", "rbtn_RptEarlyDepartu"
                    intRptCaller = If(rbtnReport Is rbtn_RptConLate, 18, If(rbtnReport Is rbtn_RptConAbsenti, 19, 20))
                    Parameter1 = ReportTitle
                    Parameter2 = CInt(Val(txt_ContinueDays.Text)).ToString
                Case "rbtn_OTDate", "rbtn_OTDepartment", "rbtn_Time_Loss"
                    intRptCaller = If(rbtnReport Is rbtn_OTDate, 21, 22)
                    Parameter1 = ReportTitle
                    Parameter2 = If(rbtnReport Is rbtn_Time_Loss, "TOTAL_LOSS", If(rbtnReport Is rbtn_OTDate, "OVERTIME", "DEPARTMENT"))
                Case "rbtn_DateWiseSummary"
                    intRptCaller = 23
                    Parameter2 = ddl_GroupBy.SelectedIndex.ToString
                    Parameter4 = strEmpID
                    Parameter5 = "~~"
                    Parameter1 = ReportTitle
                Case "rbtn_MelmevoRep"
                    Using objBCLCommonMaster As New BCLCommonMaster(m_Variable.G_ConString, "DAILY_ATT_MELMEVO", "SQL", m_Variable.intGlobalUserID)
                        Dim dtExcel As DataTable = objBCLCommonMaster.Execute_StoredProcedure(strEmpID, dt_Startval, dt_Endval, 0, "SQL").Tables("Attendance_info")
                        If dtExcel.Rows.Count = 0 Then
                            MessageBox.Show("No Record Found", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Else
                            ExportDataTableToExcel(dtExcel, Parameter3, False)
                        End If
                    End Using
                    Exit Sub
                Case Else
                    ' The daily attendance reports: the kind of day (Parameter3 of the layout) and
                    ' the grouping letter, punch source and device of the procedure.
                    intRptCaller = 3
                    Parameter4 = Parameter1
                    Parameter1 = ReportTitle
                    Parameter5 = strSource
                    strCond6 = strDevID
                    Select Case rbtnReport.Name
                        Case "rbtn_DlyAtt_Details" : Parameter3 = "DETAIL"
                        Case "rbtn_EmpWiseSummary" : Parameter3 = "SUMMARY" : Parameter4 = "E"
                        Case "rbtn_EmpWiseDtl" : Parameter3 = "CARDWISE"
                        Case "rbtn_ErlyArrival" : Parameter3 = "EARLY_ARR"
                        Case "rbtn_LateArrival" : Parameter3 = "LATE_ARR"
                        Case "rbtn_ErlyDeparture" : Parameter3 = "EARLY_DEP"
                        Case "rbtn_LteDeparture" : Parameter3 = "LATE_DEP"
                        Case "rbtn_Wo_Holiday" : Parameter3 = "WO_H"
                        Case "rbtn_HalfStatus" : Parameter3 = "HALFDAY"
                        Case "rbtn_StafDailyDuty" : Parameter3 = "DAILYDUTY"
                        Case "rbt_Dailydetailed" : Parameter3 = "MONTHLY_DETAILED_LUNCH"
                        Case "rbt_dailysummary" : Parameter3 = "MONTHLY_DETAILED_LUNCH_SUMMARY"
                        Case Else : Parameter3 = "SUMMARY"
                    End Select
                    Parameter2 = ReportTitle & " " & If(dt_Startval = dt_Endval, dt_Startval.ToString("dd/MM/yyyy"), dt_Startval.ToString("dd/MM/yyyy") & " To " & dt_Endval.ToString("dd/MM/yyyy"))
            End Select
            If intRptCaller <> 3 And intRptCaller <> 1 And intRptCaller <> 2 Then Parameter3 = Parameter3.Replace(vbCr, " ")
            Dim rptGen As New frmReportsViewer(intRptCaller, strEmpID, dt_Startval, dt_Endval, strCompNm, strCompAddress, Parameter1, Parameter2, Parameter3, Parameter4, Parameter5, Nothing, strCond6, strDbType, strTemp)
            rptGen.ShowDialog()
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Processes the attendance of the ticked employees over the period again from their punches
    ''' (ATTENDANCE_PROCESS_ALL), so the reports read it afresh.
    ''' </summary>
    Private Sub btn_CalculateAtt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CalculateAtt.Click
        Try
            Dim dt_SelectedEmployees As DataTable = SelectedEmployees()
            If dt_SelectedEmployees.Rows.Count = 0 Then Exit Sub
            If Validation() Then Exit Sub
            CraeteStaticBulk_EmpTable(dt_SelectedEmployees, strDbType)
            Me.Cursor = Cursors.WaitCursor
            Using objBCLCommonMaster As New BCLCommonMaster(m_Variable.G_ConString, "ATTENDANCE_PROCESS_ALL", strDbType, m_Variable.intGlobalUserID)
                objBCLCommonMaster.Execute_StoredProcedure(m_Variable.strstaticTable, dt_Startval, dt_Endval, 0, strDbType)
            End Using
            Me.Cursor = Cursors.Default
            MessageBox.Show("Attendance calculated.", "Re-Calculate Attendance", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ShowErrorMessage(ex)
        End Try
    End Sub

End Class
