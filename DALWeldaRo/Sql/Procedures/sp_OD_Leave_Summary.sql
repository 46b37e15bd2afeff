-- On duty summary (GetReport_DataSet caller 9, YEARLYMATRIX; table Emp_Leave): for each employee
-- listed in the table named @strEmpID and each month of the period, the approved on-duty days
-- (emp_leave_entry, leave 1006) in that month of the period.
CREATE PROCEDURE sp_OD_Leave_Summary
    @strFrom datetime, @strTo datetime, @strEmpID nvarchar(128)
AS
BEGIN
    DECLARE @dtMonth datetime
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
    SELECT l.employee_id, n.m_from,
        CASE WHEN l.leave_till < n.m_from OR l.leave_from > n.m_till THEN 0 ELSE datediff(day,
            CASE WHEN l.leave_from > n.m_from THEN l.leave_from ELSE n.m_from END,
            CASE WHEN l.leave_till < n.m_till THEN l.leave_till ELSE n.m_till END) + 1 END AS taken
    INTO #taken
    FROM emp_leave_entry l INNER JOIN #emp x ON x.employee_id = l.employee_id CROSS JOIN #mon n
    WHERE isnull(l.is_approved, 'A') = 'A' AND l.leave_id = 1006
    SELECT t.employee_id, 1006 AS leave_id, 'On Duty' AS leave_type, year(t.m_from) AS year, month(t.m_from) AS Month,
        datename(month, t.m_from) AS MonthName, sum(t.taken) AS taken,
        v.[Employee Code], v.[Employee Name], v.Branch, v.Department, v.Designation, v.[Machine No],
        co.company_nm AS [Company Name], isnull(co.addressL1, '') + ' ' + isnull(co.addressL2, '') AS Comp_Address,
        CASE WHEN isnumeric(v.[Employee Code]) = 1 THEN right(replicate('0', 50) + v.[Employee Code], 49) ELSE v.[Employee Code] END AS row_num
    FROM #taken t INNER JOIN View_Employees v ON v.employee_id = t.employee_id INNER JOIN employees e ON e.employee_id = t.employee_id
        LEFT JOIN company_detail co ON co.id = e.comp_id
    GROUP BY t.employee_id, t.m_from, v.[Employee Code], v.[Employee Name], v.Branch, v.Department, v.Designation,
        v.[Machine No], co.company_nm, co.addressL1, co.addressL2
    HAVING sum(t.taken) > 0
    ORDER BY row_num, t.m_from
END
