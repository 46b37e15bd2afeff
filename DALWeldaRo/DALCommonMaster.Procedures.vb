Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Oracle.DataAccess.Client

Partial Public Class DALCommonMaster
    Inherits DALBase

#Region "Procedures"
    ''' <summary>
    ''' Runs the procedure of the key over employees strParam (the name of the table listing them),
    ''' the period dtFrom to dtTo and intParam, and returns its rows in table "Attendance_info".
    ''' USERPERMISSION lists the companies, branches, departments, designations, employee groups or
    ''' users (strParam COMPANY, BRANCH, ...) with chk 1 on those given to user intParam;
    ''' SELTEMPLATE the fields of report template strParam; PUNCH the punches of employee intParam
    ''' (0: of every employee) on the days dtFrom to dtTo; DAILY_INOUT the first and last punch of
    ''' each day dtFrom to dtTo of the employees listed in table strParam; TEAM (APPROVER) the
    ''' employees with chk 1 on those in the team of approver intParam, REPORTGROUPEMP those in
    ''' report group intParam; LOG_REPORT the master and transaction log (tbl_log_detail) of the
    ''' days dtFrom to dtTo, of action strParam (empty: every action).
    ''' </summary>
    Public Function Execute_StoredProcedure(ByVal strParam As String, ByVal dtFrom As Date, ByVal dtTo As Date, ByVal intParam As Integer, Optional ByVal strDbType As String = "SQL") As DataSet
        Try
            Dim dsAttendance As New DataSet
            Select Case strKey
                Case "USERPERMISSION"
                    Dim strLevel As String = If(strParam, "").Trim.ToUpper
                    Dim strGiven As String = "(select master_id from user_app_permission where userid={0} and tag='" & strLevel & "')"
                    Select Case strLevel
                        Case "COMPANY"
                            SetCommand("select 1 as chk,company_nm,id from company_detail where id in " & strGiven & " union all select 0 as chk,company_nm,id from company_detail where id not in " & strGiven & " order by company_nm", strDbType, intParam)
                        Case "BRANCH"
                            SetCommand("select 1 as chk,name,id from branch_master where id in " & strGiven & " union all select 0 as chk,name,id from branch_master where id not in " & strGiven & " order by name", strDbType, intParam)
                        Case "DEPARTMENT", "DESIGNATION"
                            SetCommand("select 1 as chk,name,id from emp_common_master where tag_type={1} and id in " & strGiven & " union all select 0 as chk,name,id from emp_common_master where tag_type={1} and id not in " & strGiven & " order by name", strDbType, intParam, strLevel)
                        Case "CATEGORY"
                            SetCommand("select distinct 1 as chk,name,id from category_master_tra where id in " & strGiven & " union all select distinct 0 as chk,name,id from category_master_tra where id not in " & strGiven & " order by name", strDbType, intParam)
                        Case Else
                            SetCommand("select 1 as chk,login_name as name,id from login_info where id={0} union all select 0 as chk,login_name as name,id from login_info where id<>{0} order by name", strDbType, intParam)
                    End Select
                Case "PUNCH"
                    SetCommand("select e.employee_id,e.employee_code,e.employee_fname,e.employee_lname,p.Card_Number,p.Att_PunchRecDate,p.Dev_Id,p.Punch_Tag from Tran_DeviceAttRec p inner join employees e on e.card_no=p.Card_Number where p.Att_PunchRecDate>={0} and p.Att_PunchRecDate<{1} and ({2}=0 or e.employee_id={2}) order by e.employee_code,p.Att_PunchRecDate", strDbType, dtFrom.Date, dtTo.Date.AddDays(1), intParam)
                Case "DAILY_INOUT"
                    Dim strDay As String = If(Kind(strDbType) = "SQL", "cast(convert(varchar(10),p.Att_PunchRecDate,120) as datetime)", If(Kind(strDbType) = "ACCESS", "datevalue(p.Att_PunchRecDate)", "trunc(p.Att_PunchRecDate)"))
                    SetCommand("select e.employee_code,e.employee_fname,e.employee_lname,e.card_no," & strDay & " as punch_date,min(p.Att_PunchRecDate) as in_time,max(p.Att_PunchRecDate) as out_time,count(*) as punches from Tran_DeviceAttRec p inner join employees e on e.card_no=p.Card_Number where p.Att_PunchRecDate>={0} and p.Att_PunchRecDate<{1} and e.employee_id in (select employee_id from " & strParam & ") group by e.employee_code,e.employee_fname,e.employee_lname,e.card_no," & strDay & " order by e.employee_code," & strDay, strDbType, dtFrom.Date, dtTo.Date.AddDays(1))
                Case "TEAM", "APPROVER", "REPORTGROUPEMP"
                    Dim mt As MasterTable = Master()
                    Dim strIn As String = "(select " & mt.NameCol & " from " & mt.Table & " where " & mt.IdCol & "={0})"
                    SetCommand("select 1 as chk,employee_code,employee_fname,employee_lname,employee_id from employees where employee_id in " & strIn & " union all select 0 as chk,employee_code,employee_fname,employee_lname,employee_id from employees where employee_id not in " & strIn & " order by employee_code", strDbType, intParam)
                Case "LOG_REPORT"
                    SetCommand("select tran_date,call_type,form_name,employee_id,user_name,status,remarks from tbl_log_detail where tran_date>={0} and tran_date<{1} and ({2}='' or call_type={2}) order by tran_date", strDbType, dtFrom.Date, dtTo.Date.AddDays(1), If(strParam, ""))
                Case "SELTEMPLATE"
                    SetCommand("select d.SelCol,d.FieldName,d.DisplayCol,d.ColName,h.ReportTitle from report_template_dtl d inner join report_template h on h.ReportId=d.ReportId where d.ReportId={0} order by d.sno", strDbType, IdValue(strParam))
                Case Else
                    If strDbType.Trim.ToUpper = "SQL" Then
                        SQL = "exec [" & strMasterType & "] @emp_table,@from_date,@till_date,@param"
                        InitializeCommand(strDbType)
                        AddParameter("@emp_table", SqlDbType.NVarChar, -1, If(strParam, ""))
                        AddParameter("@from_date", SqlDbType.DateTime, 8, dtFrom)
                        AddParameter("@till_date", SqlDbType.DateTime, 8, dtTo)
                        AddParameter("@param", SqlDbType.Int, 32, intParam)
                    ElseIf strDbType.Trim.ToUpper = "ACCESS" Then
                        ' Access has no procedures: the module function of the same name does the work.
                        Dim dtAccess As DataTable
                        Select Case strKey
                            Case "ATTENDANCE_PROCESS_ALL"
                                dtAccess = DalModuleFunction.ATTENDANCE_PROCESS_ALL(strConstring, strParam, dtFrom, dtTo, intParam)
                            Case "EMP_WRK_DATA"
                                dtAccess = DalModuleFunction.EMP_WRK_DATA(strConstring, strParam, dtFrom, dtTo, intParam)
                            Case Else
                                Throw New Exception("The report " & strMasterType & " is made on SQL Server only.")
                        End Select
                        dtAccess.TableName = "Attendance_info"
                        dsAttendance.Tables.Add(dtAccess)
                        Return dsAttendance
                    Else
                        SQL = strMasterType
                        InitializeCommand(strDbType)
                        AddParameter(":emp_table", OracleDbType.NVarchar2, 200, If(strParam, ""), ParameterDirection.Input)
                        AddParameter(":from_date", OracleDbType.Date, 8, dtFrom, ParameterDirection.Input)
                        AddParameter(":till_date", OracleDbType.Date, 8, dtTo, ParameterDirection.Input)
                        AddParameter(":param", OracleDbType.Int32, 32, intParam, ParameterDirection.Input)
                        AddParameter(":strCur", OracleDbType.RefCursor, ParameterDirection.Output)
                    End If
            End Select
            FillDataSet(dsAttendance, "Attendance_info", strDbType)
            Return dsAttendance
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function

    ''' <summary>
    ''' TEMPLATE: saves report template strName of report strTag for the user, with the fields of
    ''' strTemplate (the XML of table "Template": SelCol, FieldName, DisplayName, ColName, GroupBy,
    ''' SortBy) and the title strTitle; intId 0 makes a new one. Returns its id, 0 when the user
    ''' already has a template of that name.
    ''' </summary>
    Public Function Execute_StoredProcedureWithTable(ByVal strTemplate As String, ByVal strTag As String, ByVal strDbType As String, ByVal intId As Integer, ByVal intUserId As Integer, ByVal strUserType As String, ByVal strName As String, ByVal strTitle As String) As Integer
        Try
            Dim dsTemplate As New DataSet
            If Not String.IsNullOrEmpty(strTemplate) Then dsTemplate.ReadXml(New IO.StringReader(strTemplate))
            If intId = 0 Then
                SetCommand("select count(*) from report_template where ReqTag={0} and Name={1} and user_id={2}", strDbType, strTag, strName, intUserId)
                If GetCount(strDbType) > 0 Then Return 0
                SetCommand("select max(ReportId) from report_template", strDbType)
                Dim objMax As Object = GetScalar(strDbType)
                intId = If(objMax Is Nothing OrElse IsDBNull(objMax), 1, CInt(objMax) + 1)
                InsertValues("report_template", New Dictionary(Of String, Object) From {{"ReportId", intId}, {"Name", strName}, {"ReqTag", strTag}, {"ReportTitle", strTitle}, {"user_id", intUserId}, {"user_type", If(strUserType, "")}}, strDbType)
            Else
                SetCommand("update report_template set Name={0},ReportTitle={1} where ReportId={2}", strDbType, strName, strTitle, intId)
                ExecuteStoredProcedure(strDbType)
                SetCommand("delete from report_template_dtl where ReportId={0}", strDbType, intId)
                ExecuteStoredProcedure(strDbType)
            End If
            If dsTemplate.Tables.Contains("Template") Then
                Dim dt As DataTable = dsTemplate.Tables("Template")
                Dim cell = Function(row As DataRow, strCol As String) If(dt.Columns.Contains(strCol), row(strCol), DBNull.Value)
                For i As Integer = 0 To dt.Rows.Count - 1
                    Dim row As DataRow = dt.Rows(i)
                    InsertValues("report_template_dtl", New Dictionary(Of String, Object) From {{"ReportId", intId}, {"sno", i + 1}, {"SelCol", CInt(Val(cell(row, "SelCol").ToString))}, {"FieldName", cell(row, "FieldName")}, {"DisplayCol", cell(row, "DisplayName")}, {"ColName", cell(row, "ColName")}, {"GroupBy", cell(row, "GroupBy")}, {"SortBy", cell(row, "SortBy")}}, strDbType)
                Next
            End If
            Return intId
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function
#End Region

#Region "Queries and statements"
    ''' <summary>
    ''' Runs strQuery as it is and fills dt with what it returns (the Query Analyzer). On an error
    ''' strError holds its text and the error is thrown on.
    ''' </summary>
    Public Sub ExecuteQuery(ByVal strQuery As String, ByRef strError As String, ByRef dt As DataTable, Optional ByVal strDbType As String = "SQL")
        Try
            strError = ""
            If dt Is Nothing Then dt = New DataTable
            SQL = strQuery
            InitializeCommand(strDbType)
            FillDataTable(dt, strDbType)
        Catch ex As Exception
            strError = ex.Message
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Sub

    ''' <summary>Runs a statement that returns no rows, as it is.</summary>
    Public Function Execute_DML_Qry(ByVal strQuery As String, Optional ByVal strDbType As String = "SQL") As Boolean
        Try
            SQL = strQuery
            InitializeCommand(strDbType)
            ExecuteStoredProcedure(strDbType)
            Return True
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function

    ''' <summary>
    ''' DROP_EMP_SELECTED (SQL Server, Access) and DROP_ALL_TEMP_TABLE (Oracle): drops the
    ''' employee-selection tables (EMP_SELECTED_...; on Oracle also the RANDOM_... work tables), or
    ''' only strTable when one is named. DELETE_ALL_TRAN: deletes the punches, the processed
    ''' attendance and the period totals (month_date) of the days dtFrom to dtTo.
    ''' </summary>
    Public Function DML_Punch(ByVal strTable As String, ByVal dtFrom As Date, ByVal dtTo As Date, Optional ByVal strDbType As String = "SQL", Optional ByVal intParam As Integer = 0) As Boolean
        Try
            If strKey = "DELETE_ALL_TRAN" Then
                SetCommand("delete from Tran_DeviceAttRec where Att_PunchRecDate>={0} and Att_PunchRecDate<{1}", strDbType, dtFrom.Date, dtTo.Date.AddDays(1))
                ExecuteStoredProcedure(strDbType)
                SetCommand("delete from emp_attendance_tra where att_month>={0} and att_month<{1}", strDbType, dtFrom.Date, dtTo.Date.AddDays(1))
                ExecuteStoredProcedure(strDbType)
                SetCommand("delete from emp_working_tra where month_date>={0} and month_date<{1}", strDbType, dtFrom.Date, dtTo.Date.AddDays(1))
                ExecuteStoredProcedure(strDbType)
                Return True
            End If
            Dim tables As New List(Of String)
            If Not String.IsNullOrEmpty(strTable) Then
                tables.Add(strTable)
            ElseIf strDbType.Trim.ToUpper = "ACCESS" Then
                Using cn As New OleDbConnection(strConstring)
                    cn.Open()
                    For Each row As DataRow In cn.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, "TABLE"}).Rows
                        If row("TABLE_NAME").ToString.ToUpper.StartsWith("EMP_SELECTED_") Then tables.Add(row("TABLE_NAME").ToString)
                    Next
                End Using
            Else
                Dim dt As New DataTable
                If strDbType.Trim.ToUpper = "SQL" Then
                    SQL = "select name from sysobjects where xtype='U' and name like 'EMP_SELECTED_%'"
                Else
                    SQL = "select table_name from user_tables where table_name like 'EMP_SELECTED_%' or table_name like 'RANDOM_%'"
                End If
                InitializeCommand(strDbType)
                FillDataTable(dt, strDbType)
                tables.AddRange(dt.Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString))
            End If
            For Each strName As String In tables
                SQL = "drop table " & strName
                InitializeCommand(strDbType)
                ExecuteStoredProcedure(strDbType)
            Next
            Return True
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function

    ''' <summary>ALW: deletes the allowances (strAlwNature E) or deductions (D) of an employee.</summary>
    Public Function Delete_Allowance(ByVal intEmpId As Integer, ByVal strAlwNature As String, Optional ByVal strDbType As String = "SQL") As Boolean
        Try
            SetCommand("delete from emp_allowance_tra where employee_id={0} and alw_nature={1}", strDbType, intEmpId, strAlwNature)
            Return (ExecuteStoredProcedure(strDbType) > 0)
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function

    ''' <summary>
    ''' ATTENDANCE: stores the downloaded punches of dt (the columns of Tran_DeviceAttRec) that the
    ''' punch table does not hold yet (same card and time); returns those in "Attendance_info".
    ''' </summary>
    Public Function InsertFromTableReturn(ByVal dt As DataTable, Optional ByVal strDbType As String = "SQL") As DataSet
        Try
            Dim dtInserted As DataTable = dt.Clone
            dtInserted.TableName = "Attendance_info"
            For Each row As DataRow In dt.Rows
                SetCommand("select count(*) from Tran_DeviceAttRec where Card_Number={0} and Att_PunchRecDate={1}", strDbType, row("Card_Number"), row("Att_PunchRecDate"))
                If GetCount(strDbType) > 0 Then Continue For
                InsertValues("Tran_DeviceAttRec", RowValues(row), strDbType)
                dtInserted.ImportRow(row)
            Next
            Dim dsAttendance As New DataSet
            dsAttendance.Tables.Add(dtInserted)
            Return dsAttendance
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function
#End Region

#Region "ERP and migration"
    ''' <summary>
    ''' The punches of dtFrom to dtTo of the employees listed in table strTable (all when empty) in
    ''' the layout of the customer's ERP (key SAIL: first and last punch a day with their devices;
    ''' SYRITRA: card and time; GARTETRO: card, time and device), in table "Master_info".
    ''' </summary>
    Public Function GetERPDataFromSQL(ByVal dtFrom As Date, ByVal dtTo As Date, ByVal strDbType As String, ByVal strTable As String) As DataSet
        Try
            Dim dsMaster As New DataSet
            Dim strWhere As String = " where p.Att_PunchRecDate>={0} and p.Att_PunchRecDate<={1}"
            If Not String.IsNullOrEmpty(strTable) Then strWhere &= " and e.employee_id in (select employee_id from " & strTable & ")"
            Const strFrom As String = " from Tran_DeviceAttRec p inner join employees e on e.card_no=p.Card_Number"
            Select Case strKey
                Case "SAIL"
                    SetCommand("select x.employee_code,x.punch_date,x.in_time,(select max(Dev_Id) from Tran_DeviceAttRec where Card_Number=x.card_no and Att_PunchRecDate=x.in_time) as dev_in,x.out_time,(select max(Dev_Id) from Tran_DeviceAttRec where Card_Number=x.card_no and Att_PunchRecDate=x.out_time) as dev_out from (select e.employee_code,e.card_no,cast(convert(varchar(10),p.Att_PunchRecDate,120) as datetime) as punch_date,min(p.Att_PunchRecDate) as in_time,max(p.Att_PunchRecDate) as out_time" & strFrom & strWhere & " group by e.employee_code,e.card_no,cast(convert(varchar(10),p.Att_PunchRecDate,120) as datetime)) x order by x.punch_date,x.employee_code", strDbType, dtFrom, dtTo)
                Case "SYRITRA"
                    SetCommand("select p.Card_Number,p.Att_PunchRecDate as punch_Time" & strFrom & strWhere & " order by p.Att_PunchRecDate,p.Card_Number", strDbType, dtFrom, dtTo)
                Case Else
                    SetCommand("select p.Card_Number,p.Att_PunchRecDate as Punch_Date,p.Dev_Id as Device_Id" & strFrom & strWhere & " order by p.Att_PunchRecDate,p.Card_Number", strDbType, dtFrom, dtTo)
            End Select
            FillDataSet(dsMaster, "Master_info", strDbType)
            Return dsMaster
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function

    ''' <summary>Writes the rows of dt into the customer's Oracle table strTable, column by name.</summary>
    Public Function BulkInsert_ERP_ORACLE(ByVal dt As DataTable, ByVal strTable As String, ByVal strTag As String, ByVal strOraConString As String) As Boolean
        Try
            Using cn As New OracleConnection(strOraConString)
                cn.Open()
                Using bulk As New OracleBulkCopy(cn)
                    bulk.DestinationTableName = strTable
                    bulk.BulkCopyTimeout = 0
                    For Each col As DataColumn In dt.Columns
                        bulk.ColumnMappings.Add(col.ColumnName, col.ColumnName)
                    Next
                    bulk.WriteToServer(dt)
                End Using
            End Using
            Return True
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function

    ''' <summary>
    ''' Copies the rows of every table of the Access database strAccessConString into the table of
    ''' the same name here (SQL Server), column by name; Access's Privilige_ and Password_ go into
    ''' Privilige and Password. The import and employee-selection work tables are left out.
    ''' </summary>
    Public Function sub_ImportAccessToSql(ByVal strAccessConString As String) As Boolean
        Try
            Using cnAccess As New OleDbConnection(strAccessConString)
                cnAccess.Open()
                For Each rowTable As DataRow In cnAccess.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, "TABLE"}).Rows
                    Dim strTable As String = rowTable("TABLE_NAME").ToString
                    If strTable.ToUpper = "TMPIMPORT" Or strTable.ToUpper = "TMPTXTIMPORT" Or strTable.ToUpper.Contains("EMP_SELECTED_RANDOM") Then Continue For
                    Dim dt As New DataTable
                    Using da As New OleDbDataAdapter("select * from [" & strTable & "]", cnAccess)
                        da.Fill(dt)
                    End Using
                    If dt.Rows.Count = 0 Then Continue For
                    Using bulk As New SqlBulkCopy(strConstring, SqlBulkCopyOptions.KeepIdentity)
                        bulk.DestinationTableName = "[" & strTable & "]"
                        bulk.BulkCopyTimeout = 0
                        For Each col As DataColumn In dt.Columns
                            bulk.ColumnMappings.Add(col.ColumnName, If(col.ColumnName = "Privilige_" Or col.ColumnName = "Password_", col.ColumnName.TrimEnd("_"c), col.ColumnName))
                        Next
                        bulk.WriteToServer(dt)
                    End Using
                Next
            End Using
            Return True
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function
#End Region

End Class
