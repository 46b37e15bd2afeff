-- Present report of one customer (GetReport_DataSet caller 3, ARMY; table Emp_info_PaySlip, layout
-- rpt_PresentCust): the days each employee listed in the table named @strEmpID was present in the
-- period, with the first and last punch.
CREATE PROCEDURE sp_presentarmycust
    @strFrom datetime, @strTo datetime, @strEmpID nvarchar(128)
AS
BEGIN
    CREATE TABLE #emp (employee_id int)
    EXEC ('INSERT INTO #emp SELECT employee_id FROM ' + @strEmpID)
    SELECT a.emp_id AS employee_id, v.[Employee Code] AS Employee_Code, v.[Card No], v.[Employee Name], v.[Father Name],
        v.Branch AS Location, v.Department, v.Designation, v.Grade, co.company_nm AS [Company Name],
        a.att_month, convert(varchar(5), a.in_time, 108) AS in_time, convert(varchar(5), a.out_time, 108) AS out_time,
        a.work_status AS day_status, 1 AS days,
        CASE WHEN isnumeric(v.[Employee Code]) = 1 THEN right(replicate('0', 50) + v.[Employee Code], 49) ELSE v.[Employee Code] END AS row_num
    FROM emp_attendance_tra a INNER JOIN #emp x ON x.employee_id = a.emp_id
        INNER JOIN View_Employees v ON v.employee_id = a.emp_id INNER JOIN employees e ON e.employee_id = a.emp_id
        LEFT JOIN company_detail co ON co.id = e.comp_id
    WHERE a.att_month >= @strFrom AND a.att_month <= @strTo AND a.day_status = 'P'
    ORDER BY row_num, a.att_month
END
