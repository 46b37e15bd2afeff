-- Employee's Work Status (GetReport_DataSet caller 6, ITI; table Salary_Report): the processed
-- attendance of each employee listed in the table named @strEmpID on each day of the period, one
-- row a day and field (Field_Name, Field_Value): the day's status and hours worked.
-- Each row carries the employee's totals over the period: days present, absent, on leave, holiday,
-- weekly off, on duty and attended (not absent), overtime minutes (tot_ot) and hours (total_ot),
-- minutes worked (tot_minute) and their hh:mm (tot_hour).
CREATE PROCEDURE sp_AttRepITI
    @strEmpID nvarchar(128), @strFrom datetime, @strTo datetime
AS
BEGIN
    CREATE TABLE #emp (employee_id int)
    EXEC ('INSERT INTO #emp SELECT employee_id FROM ' + @strEmpID)
    SELECT a.att_month AS month_date, a.emp_id AS employee_id, a.day_status, f.sno, f.Field_Name,
        CASE f.Field_Name
            WHEN 'Status' THEN a.day_status
            WHEN 'Work Hrs' THEN CASE WHEN a.tot_min > 0 THEN right('0' + convert(varchar(10), a.tot_min / 60), 2) + ':' + right('0' + convert(varchar(10), a.tot_min % 60), 2) END
        END AS Field_Value,
        a.tot_present, a.tot_absent, a.tot_leave, a.tot_holiday, a.tot_weeklyoff, a.total_od, a.tot_att_days,
        a.tot_ot, cast(round(a.tot_ot / 60.0, 2) AS decimal(10, 2)) AS total_ot, a.tot_minute,
        cast(a.tot_minute / 60 AS varchar(10)) + ':' + right('0' + cast(a.tot_minute % 60 AS varchar(2)), 2) AS tot_hour,
        v.[Employee Code], v.[Employee Code] AS employee_code, v.[Employee Name], v.Branch, v.Department, v.Designation,
        v.[Machine No], v.Branch AS VBranch, v.Department AS VDepartment, v.Designation AS VDesignation,
        v.[Machine No] AS [VMachine No], v.[Card No] AS card_no, v.[Father Name] AS father_name,
        co.company_nm AS [Company Name], isnull(co.addressL1, '') + ' ' + isnull(co.addressL2, '') AS Comp_Address,
        CASE WHEN isnumeric(v.[Employee Code]) = 1 THEN right(replicate('0', 50) + v.[Employee Code], 49) ELSE v.[Employee Code] END AS row_num
    FROM (SELECT t.*, sum(CASE WHEN t.day_status = 'P' THEN 1 ELSE 0 END) OVER (PARTITION BY t.emp_id) AS tot_present,
            sum(CASE WHEN t.day_status = 'A' THEN 1 ELSE 0 END) OVER (PARTITION BY t.emp_id) AS tot_absent,
            sum(CASE WHEN t.day_status = 'L' THEN 1 ELSE 0 END) OVER (PARTITION BY t.emp_id) AS tot_leave,
            sum(CASE WHEN t.day_status = 'H' THEN 1 ELSE 0 END) OVER (PARTITION BY t.emp_id) AS tot_holiday,
            sum(CASE WHEN t.day_status = 'WO' THEN 1 ELSE 0 END) OVER (PARTITION BY t.emp_id) AS tot_weeklyoff,
            sum(CASE WHEN t.day_status = 'OD' THEN 1 ELSE 0 END) OVER (PARTITION BY t.emp_id) AS total_od,
            sum(CASE WHEN t.day_status = 'A' THEN 0 ELSE 1 END) OVER (PARTITION BY t.emp_id) AS tot_att_days,
            sum(isnull(t.ot_minute, 0)) OVER (PARTITION BY t.emp_id) AS tot_ot,
            sum(isnull(t.tot_min, 0)) OVER (PARTITION BY t.emp_id) AS tot_minute
          FROM emp_attendance_tra t INNER JOIN #emp x ON x.employee_id = t.emp_id
          WHERE t.att_month >= @strFrom AND t.att_month <= @strTo) a
        CROSS JOIN (SELECT 1 AS sno, 'Status' AS Field_Name
            UNION ALL SELECT 2 AS sno, 'Work Hrs' AS Field_Name) f
        INNER JOIN View_Employees v ON v.employee_id = a.emp_id INNER JOIN employees e ON e.employee_id = a.emp_id
        LEFT JOIN company_detail co ON co.id = e.comp_id
    ORDER BY row_num, a.att_month, f.sno
END
