-- A new device (DALDevice.AddDevice): its row in Device_info and its connection-status row.
CREATE PROCEDURE sp_Add_Device_info
    @Dev_Id int, @Dev_Code nvarchar(50), @Dev_Name nvarchar(150), @Dev_SortName nvarchar(80), @Dev_Location int,
    @Dev_Direction nvarchar(100), @Dev_ConType nvarchar(20), @Dev_Type nvarchar(30), @Dev_Ip nvarchar(30),
    @Dev_PortNum int, @Dev_BaudRate int, @Dev_Pwd int, @Dev_ComPort int, @Dev_LastLogDown datetime,
    @Dev_WorkingStat nvarchar(30), @Product nvarchar(50), @server_ip nvarchar(30), @UniqueId nvarchar(50),
    @dev_sno nvarchar(50) = NULL, @dev_for nvarchar(50) = NULL
AS
BEGIN
    INSERT INTO tbl_fkdevice_status (device_id, device_name, connected, last_update_time, last_update_fk_time, device_info, dev_sno)
    VALUES (@Dev_Code, @Dev_Name, 0, '1900-01-01', '1900-01-01', @Product, @dev_sno)
    INSERT INTO Device_info (Dev_Id, Dev_Code, Dev_Name, Dev_SortName, Dev_Location, Dev_Direction, Dev_ConType, Dev_Type,
        Dev_Ip, Dev_PortNum, Dev_BaudRate, Dev_Pwd, Dev_ComPort, Dev_LastLogDown, Dev_WorkingStat, Product, server_ip,
        UniqueId, dev_sno, dev_for)
    VALUES (@Dev_Id, @Dev_Code, @Dev_Name, @Dev_SortName, @Dev_Location, @Dev_Direction, @Dev_ConType, @Dev_Type,
        @Dev_Ip, @Dev_PortNum, @Dev_BaudRate, @Dev_Pwd, @Dev_ComPort, @Dev_LastLogDown, @Dev_WorkingStat, @Product,
        @server_ip, @UniqueId, @dev_sno, @dev_for)
END
