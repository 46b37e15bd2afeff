Imports DALWeldaRo

''' <summary>
''' Business class of the devices (terminals): each member hands on to DALDevice. The forms make
''' one inside Using and pass the database type to every call.
''' </summary>
Partial Public Class BCLDevice
    Implements IDisposable

    Private ReadOnly objDevice As DALDevice

    ''' <param name="intCaller">the report the form serves; the calls that need it take it again.</param>
    Public Sub New(ByVal ConString As String, Optional ByVal intCaller As Integer = 0, Optional ByVal strDbType As String = "SQL")
        objDevice = New DALDevice(ConString, strDbType)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        objDevice.Dispose()
    End Sub

#Region "Device master"
    Public Function AddDevice(ByVal Device As DataSet, Optional ByVal strDbType As String = "SQL") As Boolean
        Return objDevice.AddDevice(Device, strDbType)
    End Function

    Public Function UpdateDevice(ByVal Device As DataSet, Optional ByVal strDbType As String = "SQL") As Boolean
        Return objDevice.UpdateDevice(Device, strDbType)
    End Function

    ''' <summary>Every device, in device-code order (table "Device").</summary>
    Public Function GetDevice(Optional ByVal strDbType As String = "SQL") As DataSet
        Return objDevice.GetDevice_OrderByID(strDbType)
    End Function

    Public Function GetDevice_OrderByName(Optional ByVal strDbType As String = "SQL") As DataSet
        Return objDevice.GetDevice_OrderByName(strDbType)
    End Function

    Public Function GetDeviceOrderByID(ByVal Dev_Id As Integer, Optional ByVal strDbType As String = "SQL") As DataSet
        Return objDevice.GetDeviceOrderByID(Dev_Id, strDbType)
    End Function

    Public Function GetDeviceOrderByName(ByVal DevName As String, Optional ByVal strDbType As String = "SQL") As DataSet
        Return objDevice.GetDeviceOrderByName(DevName, strDbType)
    End Function

    Public Function GetDeviceByDeviceName(ByVal DevName As String, ByVal dev_id As Integer, Optional ByVal strDbType As String = "SQL") As DataSet
        Return objDevice.GetDeviceByDeviceName(DevName, dev_id, strDbType)
    End Function

    Public Function GetDeviceByDeviceCode(ByVal Dev_Code As String, ByVal dev_id As Integer, Optional ByVal strDbType As String = "SQL") As DataSet
        Return objDevice.GetDeviceByDeviceCode(Dev_Code, dev_id, strDbType)
    End Function

    Public Function GetDeviceByUniqueNo(ByVal UniqueNo As String, ByVal dev_id As Integer, Optional ByVal strDbType As String = "SQL") As DataSet
        Return objDevice.GetDeviceByUniqueNo(UniqueNo, dev_id, strDbType)
    End Function

    Public Function GetDeviceByDeviceIP(ByVal Dev_IP As String, ByVal dev_id As Integer, Optional ByVal strDbType As String = "SQL") As DataSet
        Return objDevice.GetDeviceByDeviceIP(Dev_IP, dev_id, strDbType)
    End Function

    Public Function GetDeviceByDeviceIPAndPortNo(ByVal Dev_IP As String, ByVal dev_id As Integer, ByVal Dev_PortNo As String, Optional ByVal strDbType As String = "SQL") As DataSet
        Return objDevice.GetDeviceByDeviceIPAndPortNo(Dev_IP, dev_id, Dev_PortNo, strDbType)
    End Function

    Public Function GetMaxDeviceId(Optional ByVal strDbType As String = "SQL") As Integer
        Return objDevice.GetMaxDeviceId(strDbType)
    End Function

    Public Function Device_Count() As Integer
        Return objDevice.Device_Count()
    End Function
#End Region

#Region "Queries and statements"
    ''' <summary>Runs a statement that returns no rows (the forms' general execute call).</summary>
    Public Function DeleteBackup(ByVal strQry As String, Optional ByVal strDbType As String = "SQL") As Boolean
        Return objDevice.DeleteBackup(strQry, strDbType)
    End Function

    Public Function TruncateRestorePunch(ByVal strQry As String, Optional ByVal strDbType As String = "SQL") As Boolean
        Return objDevice.TruncateRestorePunch(strQry, strDbType)
    End Function

    Public Function ExecuteProcedure(ByVal strQuery As String, ByVal strDbtype As String) As DataTable
        Return objDevice.ExecuteProcedure(strQuery, strDbtype)
    End Function

    Public Function ExecuteProcedure(ByVal strQuery As String, ByVal strTagtype As String, ByVal strDbtype As String, Optional ByVal strpara_1 As String = "", Optional ByVal strpara_2 As String = "", Optional ByVal strpara_3 As String = "") As DataSet
        Return objDevice.ExecuteProcedure(strQuery, strTagtype, strDbtype, strpara_1, strpara_2, strpara_3)
    End Function

    Public Function GetSingle_Value(ByVal strQry As String) As String
        Return objDevice.GetSingle_Value(strQry)
    End Function

    Public Function GetMax_MinDate(ByVal intCaller As Integer, ByVal strMaxMin As String, Optional ByVal strDbtype As String = "SQL") As Date
        Return objDevice.GetMax_MinDate(intCaller, strMaxMin, strDbtype)
    End Function
#End Region

#Region "Employees, backups and punches"
    ''' <summary>The employees to send to or compare with a device (table "EmpMst").</summary>
    Public Function GetDeviceEmployee(Optional ByVal strDbType As String = "SQL") As DataSet
        Return objDevice.GetDeviceEmpMst(strDbType)
    End Function

    Public Function GetDeviceBackupEmployee(ByVal Dev_Id As String, Optional ByVal strDbType As String = "SQL") As DataSet
        Return objDevice.GetDeviceBackupEmployee(Dev_Id, strDbType)
    End Function

    Public Function GetEmployee4Restore(ByVal deviceID As String, ByVal strTag As String, Optional ByVal strDbType As String = "ACCESS") As DataTable
        Return objDevice.GetEmployee4Restore(deviceID, strTag, strDbType)
    End Function

    Public Function GetToDevice(ByVal deviceID As String, Optional ByVal strDbType As String = "ACCESS") As DataTable
        Return objDevice.GetToDevice(deviceID, strDbType)
    End Function

    Public Function InsertDeviceBackUP(ByVal strTagType As String, Optional ByVal strDbtype As String = "ACCESS", Optional ByVal strTableName As String = "") As Boolean
        Return objDevice.InsertDeviceBackUP(strTagType, strDbtype, strTableName)
    End Function

    Public Function ImportUHF_Data(ByVal strDbType As String) As Boolean
        Return objDevice.ImportUHF_Data(strDbType)
    End Function

    Public Function GetMaxImportID(Optional ByVal strDbType As String = "SQL") As Integer
        Return objDevice.GetMaxImportID(strDbType)
    End Function

    ''' <summary>Writes the rows of Dt_Record into TableName, column by column in order; returns the count.</summary>
    Public Function BulkRecordInsert(ByVal Dt_Record As DataTable, ByVal TableName As String, Optional ByVal strDbType As String = "SQL") As Integer
        Return objDevice.ExecuteBulkInsert(Dt_Record, TableName, strDbType)
    End Function

    Public Function BulkRecordInsertPunchDownload(ByVal Dt_Record As DataTable, ByVal TableName As String, Optional ByVal strDbType As String = "SQL") As Integer
        Return objDevice.ExecuteBulkInsertPunchDownload(Dt_Record, TableName, strDbType)
    End Function

    Public Function BulkRecordInsertPunchDownload_esconet(ByVal Dt_Record As DataTable, ByVal TableName As String, Optional ByVal strDbType As String = "SQL") As Integer
        Return objDevice.ExecuteBulkInsertPunchDownload_sysavo(Dt_Record, TableName, strDbType)
    End Function

    Public Function BulkInsert_tran(ByVal Dt_Record As DataTable, ByVal TableName As String, ByVal strDelQry As String, Optional ByVal strDbType As String = "SQL") As Boolean
        Return objDevice.BulkInsert_tran(Dt_Record, TableName, strDelQry, strDbType)
    End Function
#End Region

End Class
