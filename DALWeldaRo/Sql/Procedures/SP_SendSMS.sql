-- The late-arrival / early-departure figures of a punch already stored by sp_autodownloader, for
-- the SMS templates 15 (late arrival) and 16 (early departure) of Autodown (001 mVariable
-- .insertPunchdata). The employee's first punch of the day is his arrival (IsArrDepFlag 'N',
-- Late_Arrival_Min = minutes after his shift's start); a later punch is a departure (IsArrDepFlag
-- 'Y', Late_Arrival_Min = minutes before his shift's end). Minutes are shown as hh:mm, '00:00'
-- when on time or without a shift.
CREATE PROCEDURE SP_SendSMS
    @cardno varchar(50), @att_punchRecDate datetime, @deviceid varchar(50), @dev_verify varchar(50),
    @punch_img varbinary(max), @tran_id bigint, @dev_Sno varchar(50), @att_status varchar(20), @antipass varchar(20)
AS
BEGIN
    DECLARE @emp_id int = 0, @emp_code nvarchar(50) = 'NA', @emp_name nvarchar(101) = 'NA', @branch nvarchar(100) = 'NA',
        @department nvarchar(100) = 'NA', @designation nvarchar(100) = 'NA', @shift_name nvarchar(100) = 'NA',
        @shift_start datetime = NULL, @shift_end datetime = NULL, @flag char(1) = 'N', @minutes int = 0
    DECLARE @punch_min int = datepart(hour, @att_punchRecDate) * 60 + datepart(minute, @att_punchRecDate)

    SELECT @emp_id = a.employee_id, @emp_code = ltrim(rtrim(a.employee_code)),
        @emp_name = ltrim(rtrim(ltrim(rtrim(a.employee_fname)) + ' ' + ltrim(rtrim(isnull(a.employee_lname, ''))))),
        @branch = isnull(b.name, ''), @department = isnull(c.name, ''), @designation = isnull(d.name, ''),
        @shift_name = isnull(s.name, 'NA'), @shift_start = s.shift_start, @shift_end = s.shift_end
    FROM employees a
        LEFT JOIN branch_master b ON a.branch_id = b.id
        LEFT JOIN emp_common_master c ON a.department_id = c.id AND c.tag_type = 'DEPARTMENT'
        LEFT JOIN emp_common_master d ON a.designation_id = d.id AND d.tag_type = 'DESIGNATION'
        LEFT JOIN shift_master s ON a.shift_id = s.id
    WHERE a.card_no = @cardno

    IF EXISTS (SELECT 1 FROM Tran_DeviceAttRec WHERE Emp_id = @emp_id AND Card_Number = @cardno
        AND datediff(day, Att_PunchRecDate, @att_punchRecDate) = 0 AND Att_PunchRecDate < @att_punchRecDate)
        SET @flag = 'Y'
    IF @flag = 'N' AND @shift_start IS NOT NULL
        SET @minutes = @punch_min - (datepart(hour, @shift_start) * 60 + datepart(minute, @shift_start))
    IF @flag = 'Y' AND @shift_end IS NOT NULL
        SET @minutes = (datepart(hour, @shift_end) * 60 + datepart(minute, @shift_end)) - @punch_min
    IF @minutes < 0 SET @minutes = 0

    SELECT @emp_code AS Employee_Code, @cardno AS Card_no, @emp_name AS Employee_Name, @branch AS Branch,
        @department AS Department, @designation AS Designation,
        convert(varchar(10), @att_punchRecDate, 105) + '  ' + convert(varchar(5), @att_punchRecDate, 108) AS Punch_Date,
        right('0' + cast(@minutes / 60 AS varchar(5)), 2) + ':' + right('0' + cast(@minutes % 60 AS varchar(2)), 2) AS Late_Arrival_Min,
        convert(varchar(10), @att_punchRecDate, 105) AS Attendance_Month,
        isnull(convert(varchar(5), @shift_start, 108), '') AS Shift_Start, isnull(convert(varchar(5), @shift_end, 108), '') AS Shift_End,
        @shift_name AS Shift_Name, @flag AS IsArrDepFlag
END
