-- Monthly detailed lunch summary (GetReport_DataSet caller 3, MONTHLY_DETAILED_LUNCH_SUMMARY; layout
-- Rpt_daily_summary): for each employee listed in the table named @strEmpID, the totals of the
-- period: days present, absent and holiday, days with a single punch (MIS_PUNCH), the minutes short
-- of and beyond the shift's minutes on present days, and the minutes worked less the lunch break
-- (the time between the first punch after the day's first and the next one before the last).
-- @Cond1 to @Cond5 (the caller's grouping, filters and report) leave the rows as they are.
CREATE PROCEDURE Mysp_dailyattendance_shift_Summary
    @strEmpID nvarchar(128), @strFrom datetime, @strTo datetime, @Cond1 nvarchar(50) = '', @Cond2 nvarchar(50) = '',
    @Cond3 nvarchar(50) = '', @Cond4 nvarchar(50) = '', @Cond5 nvarchar(50) = ''
AS
BEGIN
    CREATE TABLE #emp (employee_id int)
    EXEC ('INSERT INTO #emp SELECT employee_id FROM ' + @strEmpID)
    CREATE TABLE #day (emp_id int, day_status nvarchar(5), punch_count int, card_number nvarchar(50), in_time datetime,
        out_time datetime, tot_min int, shift_minute int, lunch_in datetime, lunch_out datetime)
    INSERT INTO #day (emp_id, day_status, punch_count, card_number, in_time, out_time, tot_min, shift_minute)
    SELECT a.emp_id, a.day_status, a.punch_count, a.card_number, a.in_time, a.out_time, a.tot_min,
        CASE WHEN a.day_status = 'P' THEN isnull(s.shift_minute, datediff(minute, a.shift_start, a.shift_end)) END
    FROM emp_attendance_tra a INNER JOIN #emp x ON x.employee_id = a.emp_id LEFT JOIN shift_master s ON s.id = a.shift_id
    WHERE a.att_month >= @strFrom AND a.att_month <= @strTo
    UPDATE #day SET lunch_in = (SELECT min(p.Att_PunchRecDate) FROM Tran_DeviceAttRec p
        WHERE p.Card_Number = #day.card_number AND p.Att_PunchRecDate > #day.in_time AND p.Att_PunchRecDate < #day.out_time)
    UPDATE #day SET lunch_out = (SELECT min(p.Att_PunchRecDate) FROM Tran_DeviceAttRec p
        WHERE p.Card_Number = #day.card_number AND p.Att_PunchRecDate > #day.lunch_in AND p.Att_PunchRecDate < #day.out_time)
    SELECT co.company_nm AS [Company Name], v.[Employee Code], v.[Employee Name], v.Branch, v.Department, v.[Machine No],
        t.emp_id, t.tot_present, t.tot_absent, t.tot_holiday, t.MIS_PUNCH, t.Short_total, t.EXCESS_TOTAL, t.total_actual_hour,
        CASE WHEN isnumeric(v.[Employee Code]) = 1 THEN right(replicate('0', 50) + v.[Employee Code], 49) ELSE v.[Employee Code] END AS row_num
    FROM (SELECT emp_id, sum(CASE WHEN day_status = 'P' THEN 1 ELSE 0 END) AS tot_present,
            sum(CASE WHEN day_status = 'A' THEN 1 ELSE 0 END) AS tot_absent, sum(CASE WHEN day_status = 'H' THEN 1 ELSE 0 END) AS tot_holiday,
            sum(CASE WHEN punch_count = 1 THEN 1 ELSE 0 END) AS MIS_PUNCH,
            sum(CASE WHEN tot_min < shift_minute THEN shift_minute - tot_min ELSE 0 END) AS Short_total,
            sum(CASE WHEN tot_min > shift_minute THEN tot_min - shift_minute ELSE 0 END) AS EXCESS_TOTAL,
            sum(tot_min - isnull(datediff(minute, lunch_in, lunch_out), 0)) AS total_actual_hour
          FROM #day GROUP BY emp_id) t
        INNER JOIN View_Employees v ON v.employee_id = t.emp_id INNER JOIN employees e ON e.employee_id = t.emp_id
        LEFT JOIN company_detail co ON co.id = e.comp_id
    ORDER BY row_num
END
