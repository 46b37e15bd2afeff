-- Punch In-Out-Work Hours report (GetReport_DataSet caller 2, IN_OUT / IN_OUT_RAILWAY; table
-- Present_Absent): the punches of each employee listed in the table named @strEmpID and each day of the
-- period, paired in order into in and out (Sr_NO the pair, in_time, out_time) with the time worked
-- in the pair as hh:mm (remarks); a last punch without its pair has no out_time. @strType (the
-- caller's layout) leaves the rows as they are.
CREATE PROCEDURE MySP_MultiInOut
    @strFrom datetime, @strTo datetime, @strEmpID nvarchar(128), @strType nvarchar(50)
AS
BEGIN
    CREATE TABLE #emp (employee_id int)
    EXEC ('INSERT INTO #emp SELECT employee_id FROM ' + @strEmpID)
    SELECT v.[Employee Code], v.[Employee Name], v.Branch, v.Department, v.Designation, v.Grade, v.[Card No],
        v.[Machine No], c.company_nm AS [Company Name], isnull(c.addressL1, '') + ' ' + isnull(c.addressL2, '') AS Comp_Address,
        p.Punch_Date, p.pair AS Sr_NO, p.in_punch AS att_punchrecdate,
        convert(varchar(5), p.in_punch, 108) AS in_time, isnull(convert(varchar(5), p.out_punch, 108), '') AS out_time,
        CASE WHEN p.out_punch IS NULL THEN '' ELSE right('0' + cast(datediff(minute, p.in_punch, p.out_punch) / 60 AS varchar(5)), 2)
            + ':' + right('0' + cast(datediff(minute, p.in_punch, p.out_punch) % 60 AS varchar(2)), 2) END AS remarks,
        CASE WHEN isnumeric(v.[Employee Code]) = 1 THEN right(replicate('0', 50) + v.[Employee Code], 49) ELSE v.[Employee Code] END AS row_num
    FROM (SELECT Emp_id, Punch_Date, (rn + 1) / 2 AS pair,
            min(CASE WHEN rn % 2 = 1 THEN Att_PunchRecDate END) AS in_punch, max(CASE WHEN rn % 2 = 0 THEN Att_PunchRecDate END) AS out_punch
          FROM (SELECT t.Emp_id, t.Att_PunchRecDate, dateadd(day, datediff(day, 0, t.Att_PunchRecDate), 0) AS Punch_Date,
                    ROW_NUMBER() OVER (PARTITION BY t.Emp_id, datediff(day, 0, t.Att_PunchRecDate) ORDER BY t.Att_PunchRecDate) AS rn
                FROM Tran_DeviceAttRec t INNER JOIN #emp x ON x.employee_id = t.Emp_id
                WHERE t.Att_PunchRecDate >= @strFrom AND t.Att_PunchRecDate < dateadd(minute, 1, @strTo)) n
          GROUP BY Emp_id, Punch_Date, (rn + 1) / 2) p
        INNER JOIN View_Employees v ON v.employee_id = p.Emp_id INNER JOIN employees e ON e.employee_id = p.Emp_id
        LEFT JOIN company_detail c ON c.id = e.comp_id
    ORDER BY row_num, p.Punch_Date, p.pair
END
