-- Leave taken before the period (GetReport_DataSet caller 8, PREVIOUSTAKEN and LEAVEREGISTER; table
-- Emp_Leave): for each employee listed in the table named @strEmpID and each leave type (all, or
-- type @Cond2) with an opening (emp_leave_tra) or approved leave (emp_leave_entry; on duty, 1006, is
-- no leave) in the year of @strFrom before @strFrom: the opening, the days taken in the year before
-- @strFrom (Previous Taken), the days encashed and the balance left at @strFrom. @Cond4 (the
-- caller's report) leaves the rows as they are.
CREATE PROCEDURE sp_Leave_Previous
    @strFrom datetime, @strTo datetime, @Cond2 nvarchar(50), @strEmpID nvarchar(128), @Cond4 nvarchar(50) = ''
AS
BEGIN
    DECLARE @dtYear datetime
    SET @dtYear = dateadd(year, datediff(year, 0, @strFrom), 0)
    CREATE TABLE #emp (employee_id int)
    EXEC ('INSERT INTO #emp SELECT employee_id FROM ' + @strEmpID)
    SELECT l.employee_id, l.leave_id,
        CASE WHEN l.leave_till < @dtYear OR l.leave_from >= @strFrom THEN 0 ELSE datediff(day,
            CASE WHEN l.leave_from > @dtYear THEN l.leave_from ELSE @dtYear END,
            CASE WHEN l.leave_till < @strFrom THEN l.leave_till ELSE dateadd(day, -1, @strFrom) END) + 1 END AS prev
    INTO #taken
    FROM emp_leave_entry l INNER JOIN #emp x ON x.employee_id = l.employee_id
    WHERE isnull(l.is_approved, 'A') = 'A' AND l.leave_id <> 1006
    SELECT DISTINCT employee_id, leave_id INTO #lv FROM #taken WHERE prev > 0
    INSERT INTO #lv (employee_id, leave_id) SELECT o.employee_id, o.leave_id FROM emp_leave_tra o INNER JOIN #emp x ON x.employee_id = o.employee_id
        WHERE o.leave_year = year(@strFrom) AND NOT EXISTS (SELECT 1 FROM #lv WHERE #lv.employee_id = o.employee_id AND #lv.leave_id = o.leave_id)
    SELECT k.employee_id, k.leave_id, m.name AS leave_type, m.disp_name, year(@strFrom) AS year,
        isnull(o.opening, 0) AS opening, isnull(t.prev, 0) AS [Previous Taken], isnull(o.encash, 0) AS [Leave EnCash],
        isnull(o.opening, 0) - isnull(t.prev, 0) - isnull(o.encash, 0) AS balance,
        v.[Employee Code], v.[Employee Name], v.Branch, v.Department, v.Designation, v.[Machine No],
        co.company_nm AS [Company Name], isnull(co.addressL1, '') + ' ' + isnull(co.addressL2, '') AS Comp_Address,
        CASE WHEN isnumeric(v.[Employee Code]) = 1 THEN right(replicate('0', 50) + v.[Employee Code], 49) ELSE v.[Employee Code] END AS row_num
    FROM #lv k
        LEFT JOIN (SELECT employee_id, leave_id, sum(prev) AS prev FROM #taken GROUP BY employee_id, leave_id) t
            ON t.employee_id = k.employee_id AND t.leave_id = k.leave_id
        LEFT JOIN emp_leave_tra o ON o.employee_id = k.employee_id AND o.leave_id = k.leave_id AND o.leave_year = year(@strFrom)
        LEFT JOIN emp_common_master m ON m.id = k.leave_id
        INNER JOIN View_Employees v ON v.employee_id = k.employee_id INNER JOIN employees e ON e.employee_id = k.employee_id
        LEFT JOIN company_detail co ON co.id = e.comp_id
    WHERE isnull(@Cond2, '') IN ('', '0') OR convert(nvarchar(50), k.leave_id) = @Cond2
    ORDER BY row_num, m.name
END
