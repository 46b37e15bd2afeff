-- Attendance report of one customer (GetReport_DataSet caller 3, BRIRETRO; table Daily_Attendance):
-- the processed attendance of each employee listed in the table named @strEmpID and each day of
-- the period.
CREATE PROCEDURE sp_AttendanceBRIRETRO
    @strEmpID nvarchar(128), @strFrom datetime, @strTo datetime
AS
BEGIN
    CREATE TABLE #emp (employee_id int)
    EXEC ('INSERT INTO #emp SELECT employee_id FROM ' + @strEmpID)
    SELECT v.[Employee Code], v.[Employee Name], v.Branch, v.Department, v.Designation, v.[Machine No], e.gender AS Gender,
        co.company_nm AS [Company Name], isnull(co.addressL1, '') + ' ' + isnull(co.addressL2, '') AS Comp_Address,
        a.att_month, a.att_month AS Att_Date, a.emp_id, a.card_number, a.dev_id, a.shift_id, s.name AS shift,
        a.shift_start, a.shift_end, a.in_time, a.out_time, a.tot_min, a.ot_minute, a.shift_late_minute, a.early_dep_minute,
        a.work_id, a.day_status, a.work_status, a.remarks,
        right('0' + convert(varchar(10), a.tot_min / 60), 2) + ':' + right('0' + convert(varchar(10), a.tot_min % 60), 2) AS tot_hrs,
        CASE WHEN isnumeric(v.[Employee Code]) = 1 THEN right(replicate('0', 50) + v.[Employee Code], 49) ELSE v.[Employee Code] END AS row_num
    FROM emp_attendance_tra a INNER JOIN #emp x ON x.employee_id = a.emp_id
        INNER JOIN View_Employees v ON v.employee_id = a.emp_id INNER JOIN employees e ON e.employee_id = a.emp_id
        LEFT JOIN company_detail co ON co.id = e.comp_id LEFT JOIN shift_master s ON s.id = a.shift_id
    WHERE a.att_month >= @strFrom AND a.att_month <= @strTo
    ORDER BY row_num, a.att_month
END
