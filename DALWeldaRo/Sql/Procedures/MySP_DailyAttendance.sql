-- Daily Attendance reports (GetReport_DataSet caller 3, and caller 2 DAYNINGHTS; table
-- Daily_Attendance): the processed attendance (emp_attendance_tra) of each employee listed in the
-- table named @strEmpID and each day of the period: shift, first and last punch, minutes worked,
-- late, early and overtime minutes, and the day's status. @Cond4 is the report: PRESENT, ABSENT,
-- ONDUTY, LEAVE and WO_H (worked on a weekly off or holiday) keep the days of that status,
-- LATE_ARR, EARLY_ARR, EARLY_DEP, LATE_DEP and OVERTIME the days late, early, staying on or with
-- overtime; any other (DETAIL, SUMMARY, CARDWISE, GSP, DAYNINGHTS...) keeps every day. CARDWISE
-- orders by card number. @Cond5 F gives the punch temperatures in Fahrenheit. @Cond1 to @Cond3
-- (the caller's grouping and filters) leave the rows as they are; the report groups them.
CREATE PROCEDURE MySP_DailyAttendance
    @strEmpID nvarchar(128), @strFrom datetime, @strTo datetime, @Cond1 nvarchar(50) = '', @Cond2 nvarchar(50) = '',
    @Cond3 nvarchar(50) = '', @Cond4 nvarchar(50) = '', @Cond5 nvarchar(20) = ''
AS
BEGIN
    CREATE TABLE #emp (employee_id int)
    EXEC ('INSERT INTO #emp SELECT employee_id FROM ' + @strEmpID)
    SELECT v.[Employee Code], v.[Employee Name], v.Branch, v.Department, v.Designation, v.[Machine No], e.gender AS Gender,
        co.company_nm AS [Company Name], isnull(co.addressL1, '') + ' ' + isnull(co.addressL2, '') AS Comp_Address,
        a.att_month, a.att_month AS Att_Date, a.emp_id, a.card_number, a.dev_id, a.shiftgroup_id, g.name AS Shift_Group,
        a.shift_id, s.name AS shift, a.shift_start, a.shift_end, a.in_time, a.out_time, a.tot_min, a.ot_minute,
        a.shift_late_minute, a.early_dep_minute, a.work_id, a.day_status, a.work_status, a.remarks,
        right('0' + convert(varchar(10), a.tot_min / 60), 2) + ':' + right('0' + convert(varchar(10), a.tot_min % 60), 2) AS tot_hrs,
        (SELECT max(p.Punch_Tag) FROM Tran_DeviceAttRec p WHERE p.Card_Number = a.card_number AND p.Att_PunchRecDate = a.in_time) AS punch_tag,
        (SELECT max(p.Punch_Tag) FROM Tran_DeviceAttRec p WHERE p.Card_Number = a.card_number AND p.Att_PunchRecDate = a.in_time) AS punch_from,
        (SELECT max(p.Aprved_Tag) FROM Tran_DeviceAttRec p WHERE p.Card_Number = a.card_number AND p.Att_PunchRecDate = a.in_time) AS aprved_tag,
        (SELECT max(CASE WHEN upper(left(@Cond5, 1)) = 'F' AND isnumeric(p.temperature) = 1
                THEN ltrim(str(cast(p.temperature AS float) * 9 / 5 + 32, 6, 1)) ELSE p.temperature END)
            FROM Tran_DeviceAttRec p WHERE p.Card_Number = a.card_number AND p.Att_PunchRecDate = a.in_time) AS Temp_in,
        (SELECT max(CASE WHEN upper(left(@Cond5, 1)) = 'F' AND isnumeric(p.temperature) = 1
                THEN ltrim(str(cast(p.temperature AS float) * 9 / 5 + 32, 6, 1)) ELSE p.temperature END)
            FROM Tran_DeviceAttRec p WHERE p.Card_Number = a.card_number AND p.Att_PunchRecDate = a.out_time) AS Temp_out,
        CASE WHEN isnumeric(v.[Employee Code]) = 1 THEN right(replicate('0', 50) + v.[Employee Code], 49) ELSE v.[Employee Code] END AS row_num
    FROM emp_attendance_tra a INNER JOIN #emp x ON x.employee_id = a.emp_id
        INNER JOIN View_Employees v ON v.employee_id = a.emp_id INNER JOIN employees e ON e.employee_id = a.emp_id
        LEFT JOIN company_detail co ON co.id = e.comp_id LEFT JOIN shift_master s ON s.id = a.shift_id
        LEFT JOIN emp_common_master g ON g.id = a.shiftgroup_id
    WHERE a.att_month >= @strFrom AND a.att_month <= @strTo
        AND (@Cond4 = 'PRESENT' AND a.day_status = 'P' OR @Cond4 = 'ABSENT' AND a.day_status = 'A'
            OR @Cond4 = 'ONDUTY' AND a.day_status = 'OD' OR @Cond4 = 'LEAVE' AND a.day_status = 'L'
            OR @Cond4 = 'WO_H' AND a.day_status IN ('WO', 'H') AND a.in_time IS NOT NULL
            OR @Cond4 = 'LATE_ARR' AND a.shift_late_minute > 0 OR @Cond4 = 'EARLY_DEP' AND a.early_dep_minute > 0
            OR @Cond4 = 'EARLY_ARR' AND a.in_time < a.shift_start OR @Cond4 = 'LATE_DEP' AND a.out_time > a.shift_end
            OR @Cond4 = 'OVERTIME' AND a.ot_minute > 0
            OR @Cond4 NOT IN ('PRESENT', 'ABSENT', 'ONDUTY', 'LEAVE', 'WO_H', 'LATE_ARR', 'EARLY_DEP', 'EARLY_ARR', 'LATE_DEP', 'OVERTIME'))
    ORDER BY CASE WHEN @Cond4 = 'CARDWISE' THEN a.card_number ELSE '' END, row_num, a.att_month
END
