-- Attendance for a comma separated .dat file: code, day, punches, hours and status.
CREATE PROCEDURE Monthly_Kenya_Bat
    @emp_table nvarchar(max), @from_date datetime, @till_date datetime, @param int = 0
AS
BEGIN
    SET NOCOUNT ON
    CREATE TABLE #emp (employee_id int)
    EXEC sp_SelectedEmployees @emp_table
    SELECT v.employee_code,
        CONVERT(varchar(10), v.att_month, 103) AS att_date,
        CONVERT(varchar(5), v.in_time, 108) AS in_time,
        CONVERT(varchar(5), v.out_time, 108) AS out_time,
        RIGHT('0' + CAST(v.tot_min / 60 AS varchar(5)), 2) + ':' + RIGHT('0' + CAST(v.tot_min % 60 AS varchar(2)), 2) AS work_hrs,
        v.day_status
    FROM View_EmpAttendance v
    WHERE v.emp_id IN (SELECT employee_id FROM #emp) AND v.att_month >= @from_date AND v.att_month <= @till_date
    ORDER BY v.row_num, v.att_month
END
