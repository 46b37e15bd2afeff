-- Continuous memo reports (GetReport_DataSet callers 15, 16, 17; table Template, layout
-- rpt_memoCont): the runs of at least @Cond5 working days in a row in the period on which an
-- employee listed in the table named @strEmpID came late; weekly offs and holidays neither break nor
-- lengthen a run. @intCaller 15 gives one memo a run with the text of template @Cond2
-- (tbl_TemplateConfig), 16 one row a day of each run with the text, 17 one row a run without it;
-- each row has the run's first day (late_from) and length (Total_Days).
CREATE PROCEDURE Sp_memoCon
    @strEmpID nvarchar(128), @Cond2 int, @strFrom datetime, @strTo datetime, @intCaller int, @Cond5 int
AS
BEGIN
    CREATE TABLE #emp (employee_id int)
    EXEC ('INSERT INTO #emp SELECT employee_id FROM ' + @strEmpID)
    CREATE TABLE #day (emp_id int, att_month datetime, hit int, seq int, late int)
    INSERT INTO #day (emp_id, att_month, hit, seq, late)
    SELECT a.emp_id, a.att_month, CASE WHEN a.shift_late_minute > 0 THEN 1 ELSE 0 END,
        ROW_NUMBER() OVER (PARTITION BY a.emp_id ORDER BY a.att_month), a.shift_late_minute
    FROM emp_attendance_tra a INNER JOIN #emp x ON x.employee_id = a.emp_id
    WHERE a.att_month >= @strFrom AND a.att_month <= @strTo AND a.day_status NOT IN ('WO', 'H')
    SELECT emp_id, att_month, late, seq - ROW_NUMBER() OVER (PARTITION BY emp_id ORDER BY att_month) AS grp
    INTO #hit FROM #day WHERE hit = 1
    SELECT emp_id, att_month, late, min(att_month) OVER (PARTITION BY emp_id, grp) AS late_from,
        count(*) OVER (PARTITION BY emp_id, grp) AS Total_Days, sum(late) OVER (PARTITION BY emp_id, grp) AS run_late
    INTO #run FROM #hit
    SELECT CASE WHEN @intCaller IN (15, 16) THEN t.template_details END AS template_details, t.Process_tag AS name,
        CASE WHEN @intCaller = 16 THEN r.att_month ELSE r.late_from END AS att_month, r.late_from, r.Total_Days,
        CASE WHEN @intCaller = 16 THEN r.late ELSE r.run_late END AS shift_late_minute,
        v.[Employee Code] AS employee_code, v.[Employee Name] AS employee_name, v.Branch, v.Department, v.Designation,
        v.[Machine No] AS Machine_No, co.company_nm AS Company, v.[Card No] AS card_no, v.[Father Name] AS father_name,
        CASE WHEN isnumeric(v.[Employee Code]) = 1 THEN right(replicate('0', 50) + v.[Employee Code], 49) ELSE v.[Employee Code] END AS row_num
    FROM #run r INNER JOIN View_Employees v ON v.employee_id = r.emp_id INNER JOIN employees e ON e.employee_id = r.emp_id
        LEFT JOIN company_detail co ON co.id = e.comp_id LEFT JOIN tbl_TemplateConfig t ON t.id = @Cond2
    WHERE r.Total_Days >= @Cond5 AND (@intCaller = 16 OR r.att_month = r.late_from)
    ORDER BY row_num, r.att_month
END
