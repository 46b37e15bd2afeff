-- FTP settings saved by frmFtpSetting (installations that upload their punches by FTP): the server,
-- user and password replace the ones kept in tbl_FtpConfig.
CREATE PROCEDURE SP_FtpConfig
    @strServer nvarchar(100), @strUser nvarchar(100), @strPassword nvarchar(100)
AS
BEGIN
    DELETE FROM tbl_FtpConfig
    INSERT INTO tbl_FtpConfig (server_ip, user_name, password) VALUES (@strServer, @strUser, @strPassword)
END
