-- Deductions of the pay slip (GetReport_DataSet caller 4; table Emp_Deduction): for each employee
-- with attendance in the month @intYear-@intMonth (emp_working_tra) and each deduction
-- (emp_allowance_tra nature D; its name in emp_common_master), the monthly rate, deducted in full.
CREATE PROCEDURE MySP_EmpDedPaySlip
    @intYear int, @intMonth int
AS
BEGIN
    DECLARE @dtMonth datetime
    SET @dtMonth = dateadd(month, (@intYear - 1900) * 12 + @intMonth - 1, 0)
    SELECT w.month_date, w.employee_id, r.alw_id, m.name AS alw_name, r.rate, r.rate AS paid
    FROM emp_working_tra w INNER JOIN emp_allowance_tra r ON r.employee_id = w.employee_id AND r.alw_nature = 'D'
        LEFT JOIN emp_common_master m ON m.id = r.alw_id
    WHERE w.month_date = @dtMonth
    ORDER BY w.employee_id, r.alw_id
END
