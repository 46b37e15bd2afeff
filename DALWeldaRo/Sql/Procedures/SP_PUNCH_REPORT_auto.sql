-- The punches of the chosen devices between two dates (002 frmPunchDetails.func_GetPunchDtls; the
-- Access query beside the call is its twin), oldest first. @dev_code is the device list as the form
-- sends it: <DocumentElement><tbldev><Dev_Code>3</Dev_Code></tbldev>...</DocumentElement>.
-- @branch_ids and @dept_ids are comma-separated ids of the employees' branches and departments,
-- '' for all.
CREATE PROCEDURE SP_PUNCH_REPORT_auto
    @dev_code nvarchar(max), @from_date datetime, @to_date datetime, @branch_ids nvarchar(max) = '', @dept_ids nvarchar(max) = ''
AS
BEGIN
    SELECT isnull(emp.employee_code, 'NA') AS AdmissionNo, isnull(emp.card_no, 'NA') AS card_no,
        isnull(emp.employee_fname, 'NA') + ' ' + isnull(emp.employee_lname, 'NA') AS stu_name,
        isnull(empc.name, 'NA') AS Class,
        convert(varchar(10), att.Att_PunchRecDate, 103) + ' ' + convert(varchar(8), att.Att_PunchRecDate, 108) AS punch_time,
        att.Dev_Id AS dev_code, 'NA' AS vehicle_name, 'EMPLOYEE' AS User_type, 'NA' AS device_installed, 'NA' AS org_name,
        'NA' AS db_nm, convert(varchar(10), att.Att_PunchDownDate, 103) + ' ' + convert(varchar(8), att.Att_PunchDownDate, 108) AS punchdown_time,
        att.Att_PunchRecDate AS punch_date_time, isnull(bm.name, 'NA') AS Branch_name, di.Dev_Name AS Dev_Name,
        isnull(empDesig.name, 'NA') AS designation
    FROM Tran_DeviceAttRec att
        INNER JOIN Device_info di ON att.Dev_Id = di.Dev_Code
        LEFT JOIN employees emp ON att.Card_Number = emp.card_no
        LEFT JOIN emp_common_master empc ON emp.department_id = empc.id AND empc.tag_type = 'DEPARTMENT'
        LEFT JOIN emp_common_master empDesig ON emp.designation_id = empDesig.id AND empDesig.tag_type = 'DESIGNATION'
        LEFT JOIN branch_master bm ON emp.branch_id = bm.id
    WHERE att.Att_PunchRecDate BETWEEN @from_date AND dateadd(day, 1, @to_date)
        AND charindex('>' + att.Dev_Id + '</', @dev_code) > 0
        AND (@branch_ids = '' OR charindex(',' + cast(emp.branch_id AS varchar(20)) + ',', ',' + @branch_ids + ',') > 0)
        AND (@dept_ids = '' OR charindex(',' + cast(emp.department_id AS varchar(20)) + ',', ',' + @dept_ids + ',') > 0)
    ORDER BY att.Att_PunchRecDate
END
