-- The totals below SELVETOR_CUS_1_WITHBREAKTIMEEXCEL's rows: days of each status and hours worked of each employee.
CREATE PROCEDURE SELVETOR_CUS_2_WITHBREAKTIMEEXCEL
    @emp_table nvarchar(max), @from_date datetime, @till_date datetime, @param int = 0
AS
BEGIN
    SET NOCOUNT ON
    CREATE TABLE #emp (employee_id int)
    EXEC sp_SelectedEmployees @emp_table
    SELECT v.employee_code AS Emp_code, v.employee_name,
        SUM(CASE WHEN v.day_status = 'P' THEN 1 ELSE 0 END) AS Present, SUM(CASE WHEN v.day_status = 'A' THEN 1 ELSE 0 END) AS Absent,
        SUM(CASE WHEN v.day_status IN ('L', 'OD') THEN 1 ELSE 0 END) AS Leave, SUM(CASE WHEN v.day_status = 'H' THEN 1 ELSE 0 END) AS Holiday,
        SUM(CASE WHEN v.day_status = 'WO' THEN 1 ELSE 0 END) AS [Weekly Off], RIGHT('0' + CAST(SUM(v.tot_min) / 60 AS varchar(5)), 2) + ':' + RIGHT('0' + CAST(SUM(v.tot_min) % 60 AS varchar(2)), 2) AS [Work Hrs]
    FROM View_EmpAttendance v
    WHERE v.emp_id IN (SELECT employee_id FROM #emp) AND v.att_month >= @from_date AND v.att_month <= @till_date
    GROUP BY v.row_num, v.employee_code, v.employee_name
    ORDER BY v.row_num
END
