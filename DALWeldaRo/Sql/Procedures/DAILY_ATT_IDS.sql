-- Attendance for a .dat file: card, day, first and last punch and status of each employee and day.
CREATE PROCEDURE DAILY_ATT_IDS
    @emp_table nvarchar(max), @from_date datetime, @till_date datetime, @param int = 0
AS
BEGIN
    SET NOCOUNT ON
    CREATE TABLE #emp (employee_id int)
    EXEC sp_SelectedEmployees @emp_table
    SELECT v.card_no,
        CONVERT(varchar(10), v.att_month, 103) AS att_date,
        CONVERT(varchar(5), v.in_time, 108) AS in_time,
        CONVERT(varchar(5), v.out_time, 108) AS out_time,
        v.day_status
    FROM View_EmpAttendance v
    WHERE v.emp_id IN (SELECT employee_id FROM #emp) AND v.att_month >= @from_date AND v.att_month <= @till_date
    ORDER BY v.row_num, v.att_month
END
