-- Monthly detailed lunch report (GetReport_DataSet caller 3, MONTHLY_DETAILED_LUNCH; table
-- Monthly_Lunch): the processed attendance of each employee listed in the table named @strEmpID on
-- each day of the period with the lunch break: LUNCH_IN is the first punch after the day's first
-- and LUNCH_OUT the next one before the last, ACTUAL_BREAK the minutes between them,
-- Actual_working_less the minutes worked less the break, SHORT_DAY the minutes short of the
-- shift's minutes and EXECC_TIME those beyond; each row carries the employee's totals over the
-- period. @Cond1 to @Cond5 (the caller's grouping, filters and report) leave the rows as they are.
CREATE PROCEDURE Mysp_dailyattendance_shift_lunch
    @strEmpID nvarchar(128), @strFrom datetime, @strTo datetime, @Cond1 nvarchar(50) = '', @Cond2 nvarchar(50) = '',
    @Cond3 nvarchar(50) = '', @Cond4 nvarchar(50) = '', @Cond5 nvarchar(50) = ''
AS
BEGIN
    CREATE TABLE #emp (employee_id int)
    EXEC ('INSERT INTO #emp SELECT employee_id FROM ' + @strEmpID)
    CREATE TABLE #day (emp_id int, att_month datetime, card_number nvarchar(50), in_time datetime, out_time datetime,
        tot_min int, shift_minute int, lunch_in datetime, lunch_out datetime, break_min int, short_min int, excess_min int)
    INSERT INTO #day (emp_id, att_month, card_number, in_time, out_time, tot_min, shift_minute)
    SELECT a.emp_id, a.att_month, a.card_number, a.in_time, a.out_time, a.tot_min,
        CASE WHEN a.day_status = 'P' THEN isnull(s.shift_minute, datediff(minute, a.shift_start, a.shift_end)) END
    FROM emp_attendance_tra a INNER JOIN #emp x ON x.employee_id = a.emp_id LEFT JOIN shift_master s ON s.id = a.shift_id
    WHERE a.att_month >= @strFrom AND a.att_month <= @strTo
    UPDATE #day SET lunch_in = (SELECT min(p.Att_PunchRecDate) FROM Tran_DeviceAttRec p
        WHERE p.Card_Number = #day.card_number AND p.Att_PunchRecDate > #day.in_time AND p.Att_PunchRecDate < #day.out_time)
    UPDATE #day SET lunch_out = (SELECT min(p.Att_PunchRecDate) FROM Tran_DeviceAttRec p
        WHERE p.Card_Number = #day.card_number AND p.Att_PunchRecDate > #day.lunch_in AND p.Att_PunchRecDate < #day.out_time)
    UPDATE #day SET break_min = isnull(datediff(minute, lunch_in, lunch_out), 0),
        short_min = CASE WHEN tot_min < shift_minute THEN shift_minute - tot_min ELSE 0 END,
        excess_min = CASE WHEN tot_min > shift_minute THEN tot_min - shift_minute ELSE 0 END
    SELECT co.company_nm AS [Company Name], v.[Employee Code], v.[Employee Name], v.Branch, v.Department, v.[Machine No],
        a.att_month, a.emp_id, a.card_number, a.in_time, a.out_time, a.dev_id, a.shiftgroup_id, a.shift_id, a.tot_min,
        a.ot_minute, right('0' + convert(varchar(10), a.tot_min / 60), 2) + ':' + right('0' + convert(varchar(10), a.tot_min % 60), 2) AS tot_hrs,
        a.shift_late_minute, a.early_dep_minute, a.work_id, a.day_status, s.name AS shift, a.shift_start, a.shift_end,
        s.shift_minute, a.work_status, g.name AS Shift_Group, a.remarks,
        convert(varchar(5), d.lunch_in, 108) AS LUNCH_IN, convert(varchar(5), d.lunch_out, 108) AS LUNCH_OUT,
        d.break_min AS ACTUAL_BREAK, d.tot_min - d.break_min AS Actual_working_less, d.short_min AS SHORT_DAY, d.excess_min AS EXECC_TIME,
        sum(CASE WHEN a.day_status = 'P' THEN 1 ELSE 0 END) OVER (PARTITION BY a.emp_id) AS tot_present,
        sum(CASE WHEN a.day_status = 'A' THEN 1 ELSE 0 END) OVER (PARTITION BY a.emp_id) AS tot_absent,
        sum(CASE WHEN a.day_status = 'H' THEN 1 ELSE 0 END) OVER (PARTITION BY a.emp_id) AS tot_holiday,
        sum(CASE WHEN a.punch_count = 1 THEN 1 ELSE 0 END) OVER (PARTITION BY a.emp_id) AS MIS_PUNCH,
        sum(d.short_min) OVER (PARTITION BY a.emp_id) AS Short_total, sum(d.excess_min) OVER (PARTITION BY a.emp_id) AS EXCESS_TOTAL,
        sum(d.tot_min - d.break_min) OVER (PARTITION BY a.emp_id) AS total_actual_hour,
        CASE WHEN isnumeric(v.[Employee Code]) = 1 THEN right(replicate('0', 50) + v.[Employee Code], 49) ELSE v.[Employee Code] END AS row_num
    FROM #day d INNER JOIN emp_attendance_tra a ON a.emp_id = d.emp_id AND a.att_month = d.att_month
        INNER JOIN View_Employees v ON v.employee_id = a.emp_id INNER JOIN employees e ON e.employee_id = a.emp_id
        LEFT JOIN company_detail co ON co.id = e.comp_id LEFT JOIN shift_master s ON s.id = a.shift_id
        LEFT JOIN emp_common_master g ON g.id = a.shiftgroup_id
    ORDER BY row_num, a.att_month
END
