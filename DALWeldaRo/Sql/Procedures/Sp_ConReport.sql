-- Continuous reports (GetReport_DataSet callers 18, 19, 20; table Template, layout rpt_ContLate):
-- the runs of at least @Cond2 working days in a row in the period on which an employee listed in the
-- table named @strEmpID came late (@intCaller 18), was absent (19) or left early (20); weekly offs
-- and holidays neither break nor lengthen a run. One row a day of each run, with the run's first day
-- (late_from) and length (Total_Days).
CREATE PROCEDURE Sp_ConReport
    @strEmpID nvarchar(128), @strFrom datetime, @strTo datetime, @intCaller int, @Cond2 int
AS
BEGIN
    CREATE TABLE #emp (employee_id int)
    EXEC ('INSERT INTO #emp SELECT employee_id FROM ' + @strEmpID)
    CREATE TABLE #day (emp_id int, att_month datetime, hit int, seq int, late int, early int, remarks nvarchar(200))
    INSERT INTO #day (emp_id, att_month, hit, seq, late, early, remarks)
    SELECT a.emp_id, a.att_month,
        CASE WHEN @intCaller = 18 AND a.shift_late_minute > 0 OR @intCaller = 19 AND a.day_status = 'A'
            OR @intCaller = 20 AND a.early_dep_minute > 0 THEN 1 ELSE 0 END,
        ROW_NUMBER() OVER (PARTITION BY a.emp_id ORDER BY a.att_month), a.shift_late_minute, a.early_dep_minute, a.work_status
    FROM emp_attendance_tra a INNER JOIN #emp x ON x.employee_id = a.emp_id
    WHERE a.att_month >= @strFrom AND a.att_month <= @strTo AND a.day_status NOT IN ('WO', 'H')
    SELECT emp_id, att_month, late, early, remarks, seq - ROW_NUMBER() OVER (PARTITION BY emp_id ORDER BY att_month) AS grp
    INTO #hit FROM #day WHERE hit = 1
    SELECT r.att_month, r.late_from, r.Total_Days, r.late AS shift_late_minute, r.early AS early_dep_minute, r.remarks,
        v.[Employee Code] AS employee_code, v.[Employee Name] AS employee_name, v.Branch, v.Department, v.Designation,
        v.[Machine No] AS Machine_No, co.company_nm AS Company, v.[Card No] AS card_no, v.[Father Name] AS father_name,
        CASE WHEN isnumeric(v.[Employee Code]) = 1 THEN right(replicate('0', 50) + v.[Employee Code], 49) ELSE v.[Employee Code] END AS row_num
    FROM (SELECT h.*, min(att_month) OVER (PARTITION BY emp_id, grp) AS late_from, count(*) OVER (PARTITION BY emp_id, grp) AS Total_Days
          FROM #hit h) r
        INNER JOIN View_Employees v ON v.employee_id = r.emp_id INNER JOIN employees e ON e.employee_id = r.emp_id
        LEFT JOIN company_detail co ON co.id = e.comp_id
    WHERE r.Total_Days >= @Cond2
    ORDER BY row_num, r.att_month
END
