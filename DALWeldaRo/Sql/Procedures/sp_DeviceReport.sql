-- Device report (GetReport_DataSet caller 36, Dev_1 / Dev_2; table Daily_Attendance): the punches of
-- the period on device @strDevice (Dev_Code; empty for every device). Dev_1 lists every punch (in_time);
-- Dev_2 gives for each device, employee and day the first punch (in_time), the last (out_time) and
-- their number (tot_min). The device is dev_id, its name remarks and its location Branch.
CREATE PROCEDURE sp_DeviceReport
    @strFrom datetime, @strTo datetime, @strType nvarchar(10), @strDevice nvarchar(50)
AS
BEGIN
    SELECT isnull(e.employee_code, p.card_number) AS [Employee Code],
        isnull(e.employee_fname + ' ' + isnull(e.employee_lname, ''), 'NA') AS [Employee Name], b.name AS Branch,
        e.machine_no AS [Machine No], e.employee_id AS emp_id, p.card_number, d.Dev_Id AS dev_id, p.Dev_Code,
        d.Dev_Name AS remarks, p.Att_Date, p.Att_Date AS att_month, p.in_time,
        CASE WHEN p.punches > 1 THEN p.out_time END AS out_time, cast(p.punches AS varchar(10)) AS tot_min, p.punch_tag
    FROM (SELECT Dev_Id AS Dev_Code, Card_Number AS card_number, dateadd(day, datediff(day, 0, Att_PunchRecDate), 0) AS Att_Date,
            Att_PunchRecDate AS in_time, Att_PunchRecDate AS out_time, 1 AS punches, Punch_Tag AS punch_tag
          FROM Tran_DeviceAttRec
          WHERE @strType = 'Dev_1' AND Att_PunchRecDate >= @strFrom AND Att_PunchRecDate < dateadd(minute, 1, @strTo)
            AND (isnull(@strDevice, '') = '' OR Dev_Id = @strDevice)
          UNION ALL
          SELECT Dev_Id, Card_Number, dateadd(day, datediff(day, 0, Att_PunchRecDate), 0), min(Att_PunchRecDate),
            max(Att_PunchRecDate), count(*), NULL
          FROM Tran_DeviceAttRec
          WHERE @strType = 'Dev_2' AND Att_PunchRecDate >= @strFrom AND Att_PunchRecDate < dateadd(minute, 1, @strTo)
            AND (isnull(@strDevice, '') = '' OR Dev_Id = @strDevice)
          GROUP BY Dev_Id, Card_Number, dateadd(day, datediff(day, 0, Att_PunchRecDate), 0)) p
        LEFT JOIN Device_info d ON d.Dev_Code = p.Dev_Code LEFT JOIN branch_master b ON b.id = d.Dev_Location
        LEFT JOIN employees e ON e.card_no = p.card_number
    ORDER BY p.Dev_Code, p.Att_Date, p.card_number, p.in_time
END
