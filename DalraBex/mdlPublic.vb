Imports System.Runtime.InteropServices

''' <summary>
''' The FK terminals' SDK (FK623Attend.dll): the functions the program calls and the SDK licence
''' number every connect passes. Results follow the SDK: 1 is success, -6 means no such record,
''' -7 the end of a list; a connect returns a handle above 0. One copy serves DalraBex and ObveFen.
''' </summary>
Public Module mdlPublic

    Public lngLicNo As Integer

    Public Declare Function FK_ConnectNet Lib "FK623Attend.dll" (ByVal nMachineNo As Integer, ByVal strIpAddress As String, ByVal nNetPort As Integer, ByVal nTimeOut As Integer, ByVal nProtocolType As Integer, ByVal nNetPassword As UInteger, ByVal nLicense As Integer) As Integer
    Public Declare Function FK_ConnectNet_CS Lib "FK623Attend.dll" (ByVal nMachineNo As Integer, ByVal hSocket As IntPtr, ByVal strIpAddress As String, ByVal nNetPort As Integer, ByVal nTimeOut As Integer, ByVal nProtocolType As Integer, ByVal nNetPassword As UInteger, ByVal nLicense As Integer) As Integer
    Public Declare Function FK_ConnectComm Lib "FK623Attend.dll" (ByVal nMachineNo As Integer, ByVal nComPort As Integer, ByVal nBaudRate As Integer, ByVal strTelNumber As String, ByVal nWaitDialTime As Integer, ByVal nLicense As Integer, ByVal nTimeOut As Integer) As Integer
    Public Declare Function FK_ConnectUSB Lib "FK623Attend.dll" (ByVal nMachineNo As Integer, ByVal nLicense As Integer) As Integer
    Public Declare Sub FK_DisConnect Lib "FK623Attend.dll" (ByVal nHandle As Integer)
    Public Declare Function FK_GetDeviceID Lib "FK623Attend.dll" (ByVal hSocket As IntPtr, ByRef nDeviceID As Integer) As Integer
    Public Declare Function FK_GetMACAddress Lib "FK623Attend.dll" (ByVal hSocket As IntPtr, <MarshalAs(UnmanagedType.LPStr)> ByRef strMacAddress As String) As Integer
    Public Declare Function FK_EnableDevice Lib "FK623Attend.dll" (ByVal nHandle As Integer, ByVal nEnableFlag As Integer) As Integer

    Public Declare Function FK_LoadGeneralLogData Lib "FK623Attend.dll" (ByVal nHandle As Integer, ByVal nReadMark As Integer) As Integer
    Public Declare Function FK_EmptyGeneralLogData Lib "FK623Attend.dll" (ByVal nHandle As Integer) As Integer

    Public Declare Function FK_ReadAllUserID Lib "FK623Attend.dll" (ByVal nHandle As Integer) As Integer
    Public Declare Function FK_GetAllUserID Lib "FK623Attend.dll" (ByVal nHandle As Integer, ByRef nEnrollNumber As Integer, ByRef nBackupNumber As Integer, ByRef nPrivilege As Integer, ByRef nEnableFlag As Integer) As Integer
    Public Declare Function FK_GetEnrollData Lib "FK623Attend.dll" (ByVal nHandle As Integer, ByVal nEnrollNumber As Integer, ByVal nBackupNumber As Integer, ByRef nPrivilege As Integer, ByVal abytEnrollData() As Byte, ByRef nPassword As Integer) As Integer
    Public Declare Function FK_PutEnrollData Lib "FK623Attend.dll" (ByVal nHandle As Integer, ByVal nEnrollNumber As Integer, ByVal nBackupNumber As Integer, ByVal nPrivilege As Integer, ByVal abytEnrollData() As Byte, ByVal nPassword As Integer) As Integer
    Public Declare Function FK_SaveEnrollData Lib "FK623Attend.dll" (ByVal nHandle As Integer) As Integer
    Public Declare Function FK_DeleteEnrollData Lib "FK623Attend.dll" (ByVal nHandle As Integer, ByVal nEnrollNumber As Integer, ByVal nBackupNumber As Integer) As Integer
    Public Declare Function FK_EmptyEnrollData Lib "FK623Attend.dll" (ByVal nHandle As Integer) As Integer
    Public Declare Function FK_ClearKeeperData Lib "FK623Attend.dll" (ByVal nHandle As Integer) As Integer
    Public Declare Function FK_ModifyPrivilege Lib "FK623Attend.dll" (ByVal nHandle As Integer, ByVal nEnrollNumber As Integer, ByVal nBackupNumber As Integer, ByVal nPrivilege As Integer) As Integer
    Public Declare Function FK_SetUserName Lib "FK623Attend.dll" (ByVal nHandle As Integer, ByVal nEnrollNumber As Integer, ByVal strUserName As String) As Integer
    Public Declare Function FK_GetEnrollPhoto Lib "FK623Attend.dll" (ByVal nHandle As Integer, ByVal nEnrollNumber As Integer, ByVal abytPhotoImage() As Byte, ByRef nPhotoSize As Integer) As Integer
    Public Declare Function FK_SetEnrollPhoto Lib "FK623Attend.dll" (ByVal nHandle As Integer, ByVal nEnrollNumber As Integer, ByVal abytPhotoImage() As Byte, ByVal nPhotoSize As Integer) As Integer
    Public Declare Function FK_DeleteEnrollPhoto Lib "FK623Attend.dll" (ByVal nHandle As Integer, ByVal nEnrollNumber As Integer) As Integer

    Public Declare Function FK_SetDeviceTime Lib "FK623Attend.dll" (ByVal nHandle As Integer, ByVal dtDateTime As Date) As Integer
    Public Declare Function FK_GetDeviceStatus Lib "FK623Attend.dll" (ByVal nHandle As Integer, ByVal nStatusIndex As Integer, ByRef nValue As Integer) As Integer
    Public Declare Function FK_GetDeviceInfo Lib "FK623Attend.dll" (ByVal nHandle As Integer, ByVal nInfoIndex As Integer, ByRef nValue As Integer) As Integer
    Public Declare Function FK_GetProductData Lib "FK623Attend.dll" (ByVal nHandle As Integer, ByVal nDataIndex As Integer, <MarshalAs(UnmanagedType.LPStr)> ByRef strValue As String) As Integer
    Public Declare Function FK_SetNewsMessage Lib "FK623Attend.dll" (ByVal nHandle As Integer, ByVal nNewsId As Integer, ByVal strNews As String) As Integer

    ' Times cross the library as OLE dates (Double); the two readers below hand them on as Date.
    Private Declare Function FK_GetGeneralLogDataOle Lib "FK623Attend.dll" Alias "FK_GetGeneralLogData" (ByVal nHandle As Integer, ByRef nEnrollNumber As Integer, ByRef nVerifyMode As Integer, ByRef nInOutMode As Integer, ByRef dblLogTime As Double) As Integer
    Private Declare Function FK_GetDeviceTimeOle Lib "FK623Attend.dll" Alias "FK_GetDeviceTime" (ByVal nHandle As Integer, ByRef dblDateTime As Double) As Integer

    Public Function FK_GetGeneralLogData(ByVal nHandle As Integer, ByRef nEnrollNumber As Integer, ByRef nVerifyMode As Integer, ByRef nInOutMode As Integer, ByRef dtLogTime As Date) As Integer
        Dim dblLogTime As Double
        FK_GetGeneralLogData = FK_GetGeneralLogDataOle(nHandle, nEnrollNumber, nVerifyMode, nInOutMode, dblLogTime)
        If FK_GetGeneralLogData = 1 Then dtLogTime = Date.FromOADate(dblLogTime)
    End Function

    Public Function FK_GetDeviceTime(ByVal nHandle As Integer, ByRef dtDateTime As Date) As Integer
        Dim dblDateTime As Double
        FK_GetDeviceTime = FK_GetDeviceTimeOle(nHandle, dblDateTime)
        If FK_GetDeviceTime = 1 Then dtDateTime = Date.FromOADate(dblDateTime)
    End Function

End Module
