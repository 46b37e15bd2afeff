' Adds device records and runs device queries against SQL Server, Access or Oracle, choosing the
' SQL dialect, parameter types and parameter prefixes from a database-type string. Every method
' follows the same sequence on state inherited from DALBase: set SQL, call InitializeCommand, add
' parameters with AddParameter, then run the command with ExecuteStoredProcedure, FillDataTable or
' FillDataSet. SQL has to be assigned before InitializeCommand, and parameters are added only
' after it. Each catch block throws a new Exception that carries the caught exception's message
' and its InnerException.
Imports System.Data.OleDb
Imports Oracle.DataAccess.Client
Partial Public Class DALDevice
    Inherits DALBase
#Region "Constructor"

    ''' <summary>
    ''' Hands the connection string and database type to DALBase; the type defaults to "SQL" when
    ''' the caller omits it.
    ''' </summary>
    Public Sub New(ByVal ConString As String, Optional ByVal strDbType As String = "SQL")
        MyBase.New(ConString, strDbType)
    End Sub
    ''' <summary>
    ''' Shadows hides the base Dispose instead of overriding it, so a call through a DALBase-typed
    ''' reference goes straight to the base version; this one only forwards to it.
    ''' </summary>
    Public Shadows Sub Dispose()
        MyBase.Dispose()
    End Sub

#End Region
    ''' <summary>
    ''' Reads only row 0 of the table named "Device", so that table and at least one row must exist
    ''' or the lookup throws. The type is trimmed and upper-cased before the comparison, so " access
    ''' " selects Access, and any value other than SQL or ACCESS falls through to Oracle.
    ''' </summary>
    Public Function AddDevice(ByVal Device As DataSet, Optional ByVal strDbType As String = "SQL") As Boolean
        Try
            If strDbType.Trim.ToUpper = "SQL" Then
                ' The exec passes arguments by position, so the order of names in this string
                ' decides which procedure parameter gets which value, whatever the order of the
                ' AddParameter calls below.
                SQL = "exec [sp_Add_Device_info] @Dev_Id,@Dev_Code,@Dev_Name,@Dev_SortName,@Dev_Location,@Dev_Direction,@Dev_ConType,@Dev_Type,@Dev_Ip,@Dev_PortNum,@Dev_BaudRate,@Dev_Pwd,@Dev_ComPort,@Dev_LastLogDown,@Dev_WorkingStat,@Product,@server_ip,@UniqueId,@dev_sno,@dev_for"
                InitializeCommand(strDbType)
                ' Integer columns are added with size 32 and text columns with their column
                ' widths; DBNull in a row item is passed as is.
                AddParameter("@Dev_Id", SqlDbType.Int, 32, Device.Tables("Device").Rows(0).Item("Dev_Id"))
                AddParameter("@Dev_Code", SqlDbType.NVarChar, 50, Device.Tables("Device").Rows(0).Item("Dev_Code"))
                AddParameter("@Dev_Name", SqlDbType.NVarChar, 150, Device.Tables("Device").Rows(0).Item("Dev_Name"))
                AddParameter("@Dev_SortName", SqlDbType.NVarChar, 80, Device.Tables("Device").Rows(0).Item("Dev_SortName"))
                AddParameter("@Dev_Location", SqlDbType.Int, 32, Device.Tables("Device").Rows(0).Item("Dev_Location"))
                AddParameter("@Dev_Direction", SqlDbType.NVarChar, 100, Device.Tables("Device").Rows(0).Item("Dev_Direction"))
                AddParameter("@Dev_ConType", SqlDbType.NVarChar, 20, Device.Tables("Device").Rows(0).Item("Dev_ConType"))
                AddParameter("@Dev_Type", SqlDbType.NVarChar, 30, Device.Tables("Device").Rows(0).Item("Dev_Type"))
                AddParameter("@Dev_Ip", SqlDbType.NVarChar, 30, Device.Tables("Device").Rows(0).Item("Dev_Ip"))
                AddParameter("@Dev_PortNum", SqlDbType.Int, 32, Device.Tables("Device").Rows(0).Item("Dev_PortNum"))
                AddParameter("@Dev_BaudRate", SqlDbType.Int, 32, Device.Tables("Device").Rows(0).Item("Dev_BaudRate"))
                AddParameter("@Dev_Pwd", SqlDbType.Int, 32, Device.Tables("Device").Rows(0).Item("Dev_Pwd"))
                AddParameter("@Dev_ComPort", SqlDbType.Int, 32, Device.Tables("Device").Rows(0).Item("Dev_ComPort"))
                ' DateTime is added with size 8, while the Access branch uses 16 for the same
                ' column.
                AddParameter("@Dev_LastLogDown", SqlDbType.DateTime, 8, Device.Tables("Device").Rows(0).Item("Dev_LastLogDown"))
                AddParameter("@Dev_WorkingStat", SqlDbType.NVarChar, 30, Device.Tables("Device").Rows(0).Item("Dev_WorkingStat"))
                AddParameter("@Product", SqlDbType.NVarChar, 50, Device.Tables("Device").Rows(0).Item("Product"))
                AddParameter("@server_ip", SqlDbType.NVarChar, 30, Device.Tables("Device").Rows(0).Item("server_ip"))
                AddParameter("@UniqueId", SqlDbType.NVarChar, 50, Device.Tables("Device").Rows(0).Item("UniqueId"))
                AddParameter("@dev_sno", SqlDbType.NVarChar, 50, Device.Tables("Device").Rows(0).Item("dev_sno"))
                AddParameter("@dev_for", SqlDbType.NVarChar, 50, Device.Tables("Device").Rows(0).Item("dev_for"))
            ElseIf strDbType.Trim.ToUpper = "ACCESS" Then

                'ACCESS DataBase 
                SQL = "insert into tbl_fkdevice_status (device_id,device_name,connected,last_update_time,last_update_fk_time,device_info,dev_sno) values (@Dev_Code,@Dev_Name,0,'1900-01-01','1900-01-01',@Product,@dev_sno)"
                ' Access runs two inserts: first a status row in tbl_fkdevice_status with
                ' connected set to 0 and both update times set to a fixed 1900-01-01, then the
                ' full Device_info row.
                InitializeCommand(strDbType)
                ' OleDb binds Access parameters by position, not by name, so these four calls must
                ' follow the order of the four placeholders in the VALUES list.
                AddParameter("@Dev_Code", OleDbType.[Char], 50, Device.Tables("Device").Rows(0).Item("Dev_Code"))
                AddParameter("@Dev_Name", OleDbType.[Char], 150, Device.Tables("Device").Rows(0).Item("Dev_Name"))
                AddParameter("@Product", OleDbType.[Char], 50, Device.Tables("Device").Rows(0).Item("Product"))
                AddParameter("@dev_sno", OleDbType.[Char], 50, Device.Tables("Device").Rows(0).Item("dev_sno"))

                ' This status-insert result is stored in the function's return value, but the
                ' Return at the end of the method replaces it. The Boolean the caller sees
                ' therefore reflects only the Device_info insert.
                AddDevice = ExecuteStoredProcedure(strDbType)
                ' Drops the command used for the status insert before the second statement is
                ' prepared on a new InitializeCommand call.
                AccessCommand = Nothing
                ' Inserts the same 20 fields that the SQL Server procedure receives, as literal
                ' column and value lists.
                SQL = "INSERT INTO Device_info (Dev_Id,Dev_Code,Dev_Name,Dev_SortName,Dev_Location,Dev_Direction," & _
                "Dev_ConType,Dev_Type,Dev_Ip,Dev_PortNum,Dev_BaudRate,Dev_Pwd,Dev_ComPort,Dev_LastLogDown,Dev_WorkingStat,Product,server_ip,UniqueId,dev_sno,dev_for) " & _
                "values (@Dev_Id,@Dev_Code,@Dev_Name,@Dev_SortName,@Dev_Location,@Dev_Direction,@Dev_ConType,@Dev_Type," & _
                "@Dev_Ip,@Dev_PortNum,@Dev_BaudRate,@Dev_Pwd,@Dev_ComPort,@Dev_LastLogDown,@Dev_WorkingStat,@Product,@server_ip,@UniqueId,@dev_sno,@dev_for)"

                InitializeCommand(strDbType)
                ' Because binding is positional, these twenty calls follow the VALUES order
                ' exactly; inserting or moving one shifts every later value into the wrong column.
                AddParameter("@Dev_Id", OleDbType.Integer, 32, Device.Tables("Device").Rows(0).Item("Dev_Id"))
                AddParameter("@Dev_Code", OleDbType.[Char], 50, Device.Tables("Device").Rows(0).Item("Dev_Code"))
                AddParameter("@Dev_Name", OleDbType.[Char], 150, Device.Tables("Device").Rows(0).Item("Dev_Name"))
                AddParameter("@Dev_SortName", OleDbType.[Char], 80, Device.Tables("Device").Rows(0).Item("Dev_SortName"))
                AddParameter("@Dev_Location", OleDbType.Integer, 32, Device.Tables("Device").Rows(0).Item("Dev_Location"))
                AddParameter("@Dev_Direction", OleDbType.[Char], 100, Device.Tables("Device").Rows(0).Item("Dev_Direction"))
                AddParameter("@Dev_ConType", OleDbType.[Char], 20, Device.Tables("Device").Rows(0).Item("Dev_ConType"))
                AddParameter("@Dev_Type", OleDbType.[Char], 30, Device.Tables("Device").Rows(0).Item("Dev_Type"))
                AddParameter("@Dev_Ip", OleDbType.[Char], 30, Device.Tables("Device").Rows(0).Item("Dev_Ip"))
                AddParameter("@Dev_PortNum", OleDbType.Integer, 32, Device.Tables("Device").Rows(0).Item("Dev_PortNum"))
                AddParameter("@Dev_BaudRate", OleDbType.Integer, 32, Device.Tables("Device").Rows(0).Item("Dev_BaudRate"))
                AddParameter("@Dev_Pwd", OleDbType.Integer, 32, Device.Tables("Device").Rows(0).Item("Dev_Pwd"))
                AddParameter("@Dev_ComPort", OleDbType.Integer, 32, Device.Tables("Device").Rows(0).Item("Dev_ComPort"))
                AddParameter("@Dev_LastLogDown", OleDbType.[Date], 16, Device.Tables("Device").Rows(0).Item("Dev_LastLogDown"))
                AddParameter("@Dev_WorkingStat", OleDbType.[Char], 30, Device.Tables("Device").Rows(0).Item("Dev_WorkingStat"))
                AddParameter("@Product", OleDbType.[Char], 50, Device.Tables("Device").Rows(0).Item("Product"))
                AddParameter("@server_ip", OleDbType.[Char], 30, Device.Tables("Device").Rows(0).Item("server_ip"))
                AddParameter("@UniqueId", OleDbType.[Char], 50, Device.Tables("Device").Rows(0).Item("UniqueId"))
                AddParameter("@dev_sno", OleDbType.[Char], 50, Device.Tables("Device").Rows(0).Item("dev_sno"))
                AddParameter("@dev_for", OleDbType.[Char], 50, Device.Tables("Device").Rows(0).Item("dev_for"))
            Else 'If for Oracle 
                ' Only the procedure name is set for Oracle; each parameter uses the ":" prefix
                ' and is passed as Input.
                SQL = "sp_Add_Device_info"
                InitializeCommand(strDbType)
                AddParameter(":Dev_Id", OracleDbType.Int32, 32, Device.Tables("Device").Rows(0).Item("Dev_Id"), ParameterDirection.Input)
                AddParameter(":Dev_Code", OracleDbType.NVarchar2, 50, Device.Tables("Device").Rows(0).Item("Dev_Code"), ParameterDirection.Input)
                AddParameter(":Dev_Name", OracleDbType.NVarchar2, 150, Device.Tables("Device").Rows(0).Item("Dev_Name"), ParameterDirection.Input)
                AddParameter(":Dev_SortName", OracleDbType.NVarchar2, 80, Device.Tables("Device").Rows(0).Item("Dev_SortName"), ParameterDirection.Input)
                AddParameter(":Dev_Location", OracleDbType.Int32, 32, Device.Tables("Device").Rows(0).Item("Dev_Location"), ParameterDirection.Input)
                AddParameter(":Dev_Direction", OracleDbType.NVarchar2, 100, Device.Tables("Device").Rows(0).Item("Dev_Direction"), ParameterDirection.Input)
                AddParameter(":Dev_ConType", OracleDbType.NVarchar2, 20, Device.Tables("Device").Rows(0).Item("Dev_ConType"), ParameterDirection.Input)
                AddParameter(":Dev_Type", OracleDbType.NVarchar2, 30, Device.Tables("Device").Rows(0).Item("Dev_Type"), ParameterDirection.Input)
                AddParameter(":Dev_Ip", OracleDbType.NVarchar2, 30, Device.Tables("Device").Rows(0).Item("Dev_Ip"), ParameterDirection.Input)
                AddParameter(":Dev_PortNum", OracleDbType.Int32, 32, Device.Tables("Device").Rows(0).Item("Dev_PortNum"), ParameterDirection.Input)
                AddParameter(":Dev_BaudRate", OracleDbType.Int32, 32, Device.Tables("Device").Rows(0).Item("Dev_BaudRate"), ParameterDirection.Input)
                AddParameter(":Dev_Pwd", OracleDbType.Int32, 32, Device.Tables("Device").Rows(0).Item("Dev_Pwd"), ParameterDirection.Input)
                AddParameter(":Dev_ComPort", OracleDbType.Int32, 32, Device.Tables("Device").Rows(0).Item("Dev_ComPort"), ParameterDirection.Input)
                ' Oracle receives the last-download time as OracleDbType.Date with size 8.
                AddParameter(":Dev_LastLogDown", OracleDbType.Date, 8, Device.Tables("Device").Rows(0).Item("Dev_LastLogDown"), ParameterDirection.Input)
                AddParameter(":Dev_WorkingStat", OracleDbType.NVarchar2, 30, Device.Tables("Device").Rows(0).Item("Dev_WorkingStat"), ParameterDirection.Input)
                AddParameter(":Product", OracleDbType.NVarchar2, 50, Device.Tables("Device").Rows(0).Item("Product"), ParameterDirection.Input)
                AddParameter(":server_ip", OracleDbType.NVarchar2, 30, Device.Tables("Device").Rows(0).Item("server_ip"), ParameterDirection.Input)
                AddParameter(":UniqueId", OracleDbType.NVarchar2, 50, Device.Tables("Device").Rows(0).Item("UniqueId"), ParameterDirection.Input)
                AddParameter(":dev_sno", OracleDbType.NVarchar2, 50, Device.Tables("Device").Rows(0).Item("dev_sno"), ParameterDirection.Input)
                AddParameter(":dev_for", OracleDbType.NVarchar2, 50, Device.Tables("Device").Rows(0).Item("dev_for"), ParameterDirection.Input)
            End If

            ' Shared by the SQL Server and Oracle branches and by the second Access statement; any
            ' failure is rethrown by the catch below.
            Return ExecuteStoredProcedure(strDbType)
        Catch ex As Exception
            ' A caller that inspects InnerException gets the original exception's inner one, not
            ' the original exception.
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function
    ''' <summary>
    ''' Runs strQuery unchanged with no parameters and returns a new DataTable filled by the base
    ''' class.
    ''' </summary>
    Public Function ExecuteProcedure(ByVal strQuery As String, ByVal strDbtype As String) As DataTable
        Try
            Dim dt As New DataTable
            SQL = strQuery
            InitializeCommand(strDbtype)
            FillDataTable(dt, strDbtype)
            Return dt

        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function

    ''' <summary>
    ''' Parameters are added only when strDbtype is exactly "ORACLE". That comparison is
    ''' case-sensitive, unlike AddDevice, so "oracle" or any other type runs strQuery without
    ''' parameters and the strpara values have no effect.
    ''' </summary>
    Public Function ExecuteProcedure(ByVal strQuery As String, ByVal strTagtype As String, ByVal strDbtype As String, Optional ByVal strpara_1 As String = "", Optional ByVal strpara_2 As String = "", Optional ByVal strpara_3 As String = "") As DataSet
        Try
            Dim ds As New DataSet
            SQL = strQuery
            If strDbtype = "ORACLE" Then
                InitializeCommand(strDbtype)
                ' The tag is upper-cased before every comparison, so "get_to_device" takes this
                ' branch.
                If strTagtype.ToUpper = "GET_TO_DEVICE" Then

                    ' This branch adds only the output ref cursor, and it names it without a
                    ' colon.
                    AddParameter("strCur", OracleDbType.RefCursor, ParameterDirection.Output)
                ElseIf strTagtype.ToUpper = "RESTORE_DEVICE" Then
                    ' One input and the cursor, both named with ":".
                    AddParameter(":strpara_1", OracleDbType.Varchar2, 30, strpara_1, ParameterDirection.Input)
                    AddParameter(":strCur", OracleDbType.RefCursor, ParameterDirection.Output)
                ElseIf strTagtype.ToUpper = "RESTORE" Or strTagtype.ToUpper = "RESTOREFACE" Or strTagtype.ToUpper = "DELETEADMIN" Or strTagtype.ToUpper = "NA" Or strTagtype.ToUpper = "BLANK" Then
                    AddParameter(":strpara_1", OracleDbType.Varchar2, 30, strpara_1, ParameterDirection.Input)
                    AddParameter(":strTagtype", OracleDbType.Varchar2, 30, strTagtype, ParameterDirection.Input)
                    AddParameter(":strCur", OracleDbType.RefCursor, ParameterDirection.Output)
                Else
                    ' Any other tag sends two inputs, strpara_1 and strpara_2, before the cursor;
                    ' these parameter names carry no ":" prefix.
                    AddParameter("strpara_1", OracleDbType.Varchar2, 30, strpara_1, ParameterDirection.Input)
                    AddParameter("strpara_2", OracleDbType.Varchar2, 30, strpara_2, ParameterDirection.Input)
                    AddParameter("strCur", OracleDbType.RefCursor, ParameterDirection.Output)
                End If
            End If
            ' FillDataSet is called with the label "GET" for every database type.
            FillDataSet(ds, "GET", strDbtype)
            Return ds

        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function

    ''' <summary>
    ''' Acts only when strDbtype is ACCESS (in any casing) and the tag names one of two operations.
    ''' Any other combination returns False.
    ''' </summary>
    Public Function InsertDeviceBackUP(ByVal strTagType As String, Optional ByVal strDbtype As String = "ACCESS", Optional ByVal strTableName As String = "") As Boolean
        Try
            ' Nothing assigned to a Boolean is False, so a call with strDbtype "SQL" or an unknown
            ' tag returns False without touching the database.
            Dim blnresult As Boolean = Nothing
            InsertDeviceBackUP = blnresult
            If strDbtype.ToUpper = "ACCESS" Then
                ' Both sides are upper-cased, so the tag "insertdevicebackup" matches.
                If strTagType.ToUpper = "InsertDeviceBackUP".ToUpper Then
                    ' Passes the inherited strConstring, not a parameter of this method, together
                    ' with the database type.
                    Return sp_InsertDeviceBackUP(strConstring, strDbtype)
                ElseIf strTagType.ToUpper = "InsertAttendance".ToUpper Then
                    ' strTableName is passed through unchanged, so the caller must supply it; it
                    ' defaults to an empty string.
                    Return InsertAttendance(strConstring, strTableName, strDbtype)
                End If
            End If
        Catch ex As Exception
            ' Errors from either operation are rethrown here with the same message and inner
            ' exception.
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function

End Class
