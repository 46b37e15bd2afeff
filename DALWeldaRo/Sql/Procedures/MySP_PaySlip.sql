-- Pay slip (GetReport_DataSet caller 4; table Emp_info_PaySlip, with Emp_att_summary, Emp_Earning
-- and Emp_Deduction beside it): one row for each employee listed in the table named @strEmpID with
-- the particulars the slip prints and the month's pay: the days attended (emp_working_tra
-- tot_att_days of the month @intYear-@intMonth), the earnings' rates (alw_rate; emp_allowance_tra
-- nature E) paid for the days attended out of the days of the month, the deductions (nature D,
-- ded_rate = ded_amt) and the net pay (paid).
CREATE PROCEDURE MySP_PaySlip
    @strEmpID nvarchar(128), @intYear int, @intMonth int
AS
BEGIN
    DECLARE @dtMonth datetime, @intDays int
    SET @dtMonth = dateadd(month, (@intYear - 1900) * 12 + @intMonth - 1, 0)
    SET @intDays = datediff(day, @dtMonth, dateadd(month, 1, @dtMonth))
    CREATE TABLE #emp (employee_id int)
    EXEC ('INSERT INTO #emp SELECT employee_id FROM ' + @strEmpID)
    SELECT e.employee_id, v.[Employee Code] AS Employee_Code, v.[Card No], v.[Employee Name], v.[Father Name], v.[Mother Name],
        v.Branch AS Location, v.Department, v.Designation, v.Grade, v.Category AS [Emp Group], v.[Employment Type] AS [Employeement Type],
        convert(varchar(10), e.join_date, 103) AS [Joining Date], convert(varchar(10), e.confirm_date, 103) AS [Confirm Date],
        convert(varchar(10), e.left_date, 103) AS [Left Date], convert(varchar(10), e.retire_date, 103) AS [Retire Date],
        e.birth_date AS dob, e.birth_Place AS Birth_Place, e.gender, e.email, e.bank_account, v.[Residencial Address] AS Address,
        v.[Permanent Address], v.[Mobile No], co.id AS Comp_ID, co.company_nm AS [Company Name],
        isnull(co.addressL1, '') + ' ' + isnull(co.addressL2, '') AS Comp_Address,
        isnull(w.tot_att_days, 0) AS days, @intDays AS month_days,
        isnull((SELECT sum(r.rate) FROM emp_allowance_tra r WHERE r.employee_id = e.employee_id AND r.alw_nature = 'E'), 0) AS alw_rate,
        isnull((SELECT sum(r.rate) FROM emp_allowance_tra r WHERE r.employee_id = e.employee_id AND r.alw_nature = 'D'), 0) AS ded_rate,
        isnull((SELECT sum(r.rate) FROM emp_allowance_tra r WHERE r.employee_id = e.employee_id AND r.alw_nature = 'D'), 0) AS ded_amt,
        cast(isnull((SELECT sum(round(r.rate * isnull(w.tot_att_days, 0) / @intDays, 2)) FROM emp_allowance_tra r
            WHERE r.employee_id = e.employee_id AND r.alw_nature = 'E'), 0)
            - isnull((SELECT sum(r.rate) FROM emp_allowance_tra r WHERE r.employee_id = e.employee_id AND r.alw_nature = 'D'), 0)
            AS decimal(18, 2)) AS paid,
        CASE WHEN isnumeric(v.[Employee Code]) = 1 THEN right(replicate('0', 50) + v.[Employee Code], 49) ELSE v.[Employee Code] END AS row_num
    FROM #emp x INNER JOIN employees e ON e.employee_id = x.employee_id INNER JOIN View_Employees v ON v.employee_id = e.employee_id
        LEFT JOIN emp_working_tra w ON w.employee_id = e.employee_id AND w.month_date = @dtMonth
        LEFT JOIN company_detail co ON co.id = e.comp_id
    ORDER BY row_num
END
