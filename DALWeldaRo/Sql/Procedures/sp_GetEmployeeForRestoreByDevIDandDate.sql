-- The employees of frm_BackupRestorePunch's grid (chk, employee_code, card_no, name, location,
-- dev_admin, row_num). @strTag 'restore': one row a finger stored for device @strDevId by
-- sp_InsertDeviceBackUP, with the template the restore routines send; 'restoreface': one row a face
-- stored for the device; '': the employees with a backup on the device; 'na': every employee.
CREATE PROCEDURE sp_GetEmployeeForRestoreByDevIDandDate
    @strDevId nvarchar(50), @strTag nvarchar(20)
AS
BEGIN
    IF @strTag = 'restore'
        SELECT 0 AS chk, isnull(e.employee_code, '') AS employee_code, m.Enroll_No AS card_no,
            isnull(e.employee_fname + ' ' + isnull(e.employee_lname, ''), 'NA') AS name, isnull(b.name, '') AS location,
            isnull(e.dev_admin, 'USER') AS dev_admin,
            CASE WHEN isnumeric(m.Enroll_No) = 1 THEN right(replicate('0', 50) + m.Enroll_No, 49) ELSE m.Enroll_No END AS row_num,
            m.Device_Id, m.Enroll_No, m.Finger_No, isnull(m.Privilige, 0) AS Privilige, isnull(m.Password, 0) AS Password,
            m.FP_Data, m.Face_Data, isnull(m.User_EnbStat, 1) AS User_EnbStat, isnull(m.User_Flag, 0) AS User_Flag, m.Backup_Date
        FROM Mst_DevBackup m LEFT JOIN employees e ON e.card_no = m.Enroll_No LEFT JOIN branch_master b ON e.branch_id = b.id
        WHERE m.Device_Id = @strDevId
        ORDER BY row_num, m.Finger_No
    ELSE IF @strTag = 'restoreface'
        SELECT 0 AS chk, isnull(e.employee_code, '') AS employee_code, f.Card_No AS card_no,
            isnull(e.employee_fname + ' ' + isnull(e.employee_lname, ''), 'NA') AS name, isnull(b.name, '') AS location,
            isnull(e.dev_admin, 'USER') AS dev_admin,
            CASE WHEN isnumeric(f.Card_No) = 1 THEN right(replicate('0', 50) + f.Card_No, 49) ELSE f.Card_No END AS row_num,
            f.Dev_Id AS Device_Id, f.Card_No AS Enroll_No, f.Face_Data, f.Backup_Date
        FROM tbl_FaceBackup f LEFT JOIN employees e ON e.card_no = f.Card_No LEFT JOIN branch_master b ON e.branch_id = b.id
        WHERE f.Dev_Id = @strDevId
        ORDER BY row_num
    ELSE
        SELECT 0 AS chk, e.employee_code, e.card_no, e.employee_fname + ' ' + isnull(e.employee_lname, '') AS name,
            isnull(b.name, '') AS location, isnull(e.dev_admin, 'USER') AS dev_admin,
            CASE WHEN isnumeric(e.employee_code) = 1 THEN right(replicate('0', 50) + e.employee_code, 49) ELSE e.employee_code END AS row_num
        FROM employees e LEFT JOIN branch_master b ON e.branch_id = b.id
        WHERE @strTag = 'na' OR e.card_no IN (SELECT Enroll_No FROM Mst_DevBackup WHERE Device_Id = @strDevId)
        ORDER BY row_num
END
