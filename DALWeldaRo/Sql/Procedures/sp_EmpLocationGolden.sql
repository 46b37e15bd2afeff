-- Punch location report of one customer (GetReport_DataSet caller 2, GOLDEN; table Present_Absent):
-- each punch in the period of the employees listed in the table named @strEmpID with the location
-- (branch) of the device it was made on, numbered by day.
CREATE PROCEDURE sp_EmpLocationGolden
    @strEmpID nvarchar(128), @strFrom datetime, @strTo datetime
AS
BEGIN
    CREATE TABLE #emp (employee_id int)
    EXEC ('INSERT INTO #emp SELECT employee_id FROM ' + @strEmpID)
    SELECT v.[Employee Code], v.[Employee Name], v.Branch, v.Department, v.Designation, v.Grade, v.[Card No],
        v.[Machine No], co.company_nm AS [Company Name], isnull(co.addressL1, '') + ' ' + isnull(co.addressL2, '') AS Comp_Address,
        t.Att_PunchRecDate AS att_punchrecdate, dateadd(day, datediff(day, 0, t.Att_PunchRecDate), 0) AS Punch_Date,
        ROW_NUMBER() OVER (PARTITION BY t.Emp_id, datediff(day, 0, t.Att_PunchRecDate) ORDER BY t.Att_PunchRecDate) AS Sr_NO,
        t.Dev_Direction AS InOut, b.name AS remarks, t.Punch_Tag AS punch_from, t.Aprved_Tag AS aprved_tag,
        convert(varchar(5), t.Att_PunchRecDate, 108) AS in_time, '' AS out_time,
        CASE WHEN isnumeric(v.[Employee Code]) = 1 THEN right(replicate('0', 50) + v.[Employee Code], 49) ELSE v.[Employee Code] END AS row_num
    FROM Tran_DeviceAttRec t INNER JOIN #emp x ON x.employee_id = t.Emp_id
        INNER JOIN View_Employees v ON v.employee_id = t.Emp_id INNER JOIN employees e ON e.employee_id = t.Emp_id
        LEFT JOIN company_detail co ON co.id = e.comp_id
        LEFT JOIN Device_info d ON d.Dev_Code = t.Dev_Id LEFT JOIN branch_master b ON b.id = d.Dev_Location
    WHERE t.Att_PunchRecDate >= @strFrom AND t.Att_PunchRecDate < dateadd(minute, 1, @strTo)
    ORDER BY row_num, t.Att_PunchRecDate
END
