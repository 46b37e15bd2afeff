Imports System.Runtime.InteropServices

''' <summary>
''' The H-series terminals' SDK (S-B7C, S-B10CB): the device commands of its library H_Bio.dll,
''' the structures they fill, and the open settings and decoding helpers the callers share.
''' Commands return ReturnEnum.RUN_SUCCESS (0) or RUN_FAIL (1). Fingers are numbered from 1.
''' </summary>
Public Module H_Bio

    Public Enum ReturnEnum
        RUN_SUCCESS = 0
        RUN_FAIL = 1
    End Enum

    Public Enum COMM_CHOICE
        RF_PORT_TCPIP = 2
        TCPIP = 3
    End Enum

    ''' <summary>Network settings CmdOpenDevice reads: IsTCP 1 for TCP/IP, the port and the IPv4 address.</summary>
    <StructLayout(LayoutKind.Sequential, Pack:=1)>
    Public Structure DevInfo
        Public IsTCP As Integer
        Public port As Integer
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)> Public IpAddr() As Byte
    End Structure

    ''' <summary>One general log record: the user, the log type (see DecodeSyDailyEntryType) and the packed time.</summary>
    <StructLayout(LayoutKind.Sequential, Pack:=1)>
    Public Structure SyLogRecord
        Public wUserID As UShort
        Public cLogType As Byte
        Public sRecordTime As UInteger
    End Structure

    <StructLayout(LayoutKind.Sequential, Pack:=1, CharSet:=CharSet.Ansi)>
    Public Structure SyUserInfo
        Public wUserID As UShort
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=32)> Public strName As String
        Public sUserType As Byte
        ''' <summary>Nonzero for each enrolled finger, fingers 1 to 5.</summary>
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=5)> Public MbIndex() As UShort
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)> Public cValidTime() As Byte
        Public cVerifyType As Byte
        Public sEnrollStatus As Byte
    End Structure

    <StructLayout(LayoutKind.Sequential, Pack:=1)>
    Public Structure SyUserInfoExt
        Public dwCardID As UInteger
        Public dwPws As UInteger
        Public sUserInfo As SyUserInfo
    End Structure

    <StructLayout(LayoutKind.Sequential, Pack:=1)>
    Public Structure SyFingerTemplate
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=512)> Public data() As Byte
    End Structure

    <StructLayout(LayoutKind.Sequential, Pack:=1)>
    Public Structure SyFingerTemplateEx
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=768)> Public data() As Byte
    End Structure

    <StructLayout(LayoutKind.Sequential, Pack:=1)>
    Public Structure SySystemInfo
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=8)> Public cDevName() As Byte
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=16)> Public cManuName() As Byte
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=24)> Public cFirmwareVer() As Byte
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=16)> Public cAlgVer() As Byte
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=13)> Public cSerialNum() As Byte
        Public wUserCnt As UShort
        Public wFpCnt As UShort
        Public wPwsCnt As UShort
        Public wCardCnt As UShort
        Public wAdminCnt As UShort
        Public wLogCnt As UShort
        Public wAttLogCnt As UShort
    End Structure

    Public devInfoArray As DevInfo
    Public gEquNo As Long
    ''' <summary>Size in bytes of the terminal's finger templates: 512, or 768 for the extended ones.</summary>
    Public iFingerSize As Integer = 512

    Public Declare Function CmdOpenDevice Lib "H_Bio.dll" (ByVal nCommChoice As Integer, ByVal pDevInfo As IntPtr, ByVal nEquNo As Integer, ByVal nPassword As UInteger, ByVal nFlag As Integer) As Integer
    Public Declare Function CmdOpenDeviceByUsb Lib "H_Bio.dll" (ByVal strDeviceName As String, ByVal nEquNo As Integer, ByVal nPassword As UInteger, ByVal nFlag As Integer) As Integer
    Public Declare Function OpenCom Lib "H_Bio.dll" (ByVal strPort As String, ByVal nEquNo As Integer, ByVal nBaudRate As Integer) As Boolean
    Public Declare Sub CloseCom Lib "H_Bio.dll" ()
    Public Declare Function CmdTestConn2Device Lib "H_Bio.dll" () As Integer
    Public Declare Sub CmdLockDevice Lib "H_Bio.dll" ()
    Public Declare Sub CmdUnLockDevice Lib "H_Bio.dll" ()

    Public Declare Function CmdGetCountOfValidDailyEntryRecord Lib "H_Bio.dll" (ByRef nTotal As Integer, ByRef nValid As Integer) As Integer
    ''' <summary>Fills count records from index on, into the array whose first element is passed.</summary>
    Public Declare Function CmdGetValidDailyEntryRecord Lib "H_Bio.dll" (ByRef tFirstRecord As SyLogRecord, ByVal nIndex As Integer, ByVal nCount As Byte) As Integer
    Public Declare Function CmdClearAllDailyEntry Lib "H_Bio.dll" () As Integer

    Public Declare Function CmdGetCount Lib "H_Bio.dll" (ByRef wUserCount As UShort) As Integer
    ''' <summary>Fills the user ids into the array whose first element is passed.</summary>
    Public Declare Function CmdGetAllValidUserID Lib "H_Bio.dll" (ByRef wFirstUserID As UShort, ByVal wCount As UShort) As Integer
    Public Declare Function CmdGetUserInfo Lib "H_Bio.dll" (ByRef tUserInfo As SyUserInfoExt, ByVal wUserID As UShort) As Integer
    Public Declare Function CmdSetUserInfo Lib "H_Bio.dll" (ByRef tUserInfo As SyUserInfoExt, ByVal wUserID As UShort) As Integer
    Public Declare Function CmdReg Lib "H_Bio.dll" (ByRef tUserInfo As SyUserInfoExt, ByVal bFlag As Byte) As Integer
    Public Declare Function CmdDeleteUserInfo Lib "H_Bio.dll" (ByVal nUserID As Integer, ByVal nFlag As Integer) As Integer
    Public Declare Function CmdClearAllUser Lib "H_Bio.dll" () As Integer
    Public Declare Function CmdGetUserFingerPrint Lib "H_Bio.dll" (ByRef tTemplate As SyFingerTemplate, ByVal wUserID As UShort, ByVal nFinger As Integer) As Integer
    Public Declare Function CmdGetUserFingerPrintEx Lib "H_Bio.dll" (ByRef tTemplate As SyFingerTemplateEx, ByVal wUserID As UShort, ByVal nFinger As Integer) As Integer
    Public Declare Function CmdSetUserFingerPrint Lib "H_Bio.dll" (ByRef tTemplate As SyFingerTemplate, ByVal wUserID As UShort, ByVal nFinger As Integer) As Integer
    Public Declare Function CmdSetCountOfUserFingerPrint Lib "H_Bio.dll" (ByVal wUserID As UShort, ByVal nCount As Integer) As Integer

    Public Declare Function CmdGetSystemInfo Lib "H_Bio.dll" (ByRef tSystemInfo As SySystemInfo) As Integer
    Public Declare Function CmdGetTime Lib "H_Bio.dll" (ByRef nYear As Integer, ByRef bMonth As Byte, ByRef bDay As Byte, ByRef bHour As Byte, ByRef bMinute As Byte, ByRef bSecond As Byte) As Integer
    Public Declare Function CmdSetDeviceTime Lib "H_Bio.dll" (ByVal wYear As UShort, ByVal bMonth As Byte, ByVal bDay As Byte, ByVal bDayOfWeek As Byte, ByVal bHour As Byte, ByVal bMinute As Byte, ByVal bSecond As Byte) As Integer

    ''' <summary>Writes the four parts of a dotted IPv4 address into abytAddr; returns 0, or -1 for another text.</summary>
    Public Function pubIPAddrToByteArray(ByVal strIPAddress As String, ByRef abytAddr() As Byte) As Integer
        Dim address As Net.IPAddress = Nothing
        If Not Net.IPAddress.TryParse(strIPAddress, address) OrElse address.GetAddressBytes().Length <> 4 Then Return -1
        abytAddr = address.GetAddressBytes()
        Return 0
    End Function

    ''' <summary>A byte as two hexadecimal digits, e.g. 10 gives "0A".</summary>
    Public Function HexByte2Char(ByVal bytValue As Byte) As String
        Return bytValue.ToString("X2")
    End Function

    ''' <summary>Splits a log type: the verify type (1 fingerprint, 2 password, 3 card, 4-7 combinations) and the in/out status.</summary>
    Public Sub DecodeSyDailyEntryType(ByVal bytLogType As Byte, ByRef bytVerifyType As Byte, ByRef bytInOut As Byte, ByRef bytAttr2 As Byte, ByRef bytAttr3 As Byte, ByRef bytAttr4 As Byte)
        bytVerifyType = bytLogType And 7
        bytInOut = bytLogType >> 3
        bytAttr2 = 0
        bytAttr3 = 0
        bytAttr4 = 0
    End Sub

    ''' <summary>Unpacks a record time: (year - 2000) &lt;&lt; 26, month &lt;&lt; 22, day &lt;&lt; 17, hour &lt;&lt; 12, minute &lt;&lt; 6, second.</summary>
    Public Sub DecodeSyDailyEntryTime(ByVal dwTime As UInteger, ByRef bytSecond As Byte, ByRef bytMinute As Byte, ByRef bytHour As Byte, ByRef bytDay As Byte, ByRef bytMonth As Byte, ByRef wYear As UShort)
        bytSecond = dwTime And 63
        bytMinute = (dwTime >> 6) And 63
        bytHour = (dwTime >> 12) And 31
        bytDay = (dwTime >> 17) And 31
        bytMonth = (dwTime >> 22) And 15
        wYear = 2000 + (dwTime >> 26)
    End Sub

End Module
