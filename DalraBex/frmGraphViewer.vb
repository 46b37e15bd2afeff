''' <summary>
''' Shows a chart built from one query and lets the user switch between pie and bar display. The
''' constructor stores either a raw SQL statement or, for home charts, one of the keywords
''' TODAY_PRESENT, WORKING_STATUS or TEMPERATURE_STATUS, along with the database dialect. Load fills
''' the chart-type combo and, if asked, the company, branch and department filter combos. It then
''' either charts the raw query or has Fill_HomeChart build a dialect-specific query. Filter changes
''' go through Get_Master_Id, which turns the selected names into ids that become extra WHERE
''' conditions. blnFormLoad keeps the combo change handlers quiet while the combos are filled, and
''' the form draws its own border and is dragged by its header panel.
''' </summary>
Public Class frmGraphViewer
    Dim blnFilterReq As Boolean
    Dim blnHome_Chart As Boolean
    Dim blnFormLoad As Boolean
    ''' <summary>
    ''' Either a complete SQL statement or a home-chart keyword, exactly as passed to the
    ''' constructor; it is never changed after construction.
    ''' </summary>
    Dim strQuery As String
    ''' <summary>
    ''' The query that is actually charted. Load and Refresh reset it to strQuery, Fill_HomeChart
    ''' replaces it, and a chart-type change reuses whatever it holds.
    ''' </summary>
    Dim strSqlQeryString As String
    ''' <summary>
    ''' Id of the selected company, branch and department. Get_Master_Id sets each to 0 when no row
    ''' in the cached table matches the combo text.
    ''' </summary>
    Dim intCompany_Id As Integer
    Dim intMaster_Filter1_Id As Integer
    Dim intMaster_Filter2_Id As Integer
    ''' <summary>
    ''' Compared case-insensitively with "SQL" and "ACCESS"; any other value selects the
    ''' To_Char/To_Date/Sysdate query dialect.
    ''' </summary>
    Dim strDbtype As String
    ''' <summary>
    ''' Cached copies of the lookup tables bound to the filter combos. Get_Master_Id searches the
    ''' same tables to map a displayed name back to its id.
    ''' </summary>
    Dim Dt_Comapny As New DataTable, Dt_Master_1 As New DataTable, Dt_Master_2 As New DataTable, Dt_Designation As New DataTable


    Private Sub frmGraphViewer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' Raised before any combo is filled, so the SelectedIndex assignments below make the
            ' change handlers exit early instead of charting a half-built query.
            blnFormLoad = True
            Call Fill_ChartTypeCombo()
            If blnFilterReq = True Then Call Fill_Master_Filter_Combo()
            ' The raw query is copied first so the non-home path below has something to chart;
            ' Fill_HomeChart overwrites it for home charts.
            strSqlQeryString = strQuery
            If blnHome_Chart = True Then
                Call Fill_HomeChart()
            Else
                ' The chart-type combo has just been set to index 0 ("PIE Chart"), so the pie
                ' argument 14 matches what the user sees.
                LoadChartAtt(ChartShow, G_ConString, strSqlQeryString, False, strDbtype, 14)
            End If
            ' The flag is cleared only after the first chart is drawn; from now on, user changes
            ' in any combo trigger a redraw.
            blnFormLoad = False
            AddHandler Me.Paint, AddressOf BorderPaint
            ' Invalidating on every resize makes BorderPaint redraw the rectangle at the new size
            ' instead of leaving old edge pixels behind.
            AddHandler Me.Resize, AddressOf Invalidate
            ddl_Company.DropDownStyle = CustomComboBox.CustomDropDownStyle.DropDownList
            ddl_Master_1.DropDownStyle = CustomComboBox.CustomDropDownStyle.DropDownList
            ddl_Master_2.DropDownStyle = CustomComboBox.CustomDropDownStyle.DropDownList
            ddl_ChartType.DropDownStyle = CustomComboBox.CustomDropDownStyle.DropDownList
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The item text must stay "PIE Chart" and "BAR Chart", because the handlers compare the combo
    ''' text after Trim and ToUpper against "PIE CHART" and "BAR CHART".
    ''' </summary>
    Private Sub Fill_ChartTypeCombo()
        Dim PairsCombo_charttype(1) As MTGCComboBoxItem

        PairsCombo_charttype(0) = New MTGCComboBoxItem("PIE Chart", "", "", "")
        PairsCombo_charttype(1) = New MTGCComboBoxItem("BAR Chart", "", "", "")

        ' Clearing the selection before clearing the items avoids leaving an index that points
        ' past the emptied list.
        ddl_ChartType.SelectedIndex = -1
        ddl_ChartType.Items.Clear()
        ddl_ChartType.LoadingType = CustomComboBox.CaricamentoCombo.DataLoadedFromArray

        ddl_ChartType.Items.AddRange(PairsCombo_charttype)

        ddl_ChartType.SelectedIndex = 0
        If ddl_ChartType.Items.Count > 0 Then
            ddl_ChartType.SelectedIndex = 0
        End If
    End Sub

    Private Sub Fill_HomeChart(Optional ByVal blnRefresh As Boolean = False)
        Try

            ' The ids are refreshed first, so the conditions below reflect the current combo text
            ' rather than an earlier selection.
            Call Get_Master_Id()
            Dim strCondition As String = ""
            ' Index 0 means no filter. Fill_Master_Filter_Combo adds an "All" row with id 0 and
            ' sorts on id, which is expected to put it first. Example: a company at index 2 with
            ' id 5 and a branch at index 0 give strCondition = " and comp_id=5".
            If ddl_Company.SelectedIndex > 0 Then
                strCondition = " and comp_id=" & intCompany_Id.ToString & ""
            End If
            If ddl_Master_1.SelectedIndex > 0 Then
                strCondition = strCondition & " and branch_id=" & intMaster_Filter1_Id.ToString & ""
            End If
            If ddl_Master_2.SelectedIndex > 0 Then
                strCondition = strCondition & " and department_id=" & intMaster_Filter2_Id.ToString & ""
            End If
            ' The same three reports are written once per dialect, because date truncation and
            ' today's date are expressed differently in each.
            If strDbtype.ToUpper = "SQL" Then
                ' Four unioned rows of objName/ObjCnt. Present counts not-left employees with a
                ' punch today. Absent counts not-left employees with no punch and no approved
                ' leave covering today. Leave and On Duty split approved leave covering today by
                ' whether leave_id equals 1006. strCondition follows every branch so each count is
                ' filtered. Style 103 strings drop the time part when comparing days.
                If strQuery.ToUpper = "TODAY_PRESENT" Then
                    strSqlQeryString = "select 'Present' as objName,count(a.employee_id ) as ObjCnt from employees a where convert(varchar(10),a.left_date,103)='01/01/1900' and  a.employee_id in (select distinct emp_id from tran_DeviceAttRec where convert(varchar(10),Punch_RawDate,103) = convert(varchar(10),getdate(),103))  " & strCondition & " union select 'Absent' as objName,count(a.employee_id ) as ObjCnt from employees a where convert(varchar(10),a.left_date,103)='01/01/1900' and a.employee_id not in (select distinct emp_id from tran_DeviceAttRec where convert(varchar(10),Punch_RawDate,103) = convert(varchar(10),getdate(),103)) and a.employee_id not in(select employee_id from emp_leave_entry where is_approved='A' and leave_from<=cast(convert(varchar(10),getdate(),101) as datetime) and  leave_till>=cast(convert(varchar(10),getdate(),101) as datetime)) " & strCondition & " " & _
                    " union select 'Leave' as objName, count(distinct a.employee_id) as ObjCnt from employees a inner join emp_leave_entry b on a.employee_id=b.employee_id where leave_id<>1006 and is_approved='A' and leave_from<=cast(convert(varchar(10),getdate(),101) as datetime) and  leave_till>=cast(convert(varchar(10),getdate(),101) as datetime)  " & strCondition & _
                    "  union select 'On Duty' as objName, count(distinct a.employee_id) as ObjCnt from employees a inner join emp_leave_entry b on a.employee_id=b.employee_id where leave_id=1006 and is_approved='A' and leave_from<=cast(convert(varchar(10),getdate(),101) as datetime) and  leave_till>=cast(convert(varchar(10),getdate(),101) as datetime) " & strCondition & " "

                ElseIf strQuery.ToUpper = "WORKING_STATUS" Then
                    ' Employees whose left_date is 01/01/1900 are counted as live and all others
                    ' as left; the filter is applied to both halves.
                    strSqlQeryString = "select 'Live Employee' as objName,count(employee_id) as ObjCnt from employees a where convert(varchar(10),left_date,103)='01/01/1900'  " & strCondition & " union select 'Left Employee' as objName,count(employee_id) as ObjCnt from employees a where convert(varchar(10),left_date,103)<>'01/01/1900'  " & strCondition & " "
                ElseIf strQuery.ToUpper = "TEMPERATURE_STATUS" Then
                    ' An employee is counted once per side if they have any reading today above
                    ' 37.5 or at or below it. Someone with readings on both sides therefore
                    ' appears in both AbNormal and Normal.
                    strSqlQeryString = "select 'AbNormal' as objName,count(a.employee_id ) as ObjCnt from employees a where convert(varchar(10),a.left_date,103)='01/01/1900' and  a.employee_id in (select distinct emp_id from tran_DeviceAttRec WHERE temperature > '37.5' and CONVERT(VARCHAR(10), att_punchrecdate, 103) = CONVERT(VARCHAR(10), Getdate(), 103)) " & strCondition & _
                                       " UNION select 'Normal' as objName,count(a.employee_id ) as ObjCnt " & _
                                       "from employees a where convert(varchar(10),a.left_date,103)='01/01/1900' and  a.employee_id in (select distinct emp_id from tran_DeviceAttRec WHERE temperature <= '37.5' and CONVERT(VARCHAR(10), att_punchrecdate, 103) = CONVERT(VARCHAR(10), Getdate(), 103)) " & strCondition & ""
                End If

            ElseIf strDbtype.ToUpper = "ACCESS" Then
                ' Builds the same four rows in the Access dialect. Unlike the SQL branch, Present
                ' here also excludes employees on approved leave today. Absent finds employees
                ' with no punch today through a right join where Punch_RawDate is null. Leave and
                ' On Duty count rows of a distinct subquery instead of using count(distinct ...).
                If strQuery.ToUpper = "TODAY_PRESENT" Then
                    strSqlQeryString = "select 'Present' as objName,count(M.emp_id ) as ObjCnt " & _
                                         " from (select distinct emp_id from tran_DeviceAttRec where Format (Punch_RawDate, 'dd/MM/yyyy')= Format (Date(), 'dd/MM/yyyy') ) as M " & _
                                         "inner join employees a on (M.emp_id=a.employee_id and cdate(a.left_date) =cdate('01-01-1900')) " & _
                                         " where a.employee_id not in (select employee_id from emp_leave_entry where is_approved='A' and cdate(leave_from)<= " & _
                                         " cdate(Format (Date(), 'Short Date')) " & _
                                         " and  cdate(leave_till)>=cdate(Format (Date(), 'Short Date') ))  " & strCondition & _
                                         " Union select 'Absent' as objName,count(M.employee_id ) as ObjCnt " & _
                                         " from (select a.employee_id,Punch_RawDate from (select distinct emp_id,Punch_RawDate  from tran_DeviceAttRec where Format (Punch_RawDate, 'dd/MM/yyyy')= Format (Date(), 'dd/MM/yyyy') ) as M  right join employees a on a.employee_id=M.emp_id " & _
                                         "where Punch_RawDate is null and cdate(a.left_date) =cdate('01-01-1900')  " & strCondition & ") as M where M.employee_id not in (select employee_id from emp_leave_entry where is_approved='A' and cdate(leave_from)<= " & _
                                         " cdate(Format (Date(), 'Short Date')) " & _
                                         " and  cdate(leave_till)>=cdate(Format (Date(), 'Short Date') )) " & _
                                         "    Union  select  'Leave' as objName, count( M.ObjCnt) as ObjCnt " & _
                                         " from  (select distinct (a.employee_id) as ObjCnt from employees a inner join emp_leave_entry b on a.employee_id=b.employee_id where leave_id<>1006 and is_approved='A' and cdate(leave_from)<=cdate(Format (Date(), 'Short Date')) and  cdate(leave_till)>=cdate(Format (Date(), 'Short Date'))  " & strCondition & " ) M" & _
                                         " union select  'On Duty' as objName, count( M.ObjCnt) as ObjCnt " & _
                                         " from  (select distinct (a.employee_id) as ObjCnt from employees a inner join emp_leave_entry b on a.employee_id=b.employee_id where leave_id=1006 and is_approved='A' and cdate(leave_from)<= cdate(Format (Date(), 'Short Date')) and  cdate(leave_till)>=cdate(Format (Date(), 'Short Date'))  " & strCondition & ") M"
                ElseIf strQuery.ToUpper = "WORKING_STATUS" Then
                    ' cdate turns the stored left_date and the literal into dates, so the
                    ' comparison does not depend on how either is formatted as text.
                    strSqlQeryString = "select 'Live Employee' as objName,count(employee_id) as ObjCnt from employees a where cdate(a.left_date)=cdate('1900-01-01')  " & strCondition & _
                                       " union select 'Left Employee' as objName,count(employee_id) as ObjCnt from employees a where cdate(a.left_date)<>cdate('1900-01-01')  " & strCondition & " "
                ElseIf strQuery.ToUpper = "TEMPERATURE_STATUS" Then
                    ' In this dialect, Normal comes first and is split on Punch_RawDate rather
                    ' than att_punchrecdate. Employees on approved leave covering today are
                    ' excluded from both rows.
                    strSqlQeryString = "select 'Normal' as objName,count(M.emp_id ) as ObjCnt " & _
                                        " from employees a inner join (select distinct emp_id from tran_DeviceAttRec where Format (Punch_RawDate, 'dd/MM/yyyy')= Format (Date(), 'dd/MM/yyyy') and temperature <=37.5 ) as M  " & _
                                        " on (M.emp_id=a.employee_id and cdate(a.left_date) =cdate('01-01-1900'))  " & _
                                        " where a.employee_id not in (select employee_id from emp_leave_entry where is_approved='A' and cdate(leave_from)<= " & _
                                        " cdate(Format (Date(), 'Short Date')) " & _
                                        " and  cdate(leave_till)>=cdate(Format (Date(), 'Short Date'))) " & strCondition & "" & _
                                        " union select 'AbNormal' as objName,count(M.emp_id ) as ObjCnt " & _
                                        " from employees a  inner join (select distinct emp_id from tran_DeviceAttRec where Format (Punch_RawDate, 'dd/MM/yyyy')= Format (Date(), 'dd/MM/yyyy') and temperature >37.5 ) as M" & _
                                        " on (M.emp_id=a.employee_id and cdate(a.left_date) =cdate('01-01-1900')) " & _
                                        " where a.employee_id not in (select employee_id from emp_leave_entry where is_approved='A' and cdate(leave_from)<= " & _
                                        " cdate(Format (Date(), 'Short Date')) " & _
                                        " and  cdate(leave_till)>=cdate(Format (Date(), 'Short Date') ))" & strCondition & ""

                End If
            Else
                ' Each date is passed through To_Char and back through To_Date with a
                ' day-month-year mask, which strips the time so only calendar days are compared.
                If strQuery.ToUpper = "TODAY_PRESENT" Then
                    strSqlQeryString = "select 'Present' as objName,count(a.employee_id ) as ObjCnt from employees a where To_Date(To_Char(a.left_date,'DD-MM-YYYY'),'DD-MM-YYYY') =To_Date('01/01/1900','DD-MM-YYYY') and a.employee_id in (select distinct emp_id from tran_DeviceAttRec where To_Char(Punch_RawDate,'DD-MM-yyyy') = To_Char(Sysdate,'DD-MM-YYYY')) " & strCondition & _
                           " union  select 'Absent' as objName,count(a.employee_id ) as ObjCnt from employees a  where To_Date(To_Char(left_date,'DD-MM-YYYY'),'DD-MM-YYYY') =To_Date('01/01/1900','DD-MM-YYYY')  and a.employee_id not in (select distinct emp_id from tran_DeviceAttRec where To_Char(Punch_RawDate,'DD-MM-YYYY') = To_Char(sysdate,'DD-MM-YYYY')) " & _
                           " and a.employee_id not in(select employee_id from emp_leave_entry where is_approved='A' and  To_Date(To_Char(leave_from,'DD-MM-YYYY'),'DD-MM-YYYY')<=To_Date(To_Char(SYSdate,'DD-MM-YYYY'),'DD-MM-YYYY') and  To_Date(To_Char(leave_till,'DD-MM-YYYY'),'DD-MM-YYYY') >= To_Date(To_Char(sysdate,'DD-MM-YYYY'),'DD-MM-YYYY')) " & strCondition & _
                           " union select 'Leave' as objName, count(distinct a.employee_id) as ObjCnt from employees a inner join emp_leave_entry b on a.employee_id=b.employee_id where leave_id<>1006 and is_approved='A' and To_Date(To_Char(leave_from,'DD-MM-YYYY'),'DD-MM-YYYY')<=To_Date(To_Char(sysdate,'dd-MM-YYYY'),'DD-MM-YYYY') and To_Date(To_Char(leave_till,'DD-MM-YYYY'),'DD-MM-YYYY')>=To_Date(To_Char(sysdate,'DD-MM-YYYY'),'DD-MM-YYYY') " & strCondition & _
                           " union select 'On Duty' as objName, count(distinct a.employee_id) as ObjCnt from employees a  inner join emp_leave_entry b on a.employee_id=b.employee_id where leave_id=1006 and is_approved='A' and To_Date(To_Char(leave_from,'DD-MM-YYYY'),'DD-MM-YYYY')<=To_Date(To_CHar(sysdate,'DD-MM-YYYY'),'DD-MM-YYYY') and To_Date(To_Char(leave_till,'DD-MM-YYYY'),'DD-MM-YYYY')>=To_Date(To_CHar(sysdate,'DD-MM-YYYY') ,'DD-MM-YYYY') " & strCondition & " "
                ElseIf strQuery.ToUpper = "WORKING_STATUS" Then
                    strSqlQeryString = "select 'Live Employee' as objName,count(employee_id) as ObjCnt from employees where To_Date(To_Char(left_date,'DD-MM-YYYY'),'DD-MM-YYYY') =To_Date('01/01/1900','DD-MM-YYYY') " & strCondition & " union select 'Left Employee' as objName,count(employee_id) as ObjCnt from employees  where To_Date(To_Char(left_date,'DD-MM-YYYY'),'DD-MM-YYYY') <>To_Date('01/01/1900','DD-MM-YYYY')" & strCondition & " "
                ElseIf strQuery.ToUpper = "TEMPERATURE_STATUS" Then
                    ' Same split as the SQL branch, with 37.5 compared as a number rather than as
                    ' a quoted string.
                    strSqlQeryString = "select 'AbNormal' as objName,count(a.employee_id ) as ObjCnt from employees a where To_Date(To_Char(a.left_date,'DD-MM-YYYY'),'DD-MM-YYYY') =To_Date('01/01/1900','DD-MM-YYYY') and a.employee_id in (select distinct emp_id from tran_DeviceAttRec where temperature > 37.5 and To_Char(att_punchrecdate,'DD-MM-YYYY') = To_Char(Sysdate,'DD-MM-YYYY')) " & strCondition & _
                           " union select 'Normal' as objName,count(a.employee_id ) as ObjCnt from employees a where To_Date(To_Char(a.left_date,'DD-MM-YYYY'),'DD-MM-YYYY') =To_Date('01/01/1900','DD-MM-YYYY') and a.employee_id in (select distinct emp_id from tran_DeviceAttRec where temperature <= 37.5 and To_Char(att_punchrecdate,'DD-MM-YYYY') = To_Char(Sysdate,'DD-MM-YYYY')) " & strCondition & " "
                End If
            End If

            ' If the combo text matches neither label, no chart call is made and the previous
            ' chart stays on screen.
            If ddl_ChartType.Text.Trim.ToUpper = "PIE CHART" Then
                LoadChartAtt(ChartShow, G_ConString, strSqlQeryString, False, strDbtype, 14)
            ElseIf ddl_ChartType.Text.Trim.ToUpper = "BAR CHART" Then
                LoadChartAtt(ChartShow, G_ConString, strSqlQeryString, False, strDbtype, 0)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Turns each filter combo's displayed text into an id by selecting from the matching cached
    ''' table. Apostrophes are replaced with spaces so the filter expression's quotes stay balanced;
    ''' a name that contains an apostrophe then finds no row and its id becomes 0.
    ''' </summary>
    Private Sub Get_Master_Id()
        Try
            Dim drFiltered() As DataRow
            ' An empty combo text leaves the previous id as it was instead of resetting it.
            If ddl_Master_1.Text.Length > 0 Then
                drFiltered = Dt_Master_1.Select("name='" & ddl_Master_1.Text.Trim.Replace("'", " ") & "'")
                If drFiltered.Length > 0 Then
                    ' If several rows share a name, the first row returned by Select supplies the
                    ' id.
                    intMaster_Filter1_Id = drFiltered(0).Item("id")
                Else
                    intMaster_Filter1_Id = 0
                End If
            End If

            If ddl_Master_2.Text.Length > 0 Then
                drFiltered = Dt_Master_2.Select("name='" & ddl_Master_2.Text.Trim.Replace("'", " ") & "'")
                If drFiltered.Length > 0 Then
                    intMaster_Filter2_Id = drFiltered(0).Item("id")
                Else
                    intMaster_Filter2_Id = 0
                End If
            End If

            If ddl_Company.Text.Length > 0 Then
                ' Companies are matched on company_nm, while branch and department rows are
                ' matched on name.
                drFiltered = Dt_Comapny.Select("company_nm='" & ddl_Company.Text.Trim.Replace("'", " ") & "'")
                If drFiltered.Length > 0 Then
                    intCompany_Id = drFiltered(0).Item("id")
                Else
                    intCompany_Id = 0
                End If
            End If

        Catch ex As Exception
            Call ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the filter controls and loads the company, branch and department tables. It adds an
    ''' "All" row with id 0 to each, sorts each on id, and binds each to its combo with index 0
    ''' selected. It runs only from Load while blnFormLoad is true, so these selections do not
    ''' trigger a redraw.
    ''' </summary>
    Private Sub Fill_Master_Filter_Combo()
        Try

            lbl_Maste_1.Visible = True
            ddl_Master_1.Visible = True
            lbl_Master_2.Visible = True
            ddl_Master_2.Visible = True

            lbl_Company.Visible = True
            ddl_Company.Visible = True
            Dt_Comapny = New DataTable
            ' The Using block disposes the master loader as soon as the table has been taken from
            ' its result.
            Using objComapny As New BCLWeldaRo.BCLCommonMaster(G_ConString, "COMPMST", strDbtype, intGlobalUserID)
                Dt_Comapny = objComapny.GetMaster(Nothing, strDbtype).Tables("Master_info")
            End Using
            Dim dr_Comp As DataRow
            dr_Comp = Dt_Comapny.NewRow
            ' Id 0 is the value Fill_HomeChart never adds to a condition, because it only filters
            ' when the selected index is above 0.
            dr_Comp.Item("id") = 0
            dr_Comp.Item("Company_nm") = "All"
            Dt_Comapny.Rows.Add(dr_Comp)

            ' Sorting on id right after adding the "All" row keeps the combo order consistent with
            ' the index-0-means-all rule in Fill_HomeChart.
            SortTable(Dt_Comapny, "id")

            ddl_Company.SelectedIndex = -1
            ddl_Company.Items.Clear()
            ddl_Company.LoadingType = CustomComboBox.CaricamentoCombo.DataLoadedFromSQL
            ' The combo shows company_nm and carries id alongside it.
            ddl_Company.SourceDataString = New String() {"company_nm", "id"}
            ddl_Company.SourceDataTable = Dt_Comapny

            If ddl_Company.Items.Count > 0 Then
                ddl_Company.SelectedIndex = 0
            End If


            ' The branch table follows the same pattern as the company table: reload, add "All",
            ' sort, then bind.
            Dt_Master_1 = New DataTable
            Using objMaster As New BCLWeldaRo.BCLCommonMaster(G_ConString, "BRANCH", strDbtype, intGlobalUserID)
                Dt_Master_1 = objMaster.GetMaster(Nothing, strDbtype).Tables("Master_info")
            End Using
            Dim dr As DataRow
            dr = Dt_Master_1.NewRow
            dr.Item("id") = 0
            dr.Item("name") = "All"
            Dt_Master_1.Rows.Add(dr)

            SortTable(Dt_Master_1, "id")

            ddl_Master_1.SelectedIndex = -1
            ddl_Master_1.Items.Clear()
            ddl_Master_1.LoadingType = CustomComboBox.CaricamentoCombo.DataLoadedFromSQL
            ddl_Master_1.SourceDataString = New String() {"name", "id"}
            ddl_Master_1.SourceDataTable = Dt_Master_1
            If ddl_Master_1.Items.Count > 1 Then
                ddl_Master_1.SelectedIndex = 0
            End If


            ' The department table is bound the same way, with name as its only source column.
            Dt_Master_2 = New DataTable
            Using objMaster As New BCLWeldaRo.BCLCommonMaster(G_ConString, "DEPARTMENT", strDbtype, intGlobalUserID)
                Dt_Master_2 = objMaster.GetMaster(Nothing, strDbtype).Tables("Master_info")
            End Using
            Dim dr2 As DataRow
            dr2 = Dt_Master_2.NewRow
            dr2.Item("id") = 0
            dr2.Item("name") = "All"
            Dt_Master_2.Rows.Add(dr2)
            SortTable(Dt_Master_2, "id")

            ddl_Master_2.SelectedIndex = -1
            ddl_Master_2.Items.Clear()
            ddl_Master_2.LoadingType = CustomComboBox.CaricamentoCombo.DataLoadedFromSQL
            ddl_Master_2.SourceDataString = New String() {"name"}
            ddl_Master_2.SourceDataTable = Dt_Master_2
            If ddl_Master_2.Items.Count > 0 Then
                ddl_Master_2.SelectedIndex = 0
            End If

            Using objDesignation As New BCLWeldaRo.BCLCommonMaster(G_ConString, "DESIGNATION", strDbtype, intGlobalUserID)
                Dt_Designation = objDesignation.GetMaster(Nothing, strDbtype).Tables("Master_info")
            End Using


        Catch ex As Exception
            Call ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' These Win32 imports and constants are used by pnl_Header_MouseDown to let the borderless
    ''' form be dragged.
    ''' </summary>
    Public Declare Function ReleaseCapture Lib "user32.dll" () As Boolean
    Public Declare Function SendMessage Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    Public Const WM_NCLBUTTONDOWN As Integer = 161
    Public Const HT_CAPTION As Integer = 2
    Private deltaScrollTotal As Integer
    ''' <summary>
    ''' Handles only the form's own Paint event, checked by comparing names. The rectangle is one
    ''' pixel smaller than the form so the right and bottom edges fall inside the drawable area.
    ''' </summary>
    Private Sub BorderPaint(ByVal sender As Object, ByVal e As PaintEventArgs)
        'This will draw a border on the specified object raising the paint event
        Dim ctrl As Control = sender
        Dim g As Graphics = e.Graphics
        If ctrl.Name = Me.Name Then
            Using borderPen As New Pen(Color.Blue)
                g.DrawRectangle(borderPen, New Rectangle(0, 0, Me.Width - 1, Me.Height - 1))
            End Using
        End If
        GC.Collect()
    End Sub


    ''' <summary>
    ''' Hooked to Resize in Load; it repaints the whole form so the border follows the new size.
    ''' </summary>
    Private Sub Invalidate(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MyBase.Invalidate()
    End Sub

    ''' <summary>
    ''' Releasing the mouse capture and then sending WM_NCLBUTTONDOWN with HT_CAPTION makes Windows
    ''' treat the press as a click on a title bar. Dragging the header panel then moves the form.
    ''' </summary>
    Private Sub pnl_Header_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnl_Header.MouseDown
        ReleaseCapture()
        SendMessage(Handle, WM_NCLBUTTONDOWN, HT_CAPTION, 0)
    End Sub

    ''' <summary>
    ''' The fields are set before InitializeComponent, so they are ready by the time Load runs.
    ''' blnCallFromHome tells Load to treat strSqlQuery as a home-chart keyword rather than as SQL.
    ''' If the filter is not required, the filter panel is hidden and its combos are never filled.
    ''' </summary>
    Public Sub New(ByVal strSqlQuery As String, Optional ByVal strFormHeader As String = "Chart Viewer", Optional ByVal blnFilter_CompanyRequired As Boolean = False, Optional ByVal blnCallFromHome As Boolean = False, Optional ByVal strDatabasebType As String = "SQL")

        strQuery = strSqlQuery
        blnFilterReq = blnFilter_CompanyRequired
        blnHome_Chart = blnCallFromHome
        strDbtype = strDatabasebType
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        lbl_Header.Text = strFormHeader
        ' Refresh forces the new header text to be drawn at once rather than at the next paint.
        lbl_Header.Refresh()
        If blnFilterReq = False Then
            pnlCompFilter.Visible = False
        End If
    End Sub

    Private Sub btn_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Exit.Click
        ' Dispose runs straight after Close, releasing the form's resources as soon as the button
        ' is used.
        Close() : Dispose()
    End Sub


    ''' <summary>
    ''' Each filter change rebuilds the home-chart query with the new conditions and redraws it in
    ''' the currently selected chart type.
    ''' </summary>
    Private Sub ddl_Company_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ddl_Company.SelectedIndexChanged
        If blnFormLoad = True Then Exit Sub
        Call Fill_HomeChart(True)
    End Sub

    Private Sub ddl_Master_1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ddl_Master_1.SelectedIndexChanged
        If blnFormLoad = True Then Exit Sub
        Call Fill_HomeChart(True)
    End Sub

    Private Sub ddl_Master_2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ddl_Master_2.SelectedIndexChanged
        If blnFormLoad = True Then Exit Sub
        Call Fill_HomeChart(True)
    End Sub

    ''' <summary>
    ''' Redraws the current strSqlQeryString without rebuilding it, so any filters already applied
    ''' stay in effect when switching between pie and bar.
    ''' </summary>
    Private Sub ddl_ChartType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ddl_ChartType.SelectedIndexChanged

        If blnFormLoad = True Then Exit Sub

        If ddl_ChartType.Text.Trim.ToUpper = "PIE CHART" Then
            LoadChartAtt(ChartShow, G_ConString, strSqlQeryString, False, strDbtype, 14)
        ElseIf ddl_ChartType.Text.Trim.ToUpper = "BAR CHART" Then
            LoadChartAtt(ChartShow, G_ConString, strSqlQeryString, False, strDbtype, 0)
        End If
    End Sub

    ''' <summary>
    ''' Starts again from the constructor's query. For home charts, Fill_HomeChart rebuilds it with
    ''' the current filters; otherwise the raw query is charted in the selected type.
    ''' </summary>
    Private Sub btn_Refresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Refresh.Click
        strSqlQeryString = strQuery
        If blnHome_Chart = True Then
            Call Fill_HomeChart(True)
        Else
            If ddl_ChartType.Text.Trim.ToUpper = "PIE CHART" Then
                LoadChartAtt(ChartShow, G_ConString, strSqlQeryString, False, strDbtype, 14)
            ElseIf ddl_ChartType.Text.Trim.ToUpper = "BAR CHART" Then
                LoadChartAtt(ChartShow, G_ConString, strSqlQeryString, False, strDbtype, 0)
            End If
        End If
    End Sub
End Class
