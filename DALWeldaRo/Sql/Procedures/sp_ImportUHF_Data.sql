-- The UHF door reader's log (tmpDoorImport, filled by frmAccessCtrl) stored as punches in
-- Tran_DeviceAttRec with the card's employee and the reader's device, then emptied; the T-SQL twin
-- of DalModuleFunction.sp_ImportUHF_Data's Access branch.
CREATE PROCEDURE sp_ImportUHF_Data
AS
BEGIN
    SET NOCOUNT ON
    INSERT INTO Tran_DeviceAttRec (Punch_month, Emp_id, Card_Number, Att_PunchDownDate, Att_PunchRecDate, Dev_Id, Dev_Location,
        Dev_Direction, Punch_RawDate, Dev_Verify, Punch_Tag, Aprved_Tag, Apl_userid, comp_id, shift_id)
    SELECT CAST(CONVERT(varchar(10), t.punch_time, 120) AS datetime), ISNULL(e.employee_id, 0), t.card_no, GETDATE(), t.punch_time,
        t.dev_code, ISNULL(d.Dev_Location, 1), ISNULL(d.Dev_Direction, 'NA'), t.punch_time, 'UHF', 'Device', 'D', 0,
        ISNULL(e.comp_id, 0), ISNULL(e.shift_id, 0)
    FROM tmpDoorImport t
    LEFT JOIN employees e ON t.card_no = e.card_no
    LEFT JOIN Device_info d ON t.dev_code = d.Dev_Code
    DELETE FROM tmpDoorImport
END
