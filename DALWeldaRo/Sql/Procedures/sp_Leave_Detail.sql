-- Leave detail (GetReport_DataSet caller 8, DETAIL and LEAVEREGISTER; tables Emp_Leave and
-- Emp_Leave_Detail): each leave entry (emp_leave_entry, all or of type @Cond2; on duty, 1006, is no
-- leave) of the employees listed in the table named @strEmpID that falls in the period: its dates,
-- status (Approved, Pending, Rejected), reason and the days of it in the period (taken), with the
-- leave type's opening for the year of @strFrom (emp_leave_tra), the approved days taken before the
-- period in that year (Previous Taken) and the balance at the end of the period. @Cond4 (the
-- caller's report) leaves the rows as they are.
CREATE PROCEDURE sp_Leave_Detail
    @strFrom datetime, @strTo datetime, @Cond2 nvarchar(50), @strEmpID nvarchar(128), @Cond4 nvarchar(50) = ''
AS
BEGIN
    DECLARE @dtYear datetime
    SET @dtYear = dateadd(year, datediff(year, 0, @strFrom), 0)
    CREATE TABLE #emp (employee_id int)
    EXEC ('INSERT INTO #emp SELECT employee_id FROM ' + @strEmpID)
    SELECT l.employee_id, l.leave_id, l.leave_from, l.leave_till, l.is_approved, l.reason,
        CASE WHEN l.leave_till < @strFrom OR l.leave_from > @strTo THEN 0 ELSE datediff(day,
            CASE WHEN l.leave_from > @strFrom THEN l.leave_from ELSE @strFrom END,
            CASE WHEN l.leave_till < @strTo THEN l.leave_till ELSE @strTo END) + 1 END AS taken,
        CASE WHEN l.leave_till < @dtYear OR l.leave_from >= @strFrom THEN 0 ELSE datediff(day,
            CASE WHEN l.leave_from > @dtYear THEN l.leave_from ELSE @dtYear END,
            CASE WHEN l.leave_till < @strFrom THEN l.leave_till ELSE dateadd(day, -1, @strFrom) END) + 1 END AS prev
    INTO #taken
    FROM emp_leave_entry l INNER JOIN #emp x ON x.employee_id = l.employee_id
    WHERE l.leave_id <> 1006 AND (isnull(@Cond2, '') IN ('', '0') OR convert(nvarchar(50), l.leave_id) = @Cond2)
    SELECT d.employee_id, d.leave_id, m.name AS leave_type, m.disp_name, year(@strFrom) AS year,
        convert(varchar(10), d.leave_from, 103) AS FromDate, convert(varchar(10), d.leave_till, 103) AS ToDate,
        CASE isnull(d.is_approved, 'A') WHEN 'A' THEN 'Approved' WHEN 'R' THEN 'Rejected' ELSE 'Pending' END AS leave_status,
        d.reason, month(d.leave_from) AS Month, datename(month, d.leave_from) AS MonthName, d.taken,
        isnull(o.opening, 0) AS opening, isnull(a.prev, 0) AS [Previous Taken], isnull(o.encash, 0) AS [Leave EnCash],
        isnull(o.opening, 0) - isnull(a.prev, 0) - isnull(a.taken, 0) - isnull(o.encash, 0) AS balance,
        v.[Employee Code], v.[Employee Name], v.Branch, v.Department, v.Designation, v.[Machine No],
        co.company_nm AS [Company Name], isnull(co.addressL1, '') + ' ' + isnull(co.addressL2, '') AS Comp_Address,
        CASE WHEN isnumeric(v.[Employee Code]) = 1 THEN right(replicate('0', 50) + v.[Employee Code], 49) ELSE v.[Employee Code] END AS row_num
    FROM #taken d
        LEFT JOIN (SELECT employee_id, leave_id, sum(taken) AS taken, sum(prev) AS prev FROM #taken
            WHERE isnull(is_approved, 'A') = 'A' GROUP BY employee_id, leave_id) a ON a.employee_id = d.employee_id AND a.leave_id = d.leave_id
        LEFT JOIN emp_leave_tra o ON o.employee_id = d.employee_id AND o.leave_id = d.leave_id AND o.leave_year = year(@strFrom)
        LEFT JOIN emp_common_master m ON m.id = d.leave_id
        INNER JOIN View_Employees v ON v.employee_id = d.employee_id INNER JOIN employees e ON e.employee_id = d.employee_id
        LEFT JOIN company_detail co ON co.id = e.comp_id
    WHERE d.taken > 0
    ORDER BY row_num, d.leave_from
END
