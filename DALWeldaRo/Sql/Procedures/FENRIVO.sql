-- Employees absent, present or with a single punch (still not out), by day; @emp_table is TAG~table.
CREATE PROCEDURE FENRIVO
    @emp_table nvarchar(max), @from_date datetime, @till_date datetime, @param int = 0
AS
BEGIN
    SET NOCOUNT ON
    CREATE TABLE #emp (employee_id int)
    EXEC sp_SelectedEmployees @emp_table
    DECLARE @tag nvarchar(50)
    SET @tag = UPPER(CASE WHEN CHARINDEX('~', @emp_table) > 0 THEN LEFT(@emp_table, CHARINDEX('~', @emp_table) - 1) ELSE '' END)
    SELECT v.row_num,
        v.emp_id,
        v.att_month AS OrderDate,
        v.employee_code AS [Employee Code],
        v.employee_name AS [Employee Name],
        v.department AS Department,
        CONVERT(varchar(10), v.att_month, 103) AS [Date],
        CONVERT(varchar(5), v.in_time, 108) AS [In Time],
        CONVERT(varchar(5), v.out_time, 108) AS [Out Time]
    FROM View_EmpAttendance v
    WHERE v.emp_id IN (SELECT employee_id FROM #emp) AND v.att_month >= @from_date AND v.att_month <= @till_date
      AND ((@tag = 'ABSENT' AND v.day_status = 'A') OR (@tag = 'PRESENT' AND v.day_status = 'P') OR (@tag = 'MISS_PUNCH' AND v.punch_count = 1))
    ORDER BY v.att_month, v.row_num
END
