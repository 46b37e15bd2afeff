-- Timing registers (GetReport_DataSet caller 6; table Salary_Report): the processed attendance of
-- each employee listed in the table named @strEmpID on each day of the period, one row a day and
-- field (Field_Name, Field_Value). @Cond1 is the register: EARLY_ARR the minutes arrived before the
-- shift, LATE_ARR those late, EARLY_DEP those left early, LATE_DEP those stayed after the shift,
-- OVERTIME the overtime hours (hh:mm), ABSENT an A on the days absent; INDIVIDUAL the first and
-- last punch, hours worked and status. Each row carries the employee's totals over the period:
-- days present, absent, on leave, holiday, weekly off, on duty and attended, overtime minutes
-- (tot_ot) and hours (total_ot), minutes worked (tot_minute) and their hh:mm (tot_hour).
-- IRREGULAR gives instead one row an employee (layout Irregular_Dubai) with the days late
-- (total_late_arr), left early (total_early_dep) and absent (total_absent).
CREATE PROCEDURE MySP_PerformanceReg_Timing
    @strEmpID nvarchar(128), @strFrom datetime, @strTo datetime, @Cond1 nvarchar(50)
AS
BEGIN
    CREATE TABLE #emp (employee_id int)
    EXEC ('INSERT INTO #emp SELECT employee_id FROM ' + @strEmpID)
    IF @Cond1 = 'IRREGULAR'
    BEGIN
        SELECT v.[Employee Code] AS Employee_Code, v.[Employee Name], v.Designation, v.Department, v.Branch, t.employee_id,
            t.total_late_arr, t.total_early_dep, t.total_absent,
            CASE WHEN isnumeric(v.[Employee Code]) = 1 THEN right(replicate('0', 50) + v.[Employee Code], 49) ELSE v.[Employee Code] END AS row_num
        FROM (SELECT a.emp_id AS employee_id, sum(CASE WHEN a.shift_late_minute > 0 THEN 1 ELSE 0 END) AS total_late_arr,
                sum(CASE WHEN a.early_dep_minute > 0 THEN 1 ELSE 0 END) AS total_early_dep,
                sum(CASE WHEN a.day_status = 'A' THEN 1 ELSE 0 END) AS total_absent
              FROM emp_attendance_tra a INNER JOIN #emp x ON x.employee_id = a.emp_id
              WHERE a.att_month >= @strFrom AND a.att_month <= @strTo GROUP BY a.emp_id) t
            INNER JOIN View_Employees v ON v.employee_id = t.employee_id
        ORDER BY row_num
        RETURN
    END
    SELECT a.att_month AS month_date, a.emp_id AS employee_id, a.day_status, f.sno, f.Field_Name,
        CASE f.Field_Name
            WHEN 'Early Arrival' THEN CASE WHEN a.in_time < a.shift_start THEN convert(varchar(10), datediff(minute, a.in_time, a.shift_start)) END
            WHEN 'Late Arrival' THEN CASE WHEN a.shift_late_minute > 0 THEN convert(varchar(10), a.shift_late_minute) END
            WHEN 'Early Departure' THEN CASE WHEN a.early_dep_minute > 0 THEN convert(varchar(10), a.early_dep_minute) END
            WHEN 'Late Departure' THEN CASE WHEN a.out_time > a.shift_end THEN convert(varchar(10), datediff(minute, a.shift_end, a.out_time)) END
            WHEN 'Over Time' THEN CASE WHEN a.ot_minute > 0 THEN right('0' + convert(varchar(10), a.ot_minute / 60), 2) + ':' + right('0' + convert(varchar(10), a.ot_minute % 60), 2) END
            WHEN 'Absent' THEN CASE WHEN a.day_status = 'A' THEN 'A' END
            WHEN 'In' THEN convert(varchar(5), a.in_time, 108)
            WHEN 'Out' THEN convert(varchar(5), a.out_time, 108)
            WHEN 'Work Hrs' THEN CASE WHEN a.tot_min > 0 THEN right('0' + convert(varchar(10), a.tot_min / 60), 2) + ':' + right('0' + convert(varchar(10), a.tot_min % 60), 2) END
            WHEN 'Status' THEN a.day_status
        END AS Field_Value,
        a.tot_present, a.tot_absent, a.tot_leave, a.tot_holiday, a.tot_weeklyoff, a.total_od, a.tot_att_days,
        a.tot_ot, cast(round(a.tot_ot / 60.0, 2) AS decimal(10, 2)) AS total_ot, a.tot_minute,
        cast(a.tot_minute / 60 AS varchar(10)) + ':' + right('0' + cast(a.tot_minute % 60 AS varchar(2)), 2) AS tot_hour,
        v.[Employee Code], v.[Employee Code] AS employee_code, v.[Employee Name], v.Branch, v.Department, v.Designation,
        v.[Machine No], v.Branch AS VBranch, v.Department AS VDepartment, v.Designation AS VDesignation,
        v.[Machine No] AS [VMachine No], v.[Card No] AS card_no, v.[Father Name] AS father_name,
        co.company_nm AS [Company Name], isnull(co.addressL1, '') + ' ' + isnull(co.addressL2, '') AS Comp_Address,
        CASE WHEN isnumeric(v.[Employee Code]) = 1 THEN right(replicate('0', 50) + v.[Employee Code], 49) ELSE v.[Employee Code] END AS row_num
    FROM (SELECT t.*, sum(CASE WHEN t.day_status = 'P' THEN 1 ELSE 0 END) OVER (PARTITION BY t.emp_id) AS tot_present,
            sum(CASE WHEN t.day_status = 'A' THEN 1 ELSE 0 END) OVER (PARTITION BY t.emp_id) AS tot_absent,
            sum(CASE WHEN t.day_status = 'L' THEN 1 ELSE 0 END) OVER (PARTITION BY t.emp_id) AS tot_leave,
            sum(CASE WHEN t.day_status = 'H' THEN 1 ELSE 0 END) OVER (PARTITION BY t.emp_id) AS tot_holiday,
            sum(CASE WHEN t.day_status = 'WO' THEN 1 ELSE 0 END) OVER (PARTITION BY t.emp_id) AS tot_weeklyoff,
            sum(CASE WHEN t.day_status = 'OD' THEN 1 ELSE 0 END) OVER (PARTITION BY t.emp_id) AS total_od,
            sum(CASE WHEN t.day_status = 'A' THEN 0 ELSE 1 END) OVER (PARTITION BY t.emp_id) AS tot_att_days,
            sum(isnull(t.ot_minute, 0)) OVER (PARTITION BY t.emp_id) AS tot_ot,
            sum(isnull(t.tot_min, 0)) OVER (PARTITION BY t.emp_id) AS tot_minute
          FROM emp_attendance_tra t INNER JOIN #emp x ON x.employee_id = t.emp_id
          WHERE t.att_month >= @strFrom AND t.att_month <= @strTo) a
        CROSS JOIN (SELECT 'EARLY_ARR' AS mode, 1 AS sno, 'Early Arrival' AS Field_Name
            UNION ALL SELECT 'LATE_ARR', 1, 'Late Arrival' UNION ALL SELECT 'EARLY_DEP', 1, 'Early Departure'
            UNION ALL SELECT 'LATE_DEP', 1, 'Late Departure' UNION ALL SELECT 'OVERTIME', 1, 'Over Time'
            UNION ALL SELECT 'ABSENT', 1, 'Absent' UNION ALL SELECT 'INDIVIDUAL', 1, 'In' UNION ALL SELECT 'INDIVIDUAL', 2, 'Out'
            UNION ALL SELECT 'INDIVIDUAL', 3, 'Work Hrs' UNION ALL SELECT 'INDIVIDUAL', 4, 'Status') f
        INNER JOIN View_Employees v ON v.employee_id = a.emp_id INNER JOIN employees e ON e.employee_id = a.emp_id
        LEFT JOIN company_detail co ON co.id = e.comp_id
    WHERE f.mode = @Cond1
    ORDER BY row_num, a.att_month, f.sno
END
