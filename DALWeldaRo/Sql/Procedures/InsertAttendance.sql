-- A punch download (frmPunchDownload) bulk-loaded into Tran_DeviceAttTmp is stored in the punch
-- table Tran_DeviceAttRec, leaving out the punches already stored (same card, punch time and device)
-- and the repeats within the download itself.
CREATE PROCEDURE InsertAttendance
AS
BEGIN
    INSERT INTO Tran_DeviceAttRec (Punch_month, Emp_id, Card_Number, Att_PunchDownDate, Att_PunchRecDate, Dev_Id,
        Dev_Location, Dev_Direction, Punch_RawDate, Dev_Verify, Punch_Tag, Aprved_Tag, Apl_userid, comp_id, Punch_Img,
        remarks, tran_id, shift_id, dev_sno, att_status, antipass, temperature)
    SELECT Punch_month, Emp_id, Card_Number, Att_PunchDownDate, Att_PunchRecDate, Dev_Id, Dev_Location, Dev_Direction,
        Punch_RawDate, Dev_Verify, Punch_Tag, Aprved_Tag, Apl_userid, comp_id, Punch_Img, remarks, tran_id, shift_id,
        dev_sno, att_status, antipass, temperature
    FROM (SELECT *, ROW_NUMBER() OVER (PARTITION BY Card_Number, Att_PunchRecDate, Dev_Id ORDER BY Att_PunchDownDate) AS rn
          FROM Tran_DeviceAttTmp) t
    WHERE t.rn = 1 AND NOT EXISTS (SELECT 1 FROM Tran_DeviceAttRec r WHERE r.Card_Number = t.Card_Number
        AND r.Att_PunchRecDate = t.Att_PunchRecDate AND r.Dev_Id = t.Dev_Id)
END
