-- Form No. 12, register of adult workers (GetReport_DataSet caller 6, FORM12; table
-- Emp_Info_PaySlip): one row for each employee listed in the table named @strEmpID with the
-- particulars the register asks for, and the days attended (days) and present in the period.
CREATE PROCEDURE MySP_Form_12_Summary
    @strEmpID nvarchar(128), @strFrom datetime, @strTo datetime
AS
BEGIN
    CREATE TABLE #emp (employee_id int)
    EXEC ('INSERT INTO #emp SELECT employee_id FROM ' + @strEmpID)
    SELECT e.employee_id, v.[Employee Code] AS Employee_Code, v.[Card No], v.[Employee Name], v.[Father Name], v.[Mother Name],
        v.Branch AS Location, v.Department, v.Designation, v.Grade, convert(varchar(10), e.join_date, 103) AS [Joining Date],
        e.birth_date AS dob, e.gender, v.[Residencial Address] AS Address, v.[Permanent Address], v.[Mobile No],
        v.[Employment Type] AS [Employeement Type], co.id AS Comp_ID, co.company_nm AS [Company Name],
        isnull(co.addressL1, '') + ' ' + isnull(co.addressL2, '') AS Comp_Address,
        (SELECT count(*) FROM emp_attendance_tra a WHERE a.emp_id = e.employee_id AND a.att_month >= @strFrom
            AND a.att_month <= @strTo AND a.day_status <> 'A') AS days,
        (SELECT count(*) FROM emp_attendance_tra a WHERE a.emp_id = e.employee_id AND a.att_month >= @strFrom
            AND a.att_month <= @strTo AND a.day_status = 'P') AS tot_present,
        CASE WHEN isnumeric(v.[Employee Code]) = 1 THEN right(replicate('0', 50) + v.[Employee Code], 49) ELSE v.[Employee Code] END AS row_num
    FROM #emp x INNER JOIN employees e ON e.employee_id = x.employee_id INNER JOIN View_Employees v ON v.employee_id = e.employee_id
        LEFT JOIN company_detail co ON co.id = e.comp_id
    ORDER BY row_num
END
