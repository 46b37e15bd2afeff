-- Employee's Performance Register, summary (GetReport_DataSet caller 6, PRS; table Salary_Report):
-- for each employee listed in the table named @strEmpID, the totals of the period, one row a field
-- (Field_Name, Field_Value): days present, absent, on leave, on duty, weekly off and holiday, days
-- late and left early with their minutes, overtime and hours worked (hh:mm).
CREATE PROCEDURE MySP_PerformanceReg_Summary
    @strEmpID nvarchar(128), @strFrom datetime, @strTo datetime
AS
BEGIN
    CREATE TABLE #emp (employee_id int)
    EXEC ('INSERT INTO #emp SELECT employee_id FROM ' + @strEmpID)
    SELECT @strFrom AS month_date, t.employee_id, f.sno, f.Field_Name,
        CASE f.Field_Name
            WHEN 'Present' THEN convert(varchar(10), t.tot_present) WHEN 'Absent' THEN convert(varchar(10), t.tot_absent)
            WHEN 'Leave' THEN convert(varchar(10), t.tot_leave) WHEN 'On Duty' THEN convert(varchar(10), t.total_od)
            WHEN 'Weekly Off' THEN convert(varchar(10), t.tot_weeklyoff) WHEN 'Holiday' THEN convert(varchar(10), t.tot_holiday)
            WHEN 'Late Days' THEN convert(varchar(10), t.late_days) WHEN 'Late Minutes' THEN convert(varchar(10), t.late_min)
            WHEN 'Early Days' THEN convert(varchar(10), t.early_days) WHEN 'Early Minutes' THEN convert(varchar(10), t.early_min)
            WHEN 'Over Time' THEN cast(t.tot_ot / 60 AS varchar(10)) + ':' + right('0' + cast(t.tot_ot % 60 AS varchar(2)), 2)
            WHEN 'Work Hrs' THEN cast(t.tot_minute / 60 AS varchar(10)) + ':' + right('0' + cast(t.tot_minute % 60 AS varchar(2)), 2)
        END AS Field_Value,
        t.tot_present, t.tot_absent, t.tot_leave, t.tot_holiday, t.tot_weeklyoff, t.total_od, t.tot_att_days, t.tot_ot,
        cast(round(t.tot_ot / 60.0, 2) AS decimal(10, 2)) AS total_ot, t.tot_minute,
        cast(t.tot_minute / 60 AS varchar(10)) + ':' + right('0' + cast(t.tot_minute % 60 AS varchar(2)), 2) AS tot_hour,
        v.[Employee Code], v.[Employee Code] AS employee_code, v.[Employee Name], v.Branch, v.Department, v.Designation,
        v.[Machine No], v.Branch AS VBranch, v.Department AS VDepartment, v.Designation AS VDesignation,
        v.[Machine No] AS [VMachine No], v.[Card No] AS card_no, v.[Father Name] AS father_name,
        co.company_nm AS [Company Name], isnull(co.addressL1, '') + ' ' + isnull(co.addressL2, '') AS Comp_Address,
        CASE WHEN isnumeric(v.[Employee Code]) = 1 THEN right(replicate('0', 50) + v.[Employee Code], 49) ELSE v.[Employee Code] END AS row_num
    FROM (SELECT a.emp_id AS employee_id, sum(CASE WHEN a.day_status = 'P' THEN 1 ELSE 0 END) AS tot_present,
            sum(CASE WHEN a.day_status = 'A' THEN 1 ELSE 0 END) AS tot_absent, sum(CASE WHEN a.day_status = 'L' THEN 1 ELSE 0 END) AS tot_leave,
            sum(CASE WHEN a.day_status = 'H' THEN 1 ELSE 0 END) AS tot_holiday, sum(CASE WHEN a.day_status = 'WO' THEN 1 ELSE 0 END) AS tot_weeklyoff,
            sum(CASE WHEN a.day_status = 'OD' THEN 1 ELSE 0 END) AS total_od, sum(CASE WHEN a.day_status = 'A' THEN 0 ELSE 1 END) AS tot_att_days,
            sum(CASE WHEN a.shift_late_minute > 0 THEN 1 ELSE 0 END) AS late_days, sum(isnull(a.shift_late_minute, 0)) AS late_min,
            sum(CASE WHEN a.early_dep_minute > 0 THEN 1 ELSE 0 END) AS early_days, sum(isnull(a.early_dep_minute, 0)) AS early_min,
            sum(isnull(a.ot_minute, 0)) AS tot_ot, sum(isnull(a.tot_min, 0)) AS tot_minute
          FROM emp_attendance_tra a INNER JOIN #emp x ON x.employee_id = a.emp_id
          WHERE a.att_month >= @strFrom AND a.att_month <= @strTo GROUP BY a.emp_id) t
        CROSS JOIN (SELECT 1 AS sno, 'Present' AS Field_Name UNION ALL SELECT 2, 'Absent' UNION ALL SELECT 3, 'Leave'
            UNION ALL SELECT 4, 'On Duty' UNION ALL SELECT 5, 'Weekly Off' UNION ALL SELECT 6, 'Holiday'
            UNION ALL SELECT 7, 'Late Days' UNION ALL SELECT 8, 'Late Minutes' UNION ALL SELECT 9, 'Early Days'
            UNION ALL SELECT 10, 'Early Minutes' UNION ALL SELECT 11, 'Over Time' UNION ALL SELECT 12, 'Work Hrs') f
        INNER JOIN View_Employees v ON v.employee_id = t.employee_id INNER JOIN employees e ON e.employee_id = t.employee_id
        LEFT JOIN company_detail co ON co.id = e.comp_id
    ORDER BY row_num, f.sno
END
