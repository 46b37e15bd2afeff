-- Employees who worked less than @param minutes over the period (the work-hours limit of the
-- weekly work-hours report): code, card, name, shift hours and hours worked.
CREATE PROCEDURE EMP_WRK_DATA
    @emp_table nvarchar(max), @from_date datetime, @till_date datetime, @param int = 0
AS
BEGIN
    SET NOCOUNT ON
    CREATE TABLE #emp (employee_id int)
    EXEC sp_SelectedEmployees @emp_table
    SELECT v.employee_code AS [Emp Code],
        v.card_no AS [Card No],
        v.employee_name AS [Emp Name],
        RIGHT('0' + CAST(SUM(CASE WHEN v.day_status = 'P' THEN ISNULL(DATEDIFF(minute, v.shift_start, v.shift_end), 0) ELSE 0 END) / 60 AS varchar(5)), 2) + ':' + RIGHT('0' + CAST(SUM(CASE WHEN v.day_status = 'P' THEN ISNULL(DATEDIFF(minute, v.shift_start, v.shift_end), 0) ELSE 0 END) % 60 AS varchar(2)), 2) AS [Shift Hrs],
        RIGHT('0' + CAST(SUM(v.tot_min) / 60 AS varchar(5)), 2) + ':' + RIGHT('0' + CAST(SUM(v.tot_min) % 60 AS varchar(2)), 2) AS [Work Hrs]
    FROM View_EmpAttendance v
    WHERE v.emp_id IN (SELECT employee_id FROM #emp) AND v.att_month >= @from_date AND v.att_month <= @till_date
    GROUP BY v.emp_id, v.row_num, v.employee_code, v.card_no, v.employee_name, v.department
    HAVING SUM(v.tot_min) < @param
    ORDER BY v.row_num
END
