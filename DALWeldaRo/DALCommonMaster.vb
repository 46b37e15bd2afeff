Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports Oracle.DataAccess.Client

''' <summary>
''' The key-driven masters and queries behind BCLCommonMaster. The key given to the constructor
''' (EMPMST, DEPARTMENT, SHIFTMASTER, USERPERMISSION, ATTENDANCE_PROCESS_ALL, ...) picks the table,
''' query or procedure every later call works on. Masters come back in table "Master_info",
''' procedure results in "Attendance_info". The type given to each call picks the provider, as in
''' DALDevice: "SQL" SqlClient, "ACCESS" OleDb, anything else Oracle.
''' </summary>
Partial Public Class DALCommonMaster
    Inherits DALBase

#Region "Constructor"
    ''' <summary>The key as given (procedure keys name their procedure with it).</summary>
    Private ReadOnly strMasterType As String
    Private ReadOnly strKey As String
    ''' <summary>The type given to the constructor, for GetNewMasterDS, which takes none.</summary>
    Private ReadOnly strNewDbType As String
    ''' <summary>The user whose permissions (user_app_permission) limit the company, branch, ... lists.</summary>
    Private ReadOnly lngUserId As Long

    Public Sub New(ByVal ConString As String, ByVal strMasterType As String, Optional ByVal strDbType As String = "SQL", Optional ByVal UserId As Long = 1)
        MyBase.New(ConString, strDbType)
        Me.strMasterType = If(strMasterType, "").Trim
        strKey = Me.strMasterType.ToUpper
        strNewDbType = strDbType
        lngUserId = UserId
    End Sub

    Public Shadows Sub Dispose()
        MyBase.Dispose()
    End Sub
#End Region

#Region "Keys"
    ''' <summary>
    ''' The table of a master key: its id and name columns, the tag_type of its rows where the table
    ''' holds several masters, the user_app_permission tag that limits it, the table.column pairs
    ''' that refer to its id (a referred row is not deleted), and its order.
    ''' </summary>
    Private Class MasterTable
        Public ReadOnly Table As String, IdCol As String, NameCol As String, Tag As String, PermTag As String
        Public ReadOnly InUse() As String
        Public OrderBy As String, Where As String = ""
        ''' <summary>The column holding Tag (the memo templates of tbl_TemplateConfig: Process_tag).</summary>
        Public TagCol As String = "tag_type"
        Public Sub New(ByVal Table As String, ByVal IdCol As String, ByVal NameCol As String, ByVal Tag As String, ByVal PermTag As String, ByVal ParamArray InUse() As String)
            Me.Table = Table : Me.IdCol = IdCol : Me.NameCol = NameCol : Me.Tag = Tag : Me.PermTag = PermTag : Me.InUse = InUse
            OrderBy = NameCol
        End Sub
    End Class

    Private Function Master() As MasterTable
        Dim mt As MasterTable
        Select Case strKey
            Case "EMPMST" : mt = New MasterTable("employees", "employee_id", "employee_code", Nothing, Nothing, "login_info.emp_id", "emp_attendance_tra.emp_id")
            Case "COMPMST" : mt = New MasterTable("company_detail", "id", "company_nm", Nothing, "COMPANY", "employees.comp_id")
            Case "BRANCH" : mt = New MasterTable("branch_master", "id", "name", Nothing, "BRANCH", "employees.branch_id", "Device_info.Dev_Location")
            Case "CATEGORY" : mt = New MasterTable("category_master_tra", "id", "name", Nothing, "CATEGORY", "employees.category_id", "roster_master.category_id")
            Case "SHIFTMASTER"
                mt = New MasterTable("shift_master", "id", "name", Nothing, Nothing, "employees.shift_id", "grp_master_assign.shift_id", "emp_shift_schedule.shift_id")
                ' 101 and 102 are the weekly off and holiday marks of the shift schedule.
                mt.Where = " and id not in (101,102)"
            Case "SHIFTGROUP" : mt = New MasterTable("emp_common_master", "id", "name", "SHIFTGROUP", Nothing, "employees.shift_groupid", "roster_master.shift_grp_id")
            Case "ROSTERMASTER", "FILL_COMBO_ROSTER"
                mt = New MasterTable("roster_master", "id", "name", Nothing, Nothing, "employees.shift_roasterid", "emp_shift_schedule.roster_id")
                mt.OrderBy = "id"
            Case "HOLIDAYMST" : mt = New MasterTable("holiday_master", "id", "name", Nothing, Nothing)
            Case "USER" : mt = New MasterTable("login_info", "id", "login_name", Nothing, Nothing, "user_app_permission.userid")
            Case "APP_RULES"
                mt = New MasterTable("App_Config", "id", "id", Nothing, Nothing)
            Case "RELEASE"
                mt = New MasterTable("release_info", "rel_id", "rel_version", Nothing, Nothing)
                mt.OrderBy = "rel_id desc"
            Case "EMAILCONFIQ" : mt = New MasterTable("Emailsetup", "id", "username", Nothing, Nothing)
            ' The gateway the punch service sends SMS through (its first row), with the fields of
            ' its address the recipient and the message go in (tbl_smsapi_tran).
            Case "SMSAPI" : mt = New MasterTable("tbl_sms_api", "id", "name", Nothing, Nothing)
            ' The texts the punch service sends (13 a punch by SMS, 14 by e-mail, 15 a late arrival
            ' and 16 an early departure by SMS), named by template_details; the memo templates of the
            ' memo reports (Process_tag MEMO), named by mailheader.
            Case "TEMPLATE"
                mt = New MasterTable("tbl_TemplateConfig", "id", "template_details", Nothing, Nothing)
                mt.Where = " and id in (13,14,15,16)"
                mt.OrderBy = "id"
            Case "TEMPLATE_MST"
                mt = New MasterTable("tbl_TemplateConfig", "id", "mailheader", "MEMO", Nothing)
                mt.TagCol = "Process_tag"
            Case "REPORTTEMPLATE" : mt = New MasterTable("report_template", "ReportId", "Name", Nothing, Nothing)
            ' The report scheduler: its schedules, the report groups, the employees of a group and
            ' the reports set up for a group.
            Case "SCHEDULER" : mt = New MasterTable("emp_common_master", "id", "name", strKey, Nothing)
            Case "REPORTGROUPCONFIG" : mt = New MasterTable("emp_common_master", "id", "name", strKey, Nothing, "rep_group_emp.grp_id", "rep_config_tra.grp_id")
            Case "REPORTGROUPEMP" : mt = New MasterTable("rep_group_emp", "grp_id", "emp_id", Nothing, Nothing)
            Case "REPORTCONFIGTRA" : mt = New MasterTable("rep_config_tra", "id", "name", Nothing, Nothing)
            Case "EMP_Q"
                mt = New MasterTable("emp_qualification", "sno", "class_name", Nothing, Nothing)
                mt.OrderBy = "employee_id,sno"
            Case "EMP_E"
                mt = New MasterTable("emp_experience", "sno", "previous_company", Nothing, Nothing)
                mt.OrderBy = "employee_id,sno"
            Case "COUNTRY", "STATE", "CITY" : mt = New MasterTable("country_state_city", "id", "name", strKey, Nothing, "country_state_city.parent_id")
            Case "DEPARTMENT" : mt = New MasterTable("emp_common_master", "id", "name", strKey, "DEPARTMENT", "employees.department_id")
            Case "DESIGNATION" : mt = New MasterTable("emp_common_master", "id", "name", strKey, "DESIGNATION", "employees.designation_id")
            Case "GRADE" : mt = New MasterTable("emp_common_master", "id", "name", strKey, Nothing, "employees.grade_id")
            Case "BLOODGROUP" : mt = New MasterTable("emp_common_master", "id", "name", strKey, Nothing, "employees.bloodgroup")
            Case "SOCIALSTATUS" : mt = New MasterTable("emp_common_master", "id", "name", strKey, Nothing, "employees.Social_Status")
            Case "RELIGION" : mt = New MasterTable("emp_common_master", "id", "name", strKey, Nothing, "employees.religion")
            Case "NATIONALITY" : mt = New MasterTable("emp_common_master", "id", "name", strKey, Nothing, "employees.nationality")
            Case "QUALIFICATION" : mt = New MasterTable("emp_common_master", "id", "name", strKey, Nothing)
            Case "LEAVETYPE" : mt = New MasterTable("emp_common_master", "id", "name", strKey, Nothing, "emp_leave_entry.leave_id")
            Case "LEAVEGROUP" : mt = New MasterTable("emp_common_master", "id", "name", strKey, Nothing, "employees.leave_group")
            Case "ROLE" : mt = New MasterTable("emp_common_master", "id", "name", strKey, Nothing, "login_info.permission_id")
            Case "HOLIDAYGROUP" : mt = New MasterTable("emp_common_master", "id", "name", strKey, Nothing, "employees.holiday_group", "holiday_master.grp_id")
            ' Punches (one a card and time), leave and on duty entries (leave 1006), the shift of
            ' one day and the employees of an approver's team.
            Case "PUNCH" : mt = New MasterTable("Tran_DeviceAttRec", "Card_Number", "Att_PunchRecDate", Nothing, Nothing)
            Case "LEAVE_ENTRY", "LEAVE_APPROVAL" : mt = New MasterTable("emp_leave_entry", "employee_id", "leave_id", Nothing, Nothing)
            Case "MANUAL_SHIFT" : mt = New MasterTable("emp_shift_schedule", "employee_id", "month_date", Nothing, Nothing)
            Case "TEAM", "APPROVER" : mt = New MasterTable("tbl_team", "App_id", "emp_id", Nothing, Nothing)
            Case Else
                Throw New Exception("No master table for " & strMasterType)
        End Select
        Return mt
    End Function

    ''' <summary>The SMS gateways, with the fields of their address that the recipient and the message go in.</summary>
    Private Const SMS_API As String = "select a.id,a.name,a.short_name,a.api,a.remarks,r.field_name as recipient_field,m.field_name as message_field from (tbl_sms_api a left outer join tbl_smsapi_tran r on r.mst_id=a.id and r.tag='Recipient') left outer join tbl_smsapi_tran m on m.mst_id=a.id and m.tag='Message'"

    ''' <summary>
    ''' Limits column strCol to the masters of tag strTag given to the user ({0}); a user given none
    ''' of that tag sees them all.
    ''' </summary>
    Private Shared Function Perm(ByVal strCol As String, ByVal strTag As String) As String
        If strTag Is Nothing Then Return "1=1"
        Return "(not exists (select 1 from user_app_permission where userid={0} and tag='" & strTag & "') or " & strCol & " in (select master_id from user_app_permission where userid={0} and tag='" & strTag & "'))"
    End Function

    Private Shared Function Kind(ByVal strDbType As String) As String
        Dim strType As String = If(strDbType, "").Trim.ToUpper
        If strType = "SQL" Or strType = "ACCESS" Then Return strType
        Return "ORACLE"
    End Function

    ''' <summary>A column name as the database type writes it.</summary>
    Private Shared Function Q(ByVal strName As String, ByVal strDbType As String) As String
        If Kind(strDbType) = "ORACLE" Then Return strName
        Return "[" & strName & "]"
    End Function

    ''' <summary>The hh:mm text of a time column.</summary>
    Private Shared Function TimeText(ByVal strCol As String, ByVal strDbType As String) As String
        Select Case Kind(strDbType)
            Case "SQL" : Return "convert(varchar(5)," & strCol & ",108)"
            Case "ACCESS" : Return "format(" & strCol & ",'hh:nn')"
            Case Else : Return "to_char(" & strCol & ",'HH24:MI')"
        End Select
    End Function
#End Region

#Region "Commands"
    ''' <summary>
    ''' Sets SQL to strSql with values() as its parameters: {0}, {1}, ... in the text stand for
    ''' them (@p0 on SQL Server, ? in order of appearance on Access, :p0 on Oracle).
    ''' </summary>
    Private Sub SetCommand(ByVal strSql As String, ByVal strDbType As String, ByVal ParamArray values() As Object)
        Dim strKind As String = Kind(strDbType)
        Dim order As New List(Of Integer)
        SQL = Regex.Replace(strSql, "\{(\d+)\}", Function(m As Match)
                                                     order.Add(CInt(m.Groups(1).Value))
                                                     If strKind = "ACCESS" Then Return "?"
                                                     Return If(strKind = "SQL", "@p", ":p") & m.Groups(1).Value
                                                 End Function)
        InitializeCommand(strDbType)
        If strKind <> "ACCESS" Then order = order.Distinct.ToList
        For Each i As Integer In order
            Dim value As Object = If(values(i), DBNull.Value)
            Select Case strKind
                Case "SQL"
                    Dim intSize As Integer = 0
                    If TypeOf value Is String Then intSize = If(CStr(value).Length > 4000, -1, 4000)
                    If TypeOf value Is Byte() Then intSize = -1
                    AddParameter("@p" & i, SqlType(value), intSize, value)
                Case "ACCESS"
                    AddParameter("@p" & i, OleType(value), 0, value)
                Case Else
                    If TypeOf value Is Boolean Then value = If(CBool(value), 1, 0)
                    Dim typOra As OracleDbType = OraType(value)
                    If typOra = OracleDbType.NVarchar2 And Not IsDBNull(value) Then value = Convert.ToString(value, Globalization.CultureInfo.InvariantCulture)
                    AddParameter(":p" & i, typOra, 0, value, ParameterDirection.Input)
            End Select
        Next
    End Sub

    Private Shared Function SqlType(ByVal value As Object) As SqlDbType
        If TypeOf value Is Integer Or TypeOf value Is Short Or TypeOf value Is Byte Then Return SqlDbType.Int
        If TypeOf value Is Long Then Return SqlDbType.BigInt
        If TypeOf value Is Date Then Return SqlDbType.DateTime
        If TypeOf value Is Boolean Then Return SqlDbType.Bit
        If TypeOf value Is Decimal Then Return SqlDbType.Decimal
        If TypeOf value Is Double Or TypeOf value Is Single Then Return SqlDbType.Float
        If TypeOf value Is Byte() Then Return SqlDbType.VarBinary
        Return SqlDbType.NVarChar
    End Function

    Private Shared Function OleType(ByVal value As Object) As OleDbType
        If TypeOf value Is Integer Or TypeOf value Is Short Or TypeOf value Is Byte Or TypeOf value Is Long Then Return OleDbType.Integer
        If TypeOf value Is Date Then Return OleDbType.Date
        If TypeOf value Is Boolean Then Return OleDbType.Boolean
        If TypeOf value Is Decimal Or TypeOf value Is Double Or TypeOf value Is Single Then Return OleDbType.Double
        If TypeOf value Is Byte() Then Return OleDbType.LongVarBinary
        Return OleDbType.VarWChar
    End Function

    Private Shared Function OraType(ByVal value As Object) As OracleDbType
        If TypeOf value Is Integer Or TypeOf value Is Short Or TypeOf value Is Byte Or TypeOf value Is Long Then Return OracleDbType.Int32
        If TypeOf value Is Date Then Return OracleDbType.Date
        Return OracleDbType.NVarchar2
    End Function

    ''' <summary>The first value of the first row SQL returns; Nothing when no row.</summary>
    Private Function GetScalar(ByVal strDbType As String) As Object
        Dim dt As New DataTable
        FillDataTable(dt, strDbType)
        If dt.Rows.Count = 0 Then Return Nothing
        Return dt.Rows(0)(0)
    End Function

    Private Function GetCount(ByVal strDbType As String) As Integer
        Dim objCount As Object = GetScalar(strDbType)
        If objCount Is Nothing OrElse IsDBNull(objCount) Then Return 0
        Return CInt(objCount)
    End Function

    ''' <summary>An id as the master's column holds it: a number when it reads as one.</summary>
    Private Shared Function IdValue(ByVal id As Object) As Object
        If id Is Nothing OrElse IsDBNull(id) Then Return 0
        If IsNumeric(id) Then Return CInt(id)
        Return id
    End Function

    ''' <summary>Inserts the given columns and values as one row of strTable; returns the rows added.</summary>
    Private Function InsertValues(ByVal strTable As String, ByVal values As Dictionary(Of String, Object), ByVal strDbType As String) As Integer
        Dim cols As New List(Of String), marks As New List(Of String), args As New List(Of Object)
        For Each kv As KeyValuePair(Of String, Object) In values
            cols.Add(Q(kv.Key, strDbType))
            marks.Add("{" & args.Count & "}")
            args.Add(kv.Value)
        Next
        SetCommand("insert into " & strTable & " (" & String.Join(",", cols) & ") values (" & String.Join(",", marks) & ")", strDbType, args.ToArray)
        Return ExecuteStoredProcedure(strDbType)
    End Function

    ''' <summary>The columns of row that hold a value (a column left empty keeps the table's default).</summary>
    Private Shared Function RowValues(ByVal row As DataRow, ByVal ParamArray skip() As String) As Dictionary(Of String, Object)
        Dim values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        For Each col As DataColumn In row.Table.Columns
            If IsDBNull(row(col)) OrElse skip.Contains(col.ColumnName, StringComparer.OrdinalIgnoreCase) Then Continue For
            values(col.ColumnName) = row(col)
        Next
        Return values
    End Function
#End Region

#Region "Masters"
    ''' <summary>
    ''' The rows of the key's master in table "Master_info". id is 0 or Nothing for all of them,
    ''' except for EMPLOYEE_IMAGE (the employee's enroll number), FRMDEVICECONSTATUS (the
    ''' device's unique id) and LEAVE_ENTRY (the employee, whose leave and on duty entries it lists). Lists of companies, branches, departments, designations and groups are
    ''' limited to those given to the user of the constructor. LEAVE_APPROVAL lists every leave
    ''' and on duty entry with its employee, numbered (id) as listed.
    ''' </summary>
    Public Function GetMaster(ByVal id As Object, Optional ByVal strDbType As String = "SQL") As DataSet
        Try
            Dim dsMaster As New DataSet
            Dim strKind As String = Kind(strDbType)
            Select Case strKey
                Case "LEAVE_APPROVAL"
                    SetCommand("select e.employee_code,e.employee_fname,e.employee_lname,b.name as leave_name,a.leave_from,a.leave_till,a.reason,a.is_approved,a.employee_id,a.leave_id from (emp_leave_entry a inner join employees e on e.employee_id=a.employee_id) left outer join emp_common_master b on b.id=a.leave_id order by a.leave_from desc,e.employee_code", strDbType)
                Case "SMSAPI"
                    SetCommand(SMS_API, strDbType)
                Case "LEAVE_ENTRY"
                    SetCommand("select a.employee_id,a.leave_id,b.name as leave_name,a.leave_from,a.leave_till,a.is_approved,a.reason from emp_leave_entry a left join emp_common_master b on b.id=a.leave_id where a.employee_id={0} order by a.leave_from", strDbType, IdValue(id))
                Case "EMPLOYEE_IMAGE"
                    SetCommand("select b.employee_id,b.img_data from employees a inner join emp_image b on a.employee_id=b.employee_id where a.card_no={0}", strDbType, Convert.ToString(id))
                Case "FRMDEVICECONSTATUS"
                    SetCommand("select a.connected as con_status,a.device_id from tbl_fkdevice_status a inner join Device_info b on a.device_id=b.Dev_Code where b.UniqueId={0}", strDbType, Convert.ToString(id))
                Case "FRMBACKUPFINGRE", "SELECT_DEVICE"
                    SetCommand("select 0 as chk,a.Dev_Id,a.Dev_Code,a.Dev_Name,a.Dev_SortName,b.name as Dev_Location,a.Dev_Type,a.Product,a.Dev_Direction,a.Dev_ConType,a.Dev_Ip,a.Dev_PortNum,a.Dev_Pwd,a.Dev_ComPort,a.Dev_BaudRate,a.Dev_LastLogDown,a.Dev_WorkingStat,a.Dev_Location as Branch_id,a.server_ip,a.UniqueId,a.dev_sno from Device_info a inner join branch_master b on a.Dev_Location=b.id order by a.Dev_Code", strDbType)
                Case "SELECT_COMPANY"
                    SetCommand("select 0 as chk,company_nm,id from company_detail where " & Perm("id", "COMPANY") & " order by company_nm", strDbType, lngUserId)
                Case "SELECT_BRANCH"
                    SetCommand("select 0 as chk,name,id from branch_master where " & Perm("id", "BRANCH") & " order by name", strDbType, lngUserId)
                Case "SELECT_DEPARTMENT", "SELECT_DESIGNATION", "SELECT_GRADE", "SELECT_SHIFTGROUP"
                    Dim strTag As String = strKey.Substring(7)
                    SetCommand("select 0 as chk,name,id from emp_common_master where tag_type={1} and " & Perm("id", If(strTag = "DEPARTMENT" Or strTag = "DESIGNATION", strTag, Nothing)) & " order by name", strDbType, lngUserId, strTag)
                Case "SELECT_CATEGORY", "EMPCATEGORY_COMBO"
                    SetCommand("select distinct 0 as chk,name,id from category_master_tra where " & Perm("id", "CATEGORY") & " order by name", strDbType, lngUserId)
                Case "SELECT_USER"
                    SetCommand("select 0 as chk,login_name as name,id from login_info order by login_name", strDbType)
                Case "SELECT_SHIFT"
                    SetCommand("select 0 as chk,a.name as shift_name," & TimeText("a.shift_start", strDbType) & " as shift_start," & TimeText("a.shift_end", strDbType) & " as shift_end,c.name as shift_group,a.id,b.grp_id from (grp_master_assign b inner join shift_master a on a.id=b.shift_id) inner join emp_common_master c on c.id=b.grp_id where c.tag_type='SHIFTGROUP' order by c.name,a.name", strDbType)
                Case "LEAVEREP"
                    SetCommand("select id,name,disp_name from emp_common_master where tag_type='LEAVETYPE' order by name", strDbType)
                Case "IMPORT_WEEKOFF"
                    SetCommand("select ID as Id,Emp_Code,I_WO,II_WO,From_Date,To_Date,Shift from tmpImport order by ID", strDbType)
                Case "SHIFTGROUP"
                    SetCommand("select a.id,a.name,a.disp_name,a.remarks,b.shift_id,b.applicable_month from emp_common_master a left outer join grp_master_assign b on a.id=b.grp_id where a.tag_type='SHIFTGROUP' order by a.name", strDbType)
                Case "EMPMST"
                    ' The employees with the names of their shift and roster, which the employee master shows.
                    Dim strNames As String = If(strKind = "ORACLE", "s.name as ""Shift Name"",r.name as ""Roster Name""", "s.name as [Shift Name],r.name as [Roster Name]")
                    SetCommand("select a.*," & strNames & " from (employees a left outer join shift_master s on a.shift_id=s.id) left outer join roster_master r on a.shift_roasterid=r.id order by a.employee_code", strDbType)
                Case "REP_EMP_LIST"
                    Dim strPerm As String = " where " & Perm("a.comp_id", "COMPANY") & " and " & Perm("a.branch_id", "BRANCH") & " and " & Perm("a.department_id", "DEPARTMENT") & " and " & Perm("a.designation_id", "DESIGNATION") & " and " & Perm("a.category_id", "CATEGORY")
                    Const strIds As String = "a.employee_id,a.branch_id,a.department_id,a.designation_id,a.grade_id,a.category_id,"
                    Const strMore As String = "a.join_date,a.comp_id,a.shift_groupid,a.shift_id,a.paygroup_id,"
                    If strKind = "SQL" Then
                        SetCommand("select 0 as chk,a.employee_code as [Employee Code],a.card_no as [Card No],isnull(a.employee_fname,'') + ' ' + isnull(a.employee_lname,'') as [Employee Name],isnull(a.father_fname,'') + ' ' + isnull(a.father_lname,'') as [Father Name],convert(varchar(10),a.birth_date,103) as [Birth Date],convert(varchar(10),a.join_date,103) as [Joining Date],a.employment_type as [Employment Type]," & strIds & "convert(varchar(10),a.left_date,103) as [Left Date],isnull(a.left_date,'19000101') as left_date," & strMore & "case when isnumeric(a.employee_code)=1 then right(replicate('0',49) + a.employee_code,49) else a.employee_code end as row_num from employees a" & strPerm & " order by row_num", strDbType, lngUserId)
                    ElseIf strKind = "ACCESS" Then
                        SetCommand("select 0 as chk,a.employee_code as [Employee Code],a.card_no as [Card No],a.employee_fname & ' ' & a.employee_lname as [Employee Name],a.father_fname & ' ' & a.father_lname as [Father Name],format(a.birth_date,'dd/mm/yyyy') as [Birth Date],format(a.join_date,'dd/mm/yyyy') as [Joining Date],a.employment_type as [Employment Type]," & strIds & "format(a.left_date,'dd/mm/yyyy') as [Left Date],iif(isnull(a.left_date),#01/01/1900#,a.left_date) as left_date," & strMore & "iif(isnumeric(a.employee_code),right(string(49,'0') & a.employee_code,49),a.employee_code) as row_num from employees a" & strPerm & " order by iif(isnumeric(a.employee_code),right(string(49,'0') & a.employee_code,49),a.employee_code)", strDbType, lngUserId)
                    Else
                        SetCommand("select 0 as chk,a.employee_code as ""Employee Code"",a.card_no as ""Card No"",nvl(a.employee_fname,'') || ' ' || nvl(a.employee_lname,'') as ""Employee Name"",nvl(a.father_fname,'') || ' ' || nvl(a.father_lname,'') as ""Father Name"",to_char(a.birth_date,'dd/mm/yyyy') as ""Birth Date"",to_char(a.join_date,'dd/mm/yyyy') as ""Joining Date"",a.employment_type as ""Employment Type""," & strIds & "to_char(a.left_date,'dd/mm/yyyy') as ""Left Date"",nvl(a.left_date,to_date('01/01/1900','dd/mm/yyyy')) as left_date," & strMore & "lpad(a.employee_code,49,'0') as row_num from employees a" & strPerm & " order by row_num", strDbType, lngUserId)
                    End If
                Case Else
                    Dim mt As MasterTable = Master()
                    Dim strWhere As String = " where " & Perm(mt.IdCol, mt.PermTag) & mt.Where
                    If mt.Tag IsNot Nothing Then strWhere &= " and " & mt.TagCol & "={1}"
                    SetCommand("select * from " & mt.Table & strWhere & " order by " & mt.OrderBy, strDbType, lngUserId, mt.Tag)
            End Select
            FillDataSet(dsMaster, "Master_info", strDbType)
            If strKey = "LEAVE_APPROVAL" Then
                ' An entry has no id of its own: the list numbers them, and an approval finds its
                ' entry by employee, leave and first day.
                Dim dt As DataTable = dsMaster.Tables("Master_info")
                dt.Columns.Add("id", GetType(Integer))
                For i As Integer = 0 To dt.Rows.Count - 1
                    dt.Rows(i)("id") = i + 1
                Next
            End If
            Return dsMaster
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function

    ''' <summary>SHIFTGROUPDTL: the shifts of group intId for the month dtDate (its latest month up to it).</summary>
    Public Function GetMasterById(ByVal intId As Integer, ByVal dtDate As Date, Optional ByVal strDbType As String = "SQL") As DataSet
        Try
            Dim dsMaster As New DataSet
            SetCommand("select b.grp_id,a.id,a.name," & TimeText("a.shift_start", strDbType) & " as start_time," & TimeText("a.shift_end", strDbType) & " as end_time,b.applicable_month from grp_master_assign b inner join shift_master a on a.id=b.shift_id where b.grp_id={0} and (b.applicable_month is null or b.applicable_month=(select max(applicable_month) from grp_master_assign where grp_id={0} and applicable_month<={1})) order by a.name", strDbType, intId, dtDate)
            FillDataSet(dsMaster, "Master_info", strDbType)
            Return dsMaster
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function

    ''' <summary>
    ''' SELECT_TEMPLATE: the report templates of strName, "tag,U" (U: only those of user
    ''' intUserId), as ReportId and Name.
    ''' </summary>
    Public Function GetMasterByName(ByVal strName As String, ByVal intUserId As Integer, Optional ByVal strDbType As String = "SQL") As DataSet
        Try
            Dim dsMaster As New DataSet
            Dim strParts() As String = If(strName, "").Split(","c)
            Dim blnUser As Boolean = strParts.Length > 1 AndAlso strParts(1).Trim.ToUpper = "U"
            SetCommand("select ReportId,Name,ReportTitle from report_template where ReqTag={0}" & If(blnUser, " and user_id={1}", "") & " order by Name", strDbType, strParts(0).Trim, intUserId)
            FillDataSet(dsMaster, "Master_info", strDbType)
            Return dsMaster
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function

    ''' <summary>
    ''' An empty "Master_info" with the columns AddMaster and UpdateMaster take for the key: those
    ''' of its table (SHIFT_SCHEDULE: employee_id and roster_id; SHIFTGROUP: the group with one
    ''' shift and month a row).
    ''' </summary>
    Public Function GetNewMasterDS() As DataSet
        Try
            Dim dsMaster As New DataSet
            Select Case strKey
                Case "SHIFT_SCHEDULE"
                    SetCommand("select employee_id,roster_id from emp_shift_schedule where 1=2", strNewDbType)
                Case "SHIFTGROUP"
                    SetCommand("select a.id,a.name,a.disp_name,a.remarks,b.shift_id,b.applicable_month from emp_common_master a inner join grp_master_assign b on a.id=b.grp_id where 1=2", strNewDbType)
                Case "SMSAPI"
                    SetCommand(SMS_API & " where 1=2", strNewDbType)
                Case Else
                    SetCommand("select * from " & Master().Table & " where 1=2", strNewDbType)
            End Select
            FillDataSet(dsMaster, "Master_info", strNewDbType)
            Return dsMaster
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function

    ''' <summary>
    ''' Stores the rows of Master.Tables("Master_info") as new records of the key's table; the
    ''' columns left empty keep the table's default. SHIFT_SCHEDULE lays the employee's roster
    ''' over its days. True when a row was written.
    ''' </summary>
    Public Function AddMaster(ByVal Master As DataSet, Optional ByVal strDbType As String = "SQL") As Boolean
        Try
            Dim intRows As Integer
            For Each row As DataRow In Master.Tables("Master_info").Rows
                If row.RowState = DataRowState.Deleted Then Continue For
                Select Case strKey
                    Case "SHIFT_SCHEDULE"
                        intRows += AddRosterSchedule(CInt(row("employee_id")), CInt(row("roster_id")), strDbType)
                    Case "SHIFTGROUP"
                        intRows += AddShiftGroup(row, strDbType)
                    Case "SMSAPI"
                        intRows += InsertValues("tbl_sms_api", RowValues(row, "recipient_field", "message_field"), strDbType)
                        For Each strTag As String In {"Recipient", "Message"}
                            Dim strField As String = row(strTag.ToLower & "_field").ToString.Trim
                            If strField <> "" Then InsertValues("tbl_smsapi_tran", New Dictionary(Of String, Object) From {{"mst_id", row("id")}, {"tag", strTag}, {"field_name", strField}}, strDbType)
                        Next
                    Case Else
                        Dim mt As MasterTable = Me.Master()
                        Dim values As Dictionary(Of String, Object) = RowValues(row)
                        If mt.Tag IsNot Nothing Then values(mt.TagCol) = mt.Tag
                        intRows += InsertValues(mt.Table, values, strDbType)
                End Select
            Next
            Return intRows > 0
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function

    ''' <summary>
    ''' Writes the rows of Master.Tables("Master_info") over the records of the same id; the
    ''' columns left empty keep what they hold. A group (SHIFTGROUP), employee group (CATEGORY) or
    ''' SMS gateway (SMSAPI) is written anew from its rows; LEAVE_APPROVAL sets whether the entry
    ''' of the row's employee, leave and first day is approved. True when a record was changed.
    ''' </summary>
    Public Function UpdateMaster(ByVal Master As DataSet, Optional ByVal strDbType As String = "SQL") As Boolean
        Try
            Dim mt As MasterTable = Me.Master()
            Dim intRows As Integer
            Dim rows As List(Of DataRow) = Master.Tables("Master_info").Rows.Cast(Of DataRow).Where(Function(r) r.RowState <> DataRowState.Deleted).ToList
            If strKey = "SHIFTGROUP" Or strKey = "CATEGORY" Or strKey = "SMSAPI" Then
                For Each objId As Object In rows.Select(Function(r) r(mt.IdCol)).Distinct.ToList
                    DeleteMaster(objId, Date.MinValue, 0, strDbType)
                Next
                Return AddMaster(Master, strDbType)
            End If
            If strKey = "LEAVE_APPROVAL" Then
                For Each row As DataRow In rows
                    SetCommand("update emp_leave_entry set is_approved={0} where employee_id={1} and leave_id={2} and leave_from={3}", strDbType, row("is_approved"), row("employee_id"), row("leave_id"), row("leave_from"))
                    intRows += ExecuteStoredProcedure(strDbType)
                Next
                Return intRows > 0
            End If
            For Each row As DataRow In rows
                Dim values As Dictionary(Of String, Object) = RowValues(row, mt.IdCol, mt.TagCol)
                Dim sets As New List(Of String), args As New List(Of Object) From {row(mt.IdCol)}
                For Each kv As KeyValuePair(Of String, Object) In values
                    sets.Add(Q(kv.Key, strDbType) & "={" & args.Count & "}")
                    args.Add(kv.Value)
                Next
                If sets.Count = 0 Then Continue For
                Dim strWhere As String = " where " & mt.IdCol & "={0}"
                If mt.Tag IsNot Nothing Then
                    strWhere &= " and " & mt.TagCol & "={" & args.Count & "}"
                    args.Add(mt.Tag)
                End If
                SetCommand("update " & mt.Table & " set " & String.Join(",", sets) & strWhere, strDbType, args.ToArray)
                intRows += ExecuteStoredProcedure(strDbType)
            Next
            Return intRows > 0
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function

    ''' <summary>
    ''' Deletes record id of the key's master: EMPMST the employee with his schedule, allowances,
    ''' qualifications, experience and image; SHIFT_SCHEDULE the roster days of employee id;
    ''' USERPERMISSION the permissions of user id; DELTEMPLATE (REPORTTEMPLATE) report template id
    ''' with its fields; SMSAPI the SMS gateway id with its fields; PUNCH the punch
    ''' of card id at dtDate; LEAVE_ENTRY employee id's leave intParam from dtDate; MANUAL_SHIFT
    ''' employee id's shift on day dtDate; TEAM the team of approver id. True when a record was
    ''' deleted.
    ''' </summary>
    Public Function DeleteMaster(ByVal id As Object, ByVal dtDate As Date, ByVal intParam As Integer, Optional ByVal strDbType As String = "SQL") As Boolean
        Try
            Dim objId As Object = IdValue(id)
            Select Case strKey
                Case "SHIFT_SCHEDULE"
                    SetCommand("delete from emp_shift_schedule where employee_id={0} and roster_id is not null", strDbType, objId)
                Case "USERPERMISSION"
                    SetCommand("delete from user_app_permission where userid={0}", strDbType, objId)
                Case "PUNCH"
                    SetCommand("delete from Tran_DeviceAttRec where Card_Number={0} and Att_PunchRecDate={1}", strDbType, Convert.ToString(id), dtDate)
                Case "LEAVE_ENTRY"
                    SetCommand("delete from emp_leave_entry where employee_id={0} and leave_id={1} and leave_from={2}", strDbType, objId, intParam, dtDate)
                Case "MANUAL_SHIFT"
                    SetCommand("delete from emp_shift_schedule where employee_id={0} and month_date={1}", strDbType, objId, dtDate.Date)
                Case "TEAM"
                    SetCommand("delete from tbl_team where App_id={0}", strDbType, objId)
                Case "SMSAPI"
                    SetCommand("delete from tbl_smsapi_tran where mst_id={0}", strDbType, objId)
                    ExecuteStoredProcedure(strDbType)
                    SetCommand("delete from tbl_sms_api where id={0}", strDbType, objId)
                Case "DELTEMPLATE", "REPORTTEMPLATE"
                    SetCommand("delete from report_template_dtl where ReportId={0}", strDbType, objId)
                    ExecuteStoredProcedure(strDbType)
                    SetCommand("delete from report_template where ReportId={0}", strDbType, objId)
                Case "EMPMST"
                    For Each strTable As String In {"emp_shift_schedule", "emp_allowance_tra", "emp_qualification", "emp_experience", "emp_image"}
                        SetCommand("delete from " & strTable & " where employee_id={0}", strDbType, objId)
                        ExecuteStoredProcedure(strDbType)
                    Next
                    SetCommand("delete from employees where employee_id={0}", strDbType, objId)
                Case "SHIFTGROUP"
                    SetCommand("delete from grp_master_assign where grp_id={0}", strDbType, objId)
                    ExecuteStoredProcedure(strDbType)
                    SetCommand("delete from emp_common_master where id={0} and tag_type='SHIFTGROUP'", strDbType, objId)
                Case Else
                    Dim mt As MasterTable = Master()
                    SetCommand("delete from " & mt.Table & " where " & mt.IdCol & "={0}" & If(mt.Tag Is Nothing, "", " and " & mt.TagCol & "={1}"), strDbType, objId, mt.Tag)
            End Select
            Return (ExecuteStoredProcedure(strDbType) > 0)
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function

    ''' <summary>
    ''' True when another record (not id) of the key's master already has name strName.
    ''' CHECK_SHIFT_ASSIGNED: another row of tmpImport has employee code strName and from date
    ''' dtDate. USERPERMISSION: user id already has permissions. REPORTTEMPLATE: among the templates
    ''' of the same report and user as template id.
    ''' </summary>
    Public Function IsAlreadyMasterName(ByVal strName As String, ByVal id As Object, ByVal intParam As Integer, Optional ByVal strDbType As String = "SQL", Optional ByVal dtDate As Date = Nothing) As Boolean
        Try
            Select Case strKey
                Case "CHECK_SHIFT_ASSIGNED"
                    SetCommand("select count(*) from tmpImport where Emp_Code={0} and From_Date={1} and ID<>{2}", strDbType, strName, dtDate, IdValue(id))
                Case "USERPERMISSION"
                    SetCommand("select count(*) from user_app_permission where userid={0}", strDbType, IdValue(id))
                Case "REPORTTEMPLATE"
                    ' Template names are kept apart by report and user, as the custom report saves them.
                    SetCommand("select count(*) from report_template a inner join report_template b on a.ReqTag=b.ReqTag and a.user_id=b.user_id where b.ReportId={1} and a.Name={0} and a.ReportId<>{1}", strDbType, strName, IdValue(id))
                Case Else
                    Dim mt As MasterTable = Master()
                    SetCommand("select count(*) from " & mt.Table & " where " & mt.NameCol & "={0} and " & mt.IdCol & "<>{1}" & If(mt.Tag Is Nothing, "", " and " & mt.TagCol & "={2}"), strDbType, strName, IdValue(id), mt.Tag)
            End Select
            Return GetCount(strDbType) > 0
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function

    ''' <summary>
    ''' "" when record intId of the key's master may be deleted, otherwise why not (it is referred
    ''' to). IMPORT_WEEK_OFF imports the checked week-off sheet into the shift schedule and returns
    ''' "" or why it did not.
    ''' </summary>
    Public Function Validate_Deletion(ByVal intId As Integer, Optional ByVal strDbType As String = "SQL", Optional ByVal strTag As String = "") As String
        Try
            Dim strType As String = If(String.IsNullOrEmpty(strTag), strKey, strTag.Trim.ToUpper)
            If strType = "IMPORT_WEEK_OFF" Then
                If Kind(strDbType) = "SQL" Then
                    SQL = "exec IMPORT_WEEK_OFF"
                    InitializeCommand(strDbType)
                Else
                    SQL = "IMPORT_WEEK_OFF"
                    InitializeCommand(strDbType)
                    AddParameter(":strCur", OracleDbType.RefCursor, ParameterDirection.Output)
                End If
                Return Convert.ToString(GetScalar(strDbType))
            End If
            Dim mt As MasterTable = Master()
            For Each strUse As String In mt.InUse
                Dim strParts() As String = strUse.Split("."c)
                SetCommand("select count(*) from " & strParts(0) & " where " & strParts(1) & "={0}", strDbType, intId)
                If GetCount(strDbType) > 0 Then Return "This record is in use (" & strParts(0) & "), it cannot be deleted."
            Next
            Return ""
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function

    ''' <summary>The next id of the key's master (USERPERMISSION: the next sno).</summary>
    Public Function GetMaxMasterID(Optional ByVal strDbType As String = "SQL") As Integer
        Try
            If strKey = "USERPERMISSION" Then
                SetCommand("select max(sno) from user_app_permission", strDbType)
            Else
                Dim mt As MasterTable = Master()
                SetCommand("select max(" & mt.IdCol & ") from " & mt.Table, strDbType)
            End If
            Dim objMax As Object = GetScalar(strDbType)
            If objMax Is Nothing OrElse IsDBNull(objMax) Then Return 1
            Return CInt(objMax) + 1
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function

    ''' <summary>A shift group row: the group (once) and its shift for the month.</summary>
    Private Function AddShiftGroup(ByVal row As DataRow, ByVal strDbType As String) As Integer
        Dim intRows As Integer
        SetCommand("select count(*) from emp_common_master where id={0}", strDbType, row("id"))
        If GetCount(strDbType) = 0 Then
            Dim values As Dictionary(Of String, Object) = RowValues(row, "shift_id", "applicable_month")
            values("tag_type") = "SHIFTGROUP"
            intRows += InsertValues("emp_common_master", values, strDbType)
        End If
        If Not IsDBNull(row("shift_id")) Then
            Dim values As New Dictionary(Of String, Object) From {{"grp_id", row("id")}, {"shift_id", row("shift_id")}, {"applicable_month", row("applicable_month")}}
            intRows += InsertValues("grp_master_assign", values, strDbType)
        End If
        Return intRows
    End Function

    ''' <summary>
    ''' Lays roster intRosterId over the days from its start to its end date for employee intEmpId:
    ''' its weekly off days get shift 101, the others the shifts of its shift group in turn, each
    ''' for the roster's on_days days (all days the first shift when on_days is no number).
    ''' Returns the days written.
    ''' </summary>
    Private Function AddRosterSchedule(ByVal intEmpId As Integer, ByVal intRosterId As Integer, ByVal strDbType As String) As Integer
        Dim dtRoster As New DataTable, dtShift As New DataTable
        SetCommand("select * from roster_master where id={0}", strDbType, intRosterId)
        FillDataTable(dtRoster, strDbType)
        If dtRoster.Rows.Count = 0 Then Return 0
        Dim r As DataRow = dtRoster.Rows(0)
        If IsDBNull(r("start_date")) Or IsDBNull(r("end_date")) Then Return 0
        SetCommand("select shift_id from grp_master_assign where grp_id={0} order by shift_id", strDbType, r("shift_grp_id"))
        FillDataTable(dtShift, strDbType)
        Dim shifts As List(Of Integer) = dtShift.Rows.Cast(Of DataRow).Where(Function(s) Not IsDBNull(s(0))).Select(Function(s) CInt(s(0))).Distinct.ToList
        Dim intOnDays As Integer = CInt(Val(r("on_days").ToString))
        Dim strOff() As String = {r("first_weekly_off").ToString.Trim, r("second_weekly_off").ToString.Trim}
        Dim intRows, intDay As Integer
        Dim dt As Date = CDate(r("start_date")).Date
        Do While dt <= CDate(r("end_date")).Date
            Dim objShift As Object = DBNull.Value
            If strOff.Contains(dt.DayOfWeek.ToString, StringComparer.OrdinalIgnoreCase) Then
                objShift = 101
            ElseIf shifts.Count > 0 Then
                objShift = shifts(If(intOnDays > 0, (intDay \ intOnDays) Mod shifts.Count, 0))
                intDay += 1
            End If
            SetCommand("delete from emp_shift_schedule where employee_id={0} and month_date={1}", strDbType, intEmpId, dt)
            ExecuteStoredProcedure(strDbType)
            intRows += InsertValues("emp_shift_schedule", New Dictionary(Of String, Object) From {{"employee_id", intEmpId}, {"month_date", dt}, {"shift_id", objShift}, {"roster_id", intRosterId}}, strDbType)
            dt = dt.AddDays(1)
        Loop
        Return intRows
    End Function
#End Region

End Class
