-- On duty detail (GetReport_DataSet caller 9, OD_DETAIL; table Emp_Leave): each on-duty entry
-- (emp_leave_entry, leave 1006) of the employees listed in the table named @strEmpID that falls in
-- the period: its dates, status (Approved, Pending, Rejected), reason and its days in the period.
CREATE PROCEDURE sp_OD_Leave_Detail
    @strFrom datetime, @strTo datetime, @strEmpID nvarchar(128)
AS
BEGIN
    CREATE TABLE #emp (employee_id int)
    EXEC ('INSERT INTO #emp SELECT employee_id FROM ' + @strEmpID)
    SELECT l.employee_id, l.leave_id, 'On Duty' AS leave_type, year(l.leave_from) AS year,
        convert(varchar(10), l.leave_from, 103) AS FromDate, convert(varchar(10), l.leave_till, 103) AS ToDate,
        CASE isnull(l.is_approved, 'A') WHEN 'A' THEN 'Approved' WHEN 'R' THEN 'Rejected' ELSE 'Pending' END AS leave_status,
        l.reason, month(l.leave_from) AS Month, datename(month, l.leave_from) AS MonthName,
        datediff(day, CASE WHEN l.leave_from > @strFrom THEN l.leave_from ELSE @strFrom END,
            CASE WHEN l.leave_till < @strTo THEN l.leave_till ELSE @strTo END) + 1 AS taken,
        v.[Employee Code], v.[Employee Name], v.Branch, v.Department, v.Designation, v.[Machine No],
        co.company_nm AS [Company Name], isnull(co.addressL1, '') + ' ' + isnull(co.addressL2, '') AS Comp_Address,
        CASE WHEN isnumeric(v.[Employee Code]) = 1 THEN right(replicate('0', 50) + v.[Employee Code], 49) ELSE v.[Employee Code] END AS row_num
    FROM emp_leave_entry l INNER JOIN #emp x ON x.employee_id = l.employee_id
        INNER JOIN View_Employees v ON v.employee_id = l.employee_id INNER JOIN employees e ON e.employee_id = l.employee_id
        LEFT JOIN company_detail co ON co.id = e.comp_id
    WHERE l.leave_id = 1006 AND l.leave_till >= @strFrom AND l.leave_from <= @strTo
    ORDER BY row_num, l.leave_from
END
