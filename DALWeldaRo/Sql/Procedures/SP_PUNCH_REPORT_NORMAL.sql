-- The five newest punches with normal (37 or below) temperature of the chosen devices between two dates
-- (005 frmPunchDetails.func_GetPunchDtls; the Access query beside the call is its twin), one row
-- per tile of the punch monitor, with the photo taken by the device. @dev_code is the device list
-- as the form sends it: <DocumentElement><tbldev><dev_code>3</dev_code></tbldev>...</DocumentElement>.
-- @db_name and @db_alias name a client's database; the form sends '' for its own database.
CREATE PROCEDURE SP_PUNCH_REPORT_NORMAL
    @dev_code nvarchar(max), @from_date datetime, @to_date datetime, @db_name nvarchar(128) = '', @db_alias nvarchar(128) = ''
AS
BEGIN
    SELECT TOP 5 isnull(emp.employee_code, 'NA') AS AdmissionNo, isnull(emp.card_no, 'NA') AS card_no,
        isnull(emp.employee_fname, 'NA') + ' ' + isnull(emp.employee_lname, 'NA') AS stu_name, isnull(emp.gender, 'NA') AS Gender,
        isnull(empc.name, 'NA') AS Class,
        convert(varchar(10), att.Att_PunchRecDate, 103) + ' ' + convert(varchar(8), att.Att_PunchRecDate, 108) AS punch_time,
        att.Dev_Id AS dev_code, 'NA' AS vehicle_name, 'EMPLOYEE' AS User_type, 'NA' AS device_installed, 'NA' AS org_name,
        'NA' AS db_nm, convert(varchar(10), att.Att_PunchDownDate, 103) + ' ' + convert(varchar(8), att.Att_PunchDownDate, 108) AS punchdown_time,
        att.Att_PunchRecDate AS punch_date_time, isnull(bm.name, 'NA') AS Branch_name, di.Dev_Name AS Dev_Name,
        isnull(empDesig.name, 'NA') AS designation,
        att.temperature + CASE WHEN cast(att.temperature AS float) > 90 THEN N'°F' ELSE N'°C' END AS temperature,
        att.Punch_Img AS Emp_Img
    FROM Tran_DeviceAttRec att
        INNER JOIN Device_info di ON att.Dev_Id = di.Dev_Code
        LEFT JOIN employees emp ON att.Card_Number = emp.card_no
        LEFT JOIN emp_common_master empc ON emp.department_id = empc.id AND empc.tag_type = 'DEPARTMENT'
        LEFT JOIN emp_common_master empDesig ON emp.designation_id = empDesig.id AND empDesig.tag_type = 'DESIGNATION'
        LEFT JOIN branch_master bm ON emp.branch_id = bm.id
    WHERE att.Att_PunchRecDate BETWEEN @from_date AND dateadd(day, 1, @to_date)
        AND charindex('<dev_code>' + att.Dev_Id + '</dev_code>', @dev_code) > 0
        AND cast(att.temperature AS float) <= 37
    ORDER BY att.Att_PunchRecDate DESC
END
