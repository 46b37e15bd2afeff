-- Salary paid matrix (GetReport_DataSet caller 5, PAIDMATRIX; table Salary_Report): for each
-- employee listed in the table named @strEmpID and each earning and deduction (emp_allowance_tra
-- nature E / D, nature_id 1 / 2; its name in emp_common_master), the amount of the month
-- @intYear-@intMonth (paid):
-- earnings paid for the days attended (emp_working_tra tot_att_days) out of the days of the month,
-- deductions in full.
CREATE PROCEDURE MySP_SalaryPaidMatrix
    @strEmpID nvarchar(128), @intYear int, @intMonth int
AS
BEGIN
    DECLARE @dtMonth datetime, @intDays int
    SET @dtMonth = dateadd(month, (@intYear - 1900) * 12 + @intMonth - 1, 0)
    SET @intDays = datediff(day, @dtMonth, dateadd(month, 1, @dtMonth))
    CREATE TABLE #emp (employee_id int)
    EXEC ('INSERT INTO #emp SELECT employee_id FROM ' + @strEmpID)
    SELECT @dtMonth AS month_date, e.employee_id, r.alw_id, m.name AS alw_name, r.alw_nature,
        CASE r.alw_nature WHEN 'E' THEN 1 ELSE 2 END AS nature_id, cast(CASE r.alw_nature WHEN 'E' THEN round(r.rate * isnull(w.tot_att_days, 0) / @intDays, 2) ELSE r.rate END AS decimal(18, 2)) AS paid,
        v.[Employee Code], v.[Employee Code] AS employee_code, v.[Employee Name], v.Branch, v.Department, v.Designation,
        v.[Machine No], v.Branch AS VBranch, v.Department AS VDepartment, v.Designation AS VDesignation,
        v.[Machine No] AS [VMachine No], v.[Card No] AS card_no, v.[Father Name] AS father_name,
        co.company_nm AS [Company Name], isnull(co.addressL1, '') + ' ' + isnull(co.addressL2, '') AS Comp_Address,
        CASE WHEN isnumeric(v.[Employee Code]) = 1 THEN right(replicate('0', 50) + v.[Employee Code], 49) ELSE v.[Employee Code] END AS row_num
    FROM #emp x INNER JOIN employees e ON e.employee_id = x.employee_id INNER JOIN View_Employees v ON v.employee_id = e.employee_id
        INNER JOIN emp_allowance_tra r ON r.employee_id = e.employee_id LEFT JOIN emp_common_master m ON m.id = r.alw_id
        LEFT JOIN emp_working_tra w ON w.employee_id = e.employee_id AND w.month_date = @dtMonth
        LEFT JOIN company_detail co ON co.id = e.comp_id
    ORDER BY row_num, nature_id, r.alw_id
END
