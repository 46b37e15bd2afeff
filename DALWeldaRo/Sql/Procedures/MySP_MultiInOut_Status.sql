-- Railway Emp Status report (GetReport_DataSet caller 2, RSTATUS; table Present_Absent): for each
-- employee listed in the table named @strEmpID and each day of the period with punches, the first punch
-- (in_time), the last (out_time), their number (Sr_NO) and where the punches leave the employee
-- (InOut): IN after an odd number of punches, OUT after an even one. @strType (the caller's layout)
-- leaves the rows as they are.
CREATE PROCEDURE MySP_MultiInOut_Status
    @strFrom datetime, @strTo datetime, @strEmpID nvarchar(128), @strType nvarchar(50)
AS
BEGIN
    CREATE TABLE #emp (employee_id int)
    EXEC ('INSERT INTO #emp SELECT employee_id FROM ' + @strEmpID)
    SELECT v.[Employee Code], v.[Employee Name], v.Branch, v.Department, v.Designation, v.Grade, v.[Card No],
        v.[Machine No], c.company_nm AS [Company Name], isnull(c.addressL1, '') + ' ' + isnull(c.addressL2, '') AS Comp_Address,
        p.Punch_Date, p.last_punch AS att_punchrecdate, p.punches AS Sr_NO,
        CASE WHEN p.punches % 2 = 1 THEN 'IN' ELSE 'OUT' END AS InOut,
        convert(varchar(5), p.first_punch, 108) AS in_time,
        CASE WHEN p.punches > 1 THEN convert(varchar(5), p.last_punch, 108) ELSE '' END AS out_time,
        CASE WHEN isnumeric(v.[Employee Code]) = 1 THEN right(replicate('0', 50) + v.[Employee Code], 49) ELSE v.[Employee Code] END AS row_num
    FROM (SELECT t.Emp_id, dateadd(day, datediff(day, 0, t.Att_PunchRecDate), 0) AS Punch_Date,
            min(t.Att_PunchRecDate) AS first_punch, max(t.Att_PunchRecDate) AS last_punch, count(*) AS punches
          FROM Tran_DeviceAttRec t INNER JOIN #emp x ON x.employee_id = t.Emp_id
          WHERE t.Att_PunchRecDate >= @strFrom AND t.Att_PunchRecDate < dateadd(minute, 1, @strTo)
          GROUP BY t.Emp_id, dateadd(day, datediff(day, 0, t.Att_PunchRecDate), 0)) p
        INNER JOIN View_Employees v ON v.employee_id = p.Emp_id INNER JOIN employees e ON e.employee_id = p.Emp_id
        LEFT JOIN company_detail c ON c.id = e.comp_id
    ORDER BY row_num, p.Punch_Date
END
