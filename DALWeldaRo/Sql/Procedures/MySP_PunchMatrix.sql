-- Punch Matrix Date Wise / Punch Group By Date reports (GetReport_DataSet caller 2, MATRIX / GRPBYDATE /
-- MATRIX_TRIAL; table Present_Absent): for each employee listed in the table named @strEmpID and each
-- day of the period with punches, all the day's punch times in order (remarks), the first (in_time),
-- the last (out_time) and their number (Sr_NO); the report lays the days out as columns. @Cond3 keeps
-- one source (Punch_Tag) and @Cond4 one device (Dev_Id); empty or ALL keeps all. @Cond1 (the caller's
-- grouping) leaves the rows as they are.
CREATE PROCEDURE MySP_PunchMatrix
    @Cond1 int, @strFrom datetime, @strTo datetime, @strEmpID nvarchar(128), @Cond3 nvarchar(20), @Cond4 nvarchar(50)
AS
BEGIN
    CREATE TABLE #emp (employee_id int)
    EXEC ('INSERT INTO #emp SELECT employee_id FROM ' + @strEmpID)
    SELECT v.[Employee Code], v.[Employee Name], v.Branch, v.Department, v.Designation, v.Grade, v.[Card No],
        v.[Machine No], c.company_nm AS [Company Name], isnull(c.addressL1, '') + ' ' + isnull(c.addressL2, '') AS Comp_Address,
        p.first_punch AS att_punchrecdate, p.Punch_Date, p.punches AS Sr_NO, p.punch_times AS remarks,
        convert(varchar(5), p.first_punch, 108) AS in_time,
        CASE WHEN p.punches > 1 THEN convert(varchar(5), p.last_punch, 108) ELSE '' END AS out_time,
        CASE WHEN isnumeric(v.[Employee Code]) = 1 THEN right(replicate('0', 50) + v.[Employee Code], 49) ELSE v.[Employee Code] END AS row_num
    FROM (SELECT t.Emp_id, dateadd(day, datediff(day, 0, t.Att_PunchRecDate), 0) AS Punch_Date,
            min(t.Att_PunchRecDate) AS first_punch, max(t.Att_PunchRecDate) AS last_punch, count(*) AS punches,
            STRING_AGG(convert(varchar(5), t.Att_PunchRecDate, 108), ' ') WITHIN GROUP (ORDER BY t.Att_PunchRecDate) AS punch_times
          FROM Tran_DeviceAttRec t INNER JOIN #emp x ON x.employee_id = t.Emp_id
          WHERE t.Att_PunchRecDate >= @strFrom AND t.Att_PunchRecDate < dateadd(minute, 1, @strTo)
            AND (isnull(@Cond3, '') IN ('', 'ALL') OR t.Punch_Tag = @Cond3)
            AND (isnull(@Cond4, '') IN ('', 'ALL') OR t.Dev_Id = @Cond4)
          GROUP BY t.Emp_id, dateadd(day, datediff(day, 0, t.Att_PunchRecDate), 0)) p
        INNER JOIN View_Employees v ON v.employee_id = p.Emp_id INNER JOIN employees e ON e.employee_id = p.Emp_id
        LEFT JOIN company_detail c ON c.id = e.comp_id
    ORDER BY row_num, p.Punch_Date
END
