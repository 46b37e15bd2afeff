Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Oracle.DataAccess.Client

Partial Public Class DALDevice
    Inherits DALBase

#Region "GetReport_DataSet"
    Public Function GetReport_DataSet(ByVal intCaller As Integer, Optional ByVal strEmpID As String = "", Optional ByVal dtpFrom As DateTime = Nothing, Optional ByVal dtTo As DateTime = Nothing, Optional ByVal Cond1 As String = "", Optional ByVal Cond2 As String = "", Optional ByVal Cond3 As String = "", Optional ByVal Cond4 As String = "", Optional ByVal Cond5 As String = "", Optional ByVal strDbtype As String = "SQL") As DataSet
        Dim dsTemp As New DataSet
        Dim intworkid As Integer
        Dim strTableNm() As String
        Dim strTable() As String
        Dim dsTemp1 As DataSet
        Dim dsTemp2() As String
        Dim dsuser As DataSet
        Dim strfrom, strto As String
        Dim intWorkIdChk As Integer
        Dim arrMonthYear() As String
        Try
            If Cond2 Is Nothing Then Cond2 = ""
            If Cond2.ToUpper.Trim = "IN_OUT" Then
                dtpFrom = dtpFrom.Date.AddHours(dtpFrom.Hour).AddMinutes(dtpFrom.Minute).AddSeconds(0)
                dtTo = dtTo.Date.AddHours(dtTo.Hour).AddMinutes(dtTo.Minute).AddSeconds(0)
            ElseIf Cond2.ToUpper = "FTPUPLOADDATA" Then
            Else
                dtpFrom = dtpFrom.AddHours(0).AddMinutes(0).AddSeconds(0)
                dtTo = dtTo.AddHours(23).AddMinutes(59).AddSeconds(0)
            End If

            If strDbtype.ToUpper = "SQL" Then

                Select Case intCaller
                    Case 1 'rptDAL_PRSATABS
                        If Cond1.ToUpper = "PRESENT" Then
                            intworkid = 1005
                        ElseIf Cond1.ToUpper = "ONDUTY" Then
                            intworkid = 1006
                        Else
                            intworkid = 1004
                        End If
                        SQL = "Exec [MySP_PresentAbsent]  '" + strEmpID + "','" + dtpFrom.ToString("MM/dd/yyyy HH:mm") + "','" + dtTo.ToString("MM/dd/yyyy HH:mm") + "', " + intworkid.ToString + "  "

                        InitializeCommand(strDbtype)
                        FillDataSet(dsTemp, "Present_Absent", "SQL")
                    Case 2 'frmPunch_Summary,frmPunchDet,frmPunchMatrix
                        If Cond2.ToUpper.Trim = "SUMMARY" Or Cond2.ToUpper.Trim = "GRPSUMMARY" Then
                            SQL = "Exec MySP_PunchSummary  " & Cond1 & ",'" & dtpFrom.ToString("MM/dd/yyyy HH:mm") & "','" & dtTo.ToString("MM/dd/yyyy HH:mm") & "','" + strEmpID + "','" + Cond3 + "','" + Cond4 + "'"
                        ElseIf Cond2.ToUpper.Trim = "DETAIL" Or Cond2.ToUpper.Trim = "GRPDETAIL" Then
                            SQL = "Exec MySP_PunchDetail  " & Cond1 & ",'" & dtpFrom.ToString("MM/dd/yyyy HH:mm") & "','" & dtTo.ToString("MM/dd/yyyy HH:mm") & "','" + strEmpID + "','" + Cond3 + "','" + Cond4 + "','" + Cond5 + "'"

                        ElseIf Cond2.ToUpper.Trim = "MATRIX" Or Cond2.ToUpper.Trim = "GRPBYDATE" Or Cond2.ToUpper.Trim = "MATRIX_TRIAL" Then
                            SQL = "Exec MySP_PunchMatrix  " & Cond1 & ",'" & dtpFrom.ToString("MM/dd/yyyy HH:mm") & "','" & dtTo.ToString("MM/dd/yyyy HH:mm") & "','" & strEmpID & "','" + Cond3 + "','" + Cond4 + "'"
                        ElseIf Cond2.ToUpper.Trim = "PUNCH_IMAGE" Then
                            SQL = "Exec MySP_PunchDetail_WithImage  " & Cond1 & ",'" & dtpFrom.ToString("MM/dd/yyyy HH:mm") & "','" & dtTo.ToString("MM/dd/yyyy HH:mm") & "','" + strEmpID + "','" + Cond3 + "','" + Cond4 + "','" + Cond5 + "'"
                        ElseIf Cond2.ToUpper.Trim = "PUNCH_IMAGE_VISTOR" Then
                            SQL = "Exec Mysp_punchdetail_withimage_Visitor  " & Cond1 & ",'" & dtpFrom.ToString("MM/dd/yyyy HH:mm") & "','" & dtTo.ToString("MM/dd/yyyy HH:mm") & "','" + strEmpID + "','" + Cond3 + "','" + Cond4 + "','" + Cond5 + "'"
                        ElseIf Cond2.ToUpper.Trim = "RAW_PUNCH" Then
                            SQL = "Exec MySP_RawPunchDetail '" & dtpFrom.ToString("MM/dd/yyyy HH:mm") & "','" & dtTo.ToString("MM/dd/yyyy HH:mm") & "','" + strEmpID + "','" + Cond3 + "','" + Cond4 + "','" + Cond5 + "'"
                        ElseIf Cond2.ToUpper.Trim = "DEVICE_PUNCH" Then
                            SQL = "Exec MySP_DevicewisePunch '" & dtpFrom.ToString("MM/dd/yyyy HH:mm") & "','" & dtTo.ToString("MM/dd/yyyy HH:mm") & "','" + strEmpID + "','" + Cond3 + "','" + Cond4 + "','" + Cond5 + "' "
                        ElseIf Cond2.ToUpper.Trim = "DAYNINGHTS" Then
                            SQL = "Exec MySP_DailyAttendance '" & strEmpID & "','" & dtpFrom.ToString("MM/dd/yyyy HH:mm:ss") & "','" & dtTo.ToString("MM/dd/yyyy HH:mm:ss") & "','" + Cond1 + "','" + Cond4 + "','" + Cond3 + "','" + Cond2 + "','" + Cond5 + "'"
                        ElseIf Cond2.ToUpper.Trim = "IN_OUT" Then
                            SQL = "Exec MySP_MultiInOut '" & dtpFrom.ToString("MM/dd/yyyy HH:mm") & "','" & dtTo.ToString("MM/dd/yyyy HH:mm") & "','" + strEmpID + "','" + Cond4 + "'"
                        ElseIf Cond2.ToUpper.Trim = "IN_OUT_RAILWAY" Then
                            SQL = "Exec MySP_MultiInOut '" & dtpFrom.ToString("MM/dd/yyyy HH:mm") & "','" & dtTo.ToString("MM/dd/yyyy HH:mm") & "','" + strEmpID + "','" + Cond2 + "' "
                        ElseIf Cond2.ToUpper.Trim = "RSTATUS" Then
                            SQL = "Exec MySP_MultiInOut_Status '" & dtpFrom.ToString("MM/dd/yyyy HH:mm") & "','" & dtTo.ToString("MM/dd/yyyy HH:mm") & "','" + strEmpID + "','" + Cond2 + "' "
                        ElseIf Cond2.ToUpper.Trim = "GOLDEN" Then
                            SQL = "exec sp_EmpLocationGolden '" & strEmpID & "', '" & dtpFrom.ToString("MM/dd/yyyy") & "', '" & dtTo.ToString("MM/dd/yyyy HH:mm") & "'"
                        End If
                        If Cond2.ToUpper.Trim = "DAYNINGHTS" Then
                            InitializeCommand("SQL")
                            FillDataSet(dsTemp, "Daily_Attendance", "SQL")
                        Else
                            InitializeCommand(strDbtype)
                            FillDataSet(dsTemp, "Present_Absent", strDbtype)
                        End If

                    Case 3 'frmAttData
                        If Cond4.ToUpper = "HALFDAY" Then
                            SQL = "Exec MySP_DailyAttendance_Session '" & SqlText(strEmpID) & "','" & dtpFrom.ToString("MM/dd/yyyy HH:mm:ss") & "','" & dtTo.ToString("MM/dd/yyyy HH:mm:ss") & "','" + SqlText(Cond1) + "','" + SqlText(Cond2) + "','" + SqlText(Cond3) + "' "

                        ElseIf Cond4.ToUpper = "CARDWISE" Then
                            SQL = "Exec MySP_DailyAttendance '" & SqlText(strEmpID) & "','" & dtpFrom.ToString("MM/dd/yyyy HH:mm:ss") & "','" & dtTo.ToString("MM/dd/yyyy HH:mm:ss") & "','" & SqlText(Cond1) & "','" & SqlText(Cond2) & "','" & SqlText(Cond3) & "','CARDWISE' "
                        ElseIf Cond4.ToUpper = "UPA" Then
                            SQL = "Exec MySP_DailyAttendance '" & SqlText(strEmpID) & "','" & dtpFrom.ToString("MM/dd/yyyy HH:mm:ss") & "','" & dtTo.ToString("MM/dd/yyyy HH:mm:ss") & "','" & SqlText(Cond1) & "','" & SqlText(Cond2) & "','" & SqlText(Cond3) & "','SUMMARY'"
                        ElseIf Cond4 = "ARMY" Then
                            SQL = "Exec sp_presentarmycust'" & dtpFrom.ToString("MM/dd/yyyy HH:mm") & "', '" & dtTo.ToString("MM/dd/yyyy HH:mm") & "'," & strEmpID & " "
                            InitializeCommand("SQL")
                            FillDataSet(dsTemp, "Emp_info_PaySlip", "SQL")
                            GoTo alpha

                        ElseIf Cond4.ToUpper = "BRIRETRO" Then
                            SQL = "Exec sp_AttendanceBRIRETRO " & strEmpID & ", '" & dtpFrom.ToString("MM/dd/yyyy HH:mm") & "', '" & dtTo.ToString("MM/dd/yyyy HH:mm") & "' "

                        ElseIf Cond4.ToUpper = "NORVATIA" Then
                            SQL = "Exec MySP_DailyAttendanceNORVATIA '" + SqlText(strEmpID) + "','" + dtpFrom.ToString("MM/dd/yyyy HH:mm:ss") + "','" + dtTo.ToString("MM/dd/yyyy HH:mm:ss") + "','" + SqlText(Cond1) + "','" + SqlText(Cond2) + "','" + SqlText(Cond3) + "','" + SqlText(Cond4) + "' "

                        ElseIf Cond4.ToUpper = "MONTHLY_DETAILED_LUNCH" Then
                            SQL = "exec  [Mysp_dailyattendance_shift_lunch] '" + SqlText(strEmpID) + "','" + dtpFrom.ToString("MM/dd/yyyy HH:mm:ss") + "','" + dtTo.ToString("MM/dd/yyyy HH:mm:ss") + "','" + SqlText(Cond1) + "','" + SqlText(Cond2) + "','" + SqlText(Cond3) + "','" + SqlText(Cond4) + "','" + SqlText(Cond5) + "'"


                        ElseIf Cond4.ToUpper = "MONTHLY_DETAILED_LUNCH_SUMMARY" Then
                            SQL = "exec  [Mysp_dailyattendance_shift_Summary] '" + SqlText(strEmpID) + "','" + dtpFrom.ToString("MM/dd/yyyy HH:mm:ss") + "','" + dtTo.ToString("MM/dd/yyyy HH:mm:ss") + "','" + SqlText(Cond1) + "','" + SqlText(Cond2) + "','" + SqlText(Cond3) + "','" + SqlText(Cond4) + "','" + SqlText(Cond5) + "'"

                        ElseIf Cond4 = "DAILYDUTY" Then

                            SQL = "Exec Mysp_DailyattendanceDubai '" + SqlText(strEmpID) + "','" + dtpFrom.ToString("MM/dd/yyyy HH:mm:ss") + "','" + dtTo.ToString("MM/dd/yyyy HH:mm:ss") + "','" + SqlText(Cond1) + "','" + SqlText(Cond2) + "','" + SqlText(Cond3) + "','" + SqlText(Cond4) + "' "

                        Else
                            SQL = "Exec MySP_DailyAttendance '" & SqlText(strEmpID) & "','" & dtpFrom.ToString("MM/dd/yyyy HH:mm:ss") & "','" & dtTo.ToString("MM/dd/yyyy HH:mm:ss") & "','" & SqlText(Cond1) & "','" & SqlText(Cond2) & "','" & SqlText(Cond3) & "','" & SqlText(Cond4) & "','" & SqlText(Cond5) & "'"
                        End If
                        If Cond4.ToUpper = "MONTHLY_DETAILED_LUNCH" Then
                            InitializeCommand("SQL")
                            FillDataSet(dsTemp, "Monthly_Lunch", "SQL")
                        Else
                            InitializeCommand("SQL")
                            FillDataSet(dsTemp, "Daily_Attendance", "SQL")
                        End If


                    Case 5 'frmSalary_Summary
                        If Cond1.ToUpper = "SUMMARY" Then
                            SQL = "Exec [MySP_SalarySummary]  '" + strEmpID + "'," & dtpFrom.Date.Year & "," & dtpFrom.Date.Month & " "

                        ElseIf Cond1.ToUpper = "PAIDMATRIX" Then
                            SQL = "Exec [MySP_SalaryPaidMatrix]  '" + strEmpID + "'," & dtpFrom.Date.Year & "," & dtpFrom.Date.Month & " "

                        ElseIf Cond1.ToUpper = "RATEMATRIX" Then
                            SQL = "Exec [MySP_SalaryRateMatrix]  '" + strEmpID + "'," & dtpFrom.Date.Year & "," & dtpFrom.Date.Month & " "

                        ElseIf Cond1.ToUpper = "PAID_DTL" Then
                            SQL = "Exec [MySP_SalaryPaidMatrix_Dtl]  '" + strEmpID + "'," & dtpFrom.Date.Year & "," & dtpFrom.Date.Month & " "

                        End If
                        InitializeCommand("SQL")
                        FillDataSet(dsTemp, "Salary_Report", strDbtype)
                    Case 4 'paySlip
                        SQL = "exec MySP_PaySlip '" + strEmpID + "', " & dtpFrom.Date.Year & "," & dtpFrom.Date.Month & " "
                        InitializeCommand(strDbtype)
                        FillDataSet(dsTemp, "Emp_info_PaySlip", strDbtype)

                        SQL = "select month_date,employee_id,tot_present as days,'Working' as day_status,1 as sno from emp_working_tra where year(month_date)=" & dtpFrom.Year & " and month(month_date)=" & dtpFrom.Month & _
                        " union select month_date,employee_id,total_od as days,'On Duty' as day_status,2 as sno from emp_working_tra where year(month_date)=" & dtpFrom.Year & " and month(month_date)=" & dtpFrom.Month & _
                        " union select month_date,employee_id,tot_holiday as days,'Holidays' as day_status,3 as sno from emp_working_tra where year(month_date)=" & dtpFrom.Year & " and month(month_date)=" & dtpFrom.Month & _
                        " union select month_date,employee_id,tot_weeklyoff as days,'Weekly Off' as day_status,4 as sno from emp_working_tra where year(month_date)=" & dtpFrom.Year & " and month(month_date)=" & dtpFrom.Month & _
                        " union select month_date,employee_id,tot_leave as days,'Leave' as day_status,5 as sno from emp_working_tra where year(month_date)=" & dtpFrom.Year & " and month(month_date)=" & dtpFrom.Month & _
                        " union select month_date,employee_id,tot_absent as days,'Absent' as day_status,6 as sno from emp_working_tra where year(month_date)=" & dtpFrom.Year & " and month(month_date)=" + dtpFrom.Month.ToString() + _
                        " union select month_date,employee_id,tot_att_days as days,'Total Attendance' as day_status,7 as sno from emp_working_tra where year(month_date)=" + dtpFrom.Year.ToString() + " and month(month_date)=" + dtpFrom.Month.ToString() + _
                        " order by employee_id,sno"
                        InitializeCommand("SQL")
                        FillDataSet(dsTemp, "Emp_att_summary", strDbtype)
                        'Emp_Earning
                        SQL = "Exec [MySP_EmpEarningPaySlip]  " & dtpFrom.Date.Year & "," & dtpFrom.Date.Month & "  "
                        InitializeCommand(strDbtype)
                        FillDataSet(dsTemp, "Emp_Earning", strDbtype)

                        'Emp_Deduction
                        SQL = "Exec [MySP_EmpDedPaySlip]  " & dtpFrom.Date.Year & "," & dtpFrom.Date.Month & "  "
                        InitializeCommand(strDbtype)
                        FillDataSet(dsTemp, "Emp_Deduction", strDbtype)

                    Case 6 'minimum madatory report
                        If Cond1 = "SUMMARY" Then
                            SQL = "exec [MySP_MonthlySummary] '" & strEmpID & "', '" & dtpFrom.ToString("MM/dd/yyyy HH:mm:ss") & "','" & dtTo.ToString("MM/dd/yyyy HH:mm:ss") & "' "
                        ElseIf Cond1 = "DETAIL" Or Cond1 = "PELTEBEX" Or Cond1 = "LanveNex" Then
                            SQL = "exec [MySP_MonthlyDetail] '" & strEmpID & "', '" & dtpFrom.ToString("MM/dd/yyyy HH:mm:ss") & "','" & dtTo.ToString("MM/dd/yyyy HH:mm:ss") & "' "
                        ElseIf Cond1 = "MROLL" Then
                            SQL = "exec MySP_MusterRoll '" & strEmpID & "', '" & dtpFrom.ToString("MM/dd/yyyy HH:mm:ss") & "','" & dtTo.ToString("MM/dd/yyyy HH:mm:ss") & "' "
                        ElseIf Cond1 = "FORM25" Then
                            SQL = "exec [MySP_MusterForm_25] '" & strEmpID & "', '" & dtpFrom.ToString("MM/dd/yyyy HH:mm:ss") & "','" & dtTo.ToString("MM/dd/yyyy HH:mm:ss") & "' "
                        ElseIf Cond1 = "PR" Then
                            SQL = "exec [MySP_PerformanceReg]  '" & strEmpID & "', '" & dtpFrom.ToString("MM/dd/yyyy HH:mm:ss") & "','" & dtTo.ToString("MM/dd/yyyy HH:mm:ss") & "' "
                        ElseIf Cond1 = "PRS" Then
                            SQL = "exec [MySP_PerformanceReg_Summary]  '" & strEmpID & "', '" & dtpFrom.ToString("MM/dd/yyyy HH:mm:ss") & "','" & dtTo.ToString("MM/dd/yyyy HH:mm:ss") & "' "
                        ElseIf Cond1 = "EARLY_ARR" Then
                            SQL = "exec [MySP_PerformanceReg_Timing]  '" & strEmpID & "', '" & dtpFrom.ToString("MM/dd/yyyy HH:mm:ss") & "','" & dtTo.ToString("MM/dd/yyyy HH:mm:ss") & "' ,'" + Cond1 + "' "
                        ElseIf Cond1 = "LATE_ARR" Then
                            SQL = "exec [MySP_PerformanceReg_Timing]  '" & strEmpID & "', '" & dtpFrom.ToString("MM/dd/yyyy HH:mm:ss") & "','" & dtTo.ToString("MM/dd/yyyy HH:mm:ss") & "' ,'" + Cond1 + "' "
                        ElseIf Cond1 = "EARLY_DEP" Then
                            SQL = "exec [MySP_PerformanceReg_Timing]  '" & strEmpID & "', '" & dtpFrom.ToString("MM/dd/yyyy HH:mm:ss") & "','" & dtTo.ToString("MM/dd/yyyy HH:mm:ss") & "' ,'" + Cond1 + "' "
                        ElseIf Cond1 = "LATE_DEP" Then
                            SQL = "exec [MySP_PerformanceReg_Timing]  '" & strEmpID & "', '" & dtpFrom.ToString("MM/dd/yyyy HH:mm:ss") & "','" & dtTo.ToString("MM/dd/yyyy HH:mm:ss") & "' ,'" + Cond1 + "' "
                        ElseIf Cond1 = "OVERTIME" Then
                            SQL = "exec [MySP_PerformanceReg_Timing]  '" & strEmpID & "', '" & dtpFrom.ToString("MM/dd/yyyy HH:mm:ss") & "','" & dtTo.ToString("MM/dd/yyyy HH:mm:ss") & "' ,'" + Cond1 + "' "
                        ElseIf Cond1 = "ABSENT" Then
                            SQL = "exec [MySP_PerformanceReg_Timing]  '" & strEmpID & "', '" & dtpFrom.ToString("MM/dd/yyyy HH:mm:ss") & "','" & dtTo.ToString("MM/dd/yyyy HH:mm:ss") & "' ,'" + Cond1 + "' "
                        ElseIf Cond1 = "E" And Cond2 <> "EWB" Then
                            SQL = "exec [MySP_Performance_Percentage]  '" & strEmpID & "', '" & dtpFrom.ToString("MM/dd/yyyy HH:mm:ss") & "','" & dtTo.ToString("MM/dd/yyyy HH:mm:ss") & "' ,'" + Cond1 + "' "
                        ElseIf Cond1 = "E" And Cond2 = "EWB" Then
                            SQL = "exec [Mysp_emp_slotwise_attendance]  '" & strEmpID & "', '" & dtpFrom.ToString("MM/dd/yyyy HH:mm:ss") & "','" & dtTo.ToString("MM/dd/yyyy HH:mm:ss") & "' ,'" + Cond1 + "' "
                        ElseIf Cond1 = "D" Then
                            SQL = "exec [MySP_Performance_Percentage]  '" & strEmpID & "', '" & dtpFrom.ToString("MM/dd/yyyy HH:mm:ss") & "','" & dtTo.ToString("MM/dd/yyyy HH:mm:ss") & "' ,'" + Cond1 + "' "
                        ElseIf Cond1 = "EARLY_DEP_SUMM" Then
                            SQL = "exec [MySP_PerformanceReg_TimingSummery]  '" & strEmpID & "', '" & dtpFrom.ToString("MM/dd/yyyy HH:mm:ss") & "','" & dtTo.ToString("MM/dd/yyyy HH:mm:ss") & "' ,'" + Cond1 + "' "
                        ElseIf Cond1 = "OVERTIME_SUMM" Then
                            SQL = "exec [MySP_PerformanceReg_TimingSummery]  '" & strEmpID & "', '" & dtpFrom.ToString("MM/dd/yyyy HH:mm:ss") & "','" & dtTo.ToString("MM/dd/yyyy HH:mm:ss") & "' ,'" + Cond1 + "' "
                        ElseIf Cond1 = "EARLY_ARR_SUMM" Then
                            SQL = "exec [MySP_PerformanceReg_TimingSummery]  '" & strEmpID & "', '" & dtpFrom.ToString("MM/dd/yyyy HH:mm:ss") & "','" & dtTo.ToString("MM/dd/yyyy HH:mm:ss") & "' ,'" + Cond1 + "' "
                        ElseIf Cond1 = "LATE_OVERSTAY" Then
                            SQL = "exec [MySP_PerformanceReg_TimingSummery]  '" & strEmpID & "', '" & dtpFrom.ToString("MM/dd/yyyy HH:mm:ss") & "','" & dtTo.ToString("MM/dd/yyyy HH:mm:ss") & "' ,'" + Cond1 + "' "
                        ElseIf Cond1 = "SHIFTWISEATT" Then
                            SQL = "exec [MySP_Performance_Shift]  '" & strEmpID & "', '" & dtpFrom.ToString("MM/dd/yyyy HH:mm:ss") & "','" & dtTo.ToString("MM/dd/yyyy HH:mm:ss") & "'"
                        ElseIf Cond1 = "TOTAL_LOSS" Then
                            SQL = "exec [MySP_PerformanceReg_TimingSummery]  '" & strEmpID & "', '" & dtpFrom.ToString("MM/dd/yyyy HH:mm:ss") & "','" & dtTo.ToString("MM/dd/yyyy HH:mm:ss") & "' ,'" + Cond1 + "' "
                        ElseIf Cond1 = "FORM12" Then
                            SQL = "exec [MySP_Form_12_Summary]  '" & strEmpID & "', '" & dtpFrom.ToString("MM/dd/yyyy HH:mm:ss") & "','" & dtTo.ToString("MM/dd/yyyy HH:mm:ss") & "' "
                            InitializeCommand("SQL")
                            FillDataSet(dsTemp, "Emp_Info_PaySlip", "SQL")
                            SQL = "exec [MySP_Form_12_Detail]  '" & strEmpID & "', '" & dtpFrom.ToString("MM/dd/yyyy HH:mm:ss") & "','" & dtTo.ToString("MM/dd/yyyy HH:mm:ss") & "' "
                            InitializeCommand("SQL")
                            FillDataSet(dsTemp, "Salary_Report", "SQL")
                            GoTo alpha
                        ElseIf Cond1 = "SUMMARY_FORMAT" Then
                            SQL = "exec [MySP_MonthlySummary_cust] '" & strEmpID & "', '" & dtpFrom.ToString("MM/dd/yyyy HH:mm:ss") & "','" & dtTo.ToString("MM/dd/yyyy HH:mm:ss") & "' "
                        ElseIf Cond1 = "RALBENIX" Then
                            SQL = "exec MySP_BrinoTroEduSociety '" & strEmpID & "', '" & dtpFrom.ToString("MM/dd/yyyy HH:mm:ss") & "','" & dtTo.ToString("MM/dd/yyyy HH:mm:ss") & "' "
                        ElseIf Cond1 = "BRASARO" Then
                            SQL = "exec MySP_PerformanceReg_Brasaro '" & strEmpID & "', '" & dtpFrom.ToString("MM/dd/yyyy HH:mm:ss") & "','" & dtTo.ToString("MM/dd/yyyy HH:mm:ss") & "' "
                        ElseIf Cond1 = "DAILY_WORKHRS" Then
                            SQL = "exec sp_InOutWorkHrs_Cust '" & strEmpID & "', '" & dtpFrom.ToString("MM/dd/yyyy HH:mm:ss") & "','" & dtTo.ToString("MM/dd/yyyy HH:mm:ss") & "' "

                        ElseIf Cond1 = "SUNSHINE" Or Cond1 = "SUNSHINE_E" Or Cond1 = "SUNSHINE_L" Then
                            SQL = "exec [sp_DailyAttSunshine]  '" & strEmpID & "', '" & dtpFrom.ToString("MM/dd/yyyy HH:mm:ss") & "','" & dtTo.ToString("MM/dd/yyyy HH:mm:ss") & "' ,'" + Cond1 + "' "


                        ElseIf Cond1 = "3M" Then
                            SQL = "exec [SP_DailyAttlorreVex]  '" & strEmpID & "', '" & dtpFrom.ToString("MM/dd/yyyy HH:mm:ss") & "','" & dtTo.ToString("MM/dd/yyyy HH:mm:ss") & "' "

                        ElseIf Cond1 = "ITI" Then
                            SQL = "Exec [sp_AttRepITI] " & strEmpID & ", '" & dtpFrom.ToString("MM/dd/yyyy HH:mm") & "', '" & dtTo.ToString("MM/dd/yyyy HH:mm") & "' "
                        ElseIf Cond1.ToUpper.Trim = "GOLDEN" Then
                            SQL = "exec MySp_PerformanceGolden '" & strEmpID & "', '" & dtpFrom.ToString("MM/dd/yyyy") & "', '" & dtTo.ToString("MM/dd/yyyy HH:mm") & "'"
                        ElseIf Cond1 = "PRC" Then
                            SQL = "exec [MySP_PerformanceRegLorvaLin]  '" & strEmpID & "', '" & dtpFrom.ToString("MM/dd/yyyy HH:mm:ss") & "','" & dtTo.ToString("MM/dd/yyyy HH:mm:ss") & "' "
                        ElseIf Cond1 = "LORVALIN" Then
                            SQL = "exec [sp_Get_Att_Leave_Dtl]  '" & strEmpID & "', '" & dtpFrom.ToString("MM/dd/yyyy HH:mm:ss") & "','" & dtTo.ToString("MM/dd/yyyy HH:mm:ss") & "'"

                        ElseIf Cond1 = "VELVELIN" Then
                            SQL = "Exec  Mysp_MonthlyRepVelvelin '" & strEmpID & "', '" & dtpFrom.ToString("MM/dd/yyyy") & "','" & dtTo.ToString("MM/dd/yyyy") & "' "
                        ElseIf Cond1 = "AMC" Then
                            SQL = "exec  MySP_MonthlyAMCDetail'" & strEmpID & "', '" & dtpFrom.ToString("MM/dd/yyyy") & "','" & dtTo.ToString("MM/dd/yyyy") & "' "
                        ElseIf Cond1 = "DUBAI" Then
                            SQL = "exec [MySP_MonthlyDetailInOutDubai] '" & strEmpID & "', '" & dtpFrom.ToString("MM/dd/yyyy HH:mm:ss") & "','" & dtTo.ToString("MM/dd/yyyy HH:mm:ss") & "' "
                        ElseIf Cond1 = "INDIVIDUAL" Then
                            SQL = "exec [MySP_PerformanceReg_Timing]  '" & strEmpID & "', '" & dtpFrom.ToString("MM/dd/yyyy HH:mm:ss") & "','" & dtTo.ToString("MM/dd/yyyy HH:mm:ss") & "' ,'" + Cond1 + "' "
                        ElseIf Cond1 = "DEP" Then
                            SQL = "exec [Mysp_DeptwiseWorkinghoursMonthlyDubai]  '" & strEmpID & "', '" & dtpFrom.ToString("MM/dd/yyyy HH:mm:ss") & "','" & dtTo.ToString("MM/dd/yyyy HH:mm:ss") & "' ,'" + Cond1 + "' "
                        ElseIf Cond1 = "IRREGULAR" Then
                            SQL = "exec [MySP_PerformanceReg_Timing]  '" & strEmpID & "', '" & dtpFrom.ToString("MM/dd/yyyy HH:mm:ss") & "','" & dtTo.ToString("MM/dd/yyyy HH:mm:ss") & "' ,'" + Cond1 + "' "

                        End If
                        InitializeCommand("SQL")
                        If Cond1 = "LanveNex" Or Cond1 = "INDIVIDUAL" Or Cond1 = "DUBAI" Or Cond1 = "IRREGULAR" Or Cond1 = "SUMMARY" Or Cond1 = "DETAIL" Or Cond1 = "MROLL" Or Cond1 = "FORM25" Or Cond1 = "PR" Or Cond1 = "EARLY_ARR" Or Cond1 = "LATE_ARR" Or Cond1 = "EARLY_DEP" Or Cond1 = "LATE_DEP" Or Cond1 = "OVERTIME" Or Cond1 = "ABSENT" Or Cond1 = "PRS" Or Cond1 = "SUMMARY_FORMAT" Or Cond1 = "RALBENIX" Or Cond1 = "BRASARO" Or Cond1 = "DAILY_WORKHRS" Or Cond1 = "ITI" Or Cond1 = "GOLDEN" Or Cond1 = "PRISATOR" Or Cond1 = "PRC" Or Cond1 = "LORVALIN" Or Cond1 = "VELVELIN" Or Cond1 = "AMC" Or Cond1 = "PELTEBEX" Then
                            FillDataSet(dsTemp, "Salary_Report", "SQL")
                        End If

                        If Cond1 = "E" Or Cond1 = "D" Or Cond1 = "SHIFTWISEATT" Then
                            FillDataSet(dsTemp, "Dt_Percentage", "SQL")
                        End If
                        If Cond1 = "EARLY_DEP_SUMM" Or Cond1 = "OVERTIME_SUMM" Or Cond1 = "EARLY_ARR_SUMM" Then
                            FillDataSet(dsTemp, "Dt_Summery", "SQL")
                        End If

                        If Cond1 = "LATE_OVERSTAY" Or Cond1 = "TOTAL_LOSS" Then
                            FillDataSet(dsTemp, "Dt_Late_Overstay", "SQL")
                        End If
                        If Cond1 = "SUNSHINE" Or Cond1 = "SUNSHINE_E" Or Cond1 = "SUNSHINE_L" Or Cond1 = "3M" Then
                            FillDataSet(dsTemp, "Daily_Attendance", "SQL")


                        End If
                        If Cond1.ToUpper.Trim = "OBLATOR" Then
                            FillDataSet(dsTemp, "Dt_Emp_Status", "SQL")
                        End If
                        If Cond1 = "DEP" Then
                            FillDataSet(dsTemp, "Dt_Indivisual", "SQL")
                        End If


                    Case 7
                        SQL = "exec MySP_EmployeeInfoList '" & strEmpID & "','" & Cond1 & "' "
                        InitializeCommand(strDbtype)
                        FillDataSet(dsTemp, "Salary_Report", strDbtype)
                    Case 8 'Leave Register
                        If Cond1 = "LEAVECARD" Then
                            SQL = "exec sp_Leave_Detail_Summary '" & dtpFrom.Year.ToString & "-" & dtpFrom.Month.ToString & "-" & dtpFrom.Day.ToString & "','" & dtTo.Year.ToString & "-" & dtTo.Month & "-" & dtTo.Day & "','" & Cond2 & "','" & strEmpID & "'"
                        ElseIf Cond1 = "PREVIOUSTAKEN" Then
                            SQL = "exec sp_Leave_Previous '" & dtpFrom.Year.ToString & "-" & dtpFrom.Month.ToString & "-" & dtpFrom.Day.ToString & "','" & dtTo.Year.ToString & "-" & dtTo.Month & "-" & dtTo.Day & "','" & Cond2 & "','" & strEmpID & "','" & Cond4 & "'"
                        ElseIf Cond1 = "DETAIL" Then
                            SQL = "exec sp_Leave_Detail '" & dtpFrom.Year.ToString & "-" & dtpFrom.Month.ToString & "-" & dtpFrom.Day.ToString & "','" & dtTo.Year.ToString & "-" & dtTo.Month & "-" & dtTo.Day & "','" & Cond2 & "','" & strEmpID & "','" & Cond4 & "'"
                        ElseIf Cond1 = "YEARLYMATRIX" Then
                            SQL = "exec sp_Leave_Detail_Matrix '" & dtpFrom.Year.ToString & "-" & dtpFrom.Month.ToString & "-" & dtpFrom.Day.ToString & "','" & dtTo.Year.ToString & "-" & dtTo.Month & "-" & dtTo.Day & "','" & Cond2 & "','" & strEmpID & "','" & Cond3 & "'"
                        ElseIf Cond1 = "MATRIX" Then
                            SQL = "exec sp_Leave_Detail_Matrix '" & dtpFrom.Year.ToString & "-" & dtpFrom.Month.ToString & "-" & dtpFrom.Day.ToString & "','" & dtTo.Year.ToString & "-" & dtTo.Month & "-" & dtTo.Day & "','" & Cond2 & "','" & strEmpID & "','" & Cond3 & "'"
                        ElseIf Cond1 = "LEAVEREGISTER" Then
                            strTable = Cond3.Split(",")
                            SQL = "exec sp_Leave_Detail '" & dtpFrom.Year.ToString & "-" & dtpFrom.Month.ToString & "-" & dtpFrom.Day.ToString & "','" & dtTo.Year.ToString & "-" & dtTo.Month & "-" & dtTo.Day & "','" & Cond2 & "','" & strTable(0) & "','" & Cond4 & "'"
                            InitializeCommand("SQL")
                            FillDataSet(dsTemp, "Emp_Leave_Detail", "SQL")

                            SQL = "exec sp_Leave_Previous '" & dtpFrom.Year.ToString & "-" & dtpFrom.Month.ToString & "-" & dtpFrom.Day.ToString & "','" & dtTo.Year.ToString & "-" & dtTo.Month & "-" & dtTo.Day & "','" & Cond2 & "','" & strTable(1) & "','" & Cond4 & "'"
                            InitializeCommand("SQL")
                            FillDataSet(dsTemp, "Emp_Leave", "SQL")
                            GoTo alpha

                        End If
                        InitializeCommand("SQL")
                        FillDataSet(dsTemp, "Emp_Leave", "SQL")

                    Case 9 'Available Balance
                        If Cond1 = "YEARLYMATRIX" Then
                            SQL = "exec sp_OD_Leave_Summary '" & dtpFrom.Year.ToString & "-" & dtpFrom.Month.ToString & "-" & dtpFrom.Day.ToString & "','" & dtTo.Year.ToString & "-" & dtTo.Month & "-" & dtTo.Day & "','" & strEmpID & "'"
                        ElseIf Cond1 = "OD_DETAIL" Then
                            SQL = "exec sp_OD_Leave_Detail '" & dtpFrom.Year.ToString & "-" & dtpFrom.Month.ToString & "-" & dtpFrom.Day.ToString & "','" & dtTo.Year.ToString & "-" & dtTo.Month & "-" & dtTo.Day & "','" & strEmpID & "'"
                        End If
                        InitializeCommand(strDbtype)
                        FillDataSet(dsTemp, "Emp_Leave", strDbtype)
                    Case 10 'Employee Shift Schedule report
                        SQL = "Exec MySP_EmpShiftSchedule '" & strEmpID & "','" & dtpFrom.ToString("MM/dd/yyyy") & "','" & dtTo.ToString("MM/dd/yyyy") & "'"
                        InitializeCommand(strDbtype)
                        FillDataSet(dsTemp, "Shift_Schedule", strDbtype)
                    Case 11
                        If Cond1 = "BRANCH" Then
                            SQL = "select isnull(a.id,0) id,isnull(a.name,'') name, isnull(a.branch_phoneno,'') branch_phoneno,isnull(a.branch_mobileno,'') branch_mobileno,isnull(a.branch_email,'') branch_email, isnull(a.addressL1,'') + space(1) + isnull(a.addressL2,'') + case when (datalength(a.addressL1)=0 and datalength(a.addressL2)= 0) then isnull(b.name,'') when datalength(b.name)>0 then ', ' + isnull(b.name,'') else '' end + case when (datalength(a.addressL1)=0 and datalength(a.addressL2)= 0 and datalength(b.name)=0) then isnull(c.name,'') when datalength(c.name)>0 then ', ' + isnull(c.name,'') else '' end + case when (datalength(a.addressL1)=0 and datalength(a.addressL2)= 0 and datalength(b.name)=0 and datalength(c.name)=0) then isnull(a.pin_code,'') when datalength(a.pin_code)>0 then '-' + isnull(a.pin_code,'') else '' end + case when (datalength(a.addressL1)=0 and datalength(a.addressL2)= 0 and datalength(b.name)=0 and datalength(c.name)=0 and datalength(a.pin_code)=0) then isnull(d.name,'') when datalength(d.name)>0 then ', ' + isnull(d.name,'') else '' end address, isnull(a.remarks,'') remarks,isnull(a.addressL1,'') addressL1, isnull(a.addressL2,'') addressL2, isnull(d.name,'') country_id,isnull(c.name,'') state_id,isnull(b.name,'') city_id,isnull(a.pin_code,'') pin_code from branch_master a left outer join country_state_city b on a.city_id=b.id and b.tag_type='city' left outer join country_state_city c on a.state_id=c.id and c.tag_type='state' left outer join country_state_city d on a.country_id=d.id and d.tag_type='country' order by name"
                        ElseIf Cond1 = "SHIFTMASTER" Then
                            SQL = "Select isnull(id,0) as id,isnull(name,'') as name,isnull(disp_name,'') as disp_name ,convert(varchar,shift_start,108)as shift_start,convert(varchar,shift_end,108)as shift_end,isnull(shift_minute,0) as shift_minute ,isnull(expected_minute,0) as expected_minute,isnull(totalbreak_no,0) as totalbreak_no ,apply_month,case shift_status when 'N' then 'Night Shift' else 'Day Shift' end as shift_status from shift_master where id not in(101,102,103) order by name"
                        ElseIf Cond1 = "SHIFTGROUP" Then
                            SQL = "Select distinct isnull(id,0) as id, isnull(name,'') as name, isnull(disp_name,'') as disp_name,datename(mm,applicable_month)as applicable_month from emp_common_master a inner join  grp_master_assign b on a.id=b.grp_id and a.tag_type='SHIFTGROUP' order by  name"
                        ElseIf Cond1 = "ROSTERMASTER" Then
                            SQL = "select distinct a.id,a.name,b.name as category_name,c.name as shift_grp_name,pattern_type,convert(varchar,start_date,103)start_date,convert(varchar,end_date,103)end_date,b.applicable_date,isnull(a.first_weekly_off,'') as first_weekly_off ,isnull(a.second_weekly_off,'') as second_weekly_off,isnull(on_days,'') as on_days,isnull(days_status,'') as days_status  from roster_master a inner join category_master_tra b on a.category_id=b.id inner join emp_common_master c on c.tag_type='shiftgroup' and c.id=a.shift_grp_id order by name"
                        ElseIf Cond1 = "COUNTRY" Then
                            SQL = "Select isnull(id,0) as id, isnull(name,'') as name,isnull(remarks,'') remarks from country_state_city where tag_type='COUNTRY' order by  name"
                        ElseIf Cond1 = "STATE" Then
                            SQL = "Select isnull(a.id,0) as id, isnull(a.name,'') as name, isnull(b.name,'') country, isnull(a.remarks,'') remarks from country_state_city a inner join country_state_city b on a.parent_id=b.id where a.tag_type='STATE' order by name"
                        ElseIf Cond1 = "CITY" Then
                            SQL = "Select isnull(a.id,0) as id, isnull(a.name,'') as name, isnull(a.pin_code,'') pin_code,isnull(a.std_code,'') std_code, isnull(b.name,'') state, isnull(c.name,'') country, isnull(a.remarks,'') remarks from country_state_city a inner join country_state_city b on a.parent_id=b.id inner join country_state_city c on b.parent_id=c.id where a.tag_type='CITY' order by name"
                        ElseIf Cond1 = "EMPGROUP" Then
                            SQL = "select distinct isnull(id,0) id,isnull(name,'') name, convert(varchar, isnull(applicable_date,'01/01/1900'),103) applicable_date, isnull(first_weekly_off,'None') first_weekly_off, isnull(second_weekly_off,'None') second_weekly_off, isnull(remarks,'') remarks from category_master_tra order by name"
                        ElseIf Cond1 = "COMPANY" Then
                            SQL = "select a.id,isnull(code,'') code, isnull(company_nm,'')name,isnull(addressL1,'') + space(1) + isnull(addressL2,'') + space(1) + case when datalength(city_nm)>0 then ', ' + isnull(city_nm,'') else '' end + space(1) + case when datalength(state_nm)>0 then ', ' + isnull(state_nm,'') else '' end + space(1) + case when datalength(pin_code)>0 then '- ' + isnull(pin_code,'') else '' end + space(1) + case when datalength(country_nm)>0 then ', ' + isnull(country_nm,'') else '' end as address, isnull(addressL1,'') addressL1,isnull(addressL2,'') addressL2,isnull(country_nm,'') country_nm,isnull(state_nm,'')state_nm,isnull(city_nm,'')city_nm,isnull(pin_code,'') pin_code, isnull(phone_no,'')branch_phoneno ,isnull(email_id,'')branch_email,isnull(website,'')website,isnull(tin_no,'') tin_no, isnull(pan_no,'') pan_no, isnull(comp_tag,'') comp_tag, isnull(user_id,0) user_id, isnull(b.login_name,'Any') user_name  from company_detail a left outer join login_info b on a.user_id=b.id order by code"
                        ElseIf Cond1 = "EMPGROUPWITHRULE" Then
                            SQL = "select distinct isnull(a.id,0) group_id,isnull(a.name,'')name,convert(varchar, isnull(a.applicable_date,'01/01/1900'),103) applicable_date, isnull(a.first_weekly_off,'None') first_weekly_off, isnull(a.second_weekly_off,'None') second_weekly_off, isnull(a.remarks,'') remarks,a.rule_name as [rules],isnull(a.time_value,0)timevalue,isnull(a.deduct_value,0) deductvalue,a.rule_id as ID from category_master_tra a where a.applied=1 order by name,id"
                        ElseIf Cond1 = "RULES" Then
                            SQL = "select  isnull(name,'')name,isnull(time_value,0) as timevalue,isnull(deduct_value,0) as deductvalue,id from category_rules order by id"
                        Else
                            SQL = "exec sp_Get_Master '" & Cond1 & "'"
                        End If
                        InitializeCommand(strDbtype)
                        FillDataSet(dsTemp, "Master", strDbtype)
                    Case 12, 13, 14

                        SQL = "Exec Sp_memo '" & strEmpID & "','" & Convert.ToInt32(Cond2) & "','" & dtpFrom.ToString("MM/dd/yyyy") & "','" & dtTo.ToString("MM/dd/yyyy") & "','" & intCaller & "'"
                        InitializeCommand("SQL")
                        FillDataSet(dsTemp, "Template", "SQL")
                    Case 15, 16, 17

                        SQL = "Exec Sp_memoCon '" & strEmpID & "','" & Convert.ToInt32(Cond2) & "','" & dtpFrom.ToString("MM/dd/yyyy") & "','" & dtTo.ToString("MM/dd/yyyy") & "','" & intCaller & "','" & Convert.ToInt32(Cond5) & "'"
                        InitializeCommand("SQL")
                        FillDataSet(dsTemp, "Template", "SQL")
                    Case 18, 19, 20 'Template,Minimum Madatory,IT Required,Departmen Wise
                        SQL = "Exec Sp_ConReport '" & strEmpID & "','" & dtpFrom.ToString("MM/dd/yyyy") & "','" & dtTo.ToString("MM/dd/yyyy") & "','" & intCaller & "','" & Convert.ToInt32(Cond2) & "'"
                        InitializeCommand("SQL")
                        FillDataSet(dsTemp, "Template", "SQL")

                    Case 21, 22
                        SQL = "exec [MySP_OverTime_Register]  '" & strEmpID & "', '" & dtpFrom.ToString("MM/dd/yyyy") & "','" & dtTo.ToString("MM/dd/yyyy") & "','" + Cond2 + "'"
                        InitializeCommand("SQL")
                        If Cond2 = "TOTAL_LOSS" Then
                            FillDataSet(dsTemp, "TimeLoss_Daily", "SQL")
                        Else
                            FillDataSet(dsTemp, "Salary_Report", "SQL")
                        End If
                    Case 23
                        SQL = "Exec SP_DailyAttendanceGraph " & Cond2 & ",'" & Cond4 & "','" & dtpFrom.ToString("MM/dd/yyyy") & "','" & dtTo.ToString("MM/dd/yyyy") & "','" & Cond1 & "' "
                        InitializeCommand("SQL")
                        FillDataSet(dsTemp, "DAILYPERFORMANCEGRAPH", "SQL")
                    Case 24
                        If Cond1.ToUpper = "LEFT_DATE" Or Cond1.ToUpper = "JOIN_DATE" Then
                            SQL = "exec sp_Employees_Left_Join '" & Cond1 & "','" & dtpFrom.ToString("MM/dd/yyyy HH:mm:ss") & "','" & dtTo.ToString("MM/dd/yyyy HH:mm:ss") & "','" & strEmpID & "' "
                        End If
                        InitializeCommand("SQL")
                        FillDataSet(dsTemp, "Emp_Info_PaySlip", "SQL")
                    Case 25
                        'get image data
                        If Cond1 = "IMAGEDATA" Or Cond1 = "ALL" Or Cond1 = "WITHOUTIMAGE" Then
                            SQL = "exec [GetImageData]  '" & strEmpID & "', '" & Cond1 & "' "
                        End If
                        InitializeCommand("SQL")
                        FillDataSet(dsTemp, "Present_Absent", "SQL")
                    Case 26
                        SQL = "exec sp_Emp_Working_Left '" & Cond1 & "','" & dtpFrom.ToString("MM/dd/yyyy HH:mm:ss") & "','" & dtTo.ToString("MM/dd/yyyy HH:mm:ss") & "','" & strEmpID & "' "
                        InitializeCommand("SQL")
                        FillDataSet(dsTemp, "Emp_Info_PaySlip", "SQL")
                    Case 27
                        SQL = "exec sp_Employee_Count '" & Cond1 & "','" & strEmpID & "' "
                        InitializeCommand("SQL")
                        FillDataSet(dsTemp, "Emp_Info_PaySlip", "SQL")
                    Case 35
                        SQL = "exec sp_mis_report '" & dtpFrom.ToString("MM/dd/yyyy HH:mm:ss") & "','" & dtTo.ToString("MM/dd/yyyy HH:mm:ss") & "','" & Cond1 & "','" & strEmpID & "' "
                        InitializeCommand("SQL")
                        FillDataSet(dsTemp, "Emp_Info_PaySlip", "SQL")
                    Case 36
                        If Cond2 = "Dev_1" Or Cond2 = "Dev_2" Then
                            SQL = "exec sp_DeviceReport '" & dtpFrom.ToString("MM/dd/yyyy HH:mm:ss") & "','" & dtTo.ToString("MM/dd/yyyy HH:mm:ss") & "','" & Cond2 & "','" & strEmpID & "' "
                            InitializeCommand("SQL")
                            FillDataSet(dsTemp, "Daily_Attendance", "SQL")
                        Else
                            SQL = "Select * from Device_Punch_Transfer_Loginfo"
                            InitializeCommand("SQL")
                            FillDataSet(dsTemp, "RestorePunchRec", "SQL")
                        End If
                    Case 37
                        SQL = "Exec Sp_CustomReport_EmpAttWin '','" & dtpFrom.ToString("MM/dd/yyyy HH:mm:ss") & "','" & dtTo.ToString("MM/dd/yyyy HH:mm:ss") & "','" + Cond4 + "','" + strEmpID + "','','" + Cond5 + "','','" + Cond1 + "' "
                        InitializeCommand("SQL")
                        FillDataSet(dsTemp, "Daily_Attendance", "SQL")
                    Case 28, 29, 30, 31, 32, 33, 34
                        'nothing
                End Select
            ElseIf strDbtype.ToUpper = "ACCESS" Then
                Select Case intCaller
                    Case 1
                        dsTemp = DalModuleFunction.MySP_PresentAbsent(DalModuleFunction.strConstring, strEmpID, dtpFrom.Date, dtTo.Date, Cond1, strDbtype)
                        dsTemp = dsTemp
                    Case 2 'frmPunch_Summary,frmPunchDet,frmPunchMatrix
                        If Cond2.ToUpper.Trim = "SUMMARY" Or Cond2.ToUpper.Trim = "GRPSUMMARY" Then
                            dsTemp = DalModuleFunction.MySP_PunchSummary(DalModuleFunction.strConstring, strEmpID, dtpFrom.Date, dtTo.Date, CInt(Cond1), Cond3, Cond4, strDbtype)
                        ElseIf Cond2.ToUpper.Trim = "DETAIL" Or Cond2.ToUpper.Trim = "GRPDETAIL" Then
                            dsTemp = DalModuleFunction.MySP_PunchDetail(DalModuleFunction.strConstring, strEmpID, dtpFrom.Date, dtTo.Date, CInt(Cond1), Cond3, Cond4, strDbtype, Cond5)
                        ElseIf Cond2.ToUpper.Trim = "MATRIX" Or Cond2.ToUpper.Trim = "GRPBYDATE" Then
                            dsTemp = DalModuleFunction.MySP_PunchMatrix(DalModuleFunction.strConstring, strEmpID, dtpFrom.Date, dtTo.Date, CInt(Cond1), Cond3, Cond4, strDbtype)
                        ElseIf Cond2.ToUpper.Trim = "PUNCH_IMAGE" Then
                            dsTemp = DalModuleFunction.MySP_PunchDetail_WithImage(DalModuleFunction.strConstring, strEmpID, dtpFrom.Date, dtTo.Date, CInt(Cond1), Cond3, Cond4, strDbtype, Cond5)
                        ElseIf Cond2.ToUpper.Trim = "RAW_PUNCH" Then
                            dsTemp = DalModuleFunction.MySP_RawPunchDetail(DalModuleFunction.strConstring, strEmpID, dtpFrom.Date, dtTo.Date, CInt(Cond1), Cond3, Cond4, strDbtype, Cond5)
                        ElseIf Cond2.ToUpper.Trim = "DEVICE_PUNCH" Then
                            dsTemp = DalModuleFunction.MySP_DevicewisePunch(DalModuleFunction.strConstring, strEmpID, dtpFrom.Date, dtTo.Date, CInt(Cond1), Cond3, Cond4, strDbtype, Cond5)
                        End If
                        dsTemp = dsTemp
                    Case 3
                        If Cond4.ToUpper = "HALFDAY" Then
                            dsTemp = DalModuleFunction.MySP_DailyAttendance_Session(DalModuleFunction.strConstring, strEmpID, dtpFrom.Date, dtTo.Date, Cond1, Cond2, Cond3, Cond4, strDbtype)
                            dsTemp = dsTemp
                        ElseIf Cond2.ToUpper = "FTPUPLOADDATA" Then
                            dsTemp = DalModuleFunction.MySP_SFTPUploaderData(DalModuleFunction.strConstring, strEmpID, dtpFrom, dtTo, strDbtype)
                            dsTemp = dsTemp
                        ElseIf Cond4.ToUpper = "GSP" Then
                            dsTemp = DalModuleFunction.MySP_DailyAttendanceCustom(DalModuleFunction.strConstring, strEmpID, dtpFrom.Date, dtTo.Date, Cond1, Cond2, Cond3, Cond4, strDbtype, "")
                            dsTemp = dsTemp
                        Else
                            dsTemp = DalModuleFunction.MySP_DailyAttendance(DalModuleFunction.strConstring, strEmpID, dtpFrom.Date, dtTo.Date, Cond1, Cond2, Cond3, Cond4, strDbtype, Cond5)
                            dsTemp = dsTemp
                        End If

                    Case 21, 22
                        dsTemp = DalModuleFunction.MySP_OverTime_Register(DalModuleFunction.strConstring, strEmpID, dtpFrom.Date, dtTo.Date, Cond2, strDbtype)
                        dsTemp = dsTemp
                    Case 18, 19, 20
                        dsTemp = DalModuleFunction.Sp_ConReport(DalModuleFunction.strConstring, strEmpID, dtpFrom.Date, dtTo.Date, intCaller, Convert.ToInt32(Cond2), strDbtype)
                        dsTemp = dsTemp
                    Case 26
                        dsTemp = DalModuleFunction.sp_Emp_Working_Left(DalModuleFunction.strConstring, Cond1, strEmpID, dtpFrom, dtTo, strDbtype)
                        dsTemp = dsTemp
                    Case 27
                        dsTemp = DalModuleFunction.sp_Employee_Count(DalModuleFunction.strConstring, Cond1, strEmpID, strDbtype)
                        dsTemp = dsTemp
                    Case 24 'left employee
                        If Cond1.ToUpper = "LEFT_DATE" Or Cond1.ToUpper = "JOIN_DATE" Then
                            dsTemp = DalModuleFunction.sp_Employees_Left_Join(DalModuleFunction.strConstring, Cond1, strEmpID, dtpFrom, dtTo, strDbtype)
                            dsTemp = dsTemp
                        End If
                    Case 12, 13, 14
                        'memo,nonmemo,memo,summary
                        dsTemp = DalModuleFunction.sp_memo(DalModuleFunction.strConstring, strEmpID, Convert.ToInt32(Cond2), dtpFrom, dtTo, intCaller, strDbtype)
                        dsTemp = dsTemp
                    Case 15, 16, 17
                        'ConMemo,ConMemoDateWise,ConNonMemo
                        dsTemp = DalModuleFunction.sp_memoCon(DalModuleFunction.strConstring, strEmpID, Convert.ToInt32(Cond2), dtpFrom, dtTo, intCaller, Convert.ToInt32(Cond5), strDbtype)
                        dsTemp = dsTemp

                    Case 23 'RptdarlyPerformanceGRAPH
                        dsTemp = DalModuleFunction.SP_DailyAttendanceGraph(DalModuleFunction.strConstring, Convert.ToInt32(Cond2), Cond4, dtpFrom, dtTo, Cond1, strDbtype)
                        dsTemp = dsTemp
                    Case 25
                        'get image data
                        If Cond1 = "IMAGEDATA" Or Cond1 = "ALL" Or Cond1 = "WITHOUTIMAGE" Then
                            dsTemp = DalModuleFunction.GetImageData(DalModuleFunction.strConstring, Cond1, strEmpID, strDbtype)
                            dsTemp = dsTemp
                        End If

                    Case 4
                        dsTemp = DalModuleFunction.MySP_PaySlip(DalModuleFunction.strConstring, strEmpID, dtpFrom.Date.Year, dtpFrom.Date.Month, strDbtype)
                        dsTemp = dsTemp

                    Case 7
                        dsTemp = DalModuleFunction.MySP_EmployeeInfoList(DalModuleFunction.strConstring, strEmpID, Cond1, strDbtype)
                        dsTemp = dsTemp
                    Case 10
                        dsTemp = DalModuleFunction.MySP_EmpShiftSchedule(DalModuleFunction.strConstring, strEmpID, dtpFrom, dtTo, strDbtype)
                        dsTemp = dsTemp
                    Case 11
                        If Cond1 = "BRANCH" Then
                            SQL = "select iif(isnull(a.id),0,a.id) as id,trim(iif(isnull(a.name),'',a.name)) as name,trim (iif(isnull(a.branch_phoneno),'',a.branch_phoneno) )as branch_phoneno,trim(iif(isnull(a.branch_mobileno),'',a.branch_mobileno)) as branch_mobileno,trim(iif(isnull(a.branch_email),'',a.branch_email)) as branch_email,trim(iif( isnull(a.addressL1),'',a.addressL1) + space(1) +iif( isnull(a.addressL2),'',a.addressL2) + switch ((len(a.addressL1)=0 and len(a.addressL2)= 0) ,iif(isnull(b.name),'',b.name) , len(b.name)>0 ,', ' + iif(isnull(b.name),'',b.name),true,'')  + switch ( (len(a.addressL1)=0 and (len(a.addressL2)= 0) and (len(b.name)=0)) ,iif( isnull(c.name),'',c.name) , len(c.name)>0 , ', ' + iif(isnull(c.name),'',c.name) ,true, '')+ switch ((len(a.addressL1)=0 and len(a.addressL2)= 0 and len(b.name)=0 and len(c.name)=0) ,iif(isnull(a.pin_code),'',a.pin_code) , len(a.pin_code)>0 , '-' + iif(isnull(a.pin_code),'',a.pin_code) , true,'') + switch ((len(a.addressL1)=0 and len(a.addressL2)= 0 and len(b.name)=0 and len(c.name)=0 and len(a.pin_code)=0) ,iif(isnull(d.name),'',d.name) ,len(d.name)>0 , ', ' + iif(isnull(d.name),'',d.name) ,true,'')) as address, trim(iif(isnull(a.remarks),'',a.remarks)) as remarks,trim(iif(isnull(a.addressL1),'',a.addressL1)) as  addressL1,trim( iif(isnull(a.addressL2),'',a.addressL2)) as  addressL2,trim(iif( isnull(d.name),'',d.name)) as  country_id,trim(iif(isnull(c.name),'',c.name)) as  state_id,trim(iif(isnull(b.name),'',b.name)) as city_id,trim(iif(isnull(a.pin_code),'',a.pin_code) )as pin_code from(( branch_master a left  join country_state_city b on (a.city_id=b.id and b.tag_type='city')) left  join country_state_city c on (a.state_id=c.id and c.tag_type='state')) left  join country_state_city d on (a.country_id=d.id and d.tag_type='country') order by trim(iif(isnull(a.name),'',a.name))"
                        ElseIf Cond1 = "SHIFTMASTER" Then
                            SQL = "Select iif(isnull(id),0,id) as id,trim( iif(isnull(name),'',name)) as name,trim(iif( isnull(disp_name),'',disp_name)) as disp_name ,format(shift_start,'short date') as shift_start,format(shift_end,'short date')as shift_end,iif(isnull(shift_minute),0,shift_minute) as shift_minute ,iif(isnull(expected_minute),0,expected_minute) as expected_minute,iif(isnull(totalbreak_no),0,totalbreak_no) as totalbreak_no ,apply_month,switch( shift_status = 'N' , 'Night Shift' ,true ,'Day Shift' ) as shift_status from shift_master where id not in(101,102,103) order by trim( iif(isnull(name),'',name) )"
                        ElseIf Cond1 = "SHIFTGROUP" Then
                            SQL = "Select distinct iif(isnull(id),0,id) as id, trim( iif(isnull(name),'',name)) as name,trim( iif(isnull(disp_name),'',disp_name)) as disp_name,format(applicable_month,'mmmm')as applicable_month from emp_common_master a inner join  grp_master_assign b on (a.id=b.grp_id and a.tag_type='SHIFTGROUP' ) order by trim( iif(isnull(name),'',name) )"
                        ElseIf Cond1 = "ROSTERMASTER" Then
                            SQL = "select distinct a.id,trim(a.name) as name,trim(b.name) as category_name,trim(c.name) as shift_grp_name,trim(pattern_type),format(start_date,'short date') as start_date,format(end_date,'short date') as end_date,b.applicable_date,trim(iif(isnull(a.first_weekly_off),'',a.first_weekly_off) ) as first_weekly_off ,trim(iif(isnull(a.second_weekly_off),'',a.second_weekly_off)) as second_weekly_off,iif(isnull(on_days),'',on_days) as on_days,trim(iif(isnull(days_status),'',days_status) )as days_status  from (roster_master a inner join category_master_tra b on a.category_id=b.id )inner join emp_common_master c on (c.tag_type='shiftgroup' and c.id=a.shift_grp_id ) order by trim(a.name)"
                        ElseIf Cond1 = "COUNTRY" Then
                            SQL = "Select iif(isnull(id),0,id) as id, trim(iif(isnull(name),'',name)) as name, trim( iif(isnull(remarks),'',remarks) ) as remarks from country_state_city where tag_type='COUNTRY' order by trim(iif(isnull(name),'',name))"
                        ElseIf Cond1 = "STATE" Then
                            SQL = "Select iif(isnull(a.id),0,a.id) as id, trim( iif( isnull(a.name),'',a.name)) as name,  trim(iif( isnull(b.name),'',b.name) )as country, trim( iif( isnull(a.remarks),'',a.remarks)) as remarks from country_state_city a inner join country_state_city b on a.parent_id=b.id where a.tag_type='STATE' order by trim(iif(isnull(a.name),'',a.name))"
                        ElseIf Cond1 = "CITY" Then
                            SQL = "Select iif(isnull(a.id),0,a.id) as id, trim( iif( isnull(a.name),'',a.name) ) as name, trim(iif( isnull(a.pin_code),'',a.pin_code) ) as pin_code, trim (iif( isnull(a.std_code),'',a.std_code)) as std_code, trim( iif(isnull(b.name),'',b.name)) as state, trim( iif( isnull(c.name),'',c.name) ) as country ,trim( iif( isnull(a.remarks),'',a.remarks) ) as remarks from ( country_state_city a inner join country_state_city b on a.parent_id=b.id ) inner join country_state_city c on b.parent_id=c.id where a.tag_type='CITY' order by trim(iif(isnull(a.name),'',a.name))"
                        ElseIf Cond1 = "EMPGROUP" Then
                            SQL = "select distinct iif(isnull(id),0,id) as id, trim( iif( isnull(name),'',name)) as name, format( iif(isnull(applicable_date),'1900-01-01',applicable_date),'short date') as  applicable_date, trim( iif( isnull(first_weekly_off),'None',first_weekly_off) ) as first_weekly_off,     trim(iif(isnull(second_weekly_off),'None',second_weekly_off) ) as second_weekly_off, trim( iif( isnull(remarks),'',remarks) ) as remarks from category_master_tra"
                        ElseIf Cond1 = "COMPANY" Then
                            SQL = "select a.id, trim( iif( isnull(code),'',code)) as code, trim( iif(isnull(company_nm),'',company_nm)  ) as name, trim( iif( isnull(addressL1),'',addressL1) + space(1) + iif( isnull(addressL2),'',addressL2) + space(1) + switch ( len(city_nm)>0 , ', ' +  iif( isnull(city_nm),'',city_nm) ,true, '' ) + space(1) + switch( len(state_nm)>0 , ', ' + iif( isnull(state_nm),'',state_nm) ,true, '' ) + space(1) + switch( len(pin_code)>0 , '- ' + iif( isnull(pin_code),'',pin_code) ,true ,'' ) + space(1) + switch ( len(country_nm)>0 , ', ' + iif( isnull(country_nm),'',country_nm) ,true, '' ) ) as address, trim( iif( isnull(addressL1),'',addressL1) ) as addressL1, trim( iif( isnull(addressL2),'',addressL2) ) as addressL2, trim( iif( isnull(country_nm),'',country_nm)) as country_nm, trim( iif( isnull(state_nm),'',state_nm ) )as state_nm, trim (iif( isnull(city_nm),'',city_nm) )as city_nm, trim( iif( isnull(pin_code),'',pin_code) ) as pin_code, trim (iif( isnull(phone_no),'',phone_no)) as branch_phoneno ,trim( iif( isnull(email_id),'',email_id) ) as branch_email,trim(  iif(isnull(website),'',website) ) as  website,trim(iif(isnull(tin_no),'',tin_no)) as tin_no,trim( iif(isnull(pan_no),'',pan_no) )as pan_no,trim( iif(isnull(comp_tag),'',comp_tag) ) as comp_tag, iif( isnull(user_id),0,user_id) as user_id,trim( iif(isnull(b.login_name),'Any',b.login_name)) as user_name  from company_detail a left  join login_info b on a.user_id=b.id order by trim( iif( isnull(code),'',code))"
                        ElseIf Cond1 = "EMPGROUPWITHRULE" Then
                            SQL = "select distinct a.id as group_id, trim( iif(isnull(a.name),'',a.name) ) as name, format( iif(isnull(a.applicable_date),'1900-01-01',a.applicable_date),'short date') as  applicable_date, trim( iif( isnull(a.first_weekly_off),'None',a.first_weekly_off) )as first_weekly_off, trim( iif(isnull(a.second_weekly_off),'None',a.second_weekly_off) )as  second_weekly_off,trim( iif(isnull(a.remarks),'',a.remarks) ) as remarks, trim(a.rule_name) as rules, iif(isnull(a.time_value),0,a.time_value) as timevalue,trim( iif(isnull(a.deduct_value),0,a.deduct_value) ) as deductvalue,a.rule_id as ID from category_master_tra a where a.applied=1 order by trim( iif(isnull(a.name),'',a.name) ),a.rule_id"
                        ElseIf Cond1 = "RULES" Then
                            SQL = "select cint(ID) as ID,trim( iif( isnull(name),'',name) ) as name,iif(isnull(time_value),0,time_value) as timevalue, trim( iif( isnull(deduct_value),0,deduct_value) ) as deductvalue from category_rules order by cint(ID)"
                        Else
                            dsTemp = DalModuleFunction.sp_Get_Master(DalModuleFunction.strConstring, Cond1, strDbtype)
                            dsTemp = dsTemp

                            GoTo alpha
                        End If
                        InitializeCommand(strDbtype)
                        FillDataSet(dsTemp, "Master", strDbtype)
                        GoTo alpha
                    Case 9
                        If Cond1 = "YEARLYMATRIX" Then
                            dsTemp = DalModuleFunction.sp_OD_Leave_Summary(DalModuleFunction.strConstring, strEmpID, dtpFrom, dtTo, strDbtype)
                            dsTemp = dsTemp
                        ElseIf Cond1 = "OD_DETAIL" Then
                            dsTemp = DalModuleFunction.sp_OD_Leave_Detail(DalModuleFunction.strConstring, strEmpID, dtpFrom, dtTo, strDbtype)
                            dsTemp = dsTemp
                        Else
                            InitializeCommand(strDbtype)
                            FillDataSet(dsTemp, "Emp_Leave", strDbtype)
                        End If
                    Case 5 'frmSalary_Summary
                        If Cond1.ToUpper = "SUMMARY" Then
                            dsTemp = DalModuleFunction.MySP_SalarySummary(DalModuleFunction.strConstring, dtpFrom.Date.Year, dtpFrom.Date.Month, strEmpID, strDbtype)
                            dsTemp = dsTemp
                        ElseIf Cond1.ToUpper = "PAIDMATRIX" Then
                            dsTemp = DalModuleFunction.MySP_SalaryPaidMatrix(DalModuleFunction.strConstring, dtpFrom.Date.Year, dtpFrom.Date.Month, strEmpID, strDbtype)
                            dsTemp = dsTemp
                        ElseIf Cond1.ToUpper = "RATEMATRIX" Then
                            dsTemp = DalModuleFunction.MySP_SalaryRateMatrix(DalModuleFunction.strConstring, dtpFrom.Date.Year, dtpFrom.Date.Month, strEmpID, strDbtype)
                            dsTemp = dsTemp
                        End If
                    Case 6 'minimum madatory report
                        If Cond1 = "SUMMARY" Then
                            dsTemp = DalModuleFunction.MySP_MonthlySummary(DalModuleFunction.strConstring, strEmpID, dtpFrom, dtTo, strDbtype)
                            dsTemp = dsTemp
                        ElseIf Cond1 = "DETAIL" Then
                            dsTemp = DalModuleFunction.MySP_MonthlyDetail(DalModuleFunction.strConstring, strEmpID, dtpFrom, dtTo, strDbtype)
                            dsTemp = dsTemp
                        ElseIf Cond1 = "MROLL" Then
                            dsTemp = DalModuleFunction.MySP_MusterRoll(DalModuleFunction.strConstring, strEmpID, dtpFrom, dtTo, strDbtype)
                            dsTemp = dsTemp
                        ElseIf Cond1 = "FORM25" Then
                            dsTemp = DalModuleFunction.MySP_MusterForm_25(DalModuleFunction.strConstring, strEmpID, dtpFrom, dtTo, strDbtype)
                            dsTemp = dsTemp
                        ElseIf Cond1 = "PR" Then
                            dsTemp = DalModuleFunction.MySP_PerformanceReg(DalModuleFunction.strConstring, strEmpID, dtpFrom, dtTo, strDbtype)
                            dsTemp = dsTemp
                        ElseIf Cond1 = "PRS" Then
                            dsTemp = DalModuleFunction.MySP_PerformanceReg_Summary(DalModuleFunction.strConstring, strEmpID, dtpFrom, dtTo, strDbtype)
                            dsTemp = dsTemp
                        ElseIf Cond1 = "EARLY_ARR" Then
                            dsTemp = DalModuleFunction.MySP_PerformanceReg_Timing(DalModuleFunction.strConstring, strEmpID, dtpFrom, dtTo, Cond1, strDbtype)
                            dsTemp = dsTemp
                        ElseIf Cond1 = "LATE_ARR" Then
                            dsTemp = DalModuleFunction.MySP_PerformanceReg_Timing(DalModuleFunction.strConstring, strEmpID, dtpFrom, dtTo, Cond1, strDbtype)
                            dsTemp = dsTemp
                        ElseIf Cond1 = "EARLY_DEP" Then
                            dsTemp = DalModuleFunction.MySP_PerformanceReg_Timing(DalModuleFunction.strConstring, strEmpID, dtpFrom, dtTo, Cond1, strDbtype)
                            dsTemp = dsTemp
                        ElseIf Cond1 = "LATE_DEP" Then
                            dsTemp = DalModuleFunction.MySP_PerformanceReg_Timing(DalModuleFunction.strConstring, strEmpID, dtpFrom, dtTo, Cond1, strDbtype)
                            dsTemp = dsTemp
                        ElseIf Cond1 = "OVERTIME" Then
                            dsTemp = DalModuleFunction.MySP_PerformanceReg_Timing(DalModuleFunction.strConstring, strEmpID, dtpFrom, dtTo, Cond1, strDbtype)
                            dsTemp = dsTemp
                        ElseIf Cond1 = "ABSENT" Then
                            dsTemp = DalModuleFunction.MySP_PerformanceReg_Timing(DalModuleFunction.strConstring, strEmpID, dtpFrom, dtTo, Cond1, strDbtype)
                            dsTemp = dsTemp
                        ElseIf Cond1 = "E" Then
                            dsTemp = DalModuleFunction.MySP_Performance_Percentage(DalModuleFunction.strConstring, strEmpID, dtpFrom, dtTo, Cond1, strDbtype)
                            dsTemp = dsTemp
                        ElseIf Cond1 = "D" Then
                            dsTemp = DalModuleFunction.MySP_Performance_Percentage(DalModuleFunction.strConstring, strEmpID, dtpFrom, dtTo, Cond1, strDbtype)
                            dsTemp = dsTemp
                        ElseIf Cond1 = "EARLY_DEP_SUMM" Then
                            dsTemp = DalModuleFunction.MySP_PerformanceReg_TimingSummery(DalModuleFunction.strConstring, strEmpID, dtpFrom, dtTo, Cond1, strDbtype)
                            dsTemp = dsTemp
                        ElseIf Cond1 = "OVERTIME_SUMM" Then
                            dsTemp = DalModuleFunction.MySP_PerformanceReg_TimingSummery(DalModuleFunction.strConstring, strEmpID, dtpFrom, dtTo, Cond1, strDbtype)
                            dsTemp = dsTemp
                        ElseIf Cond1 = "EARLY_ARR_SUMM" Then
                            dsTemp = DalModuleFunction.MySP_PerformanceReg_TimingSummery(DalModuleFunction.strConstring, strEmpID, dtpFrom, dtTo, Cond1, strDbtype)
                            dsTemp = dsTemp
                        ElseIf Cond1 = "LATE_OVERSTAY" Then
                            dsTemp = DalModuleFunction.MySP_PerformanceReg_TimingSummery(DalModuleFunction.strConstring, strEmpID, dtpFrom, dtTo, Cond1, strDbtype)
                            dsTemp = dsTemp
                        ElseIf Cond1 = "SHIFTWISEATT" Then
                            dsTemp = DalModuleFunction.MySP_Performance_Shift(DalModuleFunction.strConstring, strEmpID, dtpFrom, dtTo, strDbtype)
                            dsTemp = dsTemp
                        ElseIf Cond1 = "TOTAL_LOSS" Then
                            dsTemp = DalModuleFunction.MySP_PerformanceReg_TimingSummery(DalModuleFunction.strConstring, strEmpID, dtpFrom, dtTo, Cond1, strDbtype)
                            dsTemp = dsTemp

                        ElseIf Cond1 = "FORM12" Then
                            strTableNm = Cond2.Split(",")
                            dsTemp1 = New DataSet
                            dsTemp1 = DalModuleFunction.MySP_Form_12_Summary(DalModuleFunction.strConstring, strTableNm(0), dtpFrom, dtTo, strDbtype)
                            dsTemp.Tables.Add(dsTemp1.Tables("Dt_Percentage").Copy)
                            dsTemp.Tables("Dt_Percentage").TableName = "Emp_Info_PaySlip"

                            dsTemp.Tables.Add(DalModuleFunction.MySP_Form_12_Detail(DalModuleFunction.strConstring, strTableNm(1), dtpFrom, dtTo, strDbtype).Tables("Salary_Report").Copy)
                            dsTemp = dsTemp
                        Else
                            InitializeCommand("SQL")

                            If Cond1 = "SUMMARY" Or Cond1 = "DETAIL" Or Cond1 = "MROLL" Or Cond1 = "FORM25" Or Cond1 = "PR" Or Cond1 = "PRS" Or Cond1 = "EARLY_ARR" Or Cond1 = "LATE_ARR" Or Cond1 = "EARLY_DEP" Or Cond1 = "LATE_DEP" Or Cond1 = "OVERTIME" Or Cond1 = "ABSENT" Then
                                FillDataSet(dsTemp, "Salary_Report", "SQL")
                            End If

                            If Cond1 = "E" Or Cond1 = "D" Or Cond1 = "SHIFTWISEATT" Then
                                FillDataSet(dsTemp, "Dt_Percentage", "SQL")
                            End If
                            If Cond1 = "EARLY_DEP_SUMM" Or Cond1 = "OVERTIME_SUMM" Or Cond1 = "EARLY_ARR_SUMM" Then
                                FillDataSet(dsTemp, "Dt_Summery", "SQL")
                            End If

                            If Cond1 = "LATE_OVERSTAY" Or Cond1 = "TOTAL_LOSS" Then
                                FillDataSet(dsTemp, "Dt_Late_Overstay", "SQL")
                            End If
                        End If
                    Case 8 'Leave Register
                        If Cond1 = "LEAVECARD" Then
                            dsTemp = DalModuleFunction.sp_Leave_Detail_Summary(DalModuleFunction.strConstring, dtpFrom.Date, dtTo.Date, Cond2, strEmpID, strDbtype)
                            dsTemp = dsTemp
                        ElseIf Cond1 = "PREVIOUSTAKEN" Then
                            dsTemp = DalModuleFunction.sp_Leave_Previous(DalModuleFunction.strConstring, dtpFrom.Date, dtTo.Date, Cond2, strEmpID, Cond3, "ACCESS")
                            dsTemp = dsTemp
                        ElseIf Cond1 = "DETAIL" Then
                            dsTemp = DalModuleFunction.sp_Leave_Detail(DalModuleFunction.strConstring, dtpFrom.Date, dtTo.Date, Cond2, strEmpID, Cond3, strDbtype)
                            dsTemp = dsTemp
                        ElseIf Cond1 = "YEARLYMATRIX" Then
                            dsTemp = DalModuleFunction.sp_Leave_Detail_Matrix(DalModuleFunction.strConstring, dtpFrom.Date, dtTo.Date, Cond2, strEmpID, Cond3, strDbtype)
                            dsTemp = dsTemp
                        ElseIf Cond1 = "MATRIX" Then
                            dsTemp = DalModuleFunction.sp_Leave_Detail_Matrix(DalModuleFunction.strConstring, dtpFrom.Date, dtTo.Date, Cond2, strEmpID, Cond3, strDbtype)
                            dsTemp = dsTemp
                        ElseIf Cond1 = "LEAVEREGISTER" Then
                            dsTemp2 = Cond3.Split(",")
                            dsuser = New DataSet
                            dsuser = DalModuleFunction.sp_Leave_Detail(DalModuleFunction.strConstring, dtpFrom.Date, dtTo.Date, Cond2, dsTemp2(0), Cond3, strDbtype)
                            dsTemp.Tables.Add(dsuser.Tables("Emp_Leave").Copy)
                            dsTemp.Tables("Emp_Leave").TableName = "Emp_Leave_Detail"
                            dsTemp.Tables.Add(DalModuleFunction.sp_Leave_Previous(DalModuleFunction.strConstring, dtpFrom.Date, dtTo.Date, Cond2, dsTemp2(1), Cond3, strDbtype).Tables("Emp_Leave").Copy)
                            dsTemp = dsTemp
                        Else
                            InitializeCommand("SQL")
                            FillDataSet(dsTemp, "Emp_Leave", "SQL")
                        End If
                End Select
            Else
                strfrom = dtpFrom.Day.ToString + "-" + dtpFrom.Month.ToString + "-" + dtpFrom.Year.ToString
                strto = dtTo.Day.ToString + "-" + dtTo.Month.ToString + "-" + dtTo.Year.ToString

                Select Case intCaller
                    Case 1
                        If Cond1.ToUpper = "PRESENT" Then
                            intWorkIdChk = 1005
                        ElseIf Cond1.ToUpper = "ONDUTY" Then
                            intWorkIdChk = 1006
                        Else
                            intWorkIdChk = 1004
                        End If
                        SQL = "MySP_PresentAbsent"
                        InitializeCommand(strDbtype)
                        AddParameter(":strEmpID", OracleDbType.Varchar2, 30, strEmpID, ParameterDirection.Input)
                        AddParameter(":strFrom", OracleDbType.Date, 16, strfrom, ParameterDirection.Input)
                        AddParameter(":strTo", OracleDbType.Date, 16, strto, ParameterDirection.Input)
                        AddParameter(":intWork_id", OracleDbType.Int32, 32, intWorkIdChk, ParameterDirection.Input)
                        AddParameter(":strCur", OracleDbType.RefCursor, ParameterDirection.Output)
                        FillDataSet(dsTemp, "Present_Absent", strDbtype)
                    Case 2 'frmPunch_Summary,frmPunchDet,frmPunchMatrix
                        If Cond2.ToUpper.Trim = "SUMMARY" Or Cond2.ToUpper.Trim = "GRPSUMMARY" Then
                            SQL = "MySP_PunchSummary"
                        ElseIf Cond2.ToUpper.Trim = "DETAIL" Or Cond2.ToUpper.Trim = "GRPDETAIL" Then
                            SQL = "MySP_PunchDetail"
                        ElseIf Cond2.ToUpper.Trim = "MATRIX" Or Cond2.ToUpper.Trim = "GRPBYDATE" Then
                            SQL = "MySP_PunchMatrix "
                        ElseIf Cond2.ToUpper.Trim = "PUNCH_IMAGE" Then
                            SQL = "MySP_PunchDetail_WithImage"
                        ElseIf Cond2.ToUpper.Trim = "RAW_PUNCH" Then
                            SQL = "MySP_RawPunchDetail"
                        ElseIf Cond2.ToUpper.Trim = "DEVICE_PUNCH" Then
                            SQL = "MySP_DevicewisePunch"
                        End If
                        InitializeCommand(strDbtype)
                        AddParameter(":Cond1", OracleDbType.Int32, 32, Convert.ToInt32(Cond1), ParameterDirection.Input)
                        AddParameter(":strFrom", OracleDbType.Date, 16, strfrom, ParameterDirection.Input)
                        AddParameter(":strTo", OracleDbType.Date, 16, strto, ParameterDirection.Input)
                        AddParameter(":strEmpID", OracleDbType.Varchar2, 30, strEmpID, ParameterDirection.Input)
                        AddParameter(":Cond3", OracleDbType.Varchar2, 20, Cond3, ParameterDirection.Input)
                        AddParameter(":Cond4", OracleDbType.Varchar2, 32, Cond4, ParameterDirection.Input)
                        AddParameter(":strCur", OracleDbType.RefCursor, ParameterDirection.Output)
                        FillDataSet(dsTemp, "Present_Absent", strDbtype)
                    Case 3 'frmAttData
                        If Cond4.ToUpper = "HALFDAY" Then
                            SQL = "MySP_DailyAttendance_Session"
                            InitializeCommand(strDbtype)
                            AddParameter(":strEmpID", OracleDbType.Varchar2, 30, strEmpID, ParameterDirection.Input)
                            AddParameter(":strFrom", OracleDbType.Date, 16, strfrom, ParameterDirection.Input)
                            AddParameter(":strTo", OracleDbType.Date, 16, strto, ParameterDirection.Input)
                            AddParameter(":Cond1", OracleDbType.Varchar2, 20, Cond1, ParameterDirection.Input)
                            AddParameter(":Cond2", OracleDbType.Varchar2, 32, Cond2, ParameterDirection.Input)
                            AddParameter(":strCur", OracleDbType.RefCursor, ParameterDirection.Output)
                            FillDataSet(dsTemp, "Daily_Attendance", strDbtype)
                        Else
                            SQL = "MySP_DailyAttendance"
                            InitializeCommand(strDbtype)
                            AddParameter(":strEmpID", OracleDbType.Varchar2, 30, strEmpID, ParameterDirection.Input)
                            AddParameter(":strFrom", OracleDbType.Date, 16, strfrom, ParameterDirection.Input)
                            AddParameter(":strTo", OracleDbType.Date, 16, strto, ParameterDirection.Input)
                            AddParameter(":Cond1", OracleDbType.Varchar2, 20, Cond1, ParameterDirection.Input)
                            AddParameter(":Cond2", OracleDbType.Varchar2, 32, Cond2, ParameterDirection.Input)
                            AddParameter(":Cond3", OracleDbType.Varchar2, 32, Cond3, ParameterDirection.Input)
                            AddParameter(":Cond4", OracleDbType.Varchar2, 32, Cond4, ParameterDirection.Input)
                            AddParameter(":strCur", OracleDbType.RefCursor, ParameterDirection.Output)
                            FillDataSet(dsTemp, "Daily_Attendance", strDbtype)
                        End If
                    Case 5 'frmSalary_Summary
                        If Cond1.ToUpper = "SUMMARY" Then
                            SQL = "MySP_SalarySummary"
                        ElseIf Cond1.ToUpper = "PAIDMATRIX" Then
                            SQL = "MySP_SalaryPaidMatrix"
                        ElseIf Cond1.ToUpper = "RATEMATRIX" Then
                            SQL = "MySP_SalaryRateMatrix"
                        End If
                        InitializeCommand(strDbtype)
                        AddParameter(":year", OracleDbType.Int32, 30, dtpFrom.Date.Year, ParameterDirection.Input)
                        AddParameter(":month", OracleDbType.Int32, 30, dtpFrom.Date.Month, ParameterDirection.Input)
                        AddParameter(":strEmpID", OracleDbType.Varchar2, 30, strEmpID, ParameterDirection.Input)
                        AddParameter(":strCur", OracleDbType.RefCursor, ParameterDirection.Output)
                        FillDataSet(dsTemp, "Salary_Report", strDbtype)
                    Case 4 'paySlip
                        SQL = "MySP_PaySlip"
                        InitializeCommand(strDbtype)
                        AddParameter(":strEmpID", OracleDbType.Varchar2, 30, strEmpID, ParameterDirection.Input)
                        AddParameter(":year", OracleDbType.Int32, 30, dtpFrom.Date.Year, ParameterDirection.Input)
                        AddParameter(":month", OracleDbType.Int32, 30, dtpFrom.Date.Month, ParameterDirection.Input)
                        AddParameter(":strCur", OracleDbType.RefCursor, ParameterDirection.Output)
                        FillDataSet(dsTemp, "Emp_info_PaySlip", strDbtype)

                        SQL = "select month_date,employee_id,tot_present as days,'Working' as day_status,1 as sno from emp_working_tra where to_char(month_date,'yyyy')=" & dtpFrom.Year & " and to_char(month_date,'MM')=" & dtpFrom.Month & _
                        " union select month_date,employee_id,total_od as days,'On Duty' as day_status,2 as sno from emp_working_tra where to_char(month_date,'yyyy')=" & dtpFrom.Year & " and to_char(month_date,'mm')=" & dtpFrom.Month & _
                        " union select month_date,employee_id,tot_holiday as days,'Holidays' as day_status,3 as sno from emp_working_tra where to_char(month_date,'yyyy')=" & dtpFrom.Year & " and to_char(month_date,'mm')=" & dtpFrom.Month & _
                        " union select month_date,employee_id,tot_weeklyoff as days,'Weekly Off' as day_status,4 as sno from emp_working_tra where to_char(month_date,'yyyy')=" & dtpFrom.Year & " and to_char(month_date,'mm')=" & dtpFrom.Month & _
                        " union select month_date,employee_id,tot_leave as days,'Leave' as day_status,5 as sno from emp_working_tra where to_char(month_date,'yyyy')=" & dtpFrom.Year & " and to_char(month_date,'mm')=" & dtpFrom.Month & _
                        " union select month_date,employee_id,tot_absent as days,'Absent' as day_status,6 as sno from emp_working_tra where to_char(month_date,'yyyy')=" & dtpFrom.Year & " and to_char(month_date,'mm')=" & dtpFrom.Month & _
                        " union select month_date,employee_id,tot_att_days as days,'Total Attendance' as day_status,7 as sno from emp_working_tra where to_char(month_date,'yyyy')=" & dtpFrom.Year & " and to_char(month_date,'mm')=" & dtpFrom.Month & _
                        " order by employee_id,sno"
                        InitializeCommand(strDbtype)
                        FillDataSet(dsTemp, "Emp_att_summary", strDbtype)
                        'Emp_Earning
                        SQL = "MySP_EmpEarningPaySlip"
                        InitializeCommand(strDbtype)
                        AddParameter(":year", OracleDbType.Int32, 30, dtpFrom.Date.Year, ParameterDirection.Input)
                        AddParameter(":month", OracleDbType.Int32, 30, dtpFrom.Date.Month, ParameterDirection.Input)
                        AddParameter(":strEmpID", OracleDbType.Varchar2, 30, strEmpID, ParameterDirection.Input)
                        AddParameter(":strCur", OracleDbType.RefCursor, ParameterDirection.Output)
                        FillDataSet(dsTemp, "Emp_Earning", strDbtype)
                        'Emp_Deduction
                        SQL = "MySP_EmpDedPaySlip"
                        InitializeCommand(strDbtype)
                        AddParameter(":year", OracleDbType.Int32, 30, dtpFrom.Date.Year, ParameterDirection.Input)
                        AddParameter(":month", OracleDbType.Int32, 30, dtpFrom.Date.Month, ParameterDirection.Input)
                        AddParameter(":strEmpID", OracleDbType.Varchar2, 30, strEmpID, ParameterDirection.Input)
                        AddParameter(":strCur", OracleDbType.RefCursor, ParameterDirection.Output)
                        FillDataSet(dsTemp, "Emp_Deduction", strDbtype)
                    Case 6 'minimum madatory report
                        If Cond1 = "FORM12" Then
                            SQL = "MySP_Form_12_Summary"
                            InitializeCommand(strDbtype)
                            AddParameter(":strFrom", OracleDbType.Date, 16, strfrom, ParameterDirection.Input)
                            AddParameter(":strTo", OracleDbType.Date, 16, strto, ParameterDirection.Input)
                            AddParameter(":strEmpID", OracleDbType.Varchar2, 30, strEmpID, ParameterDirection.Input)
                            AddParameter(":strCur", OracleDbType.RefCursor, ParameterDirection.Output)
                            FillDataSet(dsTemp, "Emp_Info_PaySlip", strDbtype)
                            SQL = "MySP_Form_12_Detail"
                            InitializeCommand(strDbtype)
                            AddParameter(":strFrom", OracleDbType.Date, 16, strfrom, ParameterDirection.Input)
                            AddParameter(":strTo", OracleDbType.Date, 16, strto, ParameterDirection.Input)
                            AddParameter(":strEmpID", OracleDbType.Varchar2, 30, strEmpID, ParameterDirection.Input)
                            AddParameter(":strCur", OracleDbType.RefCursor, ParameterDirection.Output)
                            FillDataSet(dsTemp, "Salary_Report", strDbtype)
                        Else
                            If Cond1 = "SUMMARY" Then
                                SQL = "MySP_MonthlySummary"
                            ElseIf Cond1 = "DETAIL" Then
                                SQL = "MySP_MonthlyDetail"
                            ElseIf Cond1 = "MROLL" Then
                                SQL = "MySP_MusterRoll"
                            ElseIf Cond1 = "FORM25" Then
                                SQL = "MySP_MusterForm_25"
                            ElseIf Cond1 = "PR" Then
                                SQL = "MySP_PerformanceReg"
                            ElseIf Cond1 = "PRS" Then
                                SQL = "MySP_PerformanceReg_Summary"
                            ElseIf Cond1 = "EARLY_ARR" Or Cond1 = "LATE_ARR" Or Cond1 = "EARLY_DEP" Or Cond1 = "LATE_DEP" Or Cond1 = "OVERTIME" Or Cond1 = "ABSENT" Then
                                SQL = "MySP_PerformanceReg_Timing"
                            ElseIf Cond1 = "E" Or Cond1 = "D" Then
                                SQL = "MySP_Performance_Percentage"
                            ElseIf Cond1 = "EARLY_DEP_SUMM" Or Cond1 = "OVERTIME_SUMM" Or Cond1 = "EARLY_ARR_SUMM" Or Cond1 = "LATE_OVERSTAY" Or Cond1 = "TOTAL_LOSS" Then
                                SQL = "MySP_PrformnceRg_TimngSmry"
                            ElseIf Cond1 = "SHIFTWISEATT" Then
                                SQL = "MySP_Performance_Shift"
                            End If
                            InitializeCommand(strDbtype)
                            AddParameter(":strFrom", OracleDbType.Date, 16, strfrom, ParameterDirection.Input)
                            AddParameter(":strTo", OracleDbType.Date, 16, strto, ParameterDirection.Input)
                            AddParameter(":strEmpID", OracleDbType.Varchar2, 30, strEmpID, ParameterDirection.Input)
                            If Cond1 = "EARLY_ARR" Or Cond1 = "LATE_ARR" Or Cond1 = "EARLY_DEP" Or Cond1 = "LATE_DEP" Or Cond1 = "OVERTIME" Or Cond1 = "ABSENT" Or Cond1 = "E" Or Cond1 = "D" Or Cond1 = "EARLY_DEP_SUMM" Or Cond1 = "OVERTIME_SUMM" Or Cond1 = "EARLY_ARR_SUMM" Or Cond1 = "LATE_OVERSTAY" Or Cond1 = "TOTAL_LOSS" Then
                                AddParameter(":Cond1", OracleDbType.Varchar2, 30, Cond1, ParameterDirection.Input)
                            End If
                            AddParameter(":strCur", OracleDbType.RefCursor, ParameterDirection.Output)
                            If Cond1 = "SUMMARY" Or Cond1 = "DETAIL" Or Cond1 = "MROLL" Or Cond1 = "FORM25" Or Cond1 = "PR" Or Cond1 = "PRS" Or Cond1 = "EARLY_ARR" Or Cond1 = "LATE_ARR" Or Cond1 = "EARLY_DEP" Or Cond1 = "LATE_DEP" Or Cond1 = "OVERTIME" Or Cond1 = "ABSENT" Then
                                FillDataSet(dsTemp, "Salary_Report", strDbtype)
                            ElseIf Cond1 = "E" Or Cond1 = "D" Or Cond1 = "SHIFTWISEATT" Then
                                FillDataSet(dsTemp, "Dt_Percentage", strDbtype)
                            ElseIf Cond1 = "EARLY_DEP_SUMM" Or Cond1 = "OVERTIME_SUMM" Or Cond1 = "EARLY_ARR_SUMM" Then
                                FillDataSet(dsTemp, "Dt_Summery", strDbtype)
                            ElseIf Cond1 = "LATE_OVERSTAY" Or Cond1 = "TOTAL_LOSS" Then
                                FillDataSet(dsTemp, "Dt_Late_Overstay", strDbtype)
                            End If
                        End If
                    Case 7
                        SQL = "MySP_EmployeeInfoList"
                        InitializeCommand(strDbtype)
                        AddParameter(":strEmpID", OracleDbType.Varchar2, 30, strEmpID, ParameterDirection.Input)
                        AddParameter(":Cond1", OracleDbType.Varchar2, 300, Cond1, ParameterDirection.Input)
                        AddParameter(":strCur", OracleDbType.RefCursor, ParameterDirection.Output)
                        FillDataSet(dsTemp, "Salary_Report", strDbtype)
                    Case 8 'Leave Register
                        If Cond1 = "LEAVEREGISTER" Then
                            arrMonthYear = Cond3.Split(",")
                            SQL = "sp_Leave_Detail"
                            InitializeCommand(strDbtype)
                            AddParameter(":strFrom", OracleDbType.Date, 30, strfrom, ParameterDirection.Input)
                            AddParameter(":strTo", OracleDbType.Date, 30, strto, ParameterDirection.Input)
                            AddParameter(":Cond2", OracleDbType.Varchar2, 300, Cond2, ParameterDirection.Input)
                            AddParameter(":strEmpID", OracleDbType.Varchar2, 30, arrMonthYear(0), ParameterDirection.Input)
                            AddParameter(":Cond4", OracleDbType.Varchar2, 300, Cond4, ParameterDirection.Input)
                            AddParameter(":strCur", OracleDbType.RefCursor, ParameterDirection.Output)
                            FillDataSet(dsTemp, "Emp_Leave_Detail", strDbtype)
                            SQL = "sp_Leave_Previous"
                            InitializeCommand(strDbtype)
                            AddParameter(":strFrom", OracleDbType.Date, 30, strfrom, ParameterDirection.Input)
                            AddParameter(":strTo", OracleDbType.Date, 30, strto, ParameterDirection.Input)
                            AddParameter(":Cond2", OracleDbType.Varchar2, 300, Cond2, ParameterDirection.Input)
                            AddParameter(":strEmpID", OracleDbType.Varchar2, 30, arrMonthYear(1), ParameterDirection.Input)
                            AddParameter(":Cond4", OracleDbType.Varchar2, 300, Cond4, ParameterDirection.Input)
                            AddParameter(":strCur", OracleDbType.RefCursor, ParameterDirection.Output)
                            FillDataSet(dsTemp, "Emp_Leave", strDbtype)
                        Else
                            If Cond1 = "LEAVECARD" Then
                                SQL = "sp_Leave_Detail_Summary"
                            ElseIf Cond1 = "PREVIOUSTAKEN" Then
                                SQL = "sp_Leave_Previous"
                            ElseIf Cond1 = "DETAIL" Then
                                SQL = "sp_Leave_Detail "
                            ElseIf Cond1 = "YEARLYMATRIX" Or Cond1 = "MATRIX" Then
                                SQL = "sp_Leave_Detail_Matrix"
                                Cond4 = Cond3
                            End If
                            InitializeCommand(strDbtype)
                            AddParameter(":strFrom", OracleDbType.Date, 30, strfrom, ParameterDirection.Input)
                            AddParameter(":strTo", OracleDbType.Date, 30, strto, ParameterDirection.Input)
                            AddParameter(":Cond2", OracleDbType.Varchar2, 300, Cond2, ParameterDirection.Input)
                            AddParameter(":strEmpID", OracleDbType.Varchar2, 30, strEmpID, ParameterDirection.Input)
                            If Cond1 = "PREVIOUSTAKEN" Or Cond1 = "DETAIL" Or Cond1 = "YEARLYMATRIX" Or Cond1 = "MATRIX" Then
                                AddParameter(":Cond4", OracleDbType.Varchar2, 300, Cond4, ParameterDirection.Input)
                            End If
                            AddParameter(":strCur", OracleDbType.RefCursor, ParameterDirection.Output)
                            FillDataSet(dsTemp, "Emp_Leave", strDbtype)
                        End If
                    Case 9 'Available Balance
                        If Cond1 = "YEARLYMATRIX" Then
                            SQL = "sp_OD_Leave_Summary"
                        ElseIf Cond1 = "OD_DETAIL" Then
                            SQL = "sp_OD_Leave_Detail "
                        End If
                        InitializeCommand(strDbtype)
                        AddParameter(":strFrom", OracleDbType.Date, 30, strfrom, ParameterDirection.Input)
                        AddParameter(":strTo", OracleDbType.Date, 30, strto, ParameterDirection.Input)
                        AddParameter(":strEmpID", OracleDbType.Varchar2, 30, strEmpID, ParameterDirection.Input)
                        AddParameter(":strCur", OracleDbType.RefCursor, ParameterDirection.Output)
                        FillDataSet(dsTemp, "Emp_Leave", strDbtype)
                    Case 10 'Employee Shift Schedule report
                        SQL = "MySP_EmpShiftSchedule"
                        InitializeCommand(strDbtype)
                        AddParameter(":strEmpID", OracleDbType.Varchar2, 30, strEmpID, ParameterDirection.Input)
                        AddParameter(":strFrom", OracleDbType.Date, 16, strfrom, ParameterDirection.Input)
                        AddParameter(":dtTo", OracleDbType.Date, 16, strto, ParameterDirection.Input)
                        AddParameter(":strCur", OracleDbType.RefCursor, ParameterDirection.Output)
                        FillDataSet(dsTemp, "Shift_Schedule", strDbtype)
                    Case 11
                        If Cond1 = "BRANCH" Then
                            SQL = "select nvl(a.id,0) id,nvl(a.name,'') name, nvl(a.branch_phoneno,'') branch_phoneno,nvl(a.branch_mobileno,'') branch_mobileno,nvl(a.branch_email,'') branch_email, nvl(a.addressL1,'') || ' ' || nvl(a.addressL2,'') || case when (length(a.addressL1)=0 and length(a.addressL2)= 0) then nvl(b.name,'') when length(b.name)>0 then ', ' || nvl(b.name,'') else null end || case when (length(a.addressL1)=0 and length(a.addressL2)= 0 and length(b.name)=0) then nvl(c.name,'') when length(c.name)>0 then ', ' || nvl(c.name,'') else null end || case when (length(a.addressL1)=0 and length(a.addressL2)= 0 and length(b.name)=0 and length(c.name)=0) then nvl(a.pin_code,'') when length(a.pin_code)>0 then '-' || nvl(a.pin_code,'') else null end || case when (length(a.addressL1)=0 and length(a.addressL2)= 0 and length(b.name)=0 and length(c.name)=0 and length(a.pin_code)=0) then nvl(d.name,'') when length(d.name)>0 then ', ' || nvl(d.name,'') else null end address, nvl(a.remarks,'') remarks,nvl(a.addressL1,'') addressL1, nvl(a.addressL2,'') addressL2, nvl(d.name,'') country_id,nvl(c.name,'') state_id,nvl(b.name,'') city_id,nvl(a.pin_code,'') pin_code from branch_master a left outer join country_state_city b on a.city_id=b.id and upper(b.tag_type)='CITY' left outer join country_state_city c on a.state_id=c.id and upper(c.tag_type)='STATE' left outer join country_state_city d on a.country_id=d.id and upper(d.tag_type)='COUNTRY' order by initcap(a.name)"
                        ElseIf Cond1 = "SHIFTMASTER" Then
                            SQL = "Select nvl(id,0) as id,nvl(name,'') as name,nvl(disp_name,'') as disp_name ,to_char(shift_start,'hh24:mi')as shift_start,to_char(shift_end,'hh24:mi')as shift_end,nvl(shift_minute,0) as shift_minute ,nvl(expected_minute,0) as expected_minute,nvl(totalbreak_no,0) as totalbreak_no ,apply_month,case shift_status when 'N' then 'Night Shift' else 'Day Shift' end as shift_status from shift_master where id not in(101,102,103) order by initcap(name)"
                        ElseIf Cond1 = "SHIFTGROUP" Then
                            SQL = "Select distinct nvl(id,0) as id, nvl(name,'') as name, nvl(disp_name,'') as disp_name,to_char(applicable_month,'Month')as applicable_month from emp_common_master a inner join  grp_master_assign b on a.id=b.grp_id and upper(a.tag_type)='SHIFTGROUP' order by initcap(name)"
                        ElseIf Cond1 = "ROSTERMASTER" Then
                            SQL = "select distinct a.id,a.name,b.name as category_name,c.name as shift_grp_name,pattern_type,to_char(start_date,'dd-mm-yyyy')start_date,to_char(end_date,'dd-mm-yyyy')end_date,b.applicable_date,nvl(a.first_weekly_off,'') as first_weekly_off ,nvl(a.second_weekly_off,'') as second_weekly_off,nvl(on_days,'') as on_days,nvl(days_status,'') as days_status  from roster_master a inner join category_master_tra b on a.category_id=b.id inner join emp_common_master c on upper(c.tag_type)='SHIFTGROUP' and c.id=a.shift_grp_id order by initcap(a.name)"
                        ElseIf Cond1 = "COUNTRY" Then
                            SQL = "Select nvl(id,0) as id, nvl(name,'') as name,nvl(remarks,'') remarks from country_state_city where tag_type='COUNTRY' order by initcap(name)"
                        ElseIf Cond1 = "STATE" Then
                            SQL = "Select nvl(a.id,0) as id, nvl(a.name,'') as name, nvl(b.name,'') country, nvl(a.remarks,'') remarks from country_state_city a inner join country_state_city b on a.parent_id=b.id where upper(a.tag_type)='STATE' order by initcap(a.name)"
                        ElseIf Cond1 = "CITY" Then
                            SQL = "Select nvl(a.id,0) as id, nvl(a.name,'') as name, nvl(a.pin_code,'') pin_code,nvl(a.std_code,'') std_code, nvl(b.name,'') state, nvl(c.name,'') country, nvl(a.remarks,'') remarks from country_state_city a inner join country_state_city b on a.parent_id=b.id inner join country_state_city c on b.parent_id=c.id where upper(a.tag_type)='CITY' order by initcap(a.name)"
                        ElseIf Cond1 = "EMPGROUP" Then
                            SQL = "select distinct nvl(id,0) id,nvl(name,'') name, to_char(applicable_date,'dd-mm-yyyy') applicable_date, nvl(first_weekly_off,'None') first_weekly_off, nvl(second_weekly_off,'None') second_weekly_off, nvl(remarks,'') remarks from category_master_tra"
                        ElseIf Cond1 = "COMPANY" Then
                            SQL = "select a.id,nvl(code,'') code, nvl(company_nm,'')name,nvl(addressL1,'') || ' ' || nvl(addressL2,'') || ' ' || case when length(city_nm)>0 then ', ' || nvl(city_nm,'') else null end || ' ' || case when length(state_nm)>0 then ', ' || nvl(state_nm,'') else null end || ' ' || case when length(pin_code)>0 then '- ' || nvl(pin_code,'') else null end || ' ' || case when length(country_nm)>0 then ', ' || nvl(country_nm,'') else null end as address, nvl(addressL1,'') addressL1,nvl(addressL2,'') addressL2,nvl(country_nm,'') country_nm,nvl(state_nm,'')state_nm,nvl(city_nm,'')city_nm,nvl(pin_code,'') pin_code, nvl(phone_no,'')branch_phoneno ,nvl(email_id,'')branch_email,nvl(website,'')website,nvl(tin_no,'') tin_no, nvl(pan_no,'') pan_no, nvl(comp_tag,'') comp_tag, nvl(user_id,0) user_id, nvl(b.login_name,'Any') user_name  from company_detail a left outer join login_info b on a.user_id=b.id order by initcap(code)"
                        ElseIf Cond1 = "EMPGROUPWITHRULE" Then
                            SQL = "SELECT DISTINCT nvl(A.ID,0) group_id,nvl(A.NAME,'')NAME, to_char(A.applicable_date,'dd-mm-yyyy') applicable_date, nvl(A.first_weekly_off,'None') first_weekly_off, nvl(A.second_weekly_off,'None') second_weekly_off, nvl(A.remarks,'') remarks,a.rule_name AS RULES,nvl(a.time_value,0)timevalue,nvl(a.deduct_value,0) deductvalue,a.rule_id as id from category_master_tra a where a.applied=1 order by initcap(nvl(A.NAME,'')),id"
                        ElseIf Cond1 = "RULES" Then
                            SQL = "select  nvl(name,'') as name,nvl(time_value,0) as timevalue,nvl(deduct_value,0) as deductvalue,id from category_rules order by id"
                        Else
                            SQL = "sp_Get_Master"
                            InitializeCommand(strDbtype)
                            AddParameter(":Cond1", OracleDbType.Varchar2, 300, Cond1, ParameterDirection.Input)
                            AddParameter(":strCur", OracleDbType.RefCursor, ParameterDirection.Output)
                            FillDataSet(dsTemp, "Master", strDbtype)
                            GoTo alpha
                        End If
                        InitializeCommand(strDbtype)
                        FillDataSet(dsTemp, "Master", strDbtype)
                    Case 12, 13, 14
                        SQL = "Sp_Memo"
                        InitializeCommand(strDbtype)
                        AddParameter(":strFrom", OracleDbType.Date, 16, strfrom, ParameterDirection.Input)
                        AddParameter(":dtTo", OracleDbType.Date, 16, strto, ParameterDirection.Input)
                        AddParameter(":strEmpID", OracleDbType.Varchar2, 30, strEmpID, ParameterDirection.Input)
                        AddParameter(":intCaller", OracleDbType.Int32, 32, intCaller, ParameterDirection.Input)
                        AddParameter(":Cond2", OracleDbType.Int32, 32, Convert.ToInt32(Cond2), ParameterDirection.Input)
                        AddParameter(":strCur", OracleDbType.RefCursor, ParameterDirection.Output)
                        FillDataSet(dsTemp, "Template", strDbtype)
                    Case 15, 16, 17
                        SQL = "Sp_MemoCon"
                        InitializeCommand(strDbtype)
                        AddParameter(":strFrom", OracleDbType.Date, 16, strfrom, ParameterDirection.Input)
                        AddParameter(":dtTo", OracleDbType.Date, 16, strto, ParameterDirection.Input)
                        AddParameter(":strEmpID", OracleDbType.Varchar2, 30, strEmpID, ParameterDirection.Input)
                        AddParameter(":intCaller", OracleDbType.Int32, 32, intCaller, ParameterDirection.Input)
                        AddParameter(":Cond2", OracleDbType.Int32, 32, Convert.ToInt32(Cond2), ParameterDirection.Input)
                        AddParameter(":Cond5", OracleDbType.Int32, 32, Convert.ToInt32(Cond5), ParameterDirection.Input)
                        AddParameter(":strCur", OracleDbType.RefCursor, ParameterDirection.Output)
                        FillDataSet(dsTemp, "Template", strDbtype)
                    Case 18, 19, 20
                        SQL = "Sp_ConReport"
                        InitializeCommand(strDbtype)
                        AddParameter(":strFrom", OracleDbType.Date, 16, strfrom, ParameterDirection.Input)
                        AddParameter(":dtTo", OracleDbType.Date, 16, strto, ParameterDirection.Input)
                        AddParameter(":strEmpID", OracleDbType.Varchar2, 30, strEmpID, ParameterDirection.Input)
                        AddParameter(":intCaller", OracleDbType.Int32, 32, intCaller, ParameterDirection.Input)
                        AddParameter(":Cond2", OracleDbType.Int32, 32, Convert.ToInt32(Cond2), ParameterDirection.Input)
                        AddParameter(":strCur", OracleDbType.RefCursor, ParameterDirection.Output)
                        FillDataSet(dsTemp, "Template", strDbtype)
                    Case 21, 22
                        SQL = "MySP_OverTime_Register"
                        InitializeCommand(strDbtype)
                        AddParameter(":strFrom", OracleDbType.Date, 16, strfrom, ParameterDirection.Input)
                        AddParameter(":dtTo", OracleDbType.Date, 16, strto, ParameterDirection.Input)
                        AddParameter(":strEmpID", OracleDbType.Varchar2, 30, strEmpID, ParameterDirection.Input)
                        AddParameter(":Cond2", OracleDbType.Varchar2, 32, Cond2, ParameterDirection.Input)
                        AddParameter(":strCur", OracleDbType.RefCursor, ParameterDirection.Output)
                        If Cond2 = "TOTAL_LOSS" Then
                            FillDataSet(dsTemp, "TimeLoss_Daily", strDbtype)
                        Else
                            FillDataSet(dsTemp, "Salary_Report", strDbtype)
                        End If
                    Case 23
                        SQL = "SP_DAILYATTENDANCEGRAPH"
                        InitializeCommand(strDbtype)
                        AddParameter(":Cond2", OracleDbType.Int32, 32, Convert.ToInt32(Cond2), ParameterDirection.Input)
                        AddParameter(":strEmpID", OracleDbType.Varchar2, 30, Cond4, ParameterDirection.Input)
                        AddParameter(":strFrom", OracleDbType.Date, 16, strfrom, ParameterDirection.Input)
                        AddParameter(":dtTo", OracleDbType.Date, 16, strto, ParameterDirection.Input)
                        AddParameter(":Cond1", OracleDbType.Varchar2, 32, Cond1, ParameterDirection.Input)
                        AddParameter(":strCur", OracleDbType.RefCursor, ParameterDirection.Output)
                        FillDataSet(dsTemp, "DAILYPERFORMANCEGRAPH", strDbtype)
                    Case 24
                        SQL = "sp_Employees_Left_Join"
                        InitializeCommand(strDbtype)
                        AddParameter(":strFrom", OracleDbType.Date, 16, strfrom, ParameterDirection.Input)
                        AddParameter(":dtTo", OracleDbType.Date, 16, strto, ParameterDirection.Input)
                        AddParameter(":strEmpID", OracleDbType.Varchar2, 30, strEmpID, ParameterDirection.Input)
                        AddParameter(":Cond1", OracleDbType.Varchar2, 32, Cond1, ParameterDirection.Input)
                        AddParameter(":strCur", OracleDbType.RefCursor, ParameterDirection.Output)
                        FillDataSet(dsTemp, "Emp_Info_PaySlip", strDbtype)
                    Case 25
                        'get image data
                        SQL = "GetImageData"
                        InitializeCommand(strDbtype)
                        AddParameter(":strEmpID", OracleDbType.Varchar2, 30, strEmpID, ParameterDirection.Input)
                        AddParameter(":Cond1", OracleDbType.Varchar2, 32, Cond1, ParameterDirection.Input)
                        AddParameter(":strCur", OracleDbType.RefCursor, ParameterDirection.Output)
                        FillDataSet(dsTemp, "Present_Absent", strDbtype)
                    Case 26
                        SQL = "sp_Emp_Working_Left"
                        InitializeCommand(strDbtype)
                        AddParameter(":strFrom", OracleDbType.Date, 16, strfrom, ParameterDirection.Input)
                        AddParameter(":dtTo", OracleDbType.Date, 16, strto, ParameterDirection.Input)
                        AddParameter(":strEmpID", OracleDbType.Varchar2, 30, strEmpID, ParameterDirection.Input)
                        AddParameter(":Cond1", OracleDbType.Varchar2, 32, Cond1, ParameterDirection.Input)
                        AddParameter(":strCur", OracleDbType.RefCursor, ParameterDirection.Output)
                        FillDataSet(dsTemp, "Emp_Info_PaySlip", strDbtype)
                    Case 27
                        SQL = "sp_Employee_Count"
                        InitializeCommand(strDbtype)
                        AddParameter(":strEmpID", OracleDbType.Varchar2, 30, strEmpID, ParameterDirection.Input)
                        AddParameter(":Cond1", OracleDbType.Varchar2, 32, Cond1, ParameterDirection.Input)
                        AddParameter(":strCur", OracleDbType.RefCursor, ParameterDirection.Output)
                        FillDataSet(dsTemp, "Emp_Info_PaySlip", strDbtype)
                End Select
            End If
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try

alpha:
        Return dsTemp
    End Function

    Private Function SqlText(ByVal strValue As String) As String
        If strValue Is Nothing Then Return ""
        Return strValue.Replace("'", "''")
    End Function
#End Region

End Class
