-- A device backup (frmBackUpFingre, frmEmpUpDown) bulk-loaded into Temp_Mst_DevBackup and
-- Temp_tbl_FaceBackup is stored in Mst_DevBackup and tbl_FaceBackup, each row replacing the backup
-- of the same device, enroll number and finger (face: device and card).
CREATE PROCEDURE sp_InsertDeviceBackUP
AS
BEGIN
    DELETE FROM Mst_DevBackup WHERE EXISTS (SELECT 1 FROM Temp_Mst_DevBackup t WHERE t.Device_Id = Mst_DevBackup.Device_Id
        AND t.Enroll_No = Mst_DevBackup.Enroll_No AND t.Finger_No = Mst_DevBackup.Finger_No)
    INSERT INTO Mst_DevBackup (Device_Id, Enroll_No, Finger_No, Privilige, Password, FP_Data, Backup_Date, comp_id,
        Face_Data, User_EnbStat, User_Flag)
    SELECT Device_Id, Enroll_No, Finger_No, Privilige, Password, FP_Data, Backup_Date, comp_id, Face_Data,
        User_EnbStat, User_Flag FROM Temp_Mst_DevBackup
    DELETE FROM tbl_FaceBackup WHERE EXISTS (SELECT 1 FROM Temp_tbl_FaceBackup t WHERE t.Dev_Id = tbl_FaceBackup.Dev_Id
        AND t.Card_No = tbl_FaceBackup.Card_No)
    INSERT INTO tbl_FaceBackup (Dev_Id, Card_No, Face_Data, Backup_Date)
    SELECT Dev_Id, Card_No, Face_Data, Backup_Date FROM Temp_tbl_FaceBackup
    -- The staged rows are moved, not copied: the next backup (frmEmpUpDown stages without emptying) starts empty.
    DELETE FROM Temp_Mst_DevBackup
    DELETE FROM Temp_tbl_FaceBackup
END
