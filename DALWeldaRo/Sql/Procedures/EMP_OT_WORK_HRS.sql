-- Hours worked and overtime of each employee over the period (Excel).
CREATE PROCEDURE EMP_OT_WORK_HRS
    @emp_table nvarchar(max), @from_date datetime, @till_date datetime, @param int = 0
AS
BEGIN
    SET NOCOUNT ON
    CREATE TABLE #emp (employee_id int)
    EXEC sp_SelectedEmployees @emp_table
    SELECT v.emp_id AS Employee_id,
        v.row_num,
        v.employee_code AS [Employee Code],
        v.employee_name AS [Employee Name],
        v.department AS Department,
        SUM(CASE WHEN v.day_status = 'P' THEN 1 ELSE 0 END) AS [Present Days],
        RIGHT('0' + CAST(SUM(v.tot_min) / 60 AS varchar(5)), 2) + ':' + RIGHT('0' + CAST(SUM(v.tot_min) % 60 AS varchar(2)), 2) AS [Work Hrs],
        RIGHT('0' + CAST(SUM(v.ot_minute) / 60 AS varchar(5)), 2) + ':' + RIGHT('0' + CAST(SUM(v.ot_minute) % 60 AS varchar(2)), 2) AS [OT Hrs]
    FROM View_EmpAttendance v
    WHERE v.emp_id IN (SELECT employee_id FROM #emp) AND v.att_month >= @from_date AND v.att_month <= @till_date
    GROUP BY v.emp_id, v.row_num, v.employee_code, v.card_no, v.employee_name, v.department
    ORDER BY v.row_num
END
