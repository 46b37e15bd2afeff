Imports System.Runtime.InteropServices

''' <summary>
''' The terminals' SDK library SBXPCDLL.dll, twin of the SBXPC control, as the S-B6CB routines
''' call it. Results are Booleans (True on success, and -1 where compared with an Integer) except
''' ConnectP2p, which returns the machine number of the connection (above 5 when connected).
''' Buffers pass as their addresses.
''' </summary>
Public NotInheritable Class SBXPCDLL

    Public Declare Function DotNET Lib "SBXPCDLL.dll" Alias "_DotNET" () As Boolean
    Public Declare Function _DisableTranseiveCallback Lib "SBXPCDLL.dll" Alias "_DisableTranseiveCallback" () As Boolean

    Public Declare Function ConnectTcpip Lib "SBXPCDLL.dll" Alias "_ConnectTcpip" (ByVal dwMachineNumber As Integer, ByVal lpszIPAddress As String, ByVal dwPortNumber As Integer, ByVal dwPassWord As Integer) As Boolean
    Public Declare Function ConnectSerial Lib "SBXPCDLL.dll" Alias "_ConnectSerial" (ByVal dwMachineNumber As Integer, ByVal dwCommPort As Integer, ByVal dwBaudRate As Integer) As Boolean
    Public Declare Function ConnectP2p Lib "SBXPCDLL.dll" Alias "_ConnectP2p" (ByVal lpszDeviceID As String, ByVal lpszIPAddress As String, ByVal dwPortNumber As Integer, ByVal dwPassWord As Integer, ByRef dwErrorCode As Integer) As Integer
    Public Declare Sub Disconnect Lib "SBXPCDLL.dll" Alias "_Disconnect" (ByVal dwMachineNumber As Integer)
    Public Declare Function EnableDevice Lib "SBXPCDLL.dll" Alias "_EnableDevice" (ByVal dwMachineNumber As Integer, ByVal bFlag As Integer) As Boolean
    Public Declare Sub GetLastError Lib "SBXPCDLL.dll" Alias "_GetLastError" (ByRef dwErrorCode As Integer, ByVal dwMachineNumber As Integer)

    Public Declare Function ReadGeneralLogData_Ext Lib "SBXPCDLL.dll" Alias "_ReadGeneralLogData_Ext" (ByVal dwMachineNumber As Integer, ByVal bReadMark As Boolean) As Boolean
    Public Declare Function ReadAllGLogData_Ext Lib "SBXPCDLL.dll" Alias "_ReadAllGLogData_Ext" (ByVal dwMachineNumber As Integer) As Boolean
    Public Declare Function GetGeneralLogData_Ext Lib "SBXPCDLL.dll" Alias "_GetGeneralLogData_Ext" (ByVal dwMachineNumber As Integer, ByRef dwTMachineNumber As Integer, ByRef dwEnrollNumber As Integer, ByRef dwSMachineNumber As Integer, ByRef dwVerifyMode As Integer, ByRef dwYear As Integer, ByRef dwMonth As Integer, ByRef dwDay As Integer, ByRef dwHour As Integer, ByRef dwMinute As Integer, ByRef dwSecond As Integer, ByRef dwGlogExt As Integer) As Boolean
    Public Declare Function GetAllGLogData_Ext Lib "SBXPCDLL.dll" Alias "_GetAllGLogData_Ext" (ByVal dwMachineNumber As Integer, ByRef dwTMachineNumber As Integer, ByRef dwEnrollNumber As Integer, ByRef dwSMachineNumber As Integer, ByRef dwVerifyMode As Integer, ByRef dwYear As Integer, ByRef dwMonth As Integer, ByRef dwDay As Integer, ByRef dwHour As Integer, ByRef dwMinute As Integer, ByRef dwSecond As Integer, ByRef dwGlogExt As Integer) As Boolean
    Public Declare Function EmptyGeneralLogData Lib "SBXPCDLL.dll" Alias "_EmptyGeneralLogData" (ByVal dwMachineNumber As Integer) As Boolean

    Public Declare Function ReadAllUserID Lib "SBXPCDLL.dll" Alias "_ReadAllUserID" (ByVal dwMachineNumber As Integer) As Boolean
    Public Declare Function GetAllUserID Lib "SBXPCDLL.dll" Alias "_GetAllUserID" (ByVal dwMachineNumber As Integer, ByRef dwEnrollNumber As Integer, ByRef dwEMachineNumber As Integer, ByRef dwBackupNumber As Integer, ByRef dwPrivilege As Integer, ByRef dwEnable As Integer) As Boolean
    Public Declare Function GetEnrollData1 Lib "SBXPCDLL.dll" Alias "_GetEnrollData1" (ByVal dwMachineNumber As Integer, ByVal dwEnrollNumber As Integer, ByVal dwBackupNumber As Integer, ByRef dwPrivilege As Integer, ByVal pEnrollData As Long, ByRef dwPassword As Integer) As Boolean
    Public Declare Function SetEnrollData1 Lib "SBXPCDLL.dll" Alias "_SetEnrollData1" (ByVal dwMachineNumber As Integer, ByVal dwEnrollNumber As Integer, ByVal dwBackupNumber As Integer, ByVal dwPrivilege As Integer, ByVal pEnrollData As Long, ByVal dwPassword As Integer) As Boolean
    Public Declare Function DeleteEnrollData Lib "SBXPCDLL.dll" Alias "_DeleteEnrollData" (ByVal dwMachineNumber As Integer, ByVal dwEnrollNumber As Integer, ByVal dwEMachineNumber As Integer, ByVal dwBackupNumber As Integer) As Boolean
    Public Declare Function ModifyPrivilege Lib "SBXPCDLL.dll" Alias "_ModifyPrivilege" (ByVal dwMachineNumber As Integer, ByVal dwEnrollNumber As Integer, ByVal dwEMachineNumber As Integer, ByVal dwBackupNumber As Integer, ByVal dwPrivilege As Integer) As Boolean
    Public Declare Function SetUserName1 Lib "SBXPCDLL.dll" Alias "_SetUserName1" (ByVal dwMachineNumber As Integer, ByVal dwEnrollNumber As Integer, ByVal lpszUserName As String) As Boolean
    Public Declare Function ClearKeeperData Lib "SBXPCDLL.dll" Alias "_ClearKeeperData" (ByVal dwMachineNumber As Integer) As Boolean
    Public Declare Function EmptyEnrollData Lib "SBXPCDLL.dll" Alias "_EmptyEnrollData" (ByVal dwMachineNumber As Integer) As Boolean

    Public Declare Function GetCompanyName1 Lib "SBXPCDLL.dll" Alias "_GetCompanyName1" (ByVal dwMachineNumber As Integer, <MarshalAs(UnmanagedType.LPStr)> ByRef lpszCompanyName As String) As Boolean
    Public Declare Function SetCompanyName1 Lib "SBXPCDLL.dll" Alias "_SetCompanyName1" (ByVal dwMachineNumber As Integer, ByVal vKind As Integer, ByVal lpszCompanyName As String) As Boolean
    Public Declare Function GetSerialNumber Lib "SBXPCDLL.dll" Alias "_GetSerialNumber" (ByVal dwMachineNumber As Integer, <MarshalAs(UnmanagedType.LPStr)> ByRef lpszSerialNumber As String) As Boolean
    Public Declare Function GetDeviceStatus Lib "SBXPCDLL.dll" Alias "_GetDeviceStatus" (ByVal dwMachineNumber As Integer, ByVal dwStatus As Integer, ByRef dwValue As Integer) As Boolean
    Public Declare Function GetDeviceTime Lib "SBXPCDLL.dll" Alias "_GetDeviceTime" (ByVal dwMachineNumber As Integer, ByRef dwYear As Integer, ByRef dwMonth As Integer, ByRef dwDay As Integer, ByRef dwHour As Integer, ByRef dwMinute As Integer, ByRef dwSecond As Integer, ByRef dwDayOfWeek As Integer) As Boolean
    Public Declare Function SetDeviceTime Lib "SBXPCDLL.dll" Alias "_SetDeviceTime" (ByVal dwMachineNumber As Integer) As Boolean

    Public Declare Function GeneralOperationXML Lib "SBXPCDLL.dll" Alias "_GeneralOperationXML" (ByVal dwMachineNumber As Integer, <MarshalAs(UnmanagedType.LPStr)> ByRef lpszReqNResXML As String) As Boolean
    Public Declare Sub XML_AddString Lib "SBXPCDLL.dll" Alias "_XML_AddString" (<MarshalAs(UnmanagedType.LPStr)> ByRef lpszXML As String, ByVal lpszTag As String, ByVal lpszValue As String)
    Public Declare Sub XML_AddInt Lib "SBXPCDLL.dll" Alias "_XML_AddInt" (<MarshalAs(UnmanagedType.LPStr)> ByRef lpszXML As String, ByVal lpszTag As String, ByVal nValue As Integer)
    Public Declare Sub XML_AddLong Lib "SBXPCDLL.dll" Alias "_XML_AddLong" (<MarshalAs(UnmanagedType.LPStr)> ByRef lpszXML As String, ByVal lpszTag As String, ByVal nValue As Integer)
    Public Declare Sub XML_AddBinaryLong Lib "SBXPCDLL.dll" Alias "_XML_AddBinaryLong" (<MarshalAs(UnmanagedType.LPStr)> ByRef lpszXML As String, ByVal lpszTag As String, ByVal pData As Long, ByVal nLength As Integer)
    Public Declare Function XML_ParseInt Lib "SBXPCDLL.dll" Alias "_XML_ParseInt" (ByVal lpszXML As String, ByVal lpszTag As String) As Integer
    Public Declare Function XML_ParseBinaryLong Lib "SBXPCDLL.dll" Alias "_XML_ParseBinaryLong" (ByVal lpszXML As String, ByVal lpszTag As String, ByVal pData As Long, ByVal nLength As Integer) As Boolean

End Class
