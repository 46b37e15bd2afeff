-- Working / left employees (GetReport_DataSet caller 26; table Emp_Info_PaySlip, layout
-- rpt_Emp_Working_Left): of the employees listed in the table named @strEmpID, with their
-- particulars and department, those who had left by the end of the period (@Cond1 LEFT), or else
-- those working in it: joined by its end and not left before its start (a leaving date before 1900-01-02
-- is none).
CREATE PROCEDURE sp_Emp_Working_Left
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
    WHERE @Cond1 = 'LEFT' AND e.left_date >= '19000102' AND e.left_date <= @strTo
        OR @Cond1 <> 'LEFT' AND (e.join_date IS NULL OR e.join_date <= @strTo)
            AND (e.left_date IS NULL OR e.left_date < '19000102' OR e.left_date >= @strFrom)
    ORDER BY Department, row_num
END
