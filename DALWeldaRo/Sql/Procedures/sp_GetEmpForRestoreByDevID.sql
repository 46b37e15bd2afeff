-- frm_BackupRestorePunch's employee grid in Oracle mode: the rows of
-- sp_GetEmployeeForRestoreByDevIDandDate for device @strpara_1, the mode @strTagtype written in
-- upper case (RESTORE, RESTOREFACE, NA; BLANK for the SQL branch's empty mode).
CREATE PROCEDURE sp_GetEmpForRestoreByDevID
    @strpara_1 nvarchar(50), @strTagtype nvarchar(20)
AS
BEGIN
    DECLARE @strTag nvarchar(20)
    SET @strTag = CASE WHEN @strTagtype = 'BLANK' THEN '' ELSE lower(@strTagtype) END
    EXEC sp_GetEmployeeForRestoreByDevIDandDate @strpara_1, @strTag
END
