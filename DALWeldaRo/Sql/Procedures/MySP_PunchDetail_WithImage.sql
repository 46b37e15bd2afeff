-- Punch With Image report (GetReport_DataSet caller 2, PUNCH_IMAGE; table Present_Absent): as
-- MySP_PunchDetail, with the photo the device took of each punch (punch_img). Every punch in the
-- period of the employees listed in the table named @strEmpID, with the employee's header. @Cond3
-- keeps the punches of one source (Punch_Tag) and @Cond4 those of one device (Dev_Id); empty or ALL
-- keeps all. @Cond5 F gives the temperature in Fahrenheit. @Cond1 (the caller's grouping) leaves the
-- rows as they are; the report groups them.
CREATE PROCEDURE MySP_PunchDetail_WithImage
    @Cond1 int, @strFrom datetime, @strTo datetime, @strEmpID nvarchar(128), @Cond3 nvarchar(20), @Cond4 nvarchar(50),
    @Cond5 nvarchar(20) = ''
AS
BEGIN
    CREATE TABLE #emp (employee_id int)
    EXEC ('INSERT INTO #emp SELECT employee_id FROM ' + @strEmpID)
    SELECT v.[Employee Code], v.[Employee Name], v.Branch, v.Department, v.Designation, v.Grade, v.[Card No],
        v.[Machine No], c.company_nm AS [Company Name], isnull(c.addressL1, '') + ' ' + isnull(c.addressL2, '') AS Comp_Address,
        t.Punch_Img AS punch_img, t.Att_PunchRecDate AS att_punchrecdate, dateadd(day, datediff(day, 0, t.Att_PunchRecDate), 0) AS Punch_Date,
        ROW_NUMBER() OVER (PARTITION BY t.Emp_id, datediff(day, 0, t.Att_PunchRecDate) ORDER BY t.Att_PunchRecDate) AS Sr_NO,
        t.Dev_Direction AS InOut, t.remarks, t.Punch_Tag AS punch_from, t.Aprved_Tag AS aprved_tag, s.name AS shift,
        convert(varchar(5), t.Att_PunchRecDate, 108) AS in_time, '' AS out_time,
        CASE WHEN upper(left(@Cond5, 1)) = 'F' AND isnumeric(t.temperature) = 1
            THEN ltrim(str(cast(t.temperature AS float) * 9 / 5 + 32, 6, 1)) ELSE t.temperature END AS temperature,
        CASE WHEN isnumeric(v.[Employee Code]) = 1 THEN right(replicate('0', 50) + v.[Employee Code], 49) ELSE v.[Employee Code] END AS row_num
    FROM Tran_DeviceAttRec t INNER JOIN #emp x ON x.employee_id = t.Emp_id
        INNER JOIN View_Employees v ON v.employee_id = t.Emp_id INNER JOIN employees e ON e.employee_id = t.Emp_id
        LEFT JOIN company_detail c ON c.id = e.comp_id LEFT JOIN shift_master s ON s.id = t.shift_id
    WHERE t.Att_PunchRecDate >= @strFrom AND t.Att_PunchRecDate < dateadd(minute, 1, @strTo)
        AND (isnull(@Cond3, '') IN ('', 'ALL') OR t.Punch_Tag = @Cond3)
        AND (isnull(@Cond4, '') IN ('', 'ALL') OR t.Dev_Id = @Cond4)
    ORDER BY row_num, t.Att_PunchRecDate
END
