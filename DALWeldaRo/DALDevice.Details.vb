' Reads and writes device records and a few related lookups against SQL Server, Access or Oracle,
' choosing the SQL text, parameter style and placeholder prefix from the strDbType argument. Each
' branch assigns the inherited SQL field, calls InitializeCommand, adds parameters, then runs
' FillDataSet or ExecuteStoredProcedure, so a new branch must keep that order. Some Access paths
' skip the command entirely and delegate to DalModuleFunction with its shared connection string.
' Every method wraps failures in a new Exception that carries the original message and the
' original's inner exception, so callers cannot catch by the original exception type.
#Region " Imports "
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Oracle.DataAccess
Imports Oracle.DataAccess.Client
Imports Oracle.DataAccess.Types
Imports System
#End Region

Partial Public Class DALDevice
    Inherits DALBase

#Region " Devcie Details "

#Region " Update Device "
    ''' --------------------------------------------------------------------------------
    ''' <Summary>
    ''' Update Device
    ''' </Summary>
    ''' <param Name="Device"> Device </param>
    ''' --------------------------------------------------------------------------------
    Public Function UpdateDevice(ByVal Device As DataSet, Optional ByVal strDbType As String = "SQL") As Boolean
        ' Only the first row of the "Device" table in the passed DataSet is used; a missing table,
        ' an empty table or a missing column throws inside this Try and is rethrown as a plain
        ' Exception.
        Try

            ' The type is trimmed and upper-cased, so " sql " matches here; any value other than
            ' SQL or ACCESS falls through to the Oracle branch.
            If strDbType.Trim().ToUpper() = "SQL" Then
                ' The parameters are named in the exec text and SqlClient binds them by name, so
                ' the AddParameter calls below need not follow the order of this list.
                SQL = "exec sp_Update_Device_info @Dev_Code,@Dev_Name,@Dev_SortName,@Dev_Location,@Dev_Direction ,@Dev_ConType,@Dev_Type,@Dev_Ip,@Dev_PortNum,@Dev_BaudRate,@Dev_Pwd ,@Dev_ComPort,@Dev_WorkingStat,@Product ,@Dev_Id ,@Dev_PrvsCode,@server_ip,@UniqueId,@dev_sno,@dev_for"
                InitializeCommand(strDbType)

                AddParameter("@Dev_Id", SqlDbType.Int, 32, Device.Tables("Device").Rows(0)("Dev_Id"))

                AddParameter("@Dev_Code", SqlDbType.NVarChar, 50, Device.Tables("Device").Rows(0)("Dev_Code"))
                AddParameter("@Dev_Name", SqlDbType.NVarChar, 150, Device.Tables("Device").Rows(0)("Dev_Name"))
                AddParameter("@Dev_SortName", SqlDbType.NVarChar, 80, Device.Tables("Device").Rows(0)("Dev_SortName"))
                AddParameter("@Dev_Location", SqlDbType.Int, 32, Device.Tables("Device").Rows(0)("Dev_Location"))
                AddParameter("@Dev_Direction", SqlDbType.NVarChar, 100, Device.Tables("Device").Rows(0)("Dev_Direction"))
                AddParameter("@Dev_ConType", SqlDbType.NVarChar, 20, Device.Tables("Device").Rows(0)("Dev_ConType"))
                AddParameter("@Dev_Type", SqlDbType.NVarChar, 30, Device.Tables("Device").Rows(0)("Dev_Type"))
                AddParameter("@Dev_Ip", SqlDbType.NVarChar, 30, Device.Tables("Device").Rows(0)("Dev_Ip"))
                AddParameter("@Dev_PortNum", SqlDbType.Int, 32, Device.Tables("Device").Rows(0)("Dev_PortNum"))
                AddParameter("@Dev_BaudRate", SqlDbType.Int, 32, Device.Tables("Device").Rows(0)("Dev_BaudRate"))
                AddParameter("@Dev_Pwd", SqlDbType.Int, 32, Device.Tables("Device").Rows(0)("Dev_Pwd"))
                AddParameter("@Dev_ComPort", SqlDbType.Int, 32, Device.Tables("Device").Rows(0)("Dev_ComPort"))
                AddParameter("@Dev_WorkingStat", SqlDbType.NVarChar, 30, Device.Tables("Device").Rows(0)("Dev_WorkingStat"))
                AddParameter("@Dev_PrvsCode", SqlDbType.NVarChar, 50, Device.Tables("Device").Rows(0)("Dev_PrvsCode"))
                AddParameter("@Product", SqlDbType.NVarChar, 50, Device.Tables("Device").Rows(0)("Product"))
                AddParameter("@server_ip", SqlDbType.NVarChar, 30, Device.Tables("Device").Rows(0)("server_ip"))
                AddParameter("@UniqueId", SqlDbType.NVarChar, 50, Device.Tables("Device").Rows(0)("UniqueId"))
                AddParameter("@dev_sno", SqlDbType.NVarChar, 50, Device.Tables("Device").Rows(0)("dev_sno"))
                AddParameter("@dev_for", SqlDbType.NVarChar, 50, Device.Tables("Device").Rows(0)("dev_for"))
            Else
                If strDbType.Trim().ToUpper() = "ACCESS" Then
                    ' The Access path returns the helper's result directly and never reaches
                    ' ExecuteStoredProcedure below.
                    Return DALWeldaRo.DalModuleFunction.sp_Update_Device_info(DALWeldaRo.DalModuleFunction.strConstring, Device, strDbType)
                Else
                ' For Oracle only the procedure name is set, and the values are supplied as
                ' explicit input parameters with a colon prefix instead of an exec statement.
                SQL = "sp_Update_device_info"
                InitializeCommand(strDbType)

                AddParameter(":Dev_Id", OracleDbType.Int32, 32, Device.Tables("Device").Rows(0)("Dev_Id"), ParameterDirection.Input)

                AddParameter(":Dev_Code", OracleDbType.NVarchar2, 50, Device.Tables("Device").Rows(0)("Dev_Code"), ParameterDirection.Input)
                AddParameter(":Dev_Name", OracleDbType.NVarchar2, 150, Device.Tables("Device").Rows(0)("Dev_Name"), ParameterDirection.Input)
                AddParameter(":Dev_SortName", OracleDbType.NVarchar2, 80, Device.Tables("Device").Rows(0)("Dev_SortName"), ParameterDirection.Input)
                AddParameter(":Dev_Location", OracleDbType.Int32, 32, Device.Tables("Device").Rows(0)("Dev_Location"), ParameterDirection.Input)
                AddParameter(":Dev_Direction", OracleDbType.NVarchar2, 100, Device.Tables("Device").Rows(0)("Dev_Direction"), ParameterDirection.Input)
                AddParameter(":Dev_ConType", OracleDbType.NVarchar2, 20, Device.Tables("Device").Rows(0)("Dev_ConType"), ParameterDirection.Input)
                AddParameter(":Dev_Type", OracleDbType.NVarchar2, 30, Device.Tables("Device").Rows(0)("Dev_Type"), ParameterDirection.Input)
                AddParameter(":Dev_Ip", OracleDbType.NVarchar2, 30, Device.Tables("Device").Rows(0)("Dev_Ip"), ParameterDirection.Input)
                AddParameter(":Dev_PortNum", OracleDbType.Int32, 32, Device.Tables("Device").Rows(0)("Dev_PortNum"), ParameterDirection.Input)
                AddParameter(":Dev_BaudRate", OracleDbType.Int32, 32, Device.Tables("Device").Rows(0)("Dev_BaudRate"), ParameterDirection.Input)
                AddParameter(":Dev_Pwd", OracleDbType.Int32, 32, Device.Tables("Device").Rows(0)("Dev_Pwd"), ParameterDirection.Input)
                AddParameter(":Dev_ComPort", OracleDbType.Int32, 32, Device.Tables("Device").Rows(0)("Dev_ComPort"), ParameterDirection.Input)
                AddParameter(":Dev_WorkingStat", OracleDbType.NVarchar2, 30, Device.Tables("Device").Rows(0)("Dev_WorkingStat"), ParameterDirection.Input)
                AddParameter(":Product", OracleDbType.NVarchar2, 50, Device.Tables("Device").Rows(0)("Product"), ParameterDirection.Input)
                AddParameter(":Dev_PrvsCode", OracleDbType.NVarchar2, 50, Device.Tables("Device").Rows(0)("Dev_PrvsCode"), ParameterDirection.Input)
                AddParameter(":server_ip", OracleDbType.NVarchar2, 30, Device.Tables("Device").Rows(0)("server_ip"), ParameterDirection.Input)
                AddParameter(":UniqueId", OracleDbType.NVarchar2, 50, Device.Tables("Device").Rows(0)("UniqueId"), ParameterDirection.Input)
                End If
            End If

            ' Any nonzero result from ExecuteStoredProcedure counts as success, and a zero result
            ' returns False without raising an error.
            Return (ExecuteStoredProcedure(strDbType) <> 0)

        Catch ex As Exception
            ' The new Exception keeps ex.Message but takes ex.InnerException rather than ex, so
            ' the original exception object and its stack trace do not reach the caller.
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function
#End Region

#Region " View   Device List "

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Returns all Device in ascending order
    ''' </summary>
    ''' <returns>DataSet containing the details</returns>
    ''' -----------------------------------------------------------------------------
    Public Function GetDevice_OrderByName(Optional ByVal strDbType As String = "SQL") As DataSet
        Try
            Dim Device As DataSet = New DataSet


            ' Location is returned as the branch name from branch_master rather than its id. The
            ' inner join drops any device whose Dev_Location has no branch row, and a null
            ' server_ip comes back as an empty string.
            SQL = "select Dev_Id,Dev_Code,Dev_Name,Dev_SortName,b.name as Dev_Location,Dev_Direction,Dev_ConType,Dev_Type,Dev_Ip,Dev_PortNum,Dev_BaudRate,Dev_Pwd,Dev_ComPort,Dev_LastLogDown,Dev_WorkingStat,Product,isnull(server_ip,'') server_ip from Device_info a inner join branch_master b on a.Dev_Location=b.id Order by Dev_Name"
            InitializeCommand(strDbType)
            FillDataSet(Device, "Device", "SQL")
            Return Device
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Returns all Device in ascending order
    ''' </summary>
    ''' <returns>DataSet containing the details</returns>
    ''' -----------------------------------------------------------------------------
    Public Function GetDevice_OrderByID(Optional ByVal strDbType As String = "SQL") As DataSet
        Try
            Dim Device As DataSet = New DataSet
            ' Unlike the other methods, this comparison does not trim, so the type must be given
            ' without surrounding spaces to match SQL or ACCESS.
            If (strDbType.ToUpper() = "SQL") Then
                ' row_num is a sort key that orders numeric codes by value: for Dev_Code "12",
                ' fifty zeros plus "12" gives 52 characters, and the rightmost 49 are 47 zeros
                ' followed by "12", which sorts after "2" padded the same way. Non-numeric codes
                ' are kept as text, cut to 49 characters, and dev_location_id keeps the raw
                ' location id beside the branch name.
                SQL = "select Dev_Id,Dev_Code,Dev_Name,Dev_SortName,b.name as Dev_Location,Dev_Type,a.Product,Dev_Direction,Dev_ConType,Dev_Ip,Dev_PortNum,Dev_BaudRate,Dev_Pwd,Dev_ComPort,Dev_LastLogDown,Dev_WorkingStat,server_ip,UniqueId,dev_sno,dev_for,a.dev_location as dev_location_id,(Case When IsNumeric(Dev_Code)=1 then Right(Replicate('0',50)+Dev_Code,49) else Left(Dev_Code + Replicate('',50),49) end) as row_num from Device_info a inner join branch_master b on a.Dev_Location=b.id Order by row_num"
            ElseIf (strDbType.ToUpper() = "ACCESS") Then
                ' Access has no Replicate, so String(49,'0') builds the zero padding, and the
                ' ORDER BY repeats the whole expression instead of using the Row_num alias. clng
                ' on both sides makes the join compare the location and branch id as numbers.
                SQL = "select a.Dev_Id,trim(a.Dev_Code) as Dev_Code,trim(a.Dev_Name) as Dev_Name,trim(a.Dev_SortName) as Dev_SortName,trim(iif(isnull(b.name),'',b.name)) as Dev_Location,trim(a.Dev_Type) as Dev_Type ,trim(a.Product) as Product ,trim(a.Dev_Direction) as Dev_Direction ,trim(a.Dev_ConType) as Dev_ConType ,trim(a.Dev_Ip) as Dev_Ip ,trim(a.Dev_PortNum) as Dev_PortNum ,trim(a.Dev_BaudRate) as Dev_BaudRate ,trim(a.Dev_Pwd) as Dev_Pwd,trim(a.Dev_ComPort) as Dev_ComPort ,trim(a.Dev_LastLogDown) as Dev_LastLogDown ,trim(a.Dev_WorkingStat) as Dev_WorkingStat ,a.server_ip,a.UniqueId,a.dev_sno,a.dev_for,trim(a.dev_location) as dev_location_id,iif(isnumeric(trim(a.Dev_Code))=True, right(String(49,'0') + a.Dev_Code,49),trim(a.Dev_Code))  as Row_num from Device_info a inner join branch_master b on clng(a.dev_location)=clng(b.id) Order by iif(isnumeric(trim(a.Dev_Code))=True, right(String(49,'0') + a.Dev_Code,49),trim(a.Dev_Code))"
            Else

                ' Translate removes digits, '.' and '-' and turns '+' into a space, so a code made
                ' only of those characters trims to an empty string. Oracle treats that as NULL,
                ' giving LENGTH NULL and left zero padding to 49 characters, so "12" becomes 47
                ' zeros then "12". A code such as "A1" leaves "A", so it is right padded with
                ' zeros to 49 characters instead.
                SQL = "SELECT Dev_Id,Dev_Code,Dev_Name,Dev_SortName,b.NAME AS Dev_Location,Dev_Type,A.Product,Dev_Direction,Dev_ConType,Dev_Ip,Dev_PortNum,Dev_BaudRate,Dev_Pwd,Dev_ComPort,Dev_LastLogDown,Dev_WorkingStat,server_ip,UniqueId,A.dev_location AS dev_location_id,CASE WHEN  LENGTH (Trim (Translate (a.Dev_Code, '+-.0123456789',' '))) IS NULL THEN  Lpad(a.Dev_Code,49,'0') WHEN LENGTH (Trim (Translate (a.Dev_Code, '+-.0123456789',' ')))>=1 THEN  Rpad(a.Dev_Code,49,'0') ELSE a.Dev_Code END AS Row_Num  from Device_info a inner join branch_master b on a.Dev_Location=b.id Order by row_num"
            End If

            InitializeCommand(strDbType)
            ' The rows land in a table named "Device", which callers read by that name.
            FillDataSet(Device, "Device", strDbType)
            Return Device
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function
#End Region

#Region " Serail Port Transfer"
    Public Function GetToDevice(ByVal deviceID As String, Optional ByVal strDbType As String = "ACCESS") As DataTable
        Try
            Dim dt As New DataTable
            ' Only Access is handled; for any other type an empty DataTable with no columns is
            ' returned.
            If (strDbType.ToUpper() = "ACCESS") Then
                dt = DALWeldaRo.DalModuleFunction.sp_GetToDevice(DALWeldaRo.DalModuleFunction.strConstring, deviceID, strDbType)
            End If
            ' Callers should check Rows.Count, since a non-Access call returns an empty table
            ' rather than Nothing.
            Return dt
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function

    Public Function GetEmployee4Restore(ByVal deviceID As String, ByVal strTag As String, Optional ByVal strDbType As String = "ACCESS") As DataTable
        Try
            Dim dtEmp As New DataTable
            ' strTag is passed through unchanged to the Access helper, and other database types
            ' get an empty DataTable.
            If (strDbType.ToUpper() = "ACCESS") Then
                dtEmp = DALWeldaRo.DalModuleFunction.sp_GetEmployee4Restore(DALWeldaRo.DalModuleFunction.strConstring, deviceID, strTag, strDbType)
            End If
            Return dtEmp
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function


#End Region


    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Returns Devices matching an id
    ''' </summary>
    ''' <returns>DataSet containing the details</returns>
    ''' -----------------------------------------------------------------------------
    Public Function GetDeviceOrderByID(ByVal Dev_Id As Integer, Optional ByVal strDbType As String = "SQL") As DataSet
        Try
            Dim Device As DataSet = New DataSet
            ' All three branches return the same columns for a single Dev_Id, differing only in
            ' placeholder prefix and parameter type. An unknown id gives an empty "Device" table
            ' rather than an error.
            If (strDbType.Trim().ToUpper() = "SQL") Then
                SQL = "select Dev_Id,Dev_Code,Dev_Name,Dev_SortName,b.name as Dev_Location,Dev_Direction,Dev_ConType,Dev_Type,Dev_Ip,Dev_PortNum,Dev_BaudRate,Dev_Pwd,Dev_ComPort,Dev_LastLogDown,Dev_WorkingStat,Product,server_ip from Device_info a inner join branch_master b on a.Dev_Location=b.id where a.Dev_Id=@Dev_Id Order by Dev_Id"
                InitializeCommand(strDbType)
                AddParameter("@Dev_Id", SqlDbType.Int, 32, Dev_Id)
            ElseIf strDbType.Trim().ToUpper() = "ACCESS" Then
                SQL = "select Dev_Id,Dev_Code,Dev_Name,Dev_SortName,b.name as Dev_Location,Dev_Direction,Dev_ConType,Dev_Type,Dev_Ip,Dev_PortNum,Dev_BaudRate,Dev_Pwd,Dev_ComPort,Dev_LastLogDown,Dev_WorkingStat,Product,server_ip from Device_info a inner join branch_master b on a.Dev_Location=b.id where a.Dev_Id=@Dev_Id Order by Dev_Id"
                InitializeCommand(strDbType)
                ' OleDb binds by position, not by name, so the @Dev_Id name in the query text only
                ' marks where the single value goes.
                AddParameter("@Dev_Id", OleDbType.Char, 32, Dev_Id)
            Else
                SQL = "select Dev_Id,Dev_Code,Dev_Name,Dev_SortName,b.name as Dev_Location,Dev_Direction,Dev_ConType,Dev_Type,Dev_Ip,Dev_PortNum,Dev_BaudRate,Dev_Pwd,Dev_ComPort,Dev_LastLogDown,Dev_WorkingStat,Product,server_ip from Device_info a inner join branch_master b on a.Dev_Location=b.id where a.Dev_Id=:Dev_Id Order by Dev_Id"
                InitializeCommand(strDbType)
                AddParameter(":Dev_Id", OracleDbType.Int32, 32, Dev_Id, ParameterDirection.Input)
            End If
            ' Location comes back as the branch name, so a device whose location has no
            ' branch_master row is not returned.
            FillDataSet(Device, "Device", strDbType)
            Return Device
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function


    Public Function GetDeviceOrderByName(ByVal DevName As String, Optional ByVal strDbType As String = "SQL") As DataSet
        Try
            Dim Device As DataSet = New DataSet
            ' Matching is an exact equality on Dev_Name, so a name differing only in case or
            ' trailing spaces may not match, depending on the database collation.
            If (strDbType.Trim().ToUpper() = "SQL") Then
                SQL = "select Dev_Id,Dev_Code,Dev_Name,Dev_SortName,b.name as Dev_Location,Dev_Direction,Dev_ConType,Dev_Type,Dev_Ip,Dev_PortNum,Dev_BaudRate,Dev_Pwd,Dev_ComPort,Dev_LastLogDown,Dev_WorkingStat,Product,server_ip from Device_info a inner join branch_master b on a.Dev_Location=b.id where a.Dev_Name=@DevName Order by Dev_Name"
                InitializeCommand(strDbType)
                AddParameter("@DevName", SqlDbType.NVarChar, 100, DevName)
            ElseIf strDbType.Trim().ToUpper() = "ACCESS" Then
                SQL = "select Dev_Id,Dev_Code,Dev_Name,Dev_SortName,b.name as Dev_Location,Dev_Direction,Dev_ConType,Dev_Type,Dev_Ip,Dev_PortNum,Dev_BaudRate,Dev_Pwd,Dev_ComPort,Dev_LastLogDown,Dev_WorkingStat,Product,server_ip from Device_info a inner join branch_master b on a.Dev_Location=b.id where a.Dev_Name=@DevName Order by a.Dev_Name"
                InitializeCommand(strDbType)
                AddParameter("@DevName", OleDbType.Char, 100, DevName)
            Else
                ' This Oracle query reads Device_info alone, so it returns the raw location id in
                ' Dev_Location with no branch join. It also leaves out Product and server_ip.
                SQL = "select Dev_Id,Dev_Code,Dev_Name,Dev_SortName,Dev_Location,Dev_Direction,Dev_ConType,Dev_Type,Dev_Ip,Dev_PortNum,Dev_BaudRate,Dev_Pwd,Dev_ComPort,Dev_LastLogDown,Dev_WorkingStat from Device_info where Dev_Name=:DevName Order by Dev_Name"
                InitializeCommand(strDbType)
                AddParameter(":DevName", OracleDbType.NVarchar2, 100, DevName, ParameterDirection.Input)
            End If
            FillDataSet(Device, "Device", strDbType)
            Return Device
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function

    ''' <summary>
    ''' The statement text comes in whole from the caller and runs as given with no parameters. True
    ''' means a nonzero result from ExecuteStoredProcedure.
    ''' </summary>
    Public Function TruncateRestorePunch(ByVal strQry As String, Optional ByVal strDbType As String = "SQL") As Boolean
        Try
            SQL = strQry
            InitializeCommand(strDbType)
            Return (ExecuteStoredProcedure(strDbType) <> 0)
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function


    ''' <summary>
    ''' Like TruncateRestorePunch, the caller supplies the full statement, and only a zero or
    ''' nonzero result is reported back.
    ''' </summary>
    Public Function DeleteBackup(ByVal strQry As String, Optional ByVal strDbType As String = "SQL") As Boolean
        Try
            SQL = strQry
            InitializeCommand(strDbType)
            Return (ExecuteStoredProcedure(strDbType) <> 0)
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function
    ''' <summary>
    ''' An empty result table means no other device uses the name. Excluding dev_id lets a device
    ''' being edited keep its own name without counting as a duplicate.
    ''' </summary>
    Public Function GetDeviceByDeviceName(ByVal DevName As String, ByVal dev_id As Integer, Optional ByVal strDbType As String = "SQL") As DataSet
        Try
            Dim devcheckbyname As DataSet = New DataSet
            If (strDbType.Trim().ToUpper() = "SQL") Then
                SQL = "Select Dev_Name from Device_info where Dev_Name=@DevName and dev_id <> @dev_id"
                InitializeCommand(strDbType)

                AddParameter("@DevName", SqlDbType.NVarChar, 150, DevName)
                AddParameter("@dev_id", SqlDbType.Int, 32, dev_id)
            ElseIf strDbType.Trim().ToUpper() = "ACCESS" Then
                SQL = "Select Dev_Name from Device_info where Dev_Name=@DevName and dev_id <> @dev_id"
                InitializeCommand(strDbType)

                ' For OleDb these two AddParameter calls must stay in the same order as the
                ' placeholders in the query, name first then id, because the values are bound by
                ' position.
                AddParameter("@DevName", OleDbType.Char, 150, DevName)
                AddParameter("@dev_id", OleDbType.Integer, 32, dev_id)
            Else
                SQL = "Select Dev_Name from Device_info where Dev_Name=:DevName and dev_id <> :dev_id"
                InitializeCommand(strDbType)

                AddParameter(":DevName", OracleDbType.NVarchar2, 150, DevName, ParameterDirection.Input)
                AddParameter(":dev_id", OracleDbType.Int32, 32, dev_id, ParameterDirection.Input)
            End If
            ' The result is a DataSet, so callers test the row count of its "Device" table to
            ' decide whether the name is taken.
            FillDataSet(devcheckbyname, "Device", strDbType)
            Return devcheckbyname
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function

#Region "Get Maximum ID"
    Public Function GetMaxDeviceId(Optional ByVal strDbType As String = "SQL") As Integer
        Try
            Dim maxID As DataSet = New DataSet
            ' MAX over an empty table yields NULL, which ToString turns into an empty string, and
            ' Val of that is 0, so the first id handed out is 1. If the current maximum is 41, the
            ' method returns 42.
            SQL = "Select Max(Dev_Id) as MaxID from Device_info"
            FillDataSet(maxID, "Device", strDbType)
            ' Val returns a Double, so CInt converts it back. The next id is computed here, not
            ' reserved, so two callers running at once can get the same value.
            Return CInt(Val(maxID.Tables("Device").Rows(0)("MaxID").ToString()) + 1)
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function

    Public Function GetMaxImportID(Optional ByVal strDbType As String = "SQL") As Integer
        Try
            Dim maxID As DataSet = New DataSet
            ' This follows the same steps as GetMaxDeviceId but uses the sno column of
            ' tmpDoorImport, returning 1 when that table is empty.
            SQL = "Select Max(sno) as MaxID from tmpDoorImport"
            FillDataSet(maxID, "Device", strDbType)
            Return CInt(Val(maxID.Tables("Device").Rows(0)("MaxID").ToString()) + 1)
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function
#End Region

    ''' <summary>
    ''' The query is always filled with the SQL type and returns only the first column of the first
    ''' row as text. A DBNull value comes back as an empty string.
    ''' </summary>
    Public Function GetSingle_Value(ByVal strQry As String) As String
        Try
            Dim dsQry As DataSet = New DataSet
            SQL = strQry
            FillDataSet(dsQry, "GET", "SQL")
            ' A query that returns no rows throws here when Rows(0) is read, and that error is
            ' rethrown as a plain Exception.
            Return (dsQry.Tables("GET").Rows(0)(0).ToString())
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function

#End Region

    Public Function ImportUHF_Data(ByVal strDbType As String) As Boolean
        Try
            ' All of the work happens in DalModuleFunction with the shared connection string, and
            ' its Boolean result is returned unchanged.
            Return DALWeldaRo.DalModuleFunction.sp_ImportUHF_Data(DALWeldaRo.DalModuleFunction.strConstring, strDbType)
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)

        End Try
    End Function


    ''' <summary>
    ''' The sel column is a constant 0 in every branch, and the rows are filled into a table named
    ''' "EmpMst".
    ''' </summary>
    Public Function GetDeviceEmpMst(Optional ByVal strDbType As String = "SQL") As DataSet
        Try
            Dim dsEmp As DataSet = New DataSet
            If (strDbType.ToUpper() = "SQL") Then
                ' Department, designation and category use left outer joins, so employees without
                ' them are still listed with empty names. start_day defaults to 1 when there is no
                ' category start date. Row_num is a constant 0 here, and the rows are ordered by
                ' card number converted to an integer.
                SQL = "select distinct 0 as sel,isnull(a.employee_code,'') [Employee Code],cast(a.card_no as integer) as CardNo, isnull(a.employee_fname,'') + ' ' + isnull(a.employee_lname,'') [Employee Name], isnull(a.father_fname,'') + ' ' + isnull(a.father_lname,'') [Father Name],isnull(b.name,'') [Branch], isnull(c.name,'') [Department], isnull(d.name,'') [Designation],a.employee_id,a.comp_id,isnull(a.dev_admin,'USER') as dev_admin,isnull(day(e.att_start_date),1) as start_day,0 as Row_num,a.shift_id from  employees a inner join branch_master b on a.branch_id=b.id left outer join emp_common_master c on a.department_id=c.id and c.tag_type='department' left outer join emp_common_master d on a.designation_id=d.id and d.tag_type='designation' left outer join category_master_tra e on a.category_id=e.id order by CardNo,[Employee Code]"
            ElseIf (strDbType.ToUpper() = "ACCESS") Then
                ' Department and designation are inner joins here, so employees missing either are
                ' left out of the Access result. Row_num uses the same 49-character zero padding
                ' as the device sort, and the rows are ordered by that key instead of by card
                ' number.
                SQL = "select distinct  0 as sel, trim(a.employee_code) as  [Employee Code],clng(a.card_no) as  CardNo, (trim(a.employee_fname)  & ' ' & iif(isnull(a.employee_lname),' ',trim(a.employee_lname))) as  [Employee Name], iif(isnull(a.father_fname),' ',trim(a.father_fname)) & ' ' & iif(isnull(a.father_lname),' ',trim(a.father_lname)) as  [Father Name], trim(b.name) as  [Branch],trim(c.name) as  [Department], trim(d.name) as  [Designation],a.employee_id , a.comp_id,a.dev_admin,day(e.att_start_date) as start_day, iif(isnumeric(trim(a.employee_code))=True, right(String(49,'0') + Employee_Code,49),trim(a.employee_code))   as Row_num,a.shift_id  from ((((employees  a  inner join branch_master   b on   a.branch_id = b.id ) inner join emp_common_master   c on  (a.department_id = c.id and c.tag_type = 'department' ))  inner join emp_common_master   d  on  (a.designation_id = d.id and d.tag_type='designation') ) left  join category_master_tra e on a.category_id=e.id )  Order By   iif(isnumeric(trim(a.employee_code))=True, right(String(49,'0') + Employee_Code,49),trim(a.employee_code))   asc"
            Else
                ' Oracle compares tag_type in upper case, returns start_day as two-character day
                ' text from To_Char, and orders the rows only by CardNo.
                SQL = "select distinct 0 as sel,NVL(a.employee_code,'') ""Employee Code"",cast(a.card_no as int) as CardNo, NVL(a.employee_fname,'') || ' ' || NVL(a.employee_lname,'')""Employee Name"", NVL(a.father_fname,'') || ' ' || NVL(a.father_lname,'')""Father Name"",NVL(b.name,'') Branch, NVL(c.name,'') Department, NVL(d.name,'') Designation,a.employee_id,a.comp_id,nvl(a.dev_admin,'USER') as dev_admin,To_Char(e.att_start_date,'dd') as start_day,0 as Row_num from  employees a inner join branch_master b on a.branch_id=b.id left outer join emp_common_master c on a.department_id=c.id and upper(c.tag_type)='DEPARTMENT' left outer join emp_common_master d on a.designation_id=d.id and upper(d.tag_type)='DESIGNATION' left outer join category_master_tra e on a.category_id=e.id   order by CardNo "
            End If
            InitializeCommand(strDbType)
            FillDataSet(dsEmp, "EmpMst", strDbType)
            Return dsEmp
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function

End Class
