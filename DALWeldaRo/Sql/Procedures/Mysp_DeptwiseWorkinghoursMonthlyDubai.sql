-- Department wise average working hours (GetReport_DataSet caller 6, DEP; table Dt_Indivisual): from
-- the processed attendance of the employees listed in the table named @strEmpID over the period, for
-- each department the employees (total_emp), the days present, the hours worked (tot_hour) and the
-- average hours worked a present day (avg_hour). @Cond1 (the caller's report) leaves the rows as
-- they are.
CREATE PROCEDURE Mysp_DeptwiseWorkinghoursMonthlyDubai
    @strEmpID nvarchar(128), @strFrom datetime, @strTo datetime, @Cond1 nvarchar(50)
AS
BEGIN
    CREATE TABLE #emp (employee_id int)
    EXEC ('INSERT INTO #emp SELECT employee_id FROM ' + @strEmpID)
    SELECT v.Department, count(DISTINCT a.emp_id) AS total_emp, sum(CASE WHEN a.day_status = 'P' THEN 1 ELSE 0 END) AS tot_present,
        cast(round(sum(isnull(a.tot_min, 0)) / 60.0, 2) AS decimal(10, 2)) AS tot_hour,
        cast(round(CASE WHEN sum(CASE WHEN a.day_status = 'P' THEN 1 ELSE 0 END) = 0 THEN 0
            ELSE sum(isnull(a.tot_min, 0)) / 60.0 / sum(CASE WHEN a.day_status = 'P' THEN 1 ELSE 0 END) END, 2) AS decimal(10, 2)) AS avg_hour
    FROM emp_attendance_tra a INNER JOIN #emp x ON x.employee_id = a.emp_id INNER JOIN View_Employees v ON v.employee_id = a.emp_id
    WHERE a.att_month >= @strFrom AND a.att_month <= @strTo
    GROUP BY v.Department
    ORDER BY v.Department
END
