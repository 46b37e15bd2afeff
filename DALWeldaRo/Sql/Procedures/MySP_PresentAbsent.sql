-- Present / On Duty / Absent reports (GetReport_DataSet caller 1; table Present_Absent): the days of the
-- period whose processed attendance (emp_attendance_tra, ATTENDANCE_PROCESS_ALL) has work_id
-- @intWork_id (1005 present, 1006 on duty, 1004 absent), of the employees listed in the table named
-- @strEmpID, with the day's first and last punch and shift.
CREATE PROCEDURE MySP_PresentAbsent
    @strEmpID nvarchar(128), @strFrom datetime, @strTo datetime, @intWork_id int
AS
BEGIN
    CREATE TABLE #emp (employee_id int)
    EXEC ('INSERT INTO #emp SELECT employee_id FROM ' + @strEmpID)
    SELECT v.[Employee Code], v.[Employee Name], v.Branch, v.Department, v.Designation, v.Grade, v.[Card No],
        v.[Machine No], c.company_nm AS [Company Name], isnull(c.addressL1, '') + ' ' + isnull(c.addressL2, '') AS Comp_Address,
        a.att_month AS Punch_Date, a.in_time AS att_punchrecdate,
        ROW_NUMBER() OVER (PARTITION BY a.emp_id ORDER BY a.att_month) AS Sr_NO, a.day_status AS InOut,
        isnull(a.remarks, a.work_status) AS remarks, s.name AS shift, isnull(convert(varchar(5), a.in_time, 108), '') AS in_time,
        isnull(convert(varchar(5), a.out_time, 108), '') AS out_time,
        CASE WHEN isnumeric(v.[Employee Code]) = 1 THEN right(replicate('0', 50) + v.[Employee Code], 49) ELSE v.[Employee Code] END AS row_num
    FROM emp_attendance_tra a INNER JOIN #emp x ON x.employee_id = a.emp_id
        INNER JOIN View_Employees v ON v.employee_id = a.emp_id INNER JOIN employees e ON e.employee_id = a.emp_id
        LEFT JOIN company_detail c ON c.id = e.comp_id LEFT JOIN shift_master s ON s.id = a.shift_id
    WHERE a.att_month >= dateadd(day, datediff(day, 0, @strFrom), 0) AND a.att_month <= @strTo AND a.work_id = @intWork_id
    ORDER BY row_num, a.att_month
END
