-- Memo reports (GetReport_DataSet callers 12, 13, 14; table Template, layout rpt_Memo): the days in
-- the period on which an employee listed in the table named @strEmpID came late or left early.
-- @intCaller 12 gives one memo a day with the text of template @Cond2 (tbl_TemplateConfig), 13 the
-- same days without it, 14 one row an employee with the number of such days (Total_Days) and the
-- minutes late and early.
CREATE PROCEDURE Sp_memo
    @strEmpID nvarchar(128), @Cond2 int, @strFrom datetime, @strTo datetime, @intCaller int
AS
BEGIN
    CREATE TABLE #emp (employee_id int)
    EXEC ('INSERT INTO #emp SELECT employee_id FROM ' + @strEmpID)
    SELECT a.emp_id, CASE WHEN @intCaller = 14 THEN NULL ELSE a.att_month END AS att_month, min(a.att_month) AS late_from,
        count(*) AS Total_Days, sum(a.shift_late_minute) AS shift_late_minute, sum(a.early_dep_minute) AS early_dep_minute,
        max(a.work_status) AS remarks
    INTO #memo
    FROM emp_attendance_tra a INNER JOIN #emp x ON x.employee_id = a.emp_id
    WHERE a.att_month >= @strFrom AND a.att_month <= @strTo AND (a.shift_late_minute > 0 OR a.early_dep_minute > 0)
    GROUP BY a.emp_id, CASE WHEN @intCaller = 14 THEN NULL ELSE a.att_month END
    SELECT CASE WHEN @intCaller = 12 THEN t.template_details END AS template_details, t.Process_tag AS name,
        m.att_month, m.late_from, m.Total_Days, m.shift_late_minute, m.early_dep_minute, m.remarks,
        v.[Employee Code] AS employee_code, v.[Employee Name] AS employee_name, v.Branch, v.Department, v.Designation,
        v.[Machine No] AS Machine_No, co.company_nm AS Company, v.[Card No] AS card_no, v.[Father Name] AS father_name,
        CASE WHEN isnumeric(v.[Employee Code]) = 1 THEN right(replicate('0', 50) + v.[Employee Code], 49) ELSE v.[Employee Code] END AS row_num
    FROM #memo m INNER JOIN View_Employees v ON v.employee_id = m.emp_id INNER JOIN employees e ON e.employee_id = m.emp_id
        LEFT JOIN company_detail co ON co.id = e.comp_id LEFT JOIN tbl_TemplateConfig t ON t.id = @Cond2
    ORDER BY row_num, m.late_from
END
