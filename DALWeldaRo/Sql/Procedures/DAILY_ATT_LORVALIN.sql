-- Daily attendance (Excel): shift, punches, late and early minutes, hours and status a day.
CREATE PROCEDURE DAILY_ATT_LORVALIN
    @emp_table nvarchar(max), @from_date datetime, @till_date datetime, @param int = 0
AS
BEGIN
    SET NOCOUNT ON
    CREATE TABLE #emp (employee_id int)
    EXEC sp_SelectedEmployees @emp_table
    SELECT v.employee_code AS [Employee Code],
        v.employee_name AS [Employee Name],
        v.department AS Department,
        CONVERT(varchar(10), v.att_month, 103) AS [Date],
        v.shift AS Shift,
        CONVERT(varchar(5), v.in_time, 108) AS [In Time],
        CONVERT(varchar(5), v.out_time, 108) AS [Out Time],
        v.shift_late_minute AS [Late (Min)],
        v.early_dep_minute AS [Early (Min)],
        RIGHT('0' + CAST(v.tot_min / 60 AS varchar(5)), 2) + ':' + RIGHT('0' + CAST(v.tot_min % 60 AS varchar(2)), 2) AS [Work Hrs],
        v.work_status AS Status
    FROM View_EmpAttendance v
    WHERE v.emp_id IN (SELECT employee_id FROM #emp) AND v.att_month >= @from_date AND v.att_month <= @till_date
    ORDER BY v.row_num, v.att_month
END
