-- A device edited (DALDevice.UpdateDevice): its Device_info row, and its status row, kept under the
-- device's previous code @Dev_PrvsCode, moved to the new code. Serial and use stay when not given.
CREATE PROCEDURE sp_Update_Device_info
    @Dev_Code nvarchar(50), @Dev_Name nvarchar(150), @Dev_SortName nvarchar(80), @Dev_Location int,
    @Dev_Direction nvarchar(100), @Dev_ConType nvarchar(20), @Dev_Type nvarchar(30), @Dev_Ip nvarchar(30),
    @Dev_PortNum int, @Dev_BaudRate int, @Dev_Pwd int, @Dev_ComPort int, @Dev_WorkingStat nvarchar(30),
    @Product nvarchar(50), @Dev_Id int, @Dev_PrvsCode nvarchar(50), @server_ip nvarchar(30), @UniqueId nvarchar(50),
    @dev_sno nvarchar(50) = NULL, @dev_for nvarchar(50) = NULL
AS
BEGIN
    UPDATE Device_info SET Dev_Code = @Dev_Code, Dev_Name = @Dev_Name, Dev_SortName = @Dev_SortName,
        Dev_Location = @Dev_Location, Dev_Direction = @Dev_Direction, Dev_ConType = @Dev_ConType, Dev_Type = @Dev_Type,
        Dev_Ip = @Dev_Ip, Dev_PortNum = @Dev_PortNum, Dev_BaudRate = @Dev_BaudRate, Dev_Pwd = @Dev_Pwd,
        Dev_ComPort = @Dev_ComPort, Dev_WorkingStat = @Dev_WorkingStat, Product = @Product, server_ip = @server_ip,
        UniqueId = @UniqueId, dev_sno = isnull(@dev_sno, dev_sno), dev_for = isnull(@dev_for, dev_for)
    WHERE Dev_Id = @Dev_Id
    UPDATE tbl_fkdevice_status SET device_id = @Dev_Code, device_name = @Dev_Name, device_info = @Product,
        dev_sno = isnull(@dev_sno, dev_sno)
    WHERE device_id = @Dev_PrvsCode
END
