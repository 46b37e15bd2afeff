-- frmPunchDownload's staging table for the punches of a download, in Oracle mode: Tran_DeviceAttTmp
-- dropped if present and made again as an empty copy of Tran_DeviceAttRec (the SQL branch's own
-- statement).
CREATE PROCEDURE SP_Create_Tran_DeviceAttTmp
AS
BEGIN
    IF EXISTS (SELECT * FROM sysobjects WHERE name = 'Tran_DeviceAttTmp') DROP TABLE Tran_DeviceAttTmp
    SELECT * INTO Tran_DeviceAttTmp FROM Tran_DeviceAttRec WHERE 1 = 2
END
