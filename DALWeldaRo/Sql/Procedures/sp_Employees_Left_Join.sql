-- Joined / left employees (GetReport_DataSet caller 24; table Emp_Info_PaySlip, layout
-- rptLeftJoinEmp): the employees listed in the table named @strEmpID whose joining date (@Cond1
-- JOIN_DATE) or leaving date (LEFT_DATE) falls in the period, with their particulars.
CREATE PROCEDURE sp_Employees_Left_Join
    @Cond1 nvarchar(20), @strFrom datetime, @strTo datetime, @strEmpID nvarchar(128)
AS
BEGIN
    CREATE TABLE #emp (employee_id int)
    EXEC ('INSERT INTO #emp SELECT employee_id FROM ' + @strEmpID)
    SELECT e.employee_id, v.[Employee Code] AS Employee_Code, v.[Card No], v.[Employee Name], v.[Father Name], v.[Mother Name],
        v.Branch AS Location, v.Department, v.Designation, v.Grade, v.Category AS [Emp Group], v.[Employment Type] AS [Employeement Type],
        convert(varchar(10), e.join_date, 103) AS [Joining Date], convert(varchar(10), e.confirm_date, 103) AS [Confirm Date],
        convert(varchar(10), e.left_date, 103) AS [Left Date], convert(varchar(10), e.retire_date, 103) AS [Retire Date],
        e.birth_date AS dob, e.gender, e.email, v.[Residencial Address] AS Address, v.[Permanent Address], v.[Mobile No],
        co.id AS Comp_ID, co.company_nm AS [Company Name], isnull(co.addressL1, '') + ' ' + isnull(co.addressL2, '') AS Comp_Address,
        CASE WHEN isnumeric(v.[Employee Code]) = 1 THEN right(replicate('0', 50) + v.[Employee Code], 49) ELSE v.[Employee Code] END AS row_num
    FROM #emp x INNER JOIN employees e ON e.employee_id = x.employee_id INNER JOIN View_Employees v ON v.employee_id = e.employee_id
        LEFT JOIN company_detail co ON co.id = e.comp_id
    WHERE @Cond1 = 'JOIN_DATE' AND e.join_date >= @strFrom AND e.join_date <= @strTo
        OR @Cond1 = 'LEFT_DATE' AND e.left_date >= @strFrom AND e.left_date <= @strTo
    ORDER BY row_num
END
