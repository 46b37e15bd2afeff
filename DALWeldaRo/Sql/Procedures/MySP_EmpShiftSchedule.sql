-- Employee Shift Schedule report (GetReport_DataSet caller 10; table Shift_Schedule): for each
-- employee listed in the table named @strEmpID and each day of the period, the shift of the day: the
-- shift schedule's (101 weekly off, 102 holiday), else the employee's own shift (Curr_Shift).
CREATE PROCEDURE MySP_EmpShiftSchedule
    @strEmpID nvarchar(128), @strFrom datetime, @strTo datetime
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
    SELECT year(d.att_date) AS ShiftYear, month(d.att_date) AS ShiftMonth, datename(month, d.att_date) AS month_name,
        day(d.att_date) AS month_day, datename(weekday, d.att_date) AS week_name, convert(varchar(10), d.att_date, 103) AS month_date,
        e.employee_id, isnull(ss.shift_id, e.shift_id) AS shift_id, s.name AS ShiftName, s.shift_start, s.shift_end,
        cs.name AS Curr_Shift, v.[Employee Code], v.[Employee Name], v.Branch, v.Department, v.Designation, v.[Machine No],
        co.company_nm AS [Company Name], isnull(co.addressL1, '') + ' ' + isnull(co.addressL2, '') AS Comp_Address,
        CASE WHEN isnumeric(v.[Employee Code]) = 1 THEN right(replicate('0', 50) + v.[Employee Code], 49) ELSE v.[Employee Code] END AS row_num
    FROM #emp x INNER JOIN employees e ON e.employee_id = x.employee_id INNER JOIN View_Employees v ON v.employee_id = e.employee_id
        CROSS JOIN #days d
        LEFT JOIN emp_shift_schedule ss ON ss.employee_id = e.employee_id AND ss.month_date = d.att_date
        LEFT JOIN shift_master s ON s.id = isnull(ss.shift_id, e.shift_id) LEFT JOIN shift_master cs ON cs.id = e.shift_id
        LEFT JOIN company_detail co ON co.id = e.comp_id
    ORDER BY row_num, d.att_date
END
