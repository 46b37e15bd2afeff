-- Timing summaries (GetReport_DataSet caller 6; tables Dt_Summery and Dt_Late_Overstay): from the
-- processed attendance of the employees listed in the table named @strEmpID over the period, one row
-- an employee. @Cond1 names what No_Days counts and day_status sums in hours: EARLY_DEP_SUMM the days
-- left early, OVERTIME_SUMM the days with overtime, EARLY_ARR_SUMM the days arrived before the shift,
-- LATE_OVERSTAY and TOTAL_LOSS the days late. Every row also carries the days and hours left early
-- (EarlyDep_Days, Early_Hour), stayed after the shift (LateDep_Days, OverStay = ExcessHour) and the
-- hours lost late and early together (total_loss).
CREATE PROCEDURE MySP_PerformanceReg_TimingSummery
    @strEmpID nvarchar(128), @strFrom datetime, @strTo datetime, @Cond1 nvarchar(50)
AS
BEGIN
    CREATE TABLE #emp (employee_id int)
    EXEC ('INSERT INTO #emp SELECT employee_id FROM ' + @strEmpID)
    CREATE TABLE #day (emp_id int, late_min int, early_min int, early_arr_min int, stay_min int, ot_min int)
    INSERT INTO #day (emp_id, late_min, early_min, early_arr_min, stay_min, ot_min)
    SELECT a.emp_id, isnull(a.shift_late_minute, 0), isnull(a.early_dep_minute, 0),
        CASE WHEN a.in_time < a.shift_start THEN datediff(minute, a.in_time, a.shift_start) ELSE 0 END,
        CASE WHEN a.out_time > a.shift_end THEN datediff(minute, a.shift_end, a.out_time) ELSE 0 END, isnull(a.ot_minute, 0)
    FROM emp_attendance_tra a INNER JOIN #emp x ON x.employee_id = a.emp_id
    WHERE a.att_month >= @strFrom AND a.att_month <= @strTo
    SELECT t.emp_id AS employee_id, 1 AS sno,
        CASE @Cond1 WHEN 'EARLY_DEP_SUMM' THEN 'Early Departure' WHEN 'OVERTIME_SUMM' THEN 'Over Time'
            WHEN 'EARLY_ARR_SUMM' THEN 'Early Arrival' ELSE 'Late Arrival' END AS alwname,
        CASE @Cond1 WHEN 'EARLY_DEP_SUMM' THEN t.early_days WHEN 'OVERTIME_SUMM' THEN t.ot_days
            WHEN 'EARLY_ARR_SUMM' THEN t.early_arr_days ELSE t.late_days END AS No_Days,
        cast(round(CASE @Cond1 WHEN 'EARLY_DEP_SUMM' THEN t.early_min WHEN 'OVERTIME_SUMM' THEN t.ot_min
            WHEN 'EARLY_ARR_SUMM' THEN t.early_arr_min ELSE t.late_min END / 60.0, 2) AS decimal(10, 2)) AS day_status,
        t.early_days AS EarlyDep_Days, cast(round(t.early_min / 60.0, 2) AS decimal(10, 2)) AS Early_Hour,
        t.stay_days AS LateDep_Days, cast(round(t.stay_min / 60.0, 2) AS decimal(10, 2)) AS OverStay,
        cast(round(t.stay_min / 60.0, 2) AS decimal(10, 2)) AS ExcessHour,
        cast(round((t.late_min + t.early_min) / 60.0, 2) AS decimal(10, 2)) AS total_loss,
        v.[Employee Code] AS Employee_code, v.[Employee Name], v.Branch, v.Department, v.Designation, v.[Machine No],
        co.company_nm AS [Company Name], v.[Card No] AS card_no,
        CASE WHEN isnumeric(v.[Employee Code]) = 1 THEN right(replicate('0', 50) + v.[Employee Code], 49) ELSE v.[Employee Code] END AS row_num
    FROM (SELECT emp_id, sum(CASE WHEN late_min > 0 THEN 1 ELSE 0 END) AS late_days, sum(late_min) AS late_min,
            sum(CASE WHEN early_min > 0 THEN 1 ELSE 0 END) AS early_days, sum(early_min) AS early_min,
            sum(CASE WHEN early_arr_min > 0 THEN 1 ELSE 0 END) AS early_arr_days, sum(early_arr_min) AS early_arr_min,
            sum(CASE WHEN stay_min > 0 THEN 1 ELSE 0 END) AS stay_days, sum(stay_min) AS stay_min,
            sum(CASE WHEN ot_min > 0 THEN 1 ELSE 0 END) AS ot_days, sum(ot_min) AS ot_min
          FROM #day GROUP BY emp_id) t
        INNER JOIN View_Employees v ON v.employee_id = t.emp_id INNER JOIN employees e ON e.employee_id = t.emp_id
        LEFT JOIN company_detail co ON co.id = e.comp_id
    ORDER BY row_num
END
