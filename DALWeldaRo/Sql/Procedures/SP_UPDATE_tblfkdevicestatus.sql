-- A device reported itself alive (001 mVariable.func_UpdateDeviceAliveTime; the Access twin is
-- beside the call): its status row, found by serial number or else by device code, is marked
-- connected at this time.
CREATE PROCEDURE SP_UPDATE_tblfkdevicestatus
    @dev_sno nvarchar(50), @device_id nvarchar(50)
AS
BEGIN
    IF isnull(@dev_sno, '') <> ''
        UPDATE tbl_fkdevice_status SET connected = 1, last_update_time = getdate(), last_update_fk_time = getdate()
        WHERE dev_sno = @dev_sno
    ELSE
        UPDATE tbl_fkdevice_status SET connected = 1, last_update_time = getdate(), last_update_fk_time = getdate()
        WHERE device_id = @device_id
END
