-- Earnings of the pay slip (GetReport_DataSet caller 4; table Emp_Earning): for each employee with
-- attendance in the month @intYear-@intMonth (emp_working_tra) and each earning (emp_allowance_tra
-- nature E; its name in emp_common_master), the monthly rate and the pay for the days attended out
-- of the days of the month.
CREATE PROCEDURE MySP_EmpEarningPaySlip
    @intYear int, @intMonth int
AS
BEGIN
    DECLARE @dtMonth datetime, @intDays int
    SET @dtMonth = dateadd(month, (@intYear - 1900) * 12 + @intMonth - 1, 0)
    SET @intDays = datediff(day, @dtMonth, dateadd(month, 1, @dtMonth))
    SELECT w.month_date, w.employee_id, r.alw_id, m.name AS alw_name, r.rate,
        cast(round(r.rate * isnull(w.tot_att_days, 0) / @intDays, 2) AS decimal(18, 2)) AS paid
    FROM emp_working_tra w INNER JOIN emp_allowance_tra r ON r.employee_id = w.employee_id AND r.alw_nature = 'E'
        LEFT JOIN emp_common_master m ON m.id = r.alw_id
    WHERE w.month_date = @dtMonth
    ORDER BY w.employee_id, r.alw_id
END
