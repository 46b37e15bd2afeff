-- Department performance of one customer (GetReport_DataSet caller 6, E with EWB; table
-- Dt_Percentage): from the processed attendance of the employees listed in the table named
-- @strEmpID over the period, for each employee and shift worked (Shift) the days
-- present, absent, on leave, holiday, weekly off, on duty and attended (not absent), each with its
-- share of the days in percent, the overtime minutes (tot_ot), the hours worked (tot_hour) and the
-- number of employees (total_emp).
-- @Cond1 (the caller's report) leaves the rows as they are.
CREATE PROCEDURE Mysp_emp_slotwise_attendance
    @strEmpID nvarchar(128), @strFrom datetime, @strTo datetime, @Cond1 nvarchar(50)
AS
BEGIN
    CREATE TABLE #emp (employee_id int)
    EXEC ('INSERT INTO #emp SELECT employee_id FROM ' + @strEmpID)
    SELECT a.emp_id AS employee_id, v.[Employee Code] AS Employee_Code, v.[Card No] AS Card_no, v.[Employee Name], v.Branch,
        v.Department, v.Designation, v.[Machine No], co.company_nm AS [Company Name], s.name AS Shift,
        sum(CASE WHEN a.day_status = 'P' THEN 1 ELSE 0 END) AS tot_present,
        cast(round(100.0 * sum(CASE WHEN a.day_status = 'P' THEN 1 ELSE 0 END) / count(*), 2) AS decimal(10, 2)) AS presnt_per,
        sum(CASE WHEN a.day_status = 'A' THEN 1 ELSE 0 END) AS tot_absent,
        cast(round(100.0 * sum(CASE WHEN a.day_status = 'A' THEN 1 ELSE 0 END) / count(*), 2) AS decimal(10, 2)) AS absnt_per,
        sum(CASE WHEN a.day_status = 'L' THEN 1 ELSE 0 END) AS tot_leave,
        cast(round(100.0 * sum(CASE WHEN a.day_status = 'L' THEN 1 ELSE 0 END) / count(*), 2) AS decimal(10, 2)) AS leave_per,
        sum(CASE WHEN a.day_status = 'H' THEN 1 ELSE 0 END) AS tot_holiday,
        cast(round(100.0 * sum(CASE WHEN a.day_status = 'H' THEN 1 ELSE 0 END) / count(*), 2) AS decimal(10, 2)) AS holiday_per,
        sum(CASE WHEN a.day_status = 'WO' THEN 1 ELSE 0 END) AS tot_weeklyoff,
        cast(round(100.0 * sum(CASE WHEN a.day_status = 'WO' THEN 1 ELSE 0 END) / count(*), 2) AS decimal(10, 2)) AS weeklyoff_per,
        sum(CASE WHEN a.day_status = 'OD' THEN 1 ELSE 0 END) AS total_od,
        cast(round(100.0 * sum(CASE WHEN a.day_status = 'OD' THEN 1 ELSE 0 END) / count(*), 2) AS decimal(10, 2)) AS Od_per,
        sum(CASE WHEN a.day_status = 'A' THEN 0 ELSE 1 END) AS tot_att_days,
        cast(round(100.0 * sum(CASE WHEN a.day_status = 'A' THEN 0 ELSE 1 END) / count(*), 2) AS decimal(10, 2)) AS totalDay_per,
        sum(isnull(a.ot_minute, 0)) AS tot_ot, cast(round(sum(isnull(a.tot_min, 0)) / 60.0, 2) AS decimal(10, 2)) AS tot_hour,
        count(DISTINCT a.emp_id) AS total_emp
    FROM emp_attendance_tra a INNER JOIN #emp x ON x.employee_id = a.emp_id INNER JOIN View_Employees v ON v.employee_id = a.emp_id
        INNER JOIN employees e ON e.employee_id = a.emp_id LEFT JOIN company_detail co ON co.id = e.comp_id
        LEFT JOIN shift_master s ON s.id = a.shift_id
    WHERE a.att_month >= @strFrom AND a.att_month <= @strTo
    GROUP BY a.emp_id, v.[Employee Code], v.[Card No], v.[Employee Name], v.Branch, v.Department, v.Designation, v.[Machine No], co.company_nm, s.name
    ORDER BY v.[Employee Code], s.name
END
