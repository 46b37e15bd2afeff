-- Leave matrix (GetReport_DataSet caller 8, MATRIX and YEARLYMATRIX; table Emp_Leave): for each
-- employee listed in the table named @strEmpID, each leave type (all, or type @Cond2; on duty, 1006,
-- is no leave) and each month of the period, the approved days taken in that month of the period,
-- with the type's opening for the year of @strFrom (emp_leave_tra) and the balance at the end of the
-- period. @Cond4 (the caller's report) leaves the rows as they are.
CREATE PROCEDURE sp_Leave_Detail_Matrix
    @strFrom datetime, @strTo datetime, @Cond2 nvarchar(50), @strEmpID nvarchar(128), @Cond4 nvarchar(50) = ''
AS
BEGIN
    DECLARE @dtYear datetime, @dtMonth datetime
    SET @dtYear = dateadd(year, datediff(year, 0, @strFrom), 0)
    CREATE TABLE #emp (employee_id int)
    EXEC ('INSERT INTO #emp SELECT employee_id FROM ' + @strEmpID)
    CREATE TABLE #mon (m_from datetime, m_till datetime)
    SET @dtMonth = dateadd(month, datediff(month, 0, @strFrom), 0)
    WHILE @dtMonth <= @strTo
    BEGIN
        INSERT INTO #mon (m_from, m_till) VALUES (CASE WHEN @dtMonth > @strFrom THEN @dtMonth ELSE @strFrom END,
            CASE WHEN dateadd(day, -1, dateadd(month, 1, @dtMonth)) < @strTo THEN dateadd(day, -1, dateadd(month, 1, @dtMonth)) ELSE @strTo END)
        SET @dtMonth = dateadd(month, 1, @dtMonth)
    END
    SELECT l.employee_id, l.leave_id, n.m_from,
        CASE WHEN l.leave_till < n.m_from OR l.leave_from > n.m_till THEN 0 ELSE datediff(day,
            CASE WHEN l.leave_from > n.m_from THEN l.leave_from ELSE n.m_from END,
            CASE WHEN l.leave_till < n.m_till THEN l.leave_till ELSE n.m_till END) + 1 END AS taken
    INTO #taken
    FROM emp_leave_entry l INNER JOIN #emp x ON x.employee_id = l.employee_id CROSS JOIN #mon n
    WHERE isnull(l.is_approved, 'A') = 'A' AND l.leave_id <> 1006
        AND (isnull(@Cond2, '') IN ('', '0') OR convert(nvarchar(50), l.leave_id) = @Cond2)
    SELECT l.employee_id, l.leave_id, sum(CASE WHEN l.leave_till < @dtYear OR l.leave_from > @strTo THEN 0 ELSE datediff(day,
            CASE WHEN l.leave_from > @dtYear THEN l.leave_from ELSE @dtYear END,
            CASE WHEN l.leave_till < @strTo THEN l.leave_till ELSE @strTo END) + 1 END) AS year_taken
    INTO #year
    FROM emp_leave_entry l INNER JOIN #emp x ON x.employee_id = l.employee_id
    WHERE isnull(l.is_approved, 'A') = 'A' AND l.leave_id <> 1006
    GROUP BY l.employee_id, l.leave_id
    SELECT t.employee_id, t.leave_id, m.name AS leave_type, m.disp_name, year(t.m_from) AS year, month(t.m_from) AS Month,
        datename(month, t.m_from) AS MonthName, sum(t.taken) AS taken, isnull(o.opening, 0) AS opening,
        isnull(o.encash, 0) AS [Leave EnCash], isnull(o.opening, 0) - isnull(y.year_taken, 0) - isnull(o.encash, 0) AS balance,
        v.[Employee Code], v.[Employee Name], v.Branch, v.Department, v.Designation, v.[Machine No],
        co.company_nm AS [Company Name], isnull(co.addressL1, '') + ' ' + isnull(co.addressL2, '') AS Comp_Address,
        CASE WHEN isnumeric(v.[Employee Code]) = 1 THEN right(replicate('0', 50) + v.[Employee Code], 49) ELSE v.[Employee Code] END AS row_num
    FROM #taken t LEFT JOIN #year y ON y.employee_id = t.employee_id AND y.leave_id = t.leave_id
        LEFT JOIN emp_leave_tra o ON o.employee_id = t.employee_id AND o.leave_id = t.leave_id AND o.leave_year = year(@strFrom)
        LEFT JOIN emp_common_master m ON m.id = t.leave_id
        INNER JOIN View_Employees v ON v.employee_id = t.employee_id INNER JOIN employees e ON e.employee_id = t.employee_id
        LEFT JOIN company_detail co ON co.id = e.comp_id
    GROUP BY t.employee_id, t.leave_id, m.name, m.disp_name, t.m_from, o.opening, o.encash, y.year_taken, v.[Employee Code],
        v.[Employee Name], v.Branch, v.Department, v.Designation, v.[Machine No], co.company_nm, co.addressL1, co.addressL2
    HAVING sum(t.taken) > 0
    ORDER BY row_num, m.name, t.m_from
END
