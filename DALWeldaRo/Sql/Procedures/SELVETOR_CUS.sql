-- Daily in-out (CSV): code, card, name, day, first and last punch.
CREATE PROCEDURE SELVETOR_CUS
    @emp_table nvarchar(max), @from_date datetime, @till_date datetime, @param int = 0
AS
BEGIN
    SET NOCOUNT ON
    CREATE TABLE #emp (employee_id int)
    EXEC sp_SelectedEmployees @emp_table
    SELECT v.employee_code AS [Employee Code],
        v.card_no AS [Card No],
        v.employee_name AS [Employee Name],
        CONVERT(varchar(10), v.att_month, 103) AS [Date],
        CONVERT(varchar(5), v.in_time, 108) AS [In Time],
        CONVERT(varchar(5), v.out_time, 108) AS [Out Time]
    FROM View_EmpAttendance v
    WHERE v.emp_id IN (SELECT employee_id FROM #emp) AND v.att_month >= @from_date AND v.att_month <= @till_date
    ORDER BY v.row_num, v.att_month
END
