-- The employees of SELVETOR_CUS_1's blocks: id, code and name.
CREATE PROCEDURE SELVETOR_CUS_2
    @emp_table nvarchar(max), @from_date datetime, @till_date datetime, @param int = 0
AS
BEGIN
    SET NOCOUNT ON
    CREATE TABLE #emp (employee_id int)
    EXEC sp_SelectedEmployees @emp_table
    SELECT v.emp_id AS employee_id,
        v.employee_code AS Employee_Code,
        v.employee_name
    FROM View_EmpAttendance v
    WHERE v.emp_id IN (SELECT employee_id FROM #emp) AND v.att_month >= @from_date AND v.att_month <= @till_date
    GROUP BY v.emp_id, v.row_num, v.employee_code, v.card_no, v.employee_name, v.department
    ORDER BY v.row_num
END
