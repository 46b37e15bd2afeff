-- Attendance Report With Graph (GetReport_DataSet caller 23; table DAILYPERFORMANCEGRAPH, drawn by
-- PerformanceGraph): for each day of the period, how many of the employees listed in the table named
-- @strEmpID were present, absent, on leave, on duty, on weekly off and on holiday in their processed
-- attendance (emp_attendance_tra, ATTENDANCE_PROCESS_ALL). @Cond2 and @Cond1 (the caller's layout)
-- leave the rows as they are.
CREATE PROCEDURE SP_DailyAttendanceGraph
    @Cond2 int, @strEmpID nvarchar(128), @strFrom datetime, @dtTo datetime, @Cond1 nvarchar(50)
AS
BEGIN
    CREATE TABLE #emp (employee_id int)
    EXEC ('INSERT INTO #emp SELECT employee_id FROM ' + @strEmpID)
    SELECT a.att_month AS Att_Date, datename(weekday, a.att_month) AS day_name, count(*) AS Total,
        sum(CASE WHEN a.day_status = 'P' THEN 1 ELSE 0 END) AS Present,
        sum(CASE WHEN a.day_status = 'A' THEN 1 ELSE 0 END) AS Absent,
        sum(CASE WHEN a.day_status = 'L' THEN 1 ELSE 0 END) AS Leave,
        sum(CASE WHEN a.day_status = 'OD' THEN 1 ELSE 0 END) AS On_Duty,
        sum(CASE WHEN a.day_status = 'WO' THEN 1 ELSE 0 END) AS Weekly_Off,
        sum(CASE WHEN a.day_status = 'H' THEN 1 ELSE 0 END) AS Holiday
    FROM emp_attendance_tra a INNER JOIN #emp x ON x.employee_id = a.emp_id
    WHERE a.att_month >= dateadd(day, datediff(day, 0, @strFrom), 0) AND a.att_month <= @dtTo
    GROUP BY a.att_month
    ORDER BY a.att_month
END
