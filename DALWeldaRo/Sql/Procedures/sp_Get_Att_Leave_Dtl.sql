-- Monthly working summary of one customer (GetReport_DataSet caller 6, LORVALIN; table Salary_Report,
-- exported): from the processed attendance of the employees listed in the table named @strEmpID over
-- the period, each employee's days present, absent, on leave, holiday, weekly off, on duty and
-- attended and hours worked, one row for each leave type taken (Field_Name the type, Field_Value the
-- days) or one row without a type when none was taken.
CREATE PROCEDURE sp_Get_Att_Leave_Dtl
    @strEmpID nvarchar(128), @strFrom datetime, @strTo datetime
AS
BEGIN
    CREATE TABLE #emp (employee_id int)
    EXEC ('INSERT INTO #emp SELECT employee_id FROM ' + @strEmpID)
    SELECT t.employee_id, t.tot_present, t.tot_absent, t.tot_leave, t.tot_holiday, t.tot_weeklyoff, t.total_od, t.tot_att_days,
        t.tot_minute, cast(t.tot_minute / 60 AS varchar(10)) + ':' + right('0' + cast(t.tot_minute % 60 AS varchar(2)), 2) AS tot_hour,
        m.name AS Field_Name, lv.days AS Field_Value,
        v.[Employee Code], v.[Employee Code] AS employee_code, v.[Employee Name], v.Branch, v.Department, v.Designation,
        v.[Machine No], v.[Card No] AS card_no, co.company_nm AS [Company Name],
        CASE WHEN isnumeric(v.[Employee Code]) = 1 THEN right(replicate('0', 50) + v.[Employee Code], 49) ELSE v.[Employee Code] END AS row_num
    FROM (SELECT a.emp_id AS employee_id, sum(CASE WHEN a.day_status = 'P' THEN 1 ELSE 0 END) AS tot_present,
            sum(CASE WHEN a.day_status = 'A' THEN 1 ELSE 0 END) AS tot_absent, sum(CASE WHEN a.day_status = 'L' THEN 1 ELSE 0 END) AS tot_leave,
            sum(CASE WHEN a.day_status = 'H' THEN 1 ELSE 0 END) AS tot_holiday, sum(CASE WHEN a.day_status = 'WO' THEN 1 ELSE 0 END) AS tot_weeklyoff,
            sum(CASE WHEN a.day_status = 'OD' THEN 1 ELSE 0 END) AS total_od, sum(CASE WHEN a.day_status = 'A' THEN 0 ELSE 1 END) AS tot_att_days,
            sum(isnull(a.tot_min, 0)) AS tot_minute
          FROM emp_attendance_tra a INNER JOIN #emp x ON x.employee_id = a.emp_id
          WHERE a.att_month >= @strFrom AND a.att_month <= @strTo GROUP BY a.emp_id) t
        LEFT JOIN (SELECT a.emp_id, a.work_id, count(*) AS days FROM emp_attendance_tra a INNER JOIN #emp x ON x.employee_id = a.emp_id
            WHERE a.att_month >= @strFrom AND a.att_month <= @strTo AND a.day_status = 'L' GROUP BY a.emp_id, a.work_id) lv
            ON lv.emp_id = t.employee_id
        LEFT JOIN emp_common_master m ON m.id = lv.work_id
        INNER JOIN View_Employees v ON v.employee_id = t.employee_id INNER JOIN employees e ON e.employee_id = t.employee_id
        LEFT JOIN company_detail co ON co.id = e.comp_id
    ORDER BY row_num, m.name
END
