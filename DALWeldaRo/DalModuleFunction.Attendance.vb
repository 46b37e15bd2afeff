Imports System.Data.OleDb

''' <summary>The Access twin of the attendance procedure ATTENDANCE_PROCESS_ALL (Sql/Procedures).</summary>
Partial Public Module DalModuleFunction

    ''' <summary>
    ''' Does for an Access database what ATTENDANCE_PROCESS_ALL does on SQL Server: the attendance
    ''' of each day of dtFrom to dtTo of the employees listed in table strEmpTable (all when empty),
    ''' written to emp_attendance_tra and the totals to emp_working_tra. Returns the rows written.
    ''' </summary>
    Public Function ATTENDANCE_PROCESS_ALL(ByVal strConstring As String, ByVal strEmpTable As String, ByVal dtFrom As Date, ByVal dtTo As Date, Optional ByVal intParam As Integer = 0) As DataTable
        dtFrom = dtFrom.Date : dtTo = dtTo.Date
        Using cn As New OleDbConnection(strConstring)
            cn.Open()
            Dim read = Function(strSql As String, values() As Object) As DataTable
                           Dim dt As New DataTable
                           Using cmd As New OleDbCommand(strSql, cn)
                               For Each v As Object In values
                                   cmd.Parameters.AddWithValue("?", v).OleDbType = If(TypeOf v Is Date, OleDbType.Date, OleDbType.Integer)
                               Next
                               Using da As New OleDbDataAdapter(cmd)
                                   da.Fill(dt)
                               End Using
                           End Using
                           Return dt
                       End Function
            Dim dtEmp As DataTable = read("select * from employees" & If(String.IsNullOrEmpty(strEmpTable), "", " where employee_id in (select employee_id from [" & strEmpTable & "])"), {})
            Dim dtShift As DataTable = read("select * from shift_master", {})
            Dim dtGroup As DataTable = read("select id,first_weekly_off,second_weekly_off from category_master_tra", {})
            Dim dtHoliday As DataTable = read("select grp_id,holiday_date from holiday_master where holiday_date between ? and ?", {dtFrom, dtTo})
            Dim dtLeave As DataTable = read("select employee_id,leave_id,leave_from,leave_till from emp_leave_entry where (is_approved is null or is_approved='A') and leave_till>=? and leave_from<=?", {dtFrom, dtTo})
            Dim dtSched As DataTable = read("select employee_id,month_date,shift_id from emp_shift_schedule where month_date between ? and ?", {dtFrom, dtTo})
            Dim dtPunch As DataTable = read("select Card_Number,Att_PunchRecDate,Dev_Id from Tran_DeviceAttRec where Att_PunchRecDate between ? and ? order by Att_PunchRecDate", {dtFrom.AddDays(-1), dtTo.AddDays(2)})

            Dim dtAtt As New DataTable("Attendance_info")
            For Each strCol As String In {"att_month:Date", "emp_id:Int32", "card_number:String", "shiftgroup_id:Int32", "shift_id:Int32", "shift_start:Date", "shift_end:Date", "in_time:Date", "out_time:Date", "dev_id:String", "punch_count:Int32", "tot_min:Int32", "ot_minute:Int32", "shift_late_minute:Int32", "early_dep_minute:Int32", "work_id:Int32", "day_status:String", "work_status:String", "remarks:String"}
                dtAtt.Columns.Add(strCol.Split(":"c)(0), Type.GetType("System." & strCol.Split(":"c)(1).Replace("Date", "DateTime")))
            Next
            Dim nul = Function(o As Object) If(IsDBNull(o), Nothing, o)
            For Each e As DataRow In dtEmp.Rows
                Dim intEmp As Integer = CInt(e("employee_id"))
                Dim strCard As String = e("card_no").ToString
                Dim d As Date = dtFrom
                Do While d <= dtTo
                    Dim dd As Date = d
                    d = d.AddDays(1)
                    If Not IsDBNull(e("join_date")) AndAlso CDate(e("join_date")) > dd Then Continue Do
                    If Not IsDBNull(e("left_date")) AndAlso CDate(e("left_date")) >= #1/2/1900# AndAlso CDate(e("left_date")) < dd Then Continue Do
                    Dim r As DataRow = dtAtt.NewRow
                    r("att_month") = dd : r("emp_id") = intEmp : r("card_number") = e("card_no") : r("shiftgroup_id") = e("shiftgroup_id")
                    Dim sched() As DataRow = dtSched.Select("employee_id=" & intEmp).Where(Function(s) CDate(s("month_date")).Date = dd).ToArray
                    Dim objSched As Object = If(sched.Length > 0, sched(0)("shift_id"), DBNull.Value)
                    r("shift_id") = If(IsDBNull(objSched), e("shift_id"), objSched)
                    Dim strDay As String = dd.DayOfWeek.ToString
                    Dim blnWeekOff As Boolean = (Not IsDBNull(objSched) AndAlso CInt(objSched) = 101) OrElse (IsDBNull(objSched) AndAlso Not IsDBNull(e("category_id")) AndAlso
                        dtGroup.Select("id=" & CInt(e("category_id"))).Any(Function(g) g("first_weekly_off").ToString = strDay Or g("second_weekly_off").ToString = strDay))
                    Dim blnHoliday As Boolean = (Not IsDBNull(objSched) AndAlso CInt(objSched) = 102) OrElse (Not IsDBNull(e("holiday_group")) AndAlso
                        dtHoliday.Select("grp_id=" & CInt(e("holiday_group"))).Any(Function(h) CDate(h("holiday_date")).Date = dd))
                    Dim leaves() As DataRow = dtLeave.Select("employee_id=" & intEmp).Where(Function(l) CDate(l("leave_from")) <= dd And CDate(l("leave_till")) >= dd).ToArray
                    ' The shift's times on that day and the window of its punches.
                    Dim dtStart, dtEnd As Date?, intExpected As Integer?
                    Dim sm() As DataRow = If(IsDBNull(r("shift_id")), {}, dtShift.Select("id=" & CInt(r("shift_id")) & " and id not in (101,102)"))
                    If sm.Length > 0 AndAlso Not IsDBNull(sm(0)("shift_start")) AndAlso Not IsDBNull(sm(0)("shift_end")) Then
                        dtStart = dd.Add(CDate(sm(0)("shift_start")).TimeOfDay) : dtEnd = dd.Add(CDate(sm(0)("shift_end")).TimeOfDay)
                        If dtEnd <= dtStart Then dtEnd = dtEnd.Value.AddDays(1)
                        intExpected = If(Val(nul(sm(0)("expected_minute"))) > 0, CInt(sm(0)("expected_minute")), If(Val(nul(sm(0)("shift_minute"))) > 0, CInt(sm(0)("shift_minute")), CInt((dtEnd.Value - dtStart.Value).TotalMinutes)))
                        r("shift_start") = dtStart : r("shift_end") = dtEnd
                    End If
                    Dim dtWinFrom As Date = dd, dtWinTill As Date = dd.AddDays(1)
                    If dtEnd.HasValue AndAlso dtEnd.Value >= dd.AddDays(1) Then dtWinFrom = dtStart.Value.AddHours(-4) : dtWinTill = dtEnd.Value.AddHours(4)
                    Dim punches() As DataRow = dtPunch.Rows.Cast(Of DataRow).Where(Function(p) p("Card_Number").ToString = strCard And CDate(p("Att_PunchRecDate")) >= dtWinFrom And CDate(p("Att_PunchRecDate")) < dtWinTill).ToArray
                    r("punch_count") = punches.Length
                    Dim intTot As Integer = 0
                    If punches.Length > 0 Then
                        Dim dtIn As Date = CDate(punches(0)("Att_PunchRecDate")), dtOut As Date = CDate(punches(punches.Length - 1)("Att_PunchRecDate"))
                        r("in_time") = dtIn : r("dev_id") = punches(0)("Dev_Id")
                        If punches.Length > 1 Then r("out_time") = dtOut : intTot = CInt(Math.Floor((dtOut - dtIn).TotalMinutes))
                        If Not blnWeekOff And Not blnHoliday And dtStart.HasValue Then
                            If dtIn > dtStart.Value Then r("shift_late_minute") = CInt(Math.Floor((dtIn - dtStart.Value).TotalMinutes))
                            If punches.Length > 1 AndAlso dtOut < dtEnd.Value Then r("early_dep_minute") = CInt(Math.Floor((dtEnd.Value - dtOut).TotalMinutes))
                        End If
                    End If
                    r("tot_min") = intTot
                    If IsDBNull(r("shift_late_minute")) Then r("shift_late_minute") = 0
                    If IsDBNull(r("early_dep_minute")) Then r("early_dep_minute") = 0
                    Dim blnOt As Boolean = e("ot_alwd").ToString.Trim.ToUpper <> "NO" And intTot > 0
                    r("ot_minute") = If(Not blnOt, 0, If(blnWeekOff Or blnHoliday, intTot, If(intExpected.HasValue AndAlso intTot > intExpected.Value, intTot - intExpected.GetValueOrDefault, 0)))
                    Dim intLeave As Object = If(leaves.Length > 0, leaves.Max(Function(l) CInt(l("leave_id"))), Nothing)
                    Dim strStatus As String = If(blnHoliday, "H", If(blnWeekOff, "WO", If(punches.Length > 0, "P", If(intLeave Is Nothing, "A", If(CInt(intLeave) = 1006, "OD", "L")))))
                    r("day_status") = strStatus
                    r("work_status") = New Dictionary(Of String, String) From {{"H", "Holiday"}, {"WO", "Weekly Off"}, {"P", "Present"}, {"OD", "On Duty"}, {"L", "Leave"}, {"A", "Absent"}}(strStatus)
                    r("work_id") = New Dictionary(Of String, Object) From {{"H", 102}, {"WO", 101}, {"P", 1005}, {"OD", 1006}, {"L", intLeave}, {"A", 1004}}(strStatus)
                    If punches.Length = 1 Then r("remarks") = "Miss Punch"
                    dtAtt.Rows.Add(r)
                Loop
            Next

            ' The period's rows replace what was stored for these employees.
            Using tran As OleDbTransaction = cn.BeginTransaction()
                Dim exec = Sub(strSql As String, values() As Object)
                               Using cmd As New OleDbCommand(strSql, cn, tran)
                                   For Each v As Object In values
                                       Dim p As OleDbParameter = cmd.Parameters.AddWithValue("?", If(v, DBNull.Value))
                                       If TypeOf v Is Date Then p.OleDbType = OleDbType.Date
                                   Next
                                   cmd.ExecuteNonQuery()
                               End Using
                           End Sub
                For Each e As DataRow In dtEmp.Rows
                    Dim rows() As DataRow = dtAtt.Select("emp_id=" & CInt(e("employee_id")))
                    exec("delete from emp_attendance_tra where emp_id=? and att_month between ? and ?", {CInt(e("employee_id")), dtFrom, dtTo})
                    exec("delete from emp_working_tra where employee_id=? and month_date=?", {CInt(e("employee_id")), dtFrom})
                    For Each r As DataRow In rows
                        exec("insert into emp_attendance_tra (" & String.Join(",", dtAtt.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName)) & ") values (" & String.Join(",", dtAtt.Columns.Cast(Of DataColumn).Select(Function(c) "?")) & ")", r.ItemArray)
                    Next
                    If rows.Length = 0 Then Continue For
                    Dim count = Function(strStatus As String) rows.Count(Function(x) x("day_status").ToString = strStatus)
                    exec("insert into emp_working_tra (employee_id,month_date,tot_present,tot_absent,tot_leave,tot_holiday,tot_weeklyoff,total_od,tot_att_days) values (?,?,?,?,?,?,?,?,?)",
                         {CInt(e("employee_id")), dtFrom, count("P"), count("A"), count("L"), count("H"), count("WO"), count("OD"), rows.Length - count("A")})
                Next
                tran.Commit()
            End Using
            Return dtAtt
        End Using
    End Function

    ''' <summary>
    ''' The Access twin of EMP_WRK_DATA: code, card, name, shift hours and hours worked (hh:mm) of
    ''' the employees listed in table strEmpTable who worked less than intParam minutes over dtFrom
    ''' to dtTo.
    ''' </summary>
    Public Function EMP_WRK_DATA(ByVal strConstring As String, ByVal strEmpTable As String, ByVal dtFrom As Date, ByVal dtTo As Date, Optional ByVal intParam As Integer = 0) As DataTable
        Dim dtSum As New DataTable
        Using cn As New OleDbConnection(strConstring)
            Using cmd As New OleDbCommand("select e.employee_code,e.card_no,e.employee_fname & ' ' & e.employee_lname as employee_name,sum(iif(a.day_status='P',datediff('n',a.shift_start,a.shift_end),0)) as shift_min,sum(a.tot_min) as work_min from emp_attendance_tra a inner join employees e on e.employee_id=a.emp_id where a.att_month between ? and ?" &
                                          If(String.IsNullOrEmpty(strEmpTable), "", " and a.emp_id in (select employee_id from [" & strEmpTable & "])") &
                                          " group by e.employee_code,e.card_no,e.employee_fname,e.employee_lname having sum(a.tot_min)<? order by e.employee_code", cn)
                cmd.Parameters.AddWithValue("?", dtFrom.Date).OleDbType = OleDbType.Date
                cmd.Parameters.AddWithValue("?", dtTo.Date).OleDbType = OleDbType.Date
                cmd.Parameters.AddWithValue("?", intParam)
                Using da As New OleDbDataAdapter(cmd)
                    da.Fill(dtSum)
                End Using
            End Using
        End Using
        Dim hours = Function(o As Object) If(IsDBNull(o), "00:00", (CInt(o) \ 60).ToString("00") & ":" & (CInt(o) Mod 60).ToString("00"))
        Dim dtWork As New DataTable("Attendance_info")
        For Each strCol As String In {"Emp Code", "Card No", "Emp Name", "Shift Hrs", "Work Hrs"}
            dtWork.Columns.Add(strCol)
        Next
        For Each r As DataRow In dtSum.Rows
            dtWork.Rows.Add(r("employee_code"), r("card_no"), r("employee_name"), hours(r("shift_min")), hours(r("work_min")))
        Next
        Return dtWork
    End Function

End Module
