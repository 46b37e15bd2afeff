-- Salary summary (GetReport_DataSet caller 5, SUMMARY; table Salary_Report): for each employee listed
-- in the table named @strEmpID, the month @intYear-@intMonth's attendance (emp_working_tra: days
-- present, absent, on leave, holiday, weekly off, on duty and attended) and three rows of pay
-- (alw_name, paid; nature_id 1 to 3): the earnings (emp_allowance_tra nature E) paid for the days
-- attended out of the days of the month, the deductions (nature D) in full, and the net pay.
CREATE PROCEDURE MySP_SalarySummary
    @strEmpID nvarchar(128), @intYear int, @intMonth int
AS
BEGIN
    DECLARE @dtMonth datetime, @intDays int
    SET @dtMonth = dateadd(month, (@intYear - 1900) * 12 + @intMonth - 1, 0)
    SET @intDays = datediff(day, @dtMonth, dateadd(month, 1, @dtMonth))
    CREATE TABLE #emp (employee_id int)
    EXEC ('INSERT INTO #emp SELECT employee_id FROM ' + @strEmpID)
    SELECT e.employee_id, isnull(sum(CASE WHEN r.alw_nature = 'E' THEN round(r.rate * isnull(w.tot_att_days, 0) / @intDays, 2) END), 0) AS earn,
        isnull(sum(CASE WHEN r.alw_nature = 'D' THEN r.rate END), 0) AS ded
    INTO #pay
    FROM #emp x INNER JOIN employees e ON e.employee_id = x.employee_id
        LEFT JOIN emp_allowance_tra r ON r.employee_id = e.employee_id
        LEFT JOIN emp_working_tra w ON w.employee_id = e.employee_id AND w.month_date = @dtMonth
    GROUP BY e.employee_id
    SELECT @dtMonth AS month_date, p.employee_id, f.nature_id, f.alw_name,
        cast(CASE f.nature_id WHEN 1 THEN p.earn WHEN 2 THEN p.ded ELSE p.earn - p.ded END AS decimal(18, 2)) AS paid,
        isnull(w.tot_present, 0) AS tot_present, isnull(w.tot_absent, 0) AS tot_absent, isnull(w.tot_leave, 0) AS tot_leave,
        isnull(w.tot_holiday, 0) AS tot_holiday, isnull(w.tot_weeklyoff, 0) AS tot_weeklyoff, isnull(w.total_od, 0) AS total_od,
        isnull(w.tot_att_days, 0) AS tot_att_days,
        v.[Employee Code], v.[Employee Code] AS employee_code, v.[Employee Name], v.Branch, v.Department, v.Designation,
        v.[Machine No], v.Branch AS VBranch, v.Department AS VDepartment, v.Designation AS VDesignation,
        v.[Machine No] AS [VMachine No], v.[Card No] AS card_no, v.[Father Name] AS father_name,
        co.company_nm AS [Company Name], isnull(co.addressL1, '') + ' ' + isnull(co.addressL2, '') AS Comp_Address,
        CASE WHEN isnumeric(v.[Employee Code]) = 1 THEN right(replicate('0', 50) + v.[Employee Code], 49) ELSE v.[Employee Code] END AS row_num
    FROM #pay p CROSS JOIN (SELECT 1 AS nature_id, 'Earnings' AS alw_name UNION ALL SELECT 2, 'Deductions' UNION ALL SELECT 3, 'Net Pay') f
        INNER JOIN employees e ON e.employee_id = p.employee_id INNER JOIN View_Employees v ON v.employee_id = p.employee_id
        LEFT JOIN emp_working_tra w ON w.employee_id = p.employee_id AND w.month_date = @dtMonth
        LEFT JOIN company_detail co ON co.id = e.comp_id
    ORDER BY row_num, f.nature_id
END
