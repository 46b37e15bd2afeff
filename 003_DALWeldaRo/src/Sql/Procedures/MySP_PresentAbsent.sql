-- Present / On Duty / Absent reports (GetReport_DataSet caller 1; table Present_Absent): for each
-- employee listed in the table named @strEmpID and each day of the period, @intWork_id 1005 lists the
-- days with punches (first punch in_time, last out_time), 1006 the days of approved On Duty
-- (emp_leave_entry leave_id 1006) and 1004 the days without punches and without approved leave
-- between the employee's joining and leaving.
CREATE PROCEDURE MySP_PresentAbsent
    @strEmpID nvarchar(128), @strFrom datetime, @strTo datetime, @intWork_id int
AS
BEGIN
    CREATE TABLE #emp (employee_id int)
    EXEC ('INSERT INTO #emp SELECT employee_id FROM ' + @strEmpID)
    CREATE TABLE #days (att_date datetime)
    DECLARE @dtDay datetime
    SET @dtDay = dateadd(day, datediff(day, 0, @strFrom), 0)
    WHILE @dtDay <= @strTo
    BEGIN
        INSERT INTO #days (att_date) VALUES (@dtDay)
        SET @dtDay = dateadd(day, 1, @dtDay)
    END
    SELECT v.[Employee Code], v.[Employee Name], v.Branch, v.Department, v.Designation, v.Grade, v.[Card No],
        v.[Machine No], c.company_nm AS [Company Name], isnull(c.addressL1, '') + ' ' + isnull(c.addressL2, '') AS Comp_Address,
        d.att_date AS Punch_Date, p.first_punch AS att_punchrecdate,
        ROW_NUMBER() OVER (PARTITION BY e.employee_id ORDER BY d.att_date) AS Sr_NO,
        CASE @intWork_id WHEN 1005 THEN 'P' WHEN 1006 THEN 'OD' ELSE 'A' END AS InOut,
        CASE @intWork_id WHEN 1005 THEN 'Present' WHEN 1006 THEN 'On Duty' ELSE 'Absent' END AS remarks,
        convert(varchar(5), p.first_punch, 108) AS in_time,
        CASE WHEN p.punches > 1 THEN convert(varchar(5), p.last_punch, 108) ELSE '' END AS out_time,
        CASE WHEN isnumeric(v.[Employee Code]) = 1 THEN right(replicate('0', 50) + v.[Employee Code], 49) ELSE v.[Employee Code] END AS row_num
    FROM #emp x INNER JOIN employees e ON e.employee_id = x.employee_id
        INNER JOIN View_Employees v ON v.employee_id = e.employee_id LEFT JOIN company_detail c ON c.id = e.comp_id
        CROSS JOIN #days d
        LEFT JOIN (SELECT Emp_id, dateadd(day, datediff(day, 0, Att_PunchRecDate), 0) AS att_date,
                min(Att_PunchRecDate) AS first_punch, max(Att_PunchRecDate) AS last_punch, count(*) AS punches
            FROM Tran_DeviceAttRec
            WHERE Att_PunchRecDate >= @strFrom AND Att_PunchRecDate < dateadd(minute, 1, @strTo)
            GROUP BY Emp_id, dateadd(day, datediff(day, 0, Att_PunchRecDate), 0)) p
            ON p.Emp_id = e.employee_id AND p.att_date = d.att_date
    WHERE (@intWork_id = 1005 AND p.Emp_id IS NOT NULL)
        OR (@intWork_id = 1006 AND EXISTS (SELECT 1 FROM emp_leave_entry l WHERE l.employee_id = e.employee_id
            AND l.leave_id = 1006 AND l.is_approved = 'A' AND d.att_date BETWEEN l.leave_from AND l.leave_till))
        OR (@intWork_id NOT IN (1005, 1006) AND p.Emp_id IS NULL
            AND NOT EXISTS (SELECT 1 FROM emp_leave_entry l WHERE l.employee_id = e.employee_id AND l.is_approved = 'A'
                AND d.att_date BETWEEN l.leave_from AND l.leave_till)
            AND (e.join_date IS NULL OR e.join_date <= d.att_date) AND (e.left_date IS NULL OR e.left_date >= d.att_date))
    ORDER BY row_num, d.att_date
END
