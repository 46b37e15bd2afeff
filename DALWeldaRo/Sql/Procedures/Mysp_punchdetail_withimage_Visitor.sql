-- Visitor Mode report (GetReport_DataSet caller 2, PUNCH_IMAGE_VISTOR; table Present_Absent, shown with
-- the punch images): every punch in the period of a card that belongs to no employee, with its photo;
-- the card number stands in the employee's code. The employee selection (@strEmpID) does not apply to
-- visitors. @Cond3 keeps the punches of one source (Punch_Tag) and @Cond4 those of one device
-- (Dev_Id); empty or ALL keeps all. @Cond5 F gives the temperature in Fahrenheit.
CREATE PROCEDURE Mysp_punchdetail_withimage_Visitor
    @Cond1 int, @strFrom datetime, @strTo datetime, @strEmpID nvarchar(128), @Cond3 nvarchar(20), @Cond4 nvarchar(50),
    @Cond5 nvarchar(20) = ''
AS
BEGIN
    SELECT t.Card_Number AS [Employee Code], 'Visitor' AS [Employee Name], b.name AS Branch, t.Card_Number AS [Card No],
        t.Punch_Img AS punch_img, t.Att_PunchRecDate AS att_punchrecdate,
        dateadd(day, datediff(day, 0, t.Att_PunchRecDate), 0) AS Punch_Date,
        ROW_NUMBER() OVER (PARTITION BY t.Card_Number, datediff(day, 0, t.Att_PunchRecDate) ORDER BY t.Att_PunchRecDate) AS Sr_NO,
        t.Dev_Direction AS InOut, t.remarks, t.Punch_Tag AS punch_from, t.Aprved_Tag AS aprved_tag,
        convert(varchar(5), t.Att_PunchRecDate, 108) AS in_time, '' AS out_time,
        CASE WHEN upper(left(@Cond5, 1)) = 'F' AND isnumeric(t.temperature) = 1
            THEN ltrim(str(cast(t.temperature AS float) * 9 / 5 + 32, 6, 1)) ELSE t.temperature END AS temperature,
        CASE WHEN isnumeric(t.Card_Number) = 1 THEN right(replicate('0', 50) + t.Card_Number, 49) ELSE t.Card_Number END AS row_num
    FROM Tran_DeviceAttRec t LEFT JOIN branch_master b ON b.id = t.Dev_Location
    WHERE t.Att_PunchRecDate >= @strFrom AND t.Att_PunchRecDate < dateadd(minute, 1, @strTo)
        AND NOT EXISTS (SELECT 1 FROM employees e WHERE e.employee_id = t.Emp_id OR e.card_no = t.Card_Number)
        AND (isnull(@Cond3, '') IN ('', 'ALL') OR t.Punch_Tag = @Cond3)
        AND (isnull(@Cond4, '') IN ('', 'ALL') OR t.Dev_Id = @Cond4)
    ORDER BY row_num, t.Att_PunchRecDate
END
