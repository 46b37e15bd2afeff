' Builds device lookups against three database dialects chosen by the strDbType text: "SQL" for
' SQL Server, "ACCESS" for OLE DB, and anything else for the Oracle-style branch with
' colon-prefixed parameters. Each query method follows the same order on the inherited state:
' assign the SQL text, call InitializeCommand, add parameters with AddParameter, then call
' FillDataSet to load a named table. The Dev_code, UniqueId and IP lookups exclude the given
' dev_id, so a non-empty result means another device row already holds that value. The bulk-insert
' methods pass their arguments straight to the BlukInsert helpers and return their count.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlDbType

Partial Public Class DALDevice
    Inherits DALBase

    ''' <summary>
    ''' Returns a DataSet with two tables: "EmpMst", holding one row per backed-up fingerprint
    ''' record of the device, and "Backup_Dt", holding its distinct backup dates newest first. A
    ''' null strDbType throws at Trim, and that error is rethrown like any other.
    ''' </summary>
    Public Function GetDeviceBackupEmployee(ByVal Dev_Id As String, Optional ByVal strDbType As String = "SQL") As DataSet
        Try
            Dim dsRet As New DataSet
            If strDbType.Trim.ToUpper = "SQL" Then
                ' Sel is always 0, which gives callers a selection column. Nulls become defaults,
                ' for example a missing Enroll_No becomes 0 and a missing Backup_Date becomes
                ' '01/01/1900'. With the left join, a backup whose enroll_no matches no card_no
                ' still appears, named "NA " with a trailing space.
                SQL = "select 0 as Sel, isnull(a.Device_Id,0) as Device_Id,cast(isnull(a.Enroll_No,0) as bigint) as Enroll_No,(isnull(b.employee_fname,'NA') + space(1) + isnull(b.employee_lname,'')) as Emp_Name,isnull(a.Finger_No,0) as Finger_No,isnull(a.Privilige,0) as Privilige,isnull(a.Password,0) as Password,isnull(a.fp_data,0x) as fp_data,isnull(a.Backup_Date,'01/01/1900') as Backup_Date,isnull(a.comp_id,0) as comp_id from Mst_DevBackup a left join employees b on b.card_no=a.enroll_no  where Device_Id = @Device_Id  order by Enroll_No"
                InitializeCommand(strDbType)
                AddParameter("@Device_Id", SqlDbType.NVarChar, 150, Dev_Id)
                ' Unlike the other branches, this call passes no strDbType, so FillDataSet applies
                ' its own default here.
                FillDataSet(dsRet, "EmpMst")
                ' Only the command for the second query is prepared here. It is executed once by
                ' the shared FillDataSet after the If block, so every branch must leave a prepared
                ' date query behind.
                SQL = "SELECT distinct backup_date as backup_date FROM Mst_DevBackup where Device_Id=@Device_Id order by backup_date desc"
                InitializeCommand(strDbType)
                AddParameter("@Device_Id", SqlDbType.NVarChar, 150, Dev_Id)
            ElseIf strDbType.Trim.ToUpper = "ACCESS" Then
                ' Access lacks isnull-with-default, so each column uses iif(isnull(x),default,x).
                ' Privilige_ and Password_ are aliased back to the SQL Server column names so the
                ' "EmpMst" table has the same shape. Trim drops the trailing space left when
                ' employee_lname is null.
                SQL = "select 0 as Sel, iif(isnull(a.Device_Id),0,a.Device_Id) as Device_Id, clng(iif(isnull(a.Enroll_No),0,a.Enroll_No)) as Enroll_No,trim(iif(isnull(b.employee_fname),'NA',b.employee_fname) + ' ' + iif(isnull(b.employee_lname),'',b.employee_lname)) as Emp_Name,iif(isnull(a.Finger_No),0,a.Finger_No) as Finger_No,iif(isnull(a.Privilige_),0,a.Privilige_)  as [Privilige],iif(isnull(a.Password_),0,a.Password_) as [Password],a.fp_data,iif(isnull(a.Backup_Date),'01/01/1900',a.Backup_Date) as Backup_Date,iif(isnull(a.comp_id),0,a.comp_id) as comp_id from Mst_DevBackup a left join employees b on b.card_no=a.enroll_no  where clng(Device_Id) = @Device_Id order by Enroll_No"
                InitializeCommand(strDbType)
                ' Device_Id is compared through clng against an Integer parameter, so Dev_Id must
                ' be numeric text here, such as "12".
                AddParameter("@Device_Id", OleDb.OleDbType.Integer, 32, Dev_Id)
                FillDataSet(dsRet, "EmpMst", strDbType)
                SQL = "SELECT distinct backup_date as backup_date FROM Mst_DevBackup where clng(Device_Id)=@Device_Id order by backup_date desc"
                InitializeCommand(strDbType)
                AddParameter("@Device_Id", OleDb.OleDbType.Integer, 32, Dev_Id)
            Else
                ' This branch uses an inner join, so backups whose enroll_no has no matching
                ' employee card_no are left out. Its Emp_Name uses '' rather than 'NA' for a
                ' missing first name.
                SQL = "select 0 as Sel, NVL(a.Device_Id,0) as Device_Id,cast(NVL(a.Enroll_No,0) as Number(20)) as Enroll_No,(NVL(b.employee_fname,'')||' '||NVL(b.employee_lname,'')) as Emp_Name,NVL(a.Finger_No,0) as Finger_No,NVL(a.Privilige,0) as Privilige,NVL(a.Password,0) as Password,a.fp_data as fp_data,NVL(a.Backup_Date,'01/01/1900') as Backup_Date,NVL(a.comp_id,0) as comp_id from Mst_DevBackup a inner join employees b on b.card_no=a.enroll_no  where Device_Id = :Device_Id  order by Enroll_No"
                InitializeCommand(strDbType)
                AddParameter(":Device_Id", Oracle.DataAccess.Client.OracleDbType.Varchar2, 150, Dev_Id, ParameterDirection.Input)
                FillDataSet(dsRet, "EmpMst", strDbType)
                SQL = "SELECT distinct backup_date as backup_date FROM Mst_DevBackup where Device_Id=:Device_Id order by backup_date desc"
                InitializeCommand(strDbType)
                AddParameter(":Device_Id", Oracle.DataAccess.Client.OracleDbType.Varchar2, 150, Dev_Id, ParameterDirection.Input)
            End If
            ' Loads "Backup_Dt" from whichever date query the branch above prepared.
            FillDataSet(dsRet, "Backup_Dt", strDbType)

            Return dsRet
        Catch ex As Exception
            ' The caller gets a new Exception carrying the original message, with the original's
            ' InnerException as its inner exception.
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function

    ''' <summary>
    ''' Hands the table and target name unchanged to BlukInsert and returns its integer result. Any
    ''' failure is rethrown the same way as the lookups.
    ''' </summary>
    Public Function ExecuteBulkInsert(ByVal Dt_Record As DataTable, ByVal TableName As String, Optional ByVal strDbType As String = "SQL") As Integer
        Try

            Return BlukInsert(Dt_Record, TableName, strDbType)
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function

    ''' <summary>
    ''' Same pass-through as ExecuteBulkInsert, but it calls BlukInsertPunchDownload.
    ''' </summary>
    Public Function ExecuteBulkInsertPunchDownload(ByVal Dt_Record As DataTable, ByVal TableName As String, Optional ByVal strDbType As String = "SQL") As Integer
        Try

            Return BlukInsertPunchDownload(Dt_Record, TableName, strDbType)
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function

    ''' <summary>
    ''' Same pass-through, routed to BlukInsertPunchDownload_sysavo.
    ''' </summary>
    Public Function ExecuteBulkInsertPunchDownload_sysavo(ByVal Dt_Record As DataTable, ByVal TableName As String, Optional ByVal strDbType As String = "SQL") As Integer
        Try

            Return BlukInsertPunchDownload_sysavo(Dt_Record, TableName, strDbType)
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function

    ''' <summary>
    ''' Checks whether Dev_Code is used by a different device. For example, if device 7 has code
    ''' "D1", then a call with ("D1", 5) returns a "Device" table with one row, while ("D1", 7)
    ''' returns an empty table.
    ''' </summary>
    Public Function GetDeviceByDeviceCode(ByVal Dev_Code As String, ByVal dev_id As Integer, Optional ByVal strDbType As String = "SQL") As DataSet
        Try
            Dim dsRet As New DataSet

            If strDbType.Trim.ToUpper = "SQL" Then
                SQL = "Select Dev_code from Device_info where Dev_code=@Dev_code and dev_id <> @dev_id"
                InitializeCommand(strDbType)
                AddParameter("@Dev_code", SqlDbType.NVarChar, 150, Dev_Code)
                AddParameter("@dev_id", SqlDbType.Int, 32, dev_id)
            ElseIf strDbType.Trim.ToUpper = "ACCESS" Then
                SQL = "Select Dev_code from Device_info where Dev_code=@Dev_code and dev_id <> @dev_id"
                InitializeCommand(strDbType)
                ' The OLE DB parameters are positional, so they must be added in the same order as
                ' the placeholders appear in the SQL text.
                AddParameter("@Dev_code", OleDb.OleDbType.Char, 150, Dev_Code)
                AddParameter("@dev_id", OleDb.OleDbType.Integer, 32, dev_id)
            Else
                SQL = "Select Dev_code from Device_info where Dev_code=:Dev_code and dev_id <> :dev_id"
                InitializeCommand(strDbType)
                AddParameter(":Dev_code", Oracle.DataAccess.Client.OracleDbType.NVarchar2, 150, Dev_Code, ParameterDirection.Input)
                AddParameter(":dev_id", Oracle.DataAccess.Client.OracleDbType.Int32, 32, dev_id, ParameterDirection.Input)
            End If

            ' Runs whichever command the branch prepared. With no conflict, the "Device" table has
            ' zero rows rather than the DataSet being empty of tables.
            FillDataSet(dsRet, "Device", strDbType)

            Return dsRet
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function

    ''' <summary>
    ''' Same duplicate check as GetDeviceByDeviceCode, but matched on the UniqueId column. It still
    ''' returns Dev_code, so the caller can see which device holds the number.
    ''' </summary>
    Public Function GetDeviceByUniqueNo(ByVal UniqueNo As String, ByVal dev_id As Integer, Optional ByVal strDbType As String = "SQL") As DataSet
        Try
            Dim dsRet As New DataSet

            If strDbType.Trim.ToUpper = "SQL" Then
                SQL = "Select Dev_code from Device_info where UniqueId=@UniqueNo and dev_id <> @dev_id"
                InitializeCommand(strDbType)
                AddParameter("@UniqueNo", SqlDbType.NVarChar, 150, UniqueNo)
                AddParameter("@dev_id", SqlDbType.Int, 32, dev_id)
            ElseIf strDbType.Trim.ToUpper = "ACCESS" Then
                SQL = "Select Dev_code from Device_info where UniqueId=@UniqueNo and dev_id <> @dev_id"
                InitializeCommand(strDbType)
                AddParameter("@UniqueNo", OleDb.OleDbType.Char, 150, UniqueNo)
                AddParameter("@dev_id", OleDb.OleDbType.Integer, 32, dev_id)
            Else
                SQL = "Select Dev_code from Device_info where UniqueId=:UniqueNo and dev_id <> :dev_id"
                InitializeCommand(strDbType)
                AddParameter(":UniqueNo", Oracle.DataAccess.Client.OracleDbType.NVarchar2, 150, UniqueNo, ParameterDirection.Input)
                AddParameter(":dev_id", Oracle.DataAccess.Client.OracleDbType.Int32, 32, dev_id, ParameterDirection.Input)
            End If

            FillDataSet(dsRet, "Device", strDbType)

            Return dsRet
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function


    ''' <summary>
    ''' Duplicate check on Dev_Ip alone, excluding dev_id. Any other device with the same IP makes
    ''' the "Device" table non-empty, whatever its port.
    ''' </summary>
    Public Function GetDeviceByDeviceIP(ByVal Dev_IP As String, ByVal dev_id As Integer, Optional ByVal strDbType As String = "SQL") As DataSet
        Try
            Dim dsRet As New DataSet

            If strDbType.Trim.ToUpper = "SQL" Then
                SQL = "Select Dev_Ip from Device_info where Dev_Ip=@Dev_Ip and dev_id <> @dev_id"
                InitializeCommand(strDbType)
                AddParameter("@Dev_Ip", SqlDbType.NVarChar, 150, Dev_IP)
                AddParameter("@dev_id", SqlDbType.Int, 32, dev_id)
            ElseIf strDbType.Trim.ToUpper = "ACCESS" Then
                SQL = "Select Dev_Ip from Device_info where Dev_Ip=@Dev_Ip and dev_id <> @dev_id"
                InitializeCommand(strDbType)
                AddParameter("@Dev_Ip", OleDb.OleDbType.Char, 150, Dev_IP)
                AddParameter("@dev_id", OleDb.OleDbType.Integer, 32, dev_id)
            Else
                SQL = "Select Dev_Ip from Device_info where Dev_Ip=:Dev_Ip and dev_id <> :dev_id"
                InitializeCommand(strDbType)
                AddParameter(":Dev_Ip", Oracle.DataAccess.Client.OracleDbType.NVarchar2, 150, Dev_IP, ParameterDirection.Input)
                AddParameter(":dev_id", Oracle.DataAccess.Client.OracleDbType.Int32, 32, dev_id, ParameterDirection.Input)
            End If

            FillDataSet(dsRet, "Device", strDbType)

            Return dsRet
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function
    ''' <summary>
    ''' Narrows the IP check to devices on the same Dev_PortNum as well. Two devices sharing an IP
    ''' but on different ports do not conflict here.
    ''' </summary>
    Public Function GetDeviceByDeviceIPAndPortNo(ByVal Dev_IP As String, ByVal dev_id As Integer, ByVal Dev_PortNo As String, Optional ByVal strDbType As String = "SQL") As DataSet
        Try
            Dim dsRet As New DataSet

            If strDbType.Trim.ToUpper = "SQL" Then
                SQL = "Select Dev_Ip from Device_info where Dev_Ip=@Dev_Ip and dev_id <> @dev_id and Dev_PortNum = @dev_PortNo"
                InitializeCommand(strDbType)
                AddParameter("@Dev_Ip", SqlDbType.NVarChar, 150, Dev_IP)
                AddParameter("@dev_id", SqlDbType.Int, 32, dev_id)
                ' Dev_PortNo arrives as a String but is bound as an integer parameter, so it must
                ' hold numeric text such as "4370".
                AddParameter("@dev_PortNo", SqlDbType.Int, 32, Dev_PortNo)
            ElseIf strDbType.Trim.ToUpper = "ACCESS" Then
                SQL = "Select Dev_Ip from Device_info where Dev_Ip=@Dev_Ip and dev_id <> @dev_id and Dev_PortNum = @dev_PortNo"
                InitializeCommand(strDbType)
                AddParameter("@Dev_Ip", OleDb.OleDbType.Char, 150, Dev_IP)
                AddParameter("@dev_id", OleDb.OleDbType.Integer, 32, dev_id)
                AddParameter("@dev_PortNo", OleDb.OleDbType.Integer, 32, Dev_PortNo)
            Else
                SQL = "Select Dev_Ip from Device_info where Dev_Ip=:Dev_Ip and dev_id <> :dev_id and Dev_PortNum = :dev_PortNo"
                InitializeCommand(strDbType)
                AddParameter(":Dev_Ip", Oracle.DataAccess.Client.OracleDbType.NVarchar2, 150, Dev_IP, ParameterDirection.Input)
                AddParameter(":dev_id", Oracle.DataAccess.Client.OracleDbType.Int32, 32, dev_id, ParameterDirection.Input)
                AddParameter(":dev_PortNo", Oracle.DataAccess.Client.OracleDbType.Int32, 32, Dev_PortNo, ParameterDirection.Input)
            End If

            ' One row is loaded for each other device with the same IP and port, excluding the row
            ' with dev_id itself.
            FillDataSet(dsRet, "Device", strDbType)

            Return dsRet
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function
#Region "Report Function"


#End Region

End Class
