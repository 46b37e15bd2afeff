-- Processes the punches of a pay period into the attendance of the employees listed in the table
-- named @emp_table (column employee_id; every employee when it is empty): one row a day in
-- emp_attendance_tra and the period's totals in emp_working_tra (month_date = the period's first
-- day). Each day gets the employee's shift (the shift schedule's, else the employee's own), the
-- first and last punch in the shift's window (the calendar day; for a shift ending after midnight,
-- four hours before its start to four hours after its end), the minutes worked between them, the
-- minutes late and early against the shift, the overtime beyond the shift's expected minutes
-- (every minute worked on a weekly off or holiday; none when ot_alwd is No), and its status:
-- holiday, weekly off, present, on duty, leave or absent. Returns the rows it wrote.
CREATE PROCEDURE ATTENDANCE_PROCESS_ALL
    @emp_table nvarchar(200), @from_date datetime, @till_date datetime, @param int = 0
AS
BEGIN
    SET NOCOUNT ON
    DECLARE @d datetime
    SET @from_date = CAST(CONVERT(varchar(10), @from_date, 120) AS datetime)
    SET @till_date = CAST(CONVERT(varchar(10), @till_date, 120) AS datetime)

    CREATE TABLE #emp (employee_id int)
    IF ISNULL(@emp_table, '') = ''
        INSERT INTO #emp (employee_id) SELECT employee_id FROM employees
    ELSE
        EXEC ('INSERT INTO #emp (employee_id) SELECT DISTINCT employee_id FROM ' + @emp_table)

    CREATE TABLE #day (att_date datetime)
    SET @d = @from_date
    WHILE @d <= @till_date
    BEGIN
        INSERT INTO #day (att_date) VALUES (@d)
        SET @d = DATEADD(day, 1, @d)
    END

    CREATE TABLE #att (
        att_month datetime, emp_id int, card_number nvarchar(50), shiftgroup_id int, shift_id int, sched_shift int,
        ot_alwd int, week_off int, holiday int, leave_id int, shift_start datetime, shift_end datetime, expected int,
        win_from datetime, win_till datetime, in_time datetime, out_time datetime, dev_id nvarchar(50), punch_count int,
        tot_min int, ot_minute int, shift_late_minute int, early_dep_minute int, work_id int, day_status nvarchar(5),
        work_status nvarchar(30), remarks nvarchar(200))

    -- Days from joining to leaving (a left date of 1900 or none: still working).
    INSERT INTO #att (att_month, emp_id, card_number, shiftgroup_id, shift_id, sched_shift, ot_alwd, week_off, holiday)
    SELECT d.att_date, e.employee_id, e.card_no, e.shift_groupid, ISNULL(s.shift_id, e.shift_id), s.shift_id,
           CASE WHEN UPPER(ISNULL(e.ot_alwd, '')) = 'NO' THEN 0 ELSE 1 END, 0, 0
    FROM #emp x
    INNER JOIN employees e ON e.employee_id = x.employee_id
    CROSS JOIN #day d
    LEFT JOIN emp_shift_schedule s ON s.employee_id = e.employee_id AND s.month_date = d.att_date
    WHERE (e.join_date IS NULL OR e.join_date <= d.att_date)
      AND (e.left_date IS NULL OR e.left_date < '19000102' OR e.left_date >= d.att_date)

    -- Weekly off: shift 101 in the schedule or, without a schedule, a weekly off of the employee's group.
    UPDATE a SET week_off = 1 FROM #att a
    WHERE a.sched_shift = 101
       OR (a.sched_shift IS NULL AND EXISTS (SELECT 1 FROM employees e INNER JOIN category_master_tra c ON c.id = e.category_id
            WHERE e.employee_id = a.emp_id AND (c.first_weekly_off = DATENAME(weekday, a.att_month) OR c.second_weekly_off = DATENAME(weekday, a.att_month))))
    -- Holiday: shift 102 in the schedule or a holiday of the employee's holiday group.
    UPDATE a SET holiday = 1 FROM #att a
    WHERE a.sched_shift = 102
       OR EXISTS (SELECT 1 FROM employees e INNER JOIN holiday_master h ON h.grp_id = e.holiday_group
            WHERE e.employee_id = a.emp_id AND h.holiday_date = a.att_month)
    -- Approved leave (leave 1006 is on duty).
    UPDATE a SET leave_id = (SELECT MAX(l.leave_id) FROM emp_leave_entry l WHERE l.employee_id = a.emp_id
            AND ISNULL(l.is_approved, 'A') = 'A' AND l.leave_from <= a.att_month AND l.leave_till >= a.att_month)
    FROM #att a

    -- The shift's times on that day; a shift ending at or before its start ends the next day.
    UPDATE a SET
        shift_start = DATEADD(minute, DATEPART(hour, m.shift_start) * 60 + DATEPART(minute, m.shift_start), a.att_month),
        shift_end = DATEADD(minute, DATEPART(hour, m.shift_end) * 60 + DATEPART(minute, m.shift_end), a.att_month),
        expected = ISNULL(NULLIF(m.expected_minute, 0), m.shift_minute)
    FROM #att a INNER JOIN shift_master m ON m.id = a.shift_id
    WHERE m.id NOT IN (101, 102) AND m.shift_start IS NOT NULL AND m.shift_end IS NOT NULL
    UPDATE #att SET shift_end = DATEADD(day, 1, shift_end) WHERE shift_end <= shift_start
    UPDATE #att SET expected = DATEDIFF(minute, shift_start, shift_end) WHERE shift_start IS NOT NULL AND ISNULL(expected, 0) = 0

    UPDATE #att SET win_from = att_month, win_till = DATEADD(day, 1, att_month)
    UPDATE #att SET win_from = DATEADD(hour, -4, shift_start), win_till = DATEADD(hour, 4, shift_end)
    WHERE shift_start IS NOT NULL AND shift_end >= DATEADD(day, 1, att_month)
    -- The previous day's out-punch (the last of two or more in its window) does not count for this day.
    UPDATE a SET win_from = p.win_till FROM #att a INNER JOIN #att p ON p.emp_id = a.emp_id AND p.att_month = DATEADD(day, -1, a.att_month)
    WHERE p.win_till > a.win_from AND (SELECT COUNT(*) FROM Tran_DeviceAttRec q
          WHERE q.Card_Number = a.card_number AND q.Att_PunchRecDate >= p.win_from AND q.Att_PunchRecDate < p.win_till) > 1

    -- First and last punch of the window.
    UPDATE a SET
        in_time = (SELECT MIN(p.Att_PunchRecDate) FROM Tran_DeviceAttRec p
                   WHERE p.Card_Number = a.card_number AND p.Att_PunchRecDate >= a.win_from AND p.Att_PunchRecDate < a.win_till),
        out_time = (SELECT MAX(p.Att_PunchRecDate) FROM Tran_DeviceAttRec p
                   WHERE p.Card_Number = a.card_number AND p.Att_PunchRecDate >= a.win_from AND p.Att_PunchRecDate < a.win_till),
        punch_count = (SELECT COUNT(*) FROM Tran_DeviceAttRec p
                   WHERE p.Card_Number = a.card_number AND p.Att_PunchRecDate >= a.win_from AND p.Att_PunchRecDate < a.win_till)
    FROM #att a
    UPDATE a SET dev_id = (SELECT MAX(p.Dev_Id) FROM Tran_DeviceAttRec p WHERE p.Card_Number = a.card_number AND p.Att_PunchRecDate = a.in_time)
    FROM #att a WHERE a.in_time IS NOT NULL
    UPDATE #att SET out_time = NULL WHERE punch_count < 2

    -- Minutes worked, late, early and overtime.
    UPDATE #att SET tot_min = ISNULL(DATEDIFF(minute, in_time, out_time), 0), shift_late_minute = 0, early_dep_minute = 0, ot_minute = 0
    UPDATE #att SET shift_late_minute = DATEDIFF(minute, shift_start, in_time)
    WHERE in_time > shift_start AND week_off = 0 AND holiday = 0
    UPDATE #att SET early_dep_minute = DATEDIFF(minute, out_time, shift_end)
    WHERE out_time < shift_end AND week_off = 0 AND holiday = 0
    UPDATE #att SET ot_minute = CASE WHEN week_off = 1 OR holiday = 1 THEN tot_min
                                     WHEN expected IS NOT NULL AND tot_min > expected THEN tot_min - expected ELSE 0 END
    WHERE ot_alwd = 1 AND tot_min > 0

    -- The day's status.
    UPDATE #att SET day_status = CASE WHEN holiday = 1 THEN 'H' WHEN week_off = 1 THEN 'WO' WHEN punch_count > 0 THEN 'P'
                                      WHEN leave_id = 1006 THEN 'OD' WHEN leave_id IS NOT NULL THEN 'L' ELSE 'A' END
    UPDATE #att SET
        work_status = CASE day_status WHEN 'H' THEN 'Holiday' WHEN 'WO' THEN 'Weekly Off' WHEN 'P' THEN 'Present'
                                      WHEN 'OD' THEN 'On Duty' WHEN 'L' THEN 'Leave' ELSE 'Absent' END,
        work_id = CASE day_status WHEN 'H' THEN 102 WHEN 'WO' THEN 101 WHEN 'P' THEN 1005 WHEN 'OD' THEN 1006
                                  WHEN 'L' THEN leave_id ELSE 1004 END,
        remarks = CASE WHEN punch_count = 1 THEN 'Miss Punch' ELSE NULL END

    DELETE FROM emp_attendance_tra
    WHERE att_month >= @from_date AND att_month <= @till_date AND emp_id IN (SELECT employee_id FROM #emp)
    INSERT INTO emp_attendance_tra (att_month, emp_id, card_number, shiftgroup_id, shift_id, shift_start, shift_end, in_time,
        out_time, dev_id, punch_count, tot_min, ot_minute, shift_late_minute, early_dep_minute, work_id, day_status, work_status, remarks)
    SELECT att_month, emp_id, card_number, shiftgroup_id, shift_id, shift_start, shift_end, in_time, out_time, dev_id,
        punch_count, tot_min, ot_minute, shift_late_minute, early_dep_minute, work_id, day_status, work_status, remarks
    FROM #att

    DELETE FROM emp_working_tra WHERE month_date = @from_date AND employee_id IN (SELECT employee_id FROM #emp)
    INSERT INTO emp_working_tra (employee_id, month_date, tot_present, tot_absent, tot_leave, tot_holiday, tot_weeklyoff, total_od, tot_att_days)
    SELECT emp_id, @from_date,
        SUM(CASE WHEN day_status = 'P' THEN 1 ELSE 0 END), SUM(CASE WHEN day_status = 'A' THEN 1 ELSE 0 END),
        SUM(CASE WHEN day_status = 'L' THEN 1 ELSE 0 END), SUM(CASE WHEN day_status = 'H' THEN 1 ELSE 0 END),
        SUM(CASE WHEN day_status = 'WO' THEN 1 ELSE 0 END), SUM(CASE WHEN day_status = 'OD' THEN 1 ELSE 0 END),
        SUM(CASE WHEN day_status = 'A' THEN 0 ELSE 1 END)
    FROM #att GROUP BY emp_id

    SELECT a.att_month, a.emp_id, a.card_number, a.shiftgroup_id, a.shift_id, a.shift_start, a.shift_end, a.in_time, a.out_time,
        a.dev_id, a.punch_count, a.tot_min, a.ot_minute, a.shift_late_minute, a.early_dep_minute, a.work_id, a.day_status,
        a.work_status, a.remarks
    FROM emp_attendance_tra a
    WHERE a.att_month >= @from_date AND a.att_month <= @till_date AND a.emp_id IN (SELECT employee_id FROM #emp)
    ORDER BY a.emp_id, a.att_month
END
