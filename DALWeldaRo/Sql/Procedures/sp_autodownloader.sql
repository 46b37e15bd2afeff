-- A punch received by Autodown (001 mVariable.insertPunchdata; its Access twin is mVariable's
-- sp_autodownloader): stored in Tran_DeviceAttRec, or in Tran_DeviceAttRec_denied when it comes
-- with a serial number other than the device's, with the employee, company and shift of the card
-- and the location and direction of the device. Returns the punch with the employee's details and
-- the e-mail and mobile number of the user who has the employee in his team ('NA' when unknown).
CREATE PROCEDURE sp_autodownloader
    @cardno varchar(50), @att_punchRecDate datetime, @deviceid varchar(50), @dev_verify varchar(50),
    @punch_img varbinary(max), @tran_id bigint, @dev_Sno varchar(50), @att_status varchar(20),
    @antipass varchar(20), @temperature float = NULL
AS
BEGIN
    DECLARE @emp_id int = 0, @comp_id int = 0, @shift_id int = 0
    DECLARE @dev_location int = 1, @dev_direction nvarchar(100) = 'NA', @dev_name nvarchar(150) = 'NA', @dev_sno_own nvarchar(50) = 'NA'
    DECLARE @emp_code nvarchar(50) = 'NA', @emp_name nvarchar(101) = 'NA', @branch nvarchar(100) = 'NA',
        @department nvarchar(100) = 'NA', @designation nvarchar(100) = 'NA', @mobile nvarchar(50) = 'NA', @email nvarchar(100) = 'NA'

    SELECT @emp_id = isnull(employee_id, 0), @comp_id = isnull(comp_id, 0), @shift_id = isnull(shift_id, 0)
    FROM employees WHERE card_no = @cardno
    SELECT @dev_location = isnull(Dev_Location, 1), @dev_direction = ltrim(rtrim(isnull(Dev_Direction, 'NA'))),
        @dev_name = Dev_Name, @dev_sno_own = isnull(dev_sno, 'NA')
    FROM Device_info WHERE Dev_Code = @deviceid

    IF @dev_Sno = @dev_sno_own OR @dev_Sno = ''
        INSERT INTO Tran_DeviceAttRec (Punch_month, Emp_id, Card_Number, Att_PunchDownDate, Att_PunchRecDate, Dev_Id,
            Dev_Location, Punch_RawDate, Dev_Verify, Punch_Tag, Aprved_Tag, comp_id, Punch_Img, Dev_Direction, Apl_userid,
            tran_id, shift_id, dev_sno, att_status, antipass, temperature)
        VALUES (dateadd(day, datediff(day, 0, @att_punchRecDate), 0), @emp_id, @cardno, getdate(), @att_punchRecDate,
            @deviceid, @dev_location, @att_punchRecDate, @dev_verify, 'Device', 'D', @comp_id, @punch_img, @dev_direction, 0,
            @tran_id, @shift_id, @dev_Sno, @att_status, @antipass, @temperature)
    ELSE
        INSERT INTO Tran_DeviceAttRec_denied (Punch_month, Emp_id, Card_Number, Att_PunchDownDate, Att_PunchRecDate, Dev_Id,
            Dev_Location, Punch_RawDate, Dev_Verify, Punch_Tag, Aprved_Tag, comp_id, Punch_Img, Dev_Direction, Apl_userid,
            tran_id, shift_id, dev_sno, att_status, antipass, temperature)
        VALUES (dateadd(day, datediff(day, 0, @att_punchRecDate), 0), @emp_id, @cardno, getdate(), @att_punchRecDate,
            @deviceid, @dev_location, @att_punchRecDate, @dev_verify, 'Device', 'D', @comp_id, @punch_img, @dev_direction, 0,
            @tran_id, @shift_id, @dev_Sno, @att_status, @antipass, @temperature)

    SELECT @email = isnull(b.user_emailid, 'NA'), @mobile = isnull(b.mobile_no, 'NA')
    FROM tbl_team a LEFT JOIN login_info b ON a.App_id = b.id WHERE a.emp_id = @emp_id
    SELECT @emp_code = ltrim(rtrim(a.employee_code)),
        @emp_name = ltrim(rtrim(ltrim(rtrim(a.employee_fname)) + ' ' + ltrim(rtrim(isnull(a.employee_lname, ''))))),
        @branch = isnull(b.name, ''), @department = ltrim(rtrim(isnull(c.name, ''))), @designation = ltrim(rtrim(isnull(d.name, '')))
    FROM employees a
        LEFT JOIN branch_master b ON a.branch_id = b.id
        LEFT JOIN emp_common_master c ON a.department_id = c.id AND c.tag_type = 'DEPARTMENT'
        LEFT JOIN emp_common_master d ON a.designation_id = d.id AND d.tag_type = 'DESIGNATION'
    WHERE a.employee_id = @emp_id

    SELECT @emp_code AS Employee_Code, @cardno AS Card_no, @emp_name AS Employee_Name, @branch AS Branch,
        @department AS Department, @designation AS Designation,
        convert(varchar(10), @att_punchRecDate, 105) + '  ' + convert(varchar(5), @att_punchRecDate, 108) AS Punch_Date,
        @mobile AS mobile_no, @email AS email, @deviceid AS dev_code, @dev_name AS dev_name, @dev_Sno AS dev_Sno,
        @att_status AS att_status
END
