-- MIS report (GetReport_DataSet caller 35, shown by rptSchedulerReport; columns of MyReport_New's
-- SchedulerReport): the processed attendance (emp_attendance_tra, ATTENDANCE_PROCESS_ALL) of the
-- employees listed in the table named @strEmpID (row_sno) over the days of the period (col_sno,
-- day_name): first and last punch, hours worked, minutes late and early, and highlight 1 on a day
-- late, early or absent; count_days is the employee's days present in the period. @Cond1 (the
-- caller's layout) leaves the rows as they are.
CREATE PROCEDURE sp_mis_report
    @strFrom datetime, @strTo datetime, @Cond1 nvarchar(50), @strEmpID nvarchar(128)
AS
BEGIN
    CREATE TABLE #emp (employee_id int)
    EXEC ('INSERT INTO #emp SELECT employee_id FROM ' + @strEmpID)
    SELECT a.att_month, e.employee_code AS emp_code, e.employee_fname + ' ' + isnull(e.employee_lname, '') AS emp_name,
        b.name AS Location, d.name AS Department, a.in_time AS In_Time, a.out_time AS Out_Time,
        right('0' + cast(isnull(a.tot_min, 0) / 60 AS varchar(5)), 2) + ':' + right('0' + cast(isnull(a.tot_min, 0) % 60 AS varchar(2)), 2) AS Work_Hrs,
        isnull(a.shift_late_minute, 0) AS late_minute, isnull(a.early_dep_minute, 0) AS early_dep_minute,
        sum(CASE WHEN a.day_status = 'P' THEN 1 ELSE 0 END) OVER (PARTITION BY a.emp_id) AS count_days,
        CASE WHEN a.day_status = 'A' OR a.shift_late_minute > 0 OR a.early_dep_minute > 0 THEN 1 ELSE 0 END AS highlight,
        datename(weekday, a.att_month) AS day_name, datediff(day, @strFrom, a.att_month) + 1 AS col_sno,
        DENSE_RANK() OVER (ORDER BY CASE WHEN isnumeric(e.employee_code) = 1 THEN right(replicate('0', 50) + e.employee_code, 49)
            ELSE e.employee_code END, e.employee_id) AS row_sno
    FROM emp_attendance_tra a INNER JOIN #emp x ON x.employee_id = a.emp_id INNER JOIN employees e ON e.employee_id = a.emp_id
        LEFT JOIN branch_master b ON b.id = e.branch_id LEFT JOIN emp_common_master d ON d.id = e.department_id
    WHERE a.att_month >= dateadd(day, datediff(day, 0, @strFrom), 0) AND a.att_month <= @strTo
    ORDER BY row_sno, col_sno
END
