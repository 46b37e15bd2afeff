-- Over Time and Time Loss reports (GetReport_DataSet callers 21 and 22): from the processed
-- attendance of the employees listed in the table named @strEmpID, one row an employee and day.
-- @Cond2 TOTAL_LOSS (table TimeLoss_Daily) gives the days late or left early with those minutes,
-- their sum (total_loss) and the minutes stayed after the shift (OverStay); any other @Cond2 (table
-- Salary_Report) the days with overtime: minutes worked (tot_minute), overtime minutes (tot_ot), its
-- hours (total_ot) and hh:mm (tot_hour).
CREATE PROCEDURE MySP_OverTime_Register
    @strEmpID nvarchar(128), @strFrom datetime, @strTo datetime, @Cond2 nvarchar(50)
AS
BEGIN
    CREATE TABLE #emp (employee_id int)
    EXEC ('INSERT INTO #emp SELECT employee_id FROM ' + @strEmpID)
    IF @Cond2 = 'TOTAL_LOSS'
        SELECT v.[Employee Code] AS employee_code, v.[Employee Name], v.[Employee Name] AS employee_name, v.Branch, v.Department,
            v.Designation, v.[Machine No], v.[Card No] AS card_no, v.[Father Name] AS father_name, co.company_nm AS [Company Name],
            a.att_month AS Att_Month, s.disp_name, convert(varchar(5), a.shift_start, 108) AS shift_start,
            convert(varchar(5), a.shift_end, 108) AS shift_end, a.in_time, a.out_time, a.shift_late_minute, a.early_dep_minute,
            a.shift_late_minute + a.early_dep_minute AS total_loss,
            CASE WHEN a.out_time > a.shift_end THEN datediff(minute, a.shift_end, a.out_time) ELSE 0 END AS OverStay, a.remarks,
            CASE WHEN isnumeric(v.[Employee Code]) = 1 THEN right(replicate('0', 50) + v.[Employee Code], 49) ELSE v.[Employee Code] END AS row_num
        FROM emp_attendance_tra a INNER JOIN #emp x ON x.employee_id = a.emp_id
            INNER JOIN View_Employees v ON v.employee_id = a.emp_id INNER JOIN employees e ON e.employee_id = a.emp_id
            LEFT JOIN company_detail co ON co.id = e.comp_id LEFT JOIN shift_master s ON s.id = a.shift_id
        WHERE a.att_month >= @strFrom AND a.att_month <= @strTo AND (a.shift_late_minute > 0 OR a.early_dep_minute > 0)
        ORDER BY row_num, a.att_month
    ELSE
        SELECT a.att_month AS month_date, a.emp_id AS employee_id, a.day_status, a.in_time, a.out_time, a.tot_min AS tot_minute,
            a.ot_minute AS tot_ot, cast(round(a.ot_minute / 60.0, 2) AS decimal(10, 2)) AS total_ot,
            right('0' + convert(varchar(10), a.ot_minute / 60), 2) + ':' + right('0' + convert(varchar(10), a.ot_minute % 60), 2) AS tot_hour,
            v.[Employee Code], v.[Employee Code] AS employee_code, v.[Employee Name], v.Branch, v.Department, v.Designation,
            v.[Machine No], v.[Card No] AS card_no, co.company_nm AS [Company Name],
            isnull(co.addressL1, '') + ' ' + isnull(co.addressL2, '') AS Comp_Address,
            CASE WHEN isnumeric(v.[Employee Code]) = 1 THEN right(replicate('0', 50) + v.[Employee Code], 49) ELSE v.[Employee Code] END AS row_num
        FROM emp_attendance_tra a INNER JOIN #emp x ON x.employee_id = a.emp_id
            INNER JOIN View_Employees v ON v.employee_id = a.emp_id INNER JOIN employees e ON e.employee_id = a.emp_id
            LEFT JOIN company_detail co ON co.id = e.comp_id
        WHERE a.att_month >= @strFrom AND a.att_month <= @strTo AND a.ot_minute > 0
        ORDER BY row_num, a.att_month
END
