' Builds the home dashboard. On load it fixes the database kind in strDbtype, fills the pie charts
' with branch headcount, today's attendance, live/left and temperature counts through
' LoadChartAtt, runs per-user menu setup and shows the scheduler panel according to a stored rule.
' Menu buttons do one of two things: they dispose this control and ask myStartupForm to open the
' matching screen, storing the button caption in the shared strBtnName, or they open a modal
' dialog built with strDbtype. Section checkboxes act as an accordion: checking one calls
' Uncheked_Control, which clears the others so their panels collapse. strDbtype must be set before
' Fill_Chart runs, and the Load handler keeps that order.
Imports System.Management
Imports System.ComponentModel
Imports System.Security.Cryptography
Imports share
Imports System.Data.OleDb
Partial Public Class UserControl_Home
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Chooses one of three query sets by strDbtype and hands each query to LoadChartAtt with its
    ''' target chart, the shared connection string, the refresh flag and a 2D pie type. Every query
    ''' returns label rows with a count, named ObjName/objName and ObjCnt. A single Try wraps every
    ''' call, so an exception while loading one chart skips the charts after it and is reported
    ''' through ShowErrorMessage.
    ''' </summary>
    Private Sub Fill_Chart(Optional ByVal blnRefresh As Boolean = False)

        Try

            Dim strSQL As String = String.Empty
            ' The match is an exact, case-sensitive string compare, so any strDbtype other than
            ' "SQL" or "ACCESS" falls through to the Oracle queries.
            If strDbtype = "SQL" Then
                ' On SQL Server all chart data comes from the stored procedure sp_LoadChartAtt,
                ' called with argument 1 to 4, one per chart.
                strSQL = "exec sp_LoadChartAtt 1"
                LoadChartAtt(Me.Chart1, G_ConString, strSQL, blnRefresh, strDbtype, MSChart20Lib.VtChChartType.VtChChartType2dPie)

                strSQL = "exec sp_LoadChartAtt 2"
                LoadChartAtt(Me.Chart2, G_ConString, strSQL, blnRefresh, strDbtype, MSChart20Lib.VtChChartType.VtChChartType2dPie)

                strSQL = "exec sp_LoadChartAtt 3"
                LoadChartAtt(Me.Chart3, G_ConString, strSQL, blnRefresh, strDbtype, MSChart20Lib.VtChChartType.VtChChartType2dPie)

                strSQL = "exec sp_LoadChartAtt 4"
                LoadChartAtt(Me.Chart4, G_ConString, strSQL, blnRefresh, strDbtype, MSChart20Lib.VtChChartType.VtChChartType2dPie)
            ElseIf strDbtype = "ACCESS" Then
                ' Counts employees per branch. The inner join to branch_master leaves out
                ' employees whose branch_id matches no branch, and trim strips padding from the
                ' branch names used as labels.
                strSQL = "select trim(b.name) as ObjName, count(a.employee_id) as ObjCnt from employees a inner join branch_master b on a.branch_id=b.id group by b.name"
                LoadChartAtt(Me.Chart1, G_ConString, strSQL, blnRefresh, strDbtype, MSChart20Lib.VtChChartType.VtChChartType2dPie)

                ' Builds four rows for today, comparing days by formatting both sides as
                ' dd/MM/yyyy, so a punch at any time today matches. Present counts distinct
                ' punchers who are live (left_date equal to 01-01-1900) and have no approved leave
                ' covering today. Absent counts live employees with no punch today, found where
                ' the right join leaves Punch_RawDate null, also minus approved leave. Example: 10
                ' live staff, 7 punch (none on leave), and 1 of the other 3 has approved leave
                ' today gives Present 7, Absent 2. Leave and On Duty count distinct employees with
                ' approved entries covering today, split on leave_id 1006.
                strSQL = "select 'Present' as objName,count(M.emp_id ) as ObjCnt  from (select distinct emp_id from tran_DeviceAttRec where Format (Punch_RawDate, 'dd/MM/yyyy')= " & _
                      "Format (Date(), 'dd/MM/yyyy') ) as M inner join employees a on (M.emp_id=a.employee_id and cdate(a.left_date) =cdate('01-01-1900'))  " & _
                               "where a.employee_id not in (select employee_id from emp_leave_entry where is_approved='A' and cdate(leave_from)<=  " & _
                                    "cdate(Format (Date(), 'Short Date'))  and  cdate(leave_till)>=cdate(Format (Date(), 'Short Date') )) " & _
                             "Union " & _
                              "select 'Absent' as objName,count(M.employee_id ) as ObjCnt  from " & _
                            "(select a.employee_id,Punch_RawDate from (select distinct emp_id,Punch_RawDate  from tran_DeviceAttRec where Format (Punch_RawDate, 'dd/MM/yyyy')= " & _
                                        "Format (Date(), 'dd/MM/yyyy') ) as M  right join employees a on a.employee_id=M.emp_id where Punch_RawDate is null and cdate(a.left_date) =cdate('01-01-1900')) as M where " & _
                          "M.employee_id not in (select employee_id from emp_leave_entry where is_approved='A' and cdate(leave_from)<=  " & _
                                "cdate(Format (Date(), 'Short Date'))  and  cdate(leave_till)>=cdate(Format (Date(), 'Short Date') ))  " & _
                          "Union  " & _
                           "select  'Leave' as objName, count( M.ObjCnt) as ObjCnt  from  " & _
                          "(select distinct (a.employee_id) as ObjCnt from employees a inner join emp_leave_entry b on a.employee_id=b.employee_id " & _
                          "where leave_id<>1006 and is_approved='A' and cdate(leave_from)<=cdate(Format (Date(), 'Short Date')) and  " & _
                          "cdate(leave_till)>=cdate(Format (Date(), 'Short Date')) ) M " & _
                          "union " & _
                          "select  'On Duty' as objName, count( M.ObjCnt) as ObjCnt  from  " & _
                          "(select distinct (a.employee_id) as ObjCnt from employees a inner join emp_leave_entry b on a.employee_id=b.employee_id " & _
                          "where leave_id=1006 and is_approved='A' and cdate(leave_from)<= cdate(Format (Date(), 'Short Date')) and  " & _
                          "cdate(leave_till)>=cdate(Format (Date(), 'Short Date')) ) M"

                LoadChartAtt(Me.Chart2, G_ConString, strSQL, blnRefresh, strDbtype, MSChart20Lib.VtChChartType.VtChChartType2dPie)

                ' Splits all employees into live and left by whether left_date equals 01-01-1900.
                ' The two labels differ, so UNION never merges the two rows.
                strSQL = "select 'Live Employee' as objName,count(employee_id) as ObjCnt " & _
                          "from employees a where cdate(a.left_date) =cdate('01-01-1900')  " & _
                          " union " & _
                          "select 'Left Employee' as objName,count(employee_id) as ObjCnt " & _
                          "from employees where cdate(left_date)<>cdate('01-01-1900')  "

                LoadChartAtt(Me.Chart3, G_ConString, strSQL, blnRefresh, strDbtype, MSChart20Lib.VtChChartType.VtChChartType2dPie)

                ' Takes today's distinct punchers among live employees with no approved leave
                ' covering today and splits them on the temperature column at 37.5: at or below is
                ' Normal, above is AbNormal. An employee who punched on both sides of 37.5 today
                ' is counted in both rows, and punches with no temperature fall in neither.
                strSQL = "select 'Normal' as objName,count(M.emp_id ) as ObjCnt  from employees a " & _
                        " inner join (select distinct emp_id from tran_DeviceAttRec where Format (Punch_RawDate, 'dd/MM/yyyy')= " & _
                              "Format (Date(), 'dd/MM/yyyy') and temperature <=37.5 )  as M  " & _
                         "on (M.emp_id=a.employee_id and cdate(a.left_date) =cdate('01-01-1900'))  " & _
                     "where a.employee_id not in (select employee_id from emp_leave_entry where is_approved='A' and cdate(leave_from)<=  " & _
                          "cdate(Format (Date(), 'Short Date'))  and  cdate(leave_till)>=cdate(Format (Date(), 'Short Date') )) " & _
                         "union all " & _
                     "select 'AbNormal' as objName,count(M.emp_id ) as ObjCnt  from employees a " & _
                        " inner join (select distinct emp_id from tran_DeviceAttRec where Format (Punch_RawDate, 'dd/MM/yyyy')= " & _
                              "Format (Date(), 'dd/MM/yyyy') and temperature >37.5 ) as M on (M.emp_id=a.employee_id and cdate(a.left_date) =cdate('01-01-1900'))  " & _
                        "where a.employee_id not in (select employee_id from emp_leave_entry where is_approved='A' and cdate(leave_from)<=  " & _
                            "cdate(Format (Date(), 'Short Date'))  and  cdate(leave_till)>=cdate(Format (Date(), 'Short Date') ))"

                LoadChartAtt(Me.Chart4, G_ConString, strSQL, blnRefresh, strDbtype, MSChart20Lib.VtChChartType.VtChChartType2dPie)
            Else
                'OraDb
                strSQL = "select b.name as ObjName, count(a.employee_id) as ObjCnt from employees a inner join branch_master b on a.branch_id=b.id group by b.name"
                ' This is the Oracle headcount per branch. Unlike the Access query, the branch
                ' names are not trimmed.
                LoadChartAtt(Me.Chart1, G_ConString, strSQL, blnRefresh, strDbtype, MSChart20Lib.VtChChartType.VtChChartType2dPie)


                ' Dates are compared at day level through To_Char/To_Date round trips, which drop
                ' the time part. Present counts live employees with any punch today and does not
                ' look at leave. Absent removes both today's punchers and employees with approved
                ' leave covering today. Leave and On Duty count distinct employees with approved
                ' entries covering today, split on leave_id 1006.
                strSQL = "select 'Present' as objName,count(a.employee_id ) as ObjCnt " & _
                           "from employees a where To_Date(To_Char(a.left_date,'DD-MM-YYYY'),'DD-MM-YYYY') =To_Date('01/01/1900','DD-MM-YYYY') " & _
                           "and a.employee_id in (select distinct emp_id from tran_DeviceAttRec where " & _
                           "To_Char(Punch_RawDate,'DD-MM-yyyy') = To_Char(Sysdate,'DD-MM-YYYY')) " & _
                           " union  " & _
                          "select 'Absent' as objName,count(a.employee_id ) as ObjCnt from employees a  " & _
                           "where To_Date(To_Char(left_date,'DD-MM-YYYY'),'DD-MM-YYYY') =To_Date('01/01/1900','DD-MM-YYYY')  " & _
                           "and a.employee_id not in (select distinct emp_id from tran_DeviceAttRec where " & _
                           "To_Char(Punch_RawDate,'DD-MM-YYYY') = To_Char(sysdate,'DD-MM-YYYY'))  " & _
                           "and a.employee_id not in(select employee_id from emp_leave_entry where is_approved='A' and  " & _
                           "To_Date(To_Char(leave_from,'DD-MM-YYYY'),'DD-MM-YYYY')<=To_Date(To_Char(SYSdate,'DD-MM-YYYY'),'DD-MM-YYYY') and  " & _
                           "To_Date(To_Char(leave_till,'DD-MM-YYYY'),'DD-MM-YYYY') >= To_Date(To_Char(sysdate,'DD-MM-YYYY'),'DD-MM-YYYY'))  " & _
                          "union " & _
                          "select 'Leave' as objName, count(distinct a.employee_id) as ObjCnt from employees a " & _
                          "inner join emp_leave_entry b on a.employee_id=b.employee_id where leave_id<>1006 and is_approved='A' and " & _
                           "leave_from<=To_Date(To_Char(sysdate,'dd-MM-YYYY'),'DD-MM-YYYY') and To_Date(To_Char(leave_till,'DD-MM-YYYY'),'DD-MM-YYYY')>=To_Date(To_Char(sysdate,'DD-MM-YYYY'),'DD-MM-YYYY')  " & _
                          "union " & _
                          "select 'On Duty' as objName, count(distinct a.employee_id) as ObjCnt from employees a  " & _
                          "inner join emp_leave_entry b on a.employee_id=b.employee_id where leave_id=1006 and is_approved='A' and " & _
                           "To_Date(To_Char(leave_from,'DD-MM-YYYY'),'DD-MM-YYYY')<=To_Date(To_CHar(sysdate,'DD-MM-YYYY'),'DD-MM-YYYY') and To_Date(To_Char(leave_till,'DD-MM-YYYY'),'DD-MM-YYYY')>=To_Date(To_CHar(sysdate,'DD-MM-YYYY') ,'DD-MM-YYYY')"

                LoadChartAtt(Me.Chart2, G_ConString, strSQL, blnRefresh, strDbtype, MSChart20Lib.VtChChartType.VtChChartType2dPie)

                ' Uses the same live/left split as the Access query. The Oracle branch loads only
                ' Chart1 to Chart3; Chart4 is not loaded here.
                strSQL = "select 'Live Employee' as objName,count(employee_id) as ObjCnt " & _
                            "from employees where To_Date(To_Char(left_date,'DD-MM-YYYY'),'DD-MM-YYYY') =To_Date('01/01/1900','DD-MM-YYYY') union " & _
                           "select 'Left Employee' as objName,count(employee_id) as ObjCnt " & _
                           "from employees  " & _
                            "where To_Date(To_Char(left_date,'DD-MM-YYYY'),'DD-MM-YYYY') <>To_Date('01/01/1900','DD-MM-YYYY')"

                LoadChartAtt(Me.Chart3, G_ConString, strSQL, blnRefresh, strDbtype, MSChart20Lib.VtChChartType.VtChChartType2dPie)
            End If
        Catch ex As Exception
            ' Errors are reported, not rethrown, so the Load handler goes on with menus and rules
            ' even when chart loading fails.
            ShowErrorMessage(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Runs when the control first loads. Order matters here because Fill_Chart, UserAccess and
    ''' BCLCommonMaster all read the strDbtype set at the start.
    ''' </summary>
    Private Sub UserControl_Home_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Dock = DockStyle.Fill

            ' The flags are checked in priority order, so if both blnSqlServer and blnAccess are
            ' true the SQL Server path wins. If neither is true, Oracle is used.
            If blnSqlServer Then
                strDbtype = "SQL"
            ElseIf blnAccess Then
                strDbtype = "ACCESS"
            Else
                strDbtype = "ORACLE"
            End If


            Me.Dock = DockStyle.Fill
            ' On first load, False is passed as the refresh flag to every LoadChartAtt call.
            Fill_Chart(False)

            ' User ID 1 skips this step; every other user gets UserAccess.CreateMenu applied to
            ' this control.
            If intGlobalUserID <> 1 Then
                Dim objUser As New UserAccess(intGlobalUserID, strDbtype)
                objUser.CreateMenu(Me)
            End If


            ' Reads the APP_RULES master through BCLCommonMaster. The Finally disposes it even
            ' when GetMaster throws, and that exception then reaches the outer Catch.
            Dim objMaster As New BCLWeldaRo.BCLCommonMaster(G_ConString, "APP_RULES", strDbtype, 1)
            Try
                Dt_ReportRules = objMaster.GetMaster(0, strDbtype).Tables("Master_info")
            Finally
                If (objMaster IsNot Nothing) Then objMaster.Dispose()
            End Try

            ' Only the value column of the first row is used. It is upper-cased before the
            ' compare, so "yes", "Yes" and "YES" all show pnl_Scheduler.
            If Dt_ReportRules.Rows.Count > 0 Then
                strAutoReportStat = Dt_ReportRules.Rows(0)("value").ToString()

                If strAutoReportStat.ToUpper() = "YES" Then
                    pnl_Scheduler.Visible = True
                Else
                    pnl_Scheduler.Visible = False
                End If
            Else
                ' An empty rules table records "No" and hides the scheduler panel.
                strAutoReportStat = "No"
                pnl_Scheduler.Visible = False
            End If

            ' The import-leave button is made visible only for these two serial numbers. Otherwise
            ' its visibility stays as the designer set it.
            If strSerialNo = "S81352245" Or strSerialNo = "S81352246" Then
                btn_ImportLeave.Visible = True
            End If

        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Gives buttons a flat style with DodgerBlue hover and press colours. The loop walks only
    ''' Me.Controls, the direct children, so buttons nested inside panels are not changed. It reruns
    ''' on every SizeChanged and reapplies the same values.
    ''' </summary>
    Private Sub setFocusColor()
        Try
            For Each ctl As Control In Me.Controls
                If TypeOf ctl Is Button Then
                    Dim btn As Button = DirectCast(ctl, Button)
                    btn.FlatStyle = FlatStyle.Flat
                    btn.FlatAppearance.MouseDownBackColor = Color.DodgerBlue
                    btn.FlatAppearance.MouseOverBackColor = Color.DodgerBlue

                End If
            Next
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Navigation handlers in this file follow the same pattern: this control is disposed, the
    ''' trimmed button caption goes into the shared strBtnName, and myStartupForm opens the target
    ''' screen and, in most handlers, sets the video help key.
    ''' </summary>
    Private Sub btn_ShiftMaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ShiftMaster.Click
        Me.Dispose()

        strBtnName = btn_ShiftMaster.Text.Trim()
        myStartupForm.Shift_Master(sender, e)
        myStartupForm.VideoHelp_Tag("SHIFTMASTER")

    End Sub
    ''' <summary>
    ''' Common_Master_Call takes a key, a heading and a window title; the other simple master
    ''' screens below use the same call shape.
    ''' </summary>
    Private Sub btn_Leave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Leave.Click
        Me.Dispose()
        strBtnName = btn_Leave.Text.Trim()
        myStartupForm.Common_Master_Call("LEAVETYPE", "Leave Category Information", "Leave Category Master")
        myStartupForm.VideoHelp_Tag("LEAVETYPE")
    End Sub
    ''' <summary>
    ''' Unlike most master handlers, this one sets no video help tag; the leave approval and
    ''' nationality handlers do the same.
    ''' </summary>
    Private Sub btn_Qualification_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Qualification.Click
        Me.Dispose()
        strBtnName = btn_Qualification.Text.Trim()
        myStartupForm.Common_Master_Call("QUALIFICATION", "Qualification Information", "Qualification Master")
    End Sub

    ''' <summary>
    ''' Dialog handlers keep this control alive: the form is built with strDbtype and shown modally,
    ''' so the home screen is still there when the dialog closes.
    ''' </summary>
    Private Sub btn_Device_Admin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Device_Admin.Click
        Dim objDevAdmin As New frmDevAdmin(strDbtype)
        objDevAdmin.ShowDialog()
    End Sub
    Private Sub btn_Category_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Category.Click
        Me.Dispose()
        strBtnName = btn_Category.Text.Trim()
        myStartupForm.Common_Master_Call("CATEGORY", "Employee Group Information", "Employee Group Master")
        myStartupForm.VideoHelp_Tag("CATEGORY")
    End Sub
    Private Sub btn_LeaveGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_LeaveGroup.Click
        Me.Dispose()
        strBtnName = btn_LeaveGroup.Text.Trim()
        myStartupForm.Common_Master_Call("LEAVEGROUP", "Leave Group Information", "Leave Group Master")
        myStartupForm.VideoHelp_Tag("LEAVEGROUP")
    End Sub
    Private Sub btn_LeaveApproval_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_LeaveApproval.Click
        Me.Dispose()
        strBtnName = btn_LeaveApproval.Text.Trim()
        myStartupForm.Common_Master_Call("LEAVE_APPROVAL", "Leave Approver Information", "Leave Approver Master")
    End Sub
    Private Sub btn_Holiday_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Holiday.Click
        Me.Dispose()
        strBtnName = btn_Holiday.Text.Trim()
        myStartupForm.Common_Master_Call("HOLIDAYMST", "Holiday Master Information", "Holiday Master")
        myStartupForm.VideoHelp_Tag("HOLIDAYMST")
    End Sub
    Private Sub btn_HolidayGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_HolidayGroup.Click
        Me.Dispose()
        strBtnName = btn_HolidayGroup.Text.Trim()

        myStartupForm.Common_Master_Call("HOLIDAYGROUP", "Holiday Group Information", "Holiday Group")
        myStartupForm.VideoHelp_Tag("HOLIDAYGROUP")
    End Sub
    Private Sub btn_Company_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Company.Click
        Me.Dispose()
        strBtnName = btn_Company.Text.Trim()
        myStartupForm.Common_Master_Call("COMPMST", "Company Information", "Company Master")
        myStartupForm.VideoHelp_Tag("COMPMST")
    End Sub
    Private Sub btn_UserMst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_UserMst.Click
        Me.Dispose()

        strBtnName = btn_UserMst.Text.Trim()
        myStartupForm.Common_Master_Call("USER", "User Login Information", "Login")
        myStartupForm.VideoHelp_Tag("USER")

    End Sub
    Private Sub btn_ImportEmployee_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ImportEmployee.Click
        Dim objEmpImp As New frmImportEmp(strDbtype)
        objEmpImp.ShowDialog()
    End Sub

    ''' <summary>
    ''' The report dialog gets a key, a title, a number and strDbtype. ShowDialog blocks until the
    ''' user closes it.
    ''' </summary>
    Private Sub btnAttendance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAttendance.Click
        Dim objReportCaller As New frm_ReportCallerMonthly("MONTHLY", "Monthly Attendance Report", 6, strDbtype)
        objReportCaller.ShowDialog()
    End Sub

    Private Sub btnPunch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPunch.Click
        Dim objReportCaller As New frm_ReportCaller_Daily("DAILY", "Daily Attendance Report", 0, strDbtype)
        objReportCaller.ShowDialog()
    End Sub

    Private Sub btn_leaveEntry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_leaveEntry.Click
        Me.Dispose()
        strBtnName = btn_leaveEntry.Text.Trim()
        myStartupForm.Common_Master_Call("LEAVE_ENTRY", "Employee Leave Information", "Employee Leave Summary")
        myStartupForm.VideoHelp_Tag("LEAVE_ENTRY")
    End Sub

    Private Sub btnSiftGrp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSiftGrp.Click
        Me.Dispose()
        strBtnName = btnSiftGrp.Text.Trim()
        myStartupForm.Shift_Group(sender, e)
        myStartupForm.VideoHelp_Tag("SHIFTGROUP")
    End Sub

    Private Sub btn_Shift_Roster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Shift_Roster.Click
        Me.Dispose()
        strBtnName = btn_Shift_Roster.Text.Trim()
        myStartupForm.ShiftRoster_Click(sender, e)
        myStartupForm.VideoHelp_Tag("SHIFTROSTER")
    End Sub

    Private Sub btn_Nationality_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Nationality.Click
        Me.Dispose()
        strBtnName = btn_Nationality.Text.Trim()
        myStartupForm.Common_Master_Call("NATIONALITY", "Nationality Information", "Nationality Information")

    End Sub

    Private Sub btnOnDuty_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOnDuty.Click
        Me.Dispose()
        strBtnName = btnOnDuty.Text.Trim()
        myStartupForm.Common_Master_Call("ONDUTY_ENTRY", "Employee On Duty Information", "Employee On Duty Summary")
        myStartupForm.VideoHelp_Tag("ONDUTY_ENTRY")
    End Sub

    Private Sub btn_AttnLogAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_AttnLogAll.Click
        Me.Dispose()
        strBtnName = btn_AttnLogAll.Text.Trim()
        myStartupForm.pnl_Att_Log_Click(sender, e)
        myStartupForm.VideoHelp_Tag("EMP_PUNCH")
    End Sub

    Private Sub btn_DailyAttLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_DailyAttLog.Click
        Me.Dispose()
        strBtnName = btn_DailyAttLog.Text.Trim()
        myStartupForm.DailyattLog(sender, e)
        myStartupForm.VideoHelp_Tag("DATE_PUNCH")
    End Sub

    ''' <summary>
    ''' Unlike the other navigation handlers, this one does not update strBtnName, so it keeps the
    ''' caption of the last button that set it.
    ''' </summary>
    Private Sub btn_MonthlyAttendance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_MonthlyAttendance.Click
        Me.Dispose()
        myStartupForm.MonthlyAttendance(sender, e)
        myStartupForm.VideoHelp_Tag("SALARY_PROCESS")
    End Sub

    Private Sub btn_Salary_Report_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Salary_Report.Click
        Dim objReportCaller As New frm_ReportCaller("SALARY", "Monthly Salary Report", 0, strDbtype)
        objReportCaller.ShowDialog()
    End Sub

    ''' <summary>
    ''' This is an accordion group header. Checking it expands its panel and collapses the others.
    ''' Unchecking it shrinks the panel to the checkbox height plus 6 pixels, so only the header
    ''' shows.
    ''' </summary>
    Private Sub chk_Sundry_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Sundry.CheckedChanged
        ' Created is false until the control's handle exists, so Checked changes made during
        ' initialisation do not resize panels or touch the other boxes.
        If Not Me.Created Then Exit Sub
        Dim parent As Control = DirectCast(sender, Control).Parent
        Dim tmp As CheckBox = DirectCast(sender, CheckBox)
        If (tmp.Checked) Then
            ' Only the fifth flag, for Sundry, is true. Setting the other boxes to False fires
            ' their CheckedChanged handlers, which collapse any panel that was open.
            Uncheked_Control(False, False, False, False, True, False, False, False, False, False, False, False, False, False, False)

            ' AutoSize lets the parent panel grow to fit all of its buttons.
            parent.AutoSize = True
            tmp.Text = "Sundry Master(-)"
        Else
            parent.AutoSize = False
            ' Example: a 17-pixel-high checkbox collapses its panel to 23 pixels.
            parent.Height = chk_Sundry.Height + 6
            tmp.Text = "Sundry Master(+)"
        End If
    End Sub

    ''' <summary>
    ''' Follows the same accordion pattern with the fourth flag set. The "&amp;&amp;" shows a single
    ''' literal ampersand in the caption.
    ''' </summary>
    Private Sub chk_Leave_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Leave.CheckedChanged
        If Not Me.Created Then Exit Sub
        Dim parent As Control = DirectCast(sender, Control).Parent
        Dim tmp As CheckBox = DirectCast(sender, CheckBox)
        If (tmp.Checked) Then
            Uncheked_Control(False, False, False, True, False, False, False, False, False, False, False, False, False, False, False)

            parent.AutoSize = True
            tmp.Text = "Leave && Holiday(-)"
        Else
            parent.AutoSize = False
            parent.Height = chk_Leave.Height + 6
            tmp.Text = "Leave && Holiday(+)"
        End If

    End Sub

    ''' <summary>
    ''' Shift group; only the third flag is true, so every other section closes.
    ''' </summary>
    Private Sub chk_Shift_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Shift.CheckedChanged
        If Not Me.Created Then Exit Sub
        Dim parent As Control = DirectCast(sender, Control).Parent
        Dim tmp As CheckBox = DirectCast(sender, CheckBox)
        If (tmp.Checked) Then
            Uncheked_Control(False, False, True, False, False, False, False, False, False, False, False, False, False, False, False)

            parent.AutoSize = True
            tmp.Text = "Shift Setting(-)"
        Else
            parent.AutoSize = False
            parent.Height = chk_Shift.Height + 6
            tmp.Text = "Shift Setting(+)"
        End If
    End Sub

    ''' <summary>
    ''' Master group; only the second flag is true.
    ''' </summary>
    Private Sub chk_Master_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Master.CheckedChanged
        If Not Me.Created Then Exit Sub
        Dim parent As Control = DirectCast(sender, Control).Parent
        Dim tmp As CheckBox = DirectCast(sender, CheckBox)
        If (tmp.Checked) Then
            Uncheked_Control(False, True, False, False, False, False, False, False, False, False, False, False, False, False, False)
            parent.AutoSize = True
            tmp.Text = "Master(-)"
        Else
            parent.AutoSize = False
            parent.Height = chk_Master.Height + 6
            tmp.Text = "Master(+)"
        End If
    End Sub

    ''' <summary>
    ''' Device group; only the first flag is true.
    ''' </summary>
    Private Sub chk_Device_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Device.CheckedChanged
        If Not Me.Created Then Exit Sub
        Dim parent As Control = DirectCast(sender, Control).Parent
        Dim tmp As CheckBox = DirectCast(sender, CheckBox)
        If (tmp.Checked) Then

            Uncheked_Control(True, False, False, False, False, False, False, False, False, False, False, False, False, False, False)
            parent.AutoSize = True
            tmp.Text = "Device Setting(-)"
        Else
            parent.AutoSize = False
            parent.Height = chk_Device.Height + 6
            tmp.Text = "Device Setting(+)"
        End If
    End Sub

    ''' <summary>
    ''' Transaction group; only the sixth flag is true.
    ''' </summary>
    Private Sub chk_Transaction_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Transaction.CheckedChanged
        If Not Me.Created Then Exit Sub
        Dim parent As Control = DirectCast(sender, Control).Parent
        Dim tmp As CheckBox = DirectCast(sender, CheckBox)
        If (tmp.Checked) Then
            Uncheked_Control(False, False, False, False, False, True, False, False, False, False, False, False, False, False, False)
            parent.AutoSize = True
            tmp.Text = "Transaction(-)"
        Else
            parent.AutoSize = False
            parent.Height = chk_Transaction.Height + 6
            tmp.Text = "Transaction(+)"
        End If
    End Sub

    ''' <summary>
    ''' Report group; only the seventh flag is true.
    ''' </summary>
    Private Sub Chk_Report_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_Report.CheckedChanged
        If Not Me.Created Then Exit Sub
        Dim parent As Control = DirectCast(sender, Control).Parent
        Dim tmp As CheckBox = DirectCast(sender, CheckBox)
        If (tmp.Checked) Then
            Uncheked_Control(False, False, False, False, False, False, True, False, False, False, False, False, False, False, False)
            parent.AutoSize = True
            tmp.Text = "Report(-)"
        Else
            parent.AutoSize = False
            parent.Height = Chk_Report.Height + 6
            tmp.Text = "Report(+)"
        End If
    End Sub

    ''' <summary>
    ''' Utility group; only the eighth flag is true.
    ''' </summary>
    Private Sub chk_Utility_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Utility.CheckedChanged
        If Not Me.Created Then Exit Sub
        Dim parent As Control = DirectCast(sender, Control).Parent
        Dim tmp As CheckBox = DirectCast(sender, CheckBox)
        If (tmp.Checked) Then
            Uncheked_Control(False, False, False, False, False, False, False, True, False, False, False, False, False, False, False)
            parent.AutoSize = True
            tmp.Text = "Utility(-)"
        Else
            parent.AutoSize = False
            parent.Height = chk_Utility.Height + 6
            tmp.Text = "Utility(+)"
        End If
    End Sub

    ''' <summary>
    ''' Assigns all fifteen section checkboxes in one pass, and each caller here passes exactly one
    ''' True so that one section stays open. A CheckBox raises CheckedChanged only when its value
    ''' changes. The caller's own box is already checked and does not re-enter its handler, while
    ''' each box going from True to False runs its collapse branch.
    ''' </summary>
    Private Sub Uncheked_Control(ByVal blnDevice As Boolean, ByVal blnMaster As Boolean, ByVal blnShift As Boolean, ByVal blnLeave As Boolean, ByVal blnSundry As Boolean, ByVal blnTransaction As Boolean, ByVal blnReport As Boolean, ByVal blnUtility As Boolean, ByVal blnSupport As Boolean, ByVal blnMiscReport As Boolean, ByVal blnReportScheduler As Boolean, ByVal blnUser As Boolean, ByVal blnTemplate As Boolean, ByVal blnDbConfig As Boolean, ByVal blnUtility2 As Boolean)
        chk_Device.Checked = blnDevice
        chk_Master.Checked = blnMaster
        chk_Shift.Checked = blnShift
        chk_Leave.Checked = blnLeave
        chk_Sundry.Checked = blnSundry
        chk_Transaction.Checked = blnTransaction
        Chk_Report.Checked = blnReport
        chk_Utility.Checked = blnUtility
        chk_Support.Checked = blnSupport
        chk_OtherReport.Checked = blnMiscReport
        chk_Scheduler.Checked = blnReportScheduler
        chk_UserSetting.Checked = blnUser
        Chk_Template.Checked = blnTemplate
        cbxAppConfig.Checked = blnDbConfig
        chk_Utility2.Checked = blnUtility2
    End Sub

    Private Sub ContextEmpMaster_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ContextEmpMaster.Click
        btn_EmpMaster_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Despite its name, this item forwards to the attendance-log-all handler. It therefore
    ''' disposes this control and navigates exactly as that button does.
    ''' </summary>
    Private Sub ModifyAltMToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ModifyAltMToolStripMenuItem.Click
        btn_AttnLogAll_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Despite its name, this item forwards to the daily attendance log handler.
    ''' </summary>
    Private Sub DeleteAltDToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DeleteAltDToolStripMenuItem.Click
        btn_DailyAttLog_Click(sender, e)
    End Sub

    Private Sub ViewAltVToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        btn_MonthlyAttendance_Click(sender, e)
    End Sub

    ''' <summary>
    ''' The Handles clause binds this handler to ViewAltVToolStripMenuItem. It forwards to the
    ''' monthly attendance handler, the same target as the unbound method above.
    ''' </summary>
    Private Sub ViewAltVToolStripMenuItem_Click_1(ByVal sender As Object, ByVal e As EventArgs) Handles ViewAltVToolStripMenuItem.Click
        btn_MonthlyAttendance_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Reapplies the flat button colours after every resize, including the one caused by setting
    ''' Dock to Fill on load.
    ''' </summary>
    Private Sub UserControl_Home_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        setFocusColor()

    End Sub

    Private Sub btn_EmpInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_EmpInfo.Click
        Dim objReportCaller As New frm_ReportCaller("EMPMST", "Employee Information Report", 0, strDbtype)
        objReportCaller.ShowDialog()
    End Sub

    Private Sub btnLeave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLeave.Click
        Dim objReportCaller As New frmLeaveReportCaller("LEAVE", "Employee Leave Report", 8, strDbtype)
        objReportCaller.ShowDialog()
    End Sub

    Private Sub btnRptOnduty_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRptOnduty.Click
        Dim objReportCaller As New frm_ReportCaller("ODLEAVE", "Employee On-Duty Report", 9, strDbtype)
        objReportCaller.ShowDialog()
    End Sub

    ''' <summary>
    ''' Opens the report dialog modally and sets the SHIFT video help key only after it closes,
    ''' because ShowDialog blocks until then.
    ''' </summary>
    Private Sub btn_Shift_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Shift.Click
        Dim objReportCaller As New frm_ReportCaller("SHIFT", "Employee Scheduler Report", 10, strDbtype)
        objReportCaller.ShowDialog()
        myStartupForm.VideoHelp_Tag("SHIFT")
    End Sub

    ''' <summary>
    ''' The tooltip text is assigned on each hover rather than once at load; repeated calls set the
    ''' same text again.
    ''' </summary>
    Private Sub btn_DailyAttLog_MouseHover(sender As Object, e As EventArgs) Handles btn_DailyAttLog.MouseHover
        tTipHome.SetToolTip(btn_DailyAttLog, "Add Multiple employee manual punch for single date")
    End Sub

    Private Sub btn_AttnLogAll_MouseHover(sender As Object, e As EventArgs) Handles btn_AttnLogAll.MouseHover
        tTipHome.SetToolTip(btn_AttnLogAll, "Add single employee manual punch for selected period")
    End Sub

    Private Sub btn_MonthlyAttendance_MouseHover(sender As Object, e As EventArgs) Handles btn_MonthlyAttendance.MouseHover
        tTipHome.SetToolTip(btn_MonthlyAttendance, "Calculate attendance and salary process for a selected month")
    End Sub

    Private Sub btnMasterReport_Click(sender As Object, e As EventArgs) Handles btnMasterReport.Click
        Dim objReportCaller As New frm_MasterReportCaller("MASTER", "Master Report", 11, strDbtype)
        objReportCaller.ShowDialog()
    End Sub

    ''' <summary>
    ''' strBtnName is set here even though this opens a dialog and keeps the home control alive.
    ''' </summary>
    Private Sub btnEmpRoster_Click(sender As Object, e As EventArgs) Handles btnEmpRoster.Click
        Dim objReportCaller As New frm_RosterAssign(strDbtype)
        strBtnName = btnEmpRoster.Text.Trim()
        objReportCaller.ShowDialog()
    End Sub

    Private Sub btnLic_Click(sender As Object, e As EventArgs) Handles btnLic.Click
        Dim objLicense As New frmRegistration(strDbtype)
        objLicense.ShowDialog()
    End Sub

    Private Sub btnImporttxt_Click(sender As Object, e As EventArgs) Handles btnImporttxt.Click
        Dim objImportTxt As New frmImportTxt(strDbtype)
        objImportTxt.ShowDialog()
    End Sub

    Private Sub btn_Help_Click(sender As System.Object, e As System.EventArgs) Handles btn_Help.Click
        ' Opens DalraBex.chm at the keyword index entry "Introduction", with the parent form as
        ' owner.
        Help.ShowHelp(Me.ParentForm, "DalraBex.chm", HelpNavigator.KeywordIndex, "Introduction")
    End Sub

    ''' <summary>
    ''' Support group; only the ninth flag is true, so it also closes sections whose handlers are
    ''' not in this file.
    ''' </summary>
    Private Sub chk_Support_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Support.CheckedChanged
        If Not Me.Created Then Exit Sub
        Dim parent As Control = DirectCast(sender, Control).Parent
        Dim tmp As CheckBox = DirectCast(sender, CheckBox)
        If (tmp.Checked) Then
            Uncheked_Control(False, False, False, False, False, False, False, False, True, False, False, False, False, False, False)
            parent.AutoSize = True
            tmp.Text = "Support(-)"
        Else
            parent.AutoSize = False
            parent.Height = chk_Support.Height + 6
            tmp.Text = "Support(+)"
        End If
    End Sub
End Class
