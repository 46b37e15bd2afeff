Imports System.Data.OleDb
Imports System.Globalization

''' <summary>
''' The Access (Jet through OleDb) twins of the stored procedures: where the SQL Server branch of
''' DALDevice runs a procedure, the ACCESS branch calls the function of the same name here, which
''' does the same work on the Access database with strConstring. The report functions return the
''' DataSet table the report viewer binds (Present_Absent, Daily_Attendance, Salary_Report, ...).
''' strEmpID names the table of the selected employees (column employee_id), as it does for the
''' procedures, or lists employee ids separated by commas.
''' </summary>
Public Module DalModuleFunction

    ''' <summary>The connection string of the last DAL object made (set by DALBase.New).</summary>
    Public strConstring As String

#Region "Jet helpers"
    ''' <summary>The employee code padded to sort as a number when it is one (the reports' row_num).</summary>
    Private Const ROW_NUM As String = "iif(isnumeric(trim(a.employee_code)),right(string(49,'0') & trim(a.employee_code),49),trim(a.employee_code))"
    Private Const EMP_NAME As String = "trim(a.employee_fname & ' ' & a.employee_lname)"
    Private Const COMP_ADDRESS As String = "trim(f.addressL1 & ' ' & f.addressL2)"
    ''' <summary>The employee columns of Present_Absent, over the aliases of EmpFrom.</summary>
    Private Const EMP_HEAD As String = "a.employee_id,trim(a.employee_code) as [Employee Code]," & EMP_NAME & " as [Employee Name],b.name as Branch,c.name as Department,d.name as Designation,g.name as Grade,a.card_no as [Card No],a.machine_no as [Machine No],f.company_nm as [Company Name]," & COMP_ADDRESS & " as Comp_Address," & ROW_NUM & " as row_num"
    ''' <summary>The employee columns of Salary_Report.</summary>
    Private Const SAL_HEAD As String = "a.employee_id,trim(a.employee_code) as employee_code,trim(a.employee_code) as [Employee Code]," & EMP_NAME & " as [Employee Name],b.name as Branch,c.name as Department,d.name as Designation,a.machine_no as [Machine No],a.card_no,trim(a.father_fname & ' ' & a.father_lname) as father_name,b.name as VBranch,c.name as VDepartment,d.name as VDesignation,a.machine_no as [VMachine No],f.company_nm as [Company Name]," & COMP_ADDRESS & " as Comp_Address," & ROW_NUM & " as row_num"
    ''' <summary>The employee columns of Emp_Info_PaySlip.</summary>
    Private Const EMP_INFO As String = "a.employee_id,trim(a.employee_code) as Employee_Code,a.card_no as [Card No]," & EMP_NAME & " as [Employee Name],trim(a.father_fname & ' ' & a.father_lname) as [Father Name],b.name as Location,c.name as Department,d.name as Designation,format(a.join_date,'dd/mm/yyyy') as [Joining Date],a.bank_account,trim(a.res_address1 & ' ' & a.res_address2) as Address,a.res_mobile_no as [Mobile No],a.birth_date as dob,a.email,a.comp_id as Comp_ID,f.company_nm as [Company Name]," & COMP_ADDRESS & " as Comp_Address,format(a.left_date,'dd/mm/yyyy') as [Left Date],a.gender,format(a.confirm_date,'dd/mm/yyyy') as [Confirm Date],format(a.retire_date,'dd/mm/yyyy') as [Retire Date],a.employment_type as [Employeement Type],a.birth_Place as Birth_Place,trim(a.per_address1 & ' ' & a.per_address2) as [Permanent Address],trim(a.monther_fname & ' ' & a.monther_lname) as [Mother Name],(select first(name) from category_master_tra where id=a.category_id) as [Emp Group],g.name as Grade,iif(isnull(a.confirm_date),0,1) as Permanent,iif(isnull(a.confirm_date),1,0) as Probation," & ROW_NUM & " as row_num"
    ''' <summary>The employee columns of Emp_Leave.</summary>
    Private Const LEAVE_HEAD As String = "a.employee_id,trim(a.employee_code) as [Employee Code]," & EMP_NAME & " as [Employee Name],b.name as Branch,c.name as Department,d.name as Designation,a.machine_no as [Machine No],f.company_nm as [Company Name]," & COMP_ADDRESS & " as Comp_Address," & ROW_NUM & " as row_num"
    ''' <summary>The employee columns of Template.</summary>
    Private Const TEMPLATE_HEAD As String = "a.employee_id,trim(a.employee_code) as employee_code," & EMP_NAME & " as employee_name,b.name as Branch,c.name as Department,d.name as Designation,a.machine_no as Machine_No,f.company_nm as Company,a.card_no,trim(a.father_fname & ' ' & a.father_lname) as father_name," & ROW_NUM & " as row_num"

    ''' <summary>
    ''' strFrom joined to its employee a (on strOn), with the employee's branch b, department c,
    ''' designation d, grade g and company f; the employees alone when strFrom is empty.
    ''' </summary>
    Private Function EmpFrom(Optional ByVal strFrom As String = "", Optional ByVal strOn As String = "") As String
        Dim strEmp As String = "employees a"
        If strFrom <> "" Then strEmp = "(" & strFrom & " inner join employees a on " & strOn & ")"
        Return "((((" & strEmp & " left join branch_master b on a.branch_id=b.id) left join emp_common_master c on a.department_id=c.id) left join emp_common_master d on a.designation_id=d.id) left join emp_common_master g on a.grade_id=g.id) left join company_detail f on a.comp_id=f.id"
    End Function

    ''' <summary>The condition keeping on strCol the employees of strEmpID (a table name or a list of ids).</summary>
    Private Function EmpIn(ByVal strCol As String, ByVal strEmpID As String) As String
        Dim strList As String = strEmpID.Trim.TrimEnd(","c)
        Dim strIds As String = IdList(strList)
        If strIds <> "" Then Return strCol & " in (" & strIds & ")"
        Return strCol & " in (select employee_id from [" & strList & "])"
    End Function

    ''' <summary>strList as a list of integers, or "" when it is not one.</summary>
    Private Function IdList(ByVal strList As String) As String
        Dim aryIds() As String = strList.Split(","c)
        Dim intId As Integer
        If strList.Trim = "" OrElse Not Array.TrueForAll(aryIds, Function(s) Integer.TryParse(s.Trim, intId)) Then Return ""
        Return String.Join(",", Array.ConvertAll(aryIds, Function(s) CInt(s.Trim).ToString))
    End Function

    ''' <summary>" and strCol=?" with strValue added to values, or "" when strValue is empty or ALL.</summary>
    Private Function AndIs(ByVal strCol As String, ByVal strValue As String, ByVal values As List(Of Object)) As String
        If strValue.Trim = "" OrElse strValue.Trim.ToUpper = "ALL" Then Return ""
        values.Add(strValue)
        Return " and " & strCol & "=?"
    End Function

    ''' <summary>" and strCol in (ids)" for a list of ids in strIds, or "" when it is empty, 0 or ALL.</summary>
    Private Function AndIn(ByVal strCol As String, ByVal strIds As String) As String
        Dim strList As String = IdList(strIds.Trim.TrimEnd(","c))
        If strList = "" OrElse strList = "0" Then Return ""
        Return " and " & strCol & " in (" & strList & ")"
    End Function

    ''' <summary>The day after dtTo: the end (excluded) of a period ending on dtTo.</summary>
    Private Function Until(ByVal dtTo As Date) As Date
        Return dtTo.Date.AddDays(1)
    End Function

    ''' <summary>Jet's hh:mm text of the minutes in strCol.</summary>
    Private Function HhMm(ByVal strCol As String) As String
        Return "iif(isnull(" & strCol & "),'',format(" & strCol & "\60,'00') & ':' & format(" & strCol & " mod 60,'00'))"
    End Function

    ''' <summary>Fills a table named strTable with strSql, whose ? stand for values in order.</summary>
    Private Function JetTable(ByVal strConstring As String, ByVal strTable As String, ByVal strSql As String, ByVal ParamArray values() As Object) As DataTable
        Dim dt As New DataTable(strTable)
        Using da As New OleDbDataAdapter(strSql, strConstring)
            For Each value As Object In values
                If TypeOf value Is Date Then
                    da.SelectCommand.Parameters.Add("?", OleDbType.Date).Value = value
                Else
                    da.SelectCommand.Parameters.AddWithValue("?", If(value, DBNull.Value))
                End If
            Next
            da.Fill(dt)
        End Using
        Return dt
    End Function

    Private Function InSet(ByVal ParamArray tables() As DataTable) As DataSet
        Dim ds As New DataSet
        ds.Tables.AddRange(tables)
        Return ds
    End Function

    ''' <summary>Runs the statements in order in one transaction; returns the rows the last one changed.</summary>
    Private Function ExecuteJet(ByVal strConstring As String, ByVal ParamArray arySql() As String) As Integer
        Dim intRows As Integer
        Using cn As New OleDbConnection(strConstring)
            cn.Open()
            Using tran As OleDbTransaction = cn.BeginTransaction()
                For Each strSql As String In arySql
                    Using cmd As New OleDbCommand(strSql, cn, tran)
                        intRows = cmd.ExecuteNonQuery()
                    End Using
                Next
                tran.Commit()
            End Using
        End Using
        Return intRows
    End Function

    ''' <summary>Numbers from 1 in Sr_NO the punches of each employee's day, in order of time.</summary>
    Private Sub NumberByDay(ByVal dt As DataTable)
        Dim intNo As Integer, strLast As String = ""
        For Each row As DataRow In dt.Select("", "employee_id,att_punchrecdate")
            Dim strDay As String = row("employee_id").ToString & "|" & CDate(row("att_punchrecdate")).ToString("yyyyMMdd")
            intNo = If(strDay = strLast, intNo + 1, 1)
            strLast = strDay
            row("Sr_NO") = intNo
        Next
    End Sub

    ''' <summary>When strCond5 is F, turns the Celsius temperatures in the columns into Fahrenheit.</summary>
    Private Sub ToFahrenheit(ByVal dt As DataTable, ByVal strCond5 As String, ByVal ParamArray aryCols() As String)
        If Not strCond5.Trim.ToUpper.StartsWith("F") Then Return
        For Each row As DataRow In dt.Rows
            For Each strCol As String In aryCols
                Dim dblC As Double
                If Double.TryParse(Convert.ToString(row(strCol)), NumberStyles.Float, CultureInfo.InvariantCulture, dblC) Then
                    row(strCol) = (dblC * 9 / 5 + 32).ToString("0.0", CultureInfo.InvariantCulture)
                End If
            Next
        Next
    End Sub

    ''' <summary>Adds the columns (name, type, name, type, ...) to dt; returns dt.</summary>
    Private Function AddColumns(ByVal dt As DataTable, ByVal ParamArray aryCols() As Object) As DataTable
        For i As Integer = 0 To aryCols.Length - 1 Step 2
            dt.Columns.Add(CStr(aryCols(i)), CType(aryCols(i + 1), Type))
        Next
        Return dt
    End Function
#End Region

#Region "Device, backup and punch import"
    ''' <summary>
    ''' Writes the first row of Device.Tables("Device") over the device Dev_Id, and re-keys its status
    ''' row from the old code Dev_PrvsCode to the new one; serial (dev_sno) and use (dev_for) stay when
    ''' not given. True when the device row was changed.
    ''' </summary>
    Public Function sp_Update_Device_info(ByVal strConstring As String, ByVal Device As DataSet, Optional ByVal strDbType As String = "ACCESS") As Boolean
        Dim row As DataRow = Device.Tables("Device").Rows(0)
        Dim aryCols() As String = New String() {"Dev_Code", "Dev_Name", "Dev_SortName", "Dev_Location", "Dev_Direction", "Dev_ConType", "Dev_Type", "Dev_Ip", "Dev_PortNum", "Dev_BaudRate", "Dev_Pwd", "Dev_ComPort", "Dev_WorkingStat", "Product", "server_ip", "UniqueId", "dev_sno", "dev_for"}.
            Where(Function(strCol) Not ((strCol = "dev_sno" Or strCol = "dev_for") AndAlso IsDBNull(row(strCol)))).ToArray
        Dim blnSno As Boolean = aryCols.Contains("dev_sno")
        Dim intRows As Integer
        Using cn As New OleDbConnection(strConstring)
            cn.Open()
            Using tran As OleDbTransaction = cn.BeginTransaction()
                Using cmd As New OleDbCommand("update Device_info set " & String.Join(",", aryCols.Select(Function(strCol) strCol & "=?")) & " where Dev_Id=?", cn, tran)
                    For Each strCol As String In aryCols.Concat({"Dev_Id"})
                        cmd.Parameters.AddWithValue("@" & strCol, row(strCol))
                    Next
                    intRows = cmd.ExecuteNonQuery()
                End Using
                Using cmd As New OleDbCommand("update tbl_fkdevice_status set device_id=?,device_name=?,device_info=?" & If(blnSno, ",dev_sno=?", "") & " where device_id=?", cn, tran)
                    For Each strCol As String In {"Dev_Code", "Dev_Name", "Product", "dev_sno", "Dev_PrvsCode"}.Where(Function(c) blnSno Or c <> "dev_sno")
                        cmd.Parameters.AddWithValue("@" & strCol, row(strCol))
                    Next
                    cmd.ExecuteNonQuery()
                End Using
                tran.Commit()
            End Using
        End Using
        Return intRows <> 0
    End Function

    ''' <summary>The fingerprint templates kept for device deviceID, to send to that device.</summary>
    Public Function sp_GetToDevice(ByVal strConstring As String, ByVal deviceID As String, Optional ByVal strDbType As String = "ACCESS") As DataTable
        Dim dt As New DataTable
        Using da As New OleDbDataAdapter("select Enroll_No,Finger_No,Privilige_,Password_,FP_Data,comp_id from Mst_DevBackup where Device_Id=? order by Enroll_No,Finger_No", strConstring)
            da.SelectCommand.Parameters.AddWithValue("@Device_Id", deviceID)
            da.Fill(dt)
        End Using
        Return dt
    End Function

    ''' <summary>
    ''' The employees of frm_BackupRestorePunch's grid (chk, employee_code, card_no, name, location,
    ''' dev_admin, row_num). strTag restore: one row a finger stored for device deviceID, with the
    ''' template the restore routines send; restoreface: one row a face stored for the device; empty:
    ''' the employees with a backup on the device; na: every employee.
    ''' </summary>
    Public Function sp_GetEmployee4Restore(ByVal strConstring As String, ByVal deviceID As String, ByVal strTag As String, Optional ByVal strDbType As String = "ACCESS") As DataTable
        Const strWho As String = "0 as chk,iif(isnull(e.employee_code),'',e.employee_code) as employee_code,"
        Const strName As String = "iif(isnull(e.employee_fname),'NA',e.employee_fname & ' ' & e.employee_lname) as name,iif(isnull(b.name),'',b.name) as location,iif(isnull(e.dev_admin),'USER',e.dev_admin) as dev_admin,"
        Select Case strTag.ToLower
            Case "restore"
                Const strRow As String = "iif(isnumeric(m.Enroll_No),right(string(49,'0') & m.Enroll_No,49),m.Enroll_No)"
                Return JetTable(strConstring, "Emp", "select " & strWho & "m.Enroll_No as card_no," & strName & strRow & " as row_num,m.Device_Id,m.Enroll_No,m.Finger_No,iif(isnull(m.Privilige_),0,m.Privilige_) as Privilige," &
                    "iif(isnull(m.Password_),0,m.Password_) as [Password],m.FP_Data,m.Face_Data,iif(isnull(m.User_EnbStat),true,m.User_EnbStat) as User_EnbStat,iif(isnull(m.User_Flag),0,m.User_Flag) as User_Flag,m.Backup_Date" &
                    " from (Mst_DevBackup m left join employees e on e.card_no=m.Enroll_No) left join branch_master b on e.branch_id=b.id where m.Device_Id=? order by " & strRow & ",m.Finger_No", deviceID)
            Case "restoreface"
                Const strRow As String = "iif(isnumeric(f.Card_No),right(string(49,'0') & f.Card_No,49),f.Card_No)"
                Return JetTable(strConstring, "Emp", "select " & strWho & "f.Card_No as card_no," & strName & strRow & " as row_num,f.Dev_Id as Device_Id,f.Card_No as Enroll_No,f.Face_Data,f.Backup_Date" &
                    " from (tbl_FaceBackup f left join employees e on e.card_no=f.Card_No) left join branch_master b on e.branch_id=b.id where f.Dev_Id=? order by " & strRow, deviceID)
            Case Else
                Const strRow As String = "iif(isnumeric(e.employee_code),right(string(49,'0') & e.employee_code,49),e.employee_code)"
                Return JetTable(strConstring, "Emp", "select 0 as chk,e.employee_code,e.card_no,e.employee_fname & ' ' & e.employee_lname as name,iif(isnull(b.name),'',b.name) as location,iif(isnull(e.dev_admin),'USER',e.dev_admin) as dev_admin," & strRow & " as row_num" &
                    " from employees e left join branch_master b on e.branch_id=b.id where ?='na' or e.card_no in (select Enroll_No from Mst_DevBackup where Device_Id=?) order by " & strRow, strTag.ToLower, deviceID)
        End Select
    End Function

    ''' <summary>Moves the door-reader rows of tmpDoorImport into the punch table, then empties it.</summary>
    Public Function sp_ImportUHF_Data(ByVal strConstring As String, Optional ByVal strDbType As String = "ACCESS") As Boolean
        If strDbType.ToUpper() = "SQL" Then
            Using con As New SqlClient.SqlConnection(strConstring), cmd As New SqlClient.SqlCommand("sp_ImportUHF_Data", con)
                cmd.CommandType = CommandType.StoredProcedure
                con.Open()
                cmd.ExecuteNonQuery()
            End Using
            Return True
        End If
        ExecuteJet(strConstring,
            "insert into Tran_DeviceAttRec (Punch_month,Emp_id,Card_Number,Att_PunchDownDate,Att_PunchRecDate,Dev_Id,Dev_Location,Dev_Direction,Punch_RawDate,Dev_Verify,Punch_Tag,Aprved_Tag,Apl_userid,comp_id,shift_id) " &
            "select datevalue(t.punch_time),iif(isnull(e.employee_id),0,e.employee_id),t.card_no,now(),t.punch_time,t.dev_code,iif(isnull(d.Dev_Location),1,d.Dev_Location),iif(isnull(d.Dev_Direction),'NA',d.Dev_Direction),t.punch_time,'UHF','Device','D',0,iif(isnull(e.comp_id),0,e.comp_id),iif(isnull(e.shift_id),0,e.shift_id) " &
            "from (tmpDoorImport t left join employees e on t.card_no=e.card_no) left join Device_info d on t.dev_code=d.Dev_Code",
            "delete from tmpDoorImport")
        Return True
    End Function

    ''' <summary>
    ''' Stores the rows of Temp_Mst_DevBackup and Temp_tbl_FaceBackup in Mst_DevBackup and
    ''' tbl_FaceBackup, each replacing the backup of the same device, enroll number and finger.
    ''' </summary>
    Public Function sp_InsertDeviceBackUP(ByVal strConstring As String, Optional ByVal strDbtype As String = "ACCESS") As Boolean
        ExecuteJet(strConstring,
            "delete from Mst_DevBackup where exists (select 1 from Temp_Mst_DevBackup t where t.Device_Id=Mst_DevBackup.Device_Id and t.Enroll_No=Mst_DevBackup.Enroll_No and t.Finger_No=Mst_DevBackup.Finger_No)",
            "insert into Mst_DevBackup (Device_Id,Enroll_No,Finger_No,Privilige_,Password_,FP_Data,Backup_Date,comp_id,Face_Data,User_EnbStat,User_Flag) select Device_Id,Enroll_No,Finger_No,Privilige_,Password_,FP_Data,Backup_Date,comp_id,Face_Data,User_EnbStat,User_Flag from Temp_Mst_DevBackup",
            "delete from tbl_FaceBackup where exists (select 1 from Temp_tbl_FaceBackup t where t.Dev_Id=tbl_FaceBackup.Dev_Id and t.Card_No=tbl_FaceBackup.Card_No)",
            "insert into tbl_FaceBackup (Dev_Id,Card_No,Face_Data,Backup_Date) select Dev_Id,Card_No,Face_Data,Backup_Date from Temp_tbl_FaceBackup")
        Return True
    End Function

    ''' <summary>
    ''' Stores the downloaded punches of strTableName in Tran_DeviceAttRec, leaving out those already
    ''' stored (same card, punch time and device) and the repeats within the download, then drops
    ''' strTableName.
    ''' </summary>
    Public Function InsertAttendance(ByVal strConstring As String, ByVal strTableName As String, Optional ByVal strDbtype As String = "ACCESS") As Boolean
        Const strCols As String = "Punch_month,Emp_id,Card_Number,Att_PunchDownDate,Att_PunchRecDate,Dev_Id,Dev_Location,Dev_Direction,Punch_RawDate,Dev_Verify,Punch_Tag,Aprved_Tag,Apl_userid,comp_id,Punch_Img,remarks,tran_id,shift_id,dev_sno,att_status,antipass,temperature"
        Dim strFirst As String = String.Join(",", Array.ConvertAll(strCols.Split(","c), Function(strCol) If(strCol = "Card_Number" Or strCol = "Att_PunchRecDate" Or strCol = "Dev_Id", "t." & strCol, "first(t." & strCol & ")")))
        ExecuteJet(strConstring,
            "insert into Tran_DeviceAttRec (" & strCols & ") select " & strFirst & " from " & strTableName & " t where not exists (select 1 from Tran_DeviceAttRec r where r.Card_Number=t.Card_Number and r.Att_PunchRecDate=t.Att_PunchRecDate and r.Dev_Id=t.Dev_Id) group by t.Card_Number,t.Att_PunchRecDate,t.Dev_Id",
            "drop table " & strTableName)
        Return True
    End Function
#End Region

#Region "Punch reports"
    ''' <summary>
    ''' Present / On Duty / Absent reports (caller 1, table Present_Absent): the processed days
    ''' (emp_attendance_tra) of the period of work_id 1005 (Cond1 PRESENT), 1006 (ONDUTY) or 1004
    ''' (any other), of the employees of strEmpID, with the day's first and last punch and shift.
    ''' </summary>
    Public Function MySP_PresentAbsent(ByVal strConstring As String, ByVal strEmpID As String, ByVal dtFrom As Date, ByVal dtTo As Date, ByVal Cond1 As String, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Dim intWorkId As Integer = If(Cond1.ToUpper = "PRESENT", 1005, If(Cond1.ToUpper = "ONDUTY", 1006, 1004))
        Dim dt As DataTable = JetTable(strConstring, "Present_Absent", "select " & EMP_HEAD & ",t.att_month as Punch_Date,t.in_time as att_punchrecdate,t.day_status as InOut,iif(isnull(t.remarks),t.work_status,t.remarks) as remarks,s.name as shift," &
            "iif(isnull(t.in_time),'',format(t.in_time,'hh:nn')) as in_time,iif(isnull(t.out_time),'',format(t.out_time,'hh:nn')) as out_time from (" & EmpFrom("emp_attendance_tra t", "t.emp_id=a.employee_id") & ") left join shift_master s on s.id=t.shift_id" &
            " where " & EmpIn("t.emp_id", strEmpID) & " and t.att_month>=? and t.att_month<? and t.work_id=? order by " & ROW_NUM & ",t.att_month", dtFrom.Date, Until(dtTo), intWorkId)
        dt.Columns.Add("Sr_NO", GetType(Integer))
        For Each lstDays As List(Of DataRow) In ByEmployee(dt)
            For i As Integer = 0 To lstDays.Count - 1
                lstDays(i)("Sr_NO") = i + 1
            Next
        Next
        Return InSet(dt)
    End Function

    ''' <summary>
    ''' The where clause of the punches of the employees of strEmpID whose strTimeCol falls from
    ''' dtFrom to dtTo, of source Cond3 (Punch_Tag) and device Cond4 (Dev_Id), empty or ALL keeping
    ''' all; its values are added to values.
    ''' </summary>
    Private Function PunchWhere(ByVal strEmpID As String, ByVal strTimeCol As String, ByVal dtFrom As Date, ByVal dtTo As Date, ByVal Cond3 As String, ByVal Cond4 As String, ByVal values As List(Of Object)) As String
        values.Add(dtFrom.Date)
        values.Add(Until(dtTo))
        Return " where " & EmpIn("t.Emp_id", strEmpID) & " and t." & strTimeCol & ">=? and t." & strTimeCol & "<?" & AndIs("t.Punch_Tag", Cond3, values) & AndIs("t.Dev_Id", Cond4, values)
    End Function

    ''' <summary>
    ''' Every punch of PunchWhere with the employee's header (table Present_Absent), numbered in its
    ''' day (Sr_NO); Cond5 F gives the temperature in Fahrenheit. strMore adds columns (over t, the
    ''' shift s and, with blnDevice, the device v); strOrder sorts before the employee.
    ''' </summary>
    Private Function PunchRows(ByVal strConstring As String, ByVal strEmpID As String, ByVal dtFrom As Date, ByVal dtTo As Date, ByVal Cond3 As String, ByVal Cond4 As String, ByVal Cond5 As String, ByVal strTimeCol As String, ByVal strMore As String, ByVal blnDevice As Boolean, ByVal strOrder As String) As DataSet
        Dim values As New List(Of Object)
        Dim strFrom As String = "(" & EmpFrom("Tran_DeviceAttRec t", "t.Emp_id=a.employee_id") & ") left join shift_master s on s.id=t.shift_id"
        If blnDevice Then strFrom = "(" & strFrom & ") left join Device_info v on v.Dev_Code=t.Dev_Id"
        Dim dt As DataTable = JetTable(strConstring, "Present_Absent", "select " & EMP_HEAD & ",t." & strTimeCol & " as att_punchrecdate,datevalue(t." & strTimeCol & ") as Punch_Date,t.Dev_Direction as InOut,t.remarks,t.Punch_Tag as punch_from,t.Aprved_Tag as aprved_tag,s.name as shift,format(t." & strTimeCol & ",'hh:nn') as in_time,'' as out_time,t.temperature" & strMore &
            " from " & strFrom & PunchWhere(strEmpID, strTimeCol, dtFrom, dtTo, Cond3, Cond4, values) & " order by " & strOrder & ROW_NUM & ",t." & strTimeCol, values.ToArray)
        dt.Columns.Add("Sr_NO", GetType(Integer))
        NumberByDay(dt)
        ToFahrenheit(dt, Cond5, "temperature")
        Return InSet(dt)
    End Function

    ''' <summary>
    ''' Punch Type Summary (caller 2 SUMMARY / GRPSUMMARY, table Present_Absent): for each employee,
    ''' day and source of punches (punch_from), the first punch (in_time), the last (out_time) and the
    ''' number of punches (Sr_NO). Cond3 keeps one source and Cond4 one device; Cond1 is the caller's
    ''' grouping, which the report applies.
    ''' </summary>
    Public Function MySP_PunchSummary(ByVal strConstring As String, ByVal strEmpID As String, ByVal dtFrom As Date, ByVal dtTo As Date, ByVal Cond1 As Integer, ByVal Cond3 As String, ByVal Cond4 As String, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Dim values As New List(Of Object)
        Dim strPunch As String = "(select t.Emp_id,datevalue(t.Att_PunchRecDate) as Punch_Date,t.Punch_Tag as punch_from,min(t.Att_PunchRecDate) as first_punch,max(t.Att_PunchRecDate) as last_punch,count(*) as punches from Tran_DeviceAttRec t" &
            PunchWhere(strEmpID, "Att_PunchRecDate", dtFrom, dtTo, Cond3, Cond4, values) & " group by t.Emp_id,datevalue(t.Att_PunchRecDate),t.Punch_Tag) p"
        Return InSet(JetTable(strConstring, "Present_Absent", "select " & EMP_HEAD & ",p.first_punch as att_punchrecdate,p.Punch_Date,p.punches as Sr_NO,p.punch_from,format(p.first_punch,'hh:nn') as in_time,iif(p.punches>1,format(p.last_punch,'hh:nn'),'') as out_time from " &
            EmpFrom(strPunch, "p.Emp_id=a.employee_id") & " order by " & ROW_NUM & ",p.Punch_Date,p.punch_from", values.ToArray))
    End Function

    ''' <summary>
    ''' Punch Detail (caller 2 DETAIL / GRPDETAIL, table Present_Absent): every punch of the period
    ''' with the employee's header. Cond3 keeps one source, Cond4 one device; Cond5 F gives the
    ''' temperature in Fahrenheit; Cond1 is the caller's grouping, which the report applies.
    ''' </summary>
    Public Function MySP_PunchDetail(ByVal strConstring As String, ByVal strEmpID As String, ByVal dtFrom As Date, ByVal dtTo As Date, ByVal Cond1 As Integer, ByVal Cond3 As String, ByVal Cond4 As String, ByVal strDbtype As String, Optional ByVal Cond5 As String = "") As DataSet
        Return PunchRows(strConstring, strEmpID, dtFrom, dtTo, Cond3, Cond4, Cond5, "Att_PunchRecDate", "", False, "")
    End Function

    ''' <summary>Punch With Image (caller 2 PUNCH_IMAGE): MySP_PunchDetail with each punch's photo (punch_img).</summary>
    Public Function MySP_PunchDetail_WithImage(ByVal strConstring As String, ByVal strEmpID As String, ByVal dtFrom As Date, ByVal dtTo As Date, ByVal Cond1 As Integer, ByVal Cond3 As String, ByVal Cond4 As String, ByVal strDbtype As String, Optional ByVal Cond5 As String = "") As DataSet
        Return PunchRows(strConstring, strEmpID, dtFrom, dtTo, Cond3, Cond4, Cond5, "Att_PunchRecDate", ",t.Punch_Img as punch_img", False, "")
    End Function

    ''' <summary>Raw Punch (caller 2 RAW_PUNCH): the punches whose device time (Punch_RawDate) falls in the period, with their photo.</summary>
    Public Function MySP_RawPunchDetail(ByVal strConstring As String, ByVal strEmpID As String, ByVal dtFrom As Date, ByVal dtTo As Date, ByVal Cond1 As Integer, ByVal Cond3 As String, ByVal Cond4 As String, ByVal strDbtype As String, Optional ByVal Cond5 As String = "") As DataSet
        Return PunchRows(strConstring, strEmpID, dtFrom, dtTo, Cond3, Cond4, Cond5, "Punch_RawDate", ",t.Punch_Img as punch_img", False, "")
    End Function

    ''' <summary>Punch with Device Name (caller 2 DEVICE_PUNCH): the punches by device, with its code and name (Dev_Id, Dev_Name).</summary>
    Public Function MySP_DevicewisePunch(ByVal strConstring As String, ByVal strEmpID As String, ByVal dtFrom As Date, ByVal dtTo As Date, ByVal Cond1 As Integer, ByVal Cond3 As String, ByVal Cond4 As String, ByVal strDbtype As String, Optional ByVal Cond5 As String = "") As DataSet
        Return PunchRows(strConstring, strEmpID, dtFrom, dtTo, Cond3, Cond4, Cond5, "Att_PunchRecDate", ",t.Dev_Id,v.Dev_Name", True, "t.Dev_Id,")
    End Function

    ''' <summary>
    ''' Punch Matrix Date Wise / Punch Group By Date (caller 2 MATRIX / GRPBYDATE, table
    ''' Present_Absent): for each employee and day with punches, the day's punch times in order
    ''' (remarks), the first (in_time), the last (out_time) and their number (Sr_NO).
    ''' </summary>
    Public Function MySP_PunchMatrix(ByVal strConstring As String, ByVal strEmpID As String, ByVal dtFrom As Date, ByVal dtTo As Date, ByVal Cond1 As Integer, ByVal Cond3 As String, ByVal Cond4 As String, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Dim values As New List(Of Object)
        Dim dtPunch As DataTable = JetTable(strConstring, "Present_Absent", "select " & EMP_HEAD & ",t.Att_PunchRecDate as att_punchrecdate,datevalue(t.Att_PunchRecDate) as Punch_Date from " & EmpFrom("Tran_DeviceAttRec t", "t.Emp_id=a.employee_id") &
            PunchWhere(strEmpID, "Att_PunchRecDate", dtFrom, dtTo, Cond3, Cond4, values) & " order by " & ROW_NUM & ",t.Att_PunchRecDate", values.ToArray)
        Dim dt As DataTable = AddColumns(dtPunch.Clone, "Sr_NO", GetType(Integer), "remarks", GetType(String), "in_time", GetType(String), "out_time", GetType(String))
        Dim rowDay As DataRow = Nothing
        For Each row As DataRow In dtPunch.Rows
            Dim strTime As String = CDate(row("att_punchrecdate")).ToString("HH:mm")
            If rowDay Is Nothing OrElse Not rowDay("employee_id").Equals(row("employee_id")) OrElse Not rowDay("Punch_Date").Equals(row("Punch_Date")) Then
                rowDay = dt.Rows.Add(row.ItemArray)
                rowDay("Sr_NO") = 1
                rowDay("remarks") = strTime
                rowDay("in_time") = strTime
                rowDay("out_time") = ""
            Else
                rowDay("Sr_NO") = CInt(rowDay("Sr_NO")) + 1
                rowDay("remarks") = rowDay("remarks").ToString & " " & strTime
                rowDay("out_time") = strTime
            End If
        Next
        Return InSet(dt)
    End Function

    ''' <summary>
    ''' Employee image report (caller 25, table Present_Absent): the employees of strEmpID with their
    ''' photo (emp_img): Cond1 IMAGEDATA those with one, WITHOUTIMAGE those without, ALL every one.
    ''' </summary>
    Public Function GetImageData(ByVal strConstring As String, ByVal Cond1 As String, ByVal strEmpID As String, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Return InSet(JetTable(strConstring, "Present_Absent", "select " & EMP_HEAD & ",i.img_data as emp_img from (" & EmpFrom() & ") left join emp_image i on i.employee_id=a.employee_id where " & EmpIn("a.employee_id", strEmpID) &
            " and (?='ALL' or (?='IMAGEDATA' and i.img_data is not null) or (?='WITHOUTIMAGE' and i.img_data is null)) order by " & ROW_NUM, Cond1, Cond1, Cond1))
    End Function

    ''' <summary>
    ''' Attendance Report With Graph (caller 23, table DAILYPERFORMANCEGRAPH): for each day of the
    ''' period, how many of the employees of Cond4 were present, absent, on leave, on duty, on weekly
    ''' off and on holiday in their processed attendance. Cond2 and Cond1 are the caller's layout.
    ''' </summary>
    Public Function SP_DailyAttendanceGraph(ByVal strConstring As String, ByVal Cond2 As Integer, ByVal Cond4 As String, ByVal dtFrom As Date, ByVal dtTo As Date, ByVal Cond1 As String, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Dim dt As DataTable = JetTable(strConstring, "DAILYPERFORMANCEGRAPH", "select t.att_month as Att_Date,count(*) as Total,sum(iif(t.day_status='P',1,0)) as Present,sum(iif(t.day_status='A',1,0)) as Absent,sum(iif(t.day_status='L',1,0)) as [Leave]," &
            "sum(iif(t.day_status='OD',1,0)) as On_Duty,sum(iif(t.day_status='WO',1,0)) as Weekly_Off,sum(iif(t.day_status='H',1,0)) as Holiday from emp_attendance_tra t where " & EmpIn("t.emp_id", Cond4) &
            " and t.att_month>=? and t.att_month<? group by t.att_month order by t.att_month", dtFrom.Date, Until(dtTo))
        dt.Columns.Add("day_name", GetType(String))
        For Each row As DataRow In dt.Rows
            row("day_name") = CDate(row("Att_Date")).ToString("dddd", CultureInfo.InvariantCulture)
        Next
        Return InSet(dt)
    End Function
#End Region

#Region "Daily attendance, shift schedule, overtime"
    ''' <summary>
    ''' The processed attendance (emp_attendance_tra, written by attendance processing) of the
    ''' employees of strEmpID from dtFrom to dtTo, one row a day in the columns of Daily_Attendance,
    ''' with the source and approval of the day's first punch (punch_tag, punch_from, aprved_tag) and
    ''' the temperatures of its first and last punch (Temp_in, Temp_out; Fahrenheit when strCond5 is
    ''' F). strWhere narrows the days (over t); strOrder sorts before the employee.
    ''' </summary>
    Private Function AttendanceRows(ByVal strConstring As String, ByVal strTable As String, ByVal strEmpID As String, ByVal dtFrom As Date, ByVal dtTo As Date, ByVal strCond5 As String, Optional ByVal strWhere As String = "", Optional ByVal strOrder As String = "") As DataTable
        Const strFirst As String = " from Tran_DeviceAttRec r where r.Card_Number=t.card_number and r.Att_PunchRecDate=t.in_time)"
        Dim dt As DataTable = JetTable(strConstring, strTable, "select trim(a.employee_code) as [Employee Code]," & EMP_NAME & " as [Employee Name],b.name as Branch,c.name as Department,d.name as Designation,a.machine_no as [Machine No],t.att_month,t.emp_id,t.in_time,t.out_time,t.dev_id,t.shiftgroup_id,t.shift_id," &
            "t.tot_min,t.ot_minute,t.shift_late_minute,t.early_dep_minute,t.work_id,t.day_status,s.name as shift,t.shift_start,t.shift_end,t.work_status,sg.name as Shift_Group,t.card_number,t.att_month as Att_Date,t.remarks," & HhMm("t.tot_min") & " as tot_hrs," &
            "f.company_nm as [Company Name]," & COMP_ADDRESS & " as Comp_Address,(select max(r.Punch_Tag)" & strFirst & " as punch_tag,(select max(r.Punch_Tag)" & strFirst & " as punch_from,(select max(r.Aprved_Tag)" & strFirst & " as aprved_tag," &
            "(select max(r.temperature)" & strFirst & " as Temp_in,(select max(r.temperature) from Tran_DeviceAttRec r where r.Card_Number=t.card_number and r.Att_PunchRecDate=t.out_time) as Temp_out,a.gender as Gender," & ROW_NUM & " as row_num" &
            " from ((" & EmpFrom("emp_attendance_tra t", "t.emp_id=a.employee_id") & ") left join shift_master s on s.id=t.shift_id) left join emp_common_master sg on sg.id=t.shiftgroup_id" &
            " where " & EmpIn("t.emp_id", strEmpID) & " and t.att_month>=? and t.att_month<?" & strWhere & " order by " & strOrder & ROW_NUM & ",t.att_month", dtFrom.Date, Until(dtTo))
        ToFahrenheit(dt, strCond5, "Temp_in", "Temp_out")
        Return dt
    End Function

    ''' <summary>
    ''' Daily Attendance reports (caller 3, table Daily_Attendance): the processed days of the period.
    ''' Cond4 is the report: PRESENT, ABSENT, ONDUTY, LEAVE and WO_H (worked on a weekly off or
    ''' holiday) keep the days of that status, LATE_ARR, EARLY_ARR, EARLY_DEP, LATE_DEP and OVERTIME
    ''' the days late, early, staying on or with overtime; any other (DETAIL, SUMMARY, CARDWISE, ...)
    ''' keeps every day, CARDWISE in order of card. Cond5 F gives the temperatures in Fahrenheit;
    ''' Cond1 to Cond3 are the caller's grouping, which the report applies.
    ''' </summary>
    Public Function MySP_DailyAttendance(ByVal strConstring As String, ByVal strEmpID As String, ByVal dtFrom As Date, ByVal dtTo As Date, ByVal Cond1 As String, ByVal Cond2 As String, ByVal Cond3 As String, ByVal Cond4 As String, ByVal strDbtype As String, Optional ByVal Cond5 As String = "") As DataSet
        Dim strWhere As String = ""
        Select Case Cond4
            Case "PRESENT" : strWhere = " and t.day_status='P'"
            Case "ABSENT" : strWhere = " and t.day_status='A'"
            Case "ONDUTY" : strWhere = " and t.day_status='OD'"
            Case "LEAVE" : strWhere = " and t.day_status='L'"
            Case "WO_H" : strWhere = " and t.day_status in ('WO','H') and t.in_time is not null"
            Case "LATE_ARR" : strWhere = " and t.shift_late_minute>0"
            Case "EARLY_DEP" : strWhere = " and t.early_dep_minute>0"
            Case "EARLY_ARR" : strWhere = " and t.in_time<t.shift_start"
            Case "LATE_DEP" : strWhere = " and t.out_time>t.shift_end"
            Case "OVERTIME" : strWhere = " and t.ot_minute>0"
        End Select
        Return InSet(AttendanceRows(strConstring, "Daily_Attendance", strEmpID, dtFrom, dtTo, Cond5, strWhere, If(Cond4 = "CARDWISE", "t.card_number,", "")))
    End Function

    ''' <summary>
    ''' I-Half / II-Half status (caller 3 HALFDAY, table Daily_Attendance): the processed days with the
    ''' status of each half of the shift, split at its middle: on a present day I_Half is P when the
    ''' first punch came before the middle and II_Half is P when the last punch came after it (A
    ''' otherwise); other days carry their status in both halves.
    ''' </summary>
    Public Function MySP_DailyAttendance_Session(ByVal strConstring As String, ByVal strEmpID As String, ByVal dtFrom As Date, ByVal dtTo As Date, ByVal Cond1 As String, ByVal Cond2 As String, ByVal Cond3 As String, ByVal Cond4 As String, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Dim dt As DataTable = AddColumns(AttendanceRows(strConstring, "Daily_Attendance", strEmpID, dtFrom, dtTo, ""), "I_Half", GetType(String), "II_Half", GetType(String))
        For Each row As DataRow In dt.Rows
            Dim strFirst As String = row("day_status").ToString, strSecond As String = strFirst
            If strFirst = "P" Then
                Dim blnShift As Boolean = Not IsDBNull(row("shift_start")) AndAlso Not IsDBNull(row("shift_end"))
                Dim dtMiddle As Date
                If blnShift Then dtMiddle = CDate(row("shift_start")).AddMinutes(Math.Floor((CDate(row("shift_end")) - CDate(row("shift_start"))).TotalMinutes / 2))
                strFirst = If(blnShift AndAlso Not IsDBNull(row("in_time")) AndAlso CDate(row("in_time")) < dtMiddle, "P", "A")
                strSecond = If(blnShift AndAlso Not IsDBNull(row("out_time")) AndAlso CDate(row("out_time")) > dtMiddle, "P", "A")
            End If
            row("I_Half") = strFirst
            row("II_Half") = strSecond
        Next
        Return InSet(dt)
    End Function

    ''' <summary>
    ''' Daily Attendance with the break (caller 3 GSP, table Daily_Attendance): the processed days with,
    ''' on a day of three punches or more, the second punch (Out_Time1, out to the break), the third
    ''' (In_Time1, back) and the break between them (Break_Time, a time of day).
    ''' </summary>
    Public Function MySP_DailyAttendanceCustom(ByVal strConstring As String, ByVal strEmpID As String, ByVal dtFrom As Date, ByVal dtTo As Date, ByVal Cond1 As String, ByVal Cond2 As String, ByVal Cond3 As String, ByVal Cond4 As String, ByVal strDbtype As String, Optional ByVal Cond5 As String = "") As DataSet
        Dim dt As DataTable = AddColumns(AttendanceRows(strConstring, "Daily_Attendance", strEmpID, dtFrom, dtTo, Cond5), "Out_Time1", GetType(Date), "In_Time1", GetType(Date), "Break_Time", GetType(Date))
        Dim dtPunch As DataTable = JetTable(strConstring, "Punch", "select Card_Number,Att_PunchRecDate from Tran_DeviceAttRec where " & EmpIn("Emp_id", strEmpID) & " and Att_PunchRecDate>=? and Att_PunchRecDate<? order by Card_Number,Att_PunchRecDate", dtFrom.Date, Until(dtTo).AddDays(1))
        For Each row As DataRow In dt.Rows
            If IsDBNull(row("in_time")) OrElse IsDBNull(row("out_time")) Then Continue For
            Dim lstTimes As New List(Of Date)
            For Each rowPunch As DataRow In dtPunch.Select("Card_Number='" & row("card_number").ToString.Replace("'", "''") & "'")
                Dim dtPunchTime As Date = CDate(rowPunch("Att_PunchRecDate"))
                If dtPunchTime >= CDate(row("in_time")) AndAlso dtPunchTime <= CDate(row("out_time")) Then lstTimes.Add(dtPunchTime)
            Next
            If lstTimes.Count < 3 Then Continue For
            row("Out_Time1") = lstTimes(1)
            row("In_Time1") = lstTimes(2)
            row("Break_Time") = New Date(1899, 12, 30).Add(lstTimes(2) - lstTimes(1))
        Next
        Return InSet(dt)
    End Function

    ''' <summary>
    ''' The attendance uploaded by FTP (caller 3 FTPUPLOADDATA, table Daily_Attendance): the processed
    ''' days of the employees of strEmpID from dtFrom to dtTo.
    ''' </summary>
    Public Function MySP_SFTPUploaderData(ByVal strConstring As String, ByVal strEmpID As String, ByVal dtFrom As Date, ByVal dtTo As Date, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Return InSet(AttendanceRows(strConstring, "Daily_Attendance", strEmpID, dtFrom, dtTo, ""))
    End Function

    ''' <summary>
    ''' Employee Shift Schedule (caller 10, table Shift_Schedule): for each employee of strEmpID and each
    ''' day of the period, the shift of the schedule (emp_shift_schedule) or else the employee's own
    ''' shift (Curr_Shift), with its times.
    ''' </summary>
    Public Function MySP_EmpShiftSchedule(ByVal strConstring As String, ByVal strEmpID As String, ByVal dtFrom As Date, ByVal dtTo As Date, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Dim dtEmp As DataTable = JetTable(strConstring, "Shift_Schedule", "select a.employee_id,trim(a.employee_code) as [Employee Code]," & EMP_NAME & " as [Employee Name],b.name as Branch,c.name as Department,d.name as Designation,a.machine_no as [Machine No],f.company_nm as [Company Name]," & COMP_ADDRESS & " as Comp_Address," & ROW_NUM & " as row_num,a.shift_id as own_shift,s.name as Curr_Shift" &
            " from (" & EmpFrom() & ") left join shift_master s on s.id=a.shift_id where " & EmpIn("a.employee_id", strEmpID) & " order by " & ROW_NUM)
        Dim dtSchedule As DataTable = JetTable(strConstring, "Schedule", "select employee_id,month_date,shift_id from emp_shift_schedule where " & EmpIn("employee_id", strEmpID) & " and month_date>=? and month_date<?", dtFrom.Date, Until(dtTo))
        Dim dtShift As DataTable = JetTable(strConstring, "Shift", "select id,name,shift_start,shift_end from shift_master")
        Dim dicSchedule As New Dictionary(Of String, Object)
        For Each row As DataRow In dtSchedule.Rows
            dicSchedule(row("employee_id").ToString & "|" & CDate(row("month_date")).ToString("yyyyMMdd")) = row("shift_id")
        Next
        Dim dt As DataTable = AddColumns(dtEmp.Clone, "ShiftYear", GetType(Integer), "ShiftMonth", GetType(Integer), "month_name", GetType(String), "month_day", GetType(Integer), "week_name", GetType(String), "month_date", GetType(String),
                                         "shift_id", GetType(Integer), "ShiftName", GetType(String), "shift_start", GetType(Date), "shift_end", GetType(Date))
        For Each rowEmp As DataRow In dtEmp.Rows
            Dim dtDay As Date = dtFrom.Date
            While dtDay <= dtTo.Date
                Dim objShift As Object = Nothing
                If Not dicSchedule.TryGetValue(rowEmp("employee_id").ToString & "|" & dtDay.ToString("yyyyMMdd"), objShift) Then objShift = rowEmp("own_shift")
                Dim rowOut As DataRow = dt.Rows.Add(rowEmp.ItemArray)
                rowOut("ShiftYear") = dtDay.Year
                rowOut("ShiftMonth") = dtDay.Month
                rowOut("month_name") = dtDay.ToString("MMMM", CultureInfo.InvariantCulture)
                rowOut("month_day") = dtDay.Day
                rowOut("week_name") = dtDay.ToString("dddd", CultureInfo.InvariantCulture)
                rowOut("month_date") = dtDay.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
                If Not IsDBNull(objShift) Then
                    For Each rowShift As DataRow In dtShift.Select("id=" & CInt(objShift))
                        rowOut("shift_id") = rowShift("id")
                        rowOut("ShiftName") = rowShift("name")
                        rowOut("shift_start") = rowShift("shift_start")
                        rowOut("shift_end") = rowShift("shift_end")
                    Next
                End If
                dtDay = dtDay.AddDays(1)
            End While
        Next
        Return InSet(dt)
    End Function

    ''' <summary>
    ''' Over Time and Time Loss reports (callers 21, 22): one row an employee and processed day. Cond2
    ''' TOTAL_LOSS (table TimeLoss_Daily) gives the days late or left early with those minutes, their
    ''' sum (total_loss) and the minutes stayed after the shift (OverStay); any other Cond2 (table
    ''' Salary_Report) the days with overtime: minutes worked (tot_minute), overtime minutes (tot_ot),
    ''' its hours (total_ot) and hh:mm (tot_hour).
    ''' </summary>
    Public Function MySP_OverTime_Register(ByVal strConstring As String, ByVal strEmpID As String, ByVal dtFrom As Date, ByVal dtTo As Date, ByVal Cond2 As String, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Dim strWhere As String = " where " & EmpIn("t.emp_id", strEmpID) & " and t.att_month>=? and t.att_month<?"
        If Cond2 = "TOTAL_LOSS" Then
            Return InSet(JetTable(strConstring, "TimeLoss_Daily", "select trim(a.employee_code) as employee_code," & EMP_NAME & " as [Employee Name]," & EMP_NAME & " as employee_name,b.name as Branch,c.name as Department,d.name as Designation,a.machine_no as [Machine No],a.card_no," &
                "trim(a.father_fname & ' ' & a.father_lname) as father_name,f.company_nm as [Company Name],t.att_month as Att_Month,s.disp_name,format(t.shift_start,'hh:nn') as shift_start,format(t.shift_end,'hh:nn') as shift_end,t.in_time,t.out_time," &
                "t.shift_late_minute,t.early_dep_minute,t.shift_late_minute+t.early_dep_minute as total_loss,iif(t.out_time>t.shift_end,datediff('n',t.shift_end,t.out_time),0) as OverStay,t.remarks," & ROW_NUM & " as row_num" &
                " from (" & EmpFrom("emp_attendance_tra t", "t.emp_id=a.employee_id") & ") left join shift_master s on s.id=t.shift_id" & strWhere & " and (t.shift_late_minute>0 or t.early_dep_minute>0) order by " & ROW_NUM & ",t.att_month", dtFrom.Date, Until(dtTo)))
        End If
        Return InSet(JetTable(strConstring, "Salary_Report", "select " & SAL_HEAD & ",t.att_month as month_date,t.day_status,t.in_time,t.out_time,t.tot_min as tot_minute,t.ot_minute as tot_ot,round(t.ot_minute/60,2) as total_ot," &
            "format(t.ot_minute\60,'00') & ':' & format(t.ot_minute mod 60,'00') as tot_hour from " & EmpFrom("emp_attendance_tra t", "t.emp_id=a.employee_id") & strWhere & " and t.ot_minute>0 order by " & ROW_NUM & ",t.att_month", dtFrom.Date, Until(dtTo)))
    End Function
#End Region

#Region "Monthly registers and performance"
    ''' <summary>
    ''' The processed days of the period (emp_attendance_tra) of the employees of strEmpID in the
    ''' columns of Salary_Report (month_date the day), in order of employee and day, each carrying the
    ''' employee's totals over the period: days present (tot_present), absent, on leave, holiday,
    ''' weekly off, on duty and attended (tot_att_days, not absent), overtime minutes (tot_ot) and
    ''' hours (total_ot), minutes worked (tot_minute) and their h:mm (tot_hour).
    ''' </summary>
    Private Function MonthDays(ByVal strConstring As String, ByVal strEmpID As String, ByVal dtFrom As Date, ByVal dtTo As Date) As DataTable
        Dim dt As DataTable = JetTable(strConstring, "Salary_Report", "select " & SAL_HEAD & ",t.att_month as month_date,t.day_status,t.in_time,t.out_time,t.shift_start,t.shift_end,t.tot_min,t.ot_minute,t.shift_late_minute,t.early_dep_minute from " &
            EmpFrom("emp_attendance_tra t", "t.emp_id=a.employee_id") & " where " & EmpIn("t.emp_id", strEmpID) & " and t.att_month>=? and t.att_month<? order by " & ROW_NUM & ",t.att_month", dtFrom.Date, Until(dtTo))
        AddColumns(dt, "tot_present", GetType(Integer), "tot_absent", GetType(Integer), "tot_leave", GetType(Integer), "tot_holiday", GetType(Integer), "tot_weeklyoff", GetType(Integer), "total_od", GetType(Integer),
                   "tot_att_days", GetType(Integer), "tot_ot", GetType(Integer), "total_ot", GetType(Decimal), "tot_minute", GetType(Integer), "tot_hour", GetType(String))
        For Each lstDays As List(Of DataRow) In ByEmployee(dt)
            Dim count As Func(Of String, Integer) = Function(strStatus) lstDays.Where(Function(row) row("day_status").ToString = strStatus).Count
            Dim intOt As Integer = lstDays.Sum(Function(row) Minutes(row("ot_minute"))), intWork As Integer = lstDays.Sum(Function(row) Minutes(row("tot_min")))
            For Each row As DataRow In lstDays
                row("tot_present") = count("P") : row("tot_absent") = count("A") : row("tot_leave") = count("L")
                row("tot_holiday") = count("H") : row("tot_weeklyoff") = count("WO") : row("total_od") = count("OD")
                row("tot_att_days") = lstDays.Count - count("A")
                row("tot_ot") = intOt : row("total_ot") = Math.Round(intOt / 60D, 2)
                row("tot_minute") = intWork : row("tot_hour") = (intWork \ 60).ToString & ":" & (intWork Mod 60).ToString("00")
            Next
        Next
        Return dt
    End Function

    ''' <summary>The minutes in objMinutes, 0 for none.</summary>
    Private Function Minutes(ByVal objMinutes As Object) As Integer
        If IsDBNull(objMinutes) Then Return 0
        Return CInt(objMinutes)
    End Function

    ''' <summary>Positive minutes as hh:mm; Nothing otherwise.</summary>
    Private Function HourText(ByVal objMinutes As Object) As String
        If Minutes(objMinutes) <= 0 Then Return Nothing
        Return (Minutes(objMinutes) \ 60).ToString("00") & ":" & (Minutes(objMinutes) Mod 60).ToString("00")
    End Function

    ''' <summary>Positive minutes as a number; Nothing otherwise.</summary>
    Private Function MinuteCount(ByVal intMinutes As Integer) As String
        If intMinutes <= 0 Then Return Nothing
        Return intMinutes.ToString
    End Function

    ''' <summary>
    ''' The value of field strField of a processed day: In and Out its first and last punch (hh:mm),
    ''' Work Hrs and OT / Over Time the hours worked and of overtime, Late / Late Arrival, Early /
    ''' Early Departure, Early Arrival and Late Departure those minutes, Absent an A on a day absent,
    ''' Status the day's status.
    ''' </summary>
    Private Function DayField(ByVal row As DataRow, ByVal strField As String) As String
        Dim blnIn As Boolean = Not IsDBNull(row("in_time")), blnOut As Boolean = Not IsDBNull(row("out_time"))
        Select Case strField
            Case "In" : Return If(blnIn, CDate(row("in_time")).ToString("HH:mm"), Nothing)
            Case "Out" : Return If(blnOut, CDate(row("out_time")).ToString("HH:mm"), Nothing)
            Case "Work Hrs" : Return HourText(row("tot_min"))
            Case "OT", "Over Time" : Return HourText(row("ot_minute"))
            Case "Late", "Late Arrival" : Return MinuteCount(Minutes(row("shift_late_minute")))
            Case "Early", "Early Departure" : Return MinuteCount(Minutes(row("early_dep_minute")))
            Case "Early Arrival"
                If blnIn AndAlso Not IsDBNull(row("shift_start")) Then Return MinuteCount(CInt(Math.Floor((CDate(row("shift_start")) - CDate(row("in_time"))).TotalMinutes)))
                Return Nothing
            Case "Late Departure"
                If blnOut AndAlso Not IsDBNull(row("shift_end")) Then Return MinuteCount(CInt(Math.Floor((CDate(row("out_time")) - CDate(row("shift_end"))).TotalMinutes)))
                Return Nothing
            Case "Absent" : Return If(row("day_status").ToString = "A", "A", Nothing)
            Case Else : Return row("day_status").ToString
        End Select
    End Function

    ''' <summary>One row of each row of dtSource for each field of aryFields (sno, Field_Name, Field_Value), the value given by getValue.</summary>
    Private Function FieldRows(ByVal dtSource As DataTable, ByVal aryFields() As String, ByVal getValue As Func(Of DataRow, String, String)) As DataTable
        Dim dt As DataTable = AddColumns(dtSource.Clone, "sno", GetType(Integer), "Field_Name", GetType(String), "Field_Value", GetType(String))
        For Each row As DataRow In dtSource.Rows
            For i As Integer = 0 To aryFields.Length - 1
                Dim rowOut As DataRow = dt.Rows.Add(row.ItemArray)
                rowOut("sno") = i + 1
                rowOut("Field_Name") = aryFields(i)
                rowOut("Field_Value") = If(CObj(getValue(row, aryFields(i))), DBNull.Value)
            Next
        Next
        Return dt
    End Function

    ''' <summary>The processed days of the period (MonthDays), one row a day and field of aryFields (DayField).</summary>
    Private Function MonthFields(ByVal strConstring As String, ByVal strEmpID As String, ByVal dtFrom As Date, ByVal dtTo As Date, ByVal ParamArray aryFields() As String) As DataSet
        Return InSet(FieldRows(MonthDays(strConstring, strEmpID, dtFrom, dtTo), aryFields, AddressOf DayField))
    End Function

    ''' <summary>Monthly Attendance summary (caller 6 SUMMARY, table Salary_Report): each processed day's status (field Status), with the employee's totals.</summary>
    Public Function MySP_MonthlySummary(ByVal strConstring As String, ByVal strEmpID As String, ByVal dtFrom As Date, ByVal dtTo As Date, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Return MonthFields(strConstring, strEmpID, dtFrom, dtTo, "Status")
    End Function

    ''' <summary>Monthly Attendance with In/Out time (caller 6 DETAIL, table Salary_Report): fields In, Out, Work Hrs and Status of each processed day.</summary>
    Public Function MySP_MonthlyDetail(ByVal strConstring As String, ByVal strEmpID As String, ByVal dtFrom As Date, ByVal dtTo As Date, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Return MonthFields(strConstring, strEmpID, dtFrom, dtTo, "In", "Out", "Work Hrs", "Status")
    End Function

    ''' <summary>Muster Roll (caller 6 MROLL, table Salary_Report): each processed day's status (field Status), with the employee's totals.</summary>
    Public Function MySP_MusterRoll(ByVal strConstring As String, ByVal strEmpID As String, ByVal dtFrom As Date, ByVal dtTo As Date, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Return MonthFields(strConstring, strEmpID, dtFrom, dtTo, "Status")
    End Function

    ''' <summary>Attendance Register Form 25 (caller 6 FORM25, table Salary_Report): fields In, Out, Work Hrs and Status of each processed day.</summary>
    Public Function MySP_MusterForm_25(ByVal strConstring As String, ByVal strEmpID As String, ByVal dtFrom As Date, ByVal dtTo As Date, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Return MonthFields(strConstring, strEmpID, dtFrom, dtTo, "In", "Out", "Work Hrs", "Status")
    End Function

    ''' <summary>Performance Register (caller 6 PR, table Salary_Report): fields In, Out, Late, Early, Work Hrs, OT and Status of each processed day.</summary>
    Public Function MySP_PerformanceReg(ByVal strConstring As String, ByVal strEmpID As String, ByVal dtFrom As Date, ByVal dtTo As Date, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Return MonthFields(strConstring, strEmpID, dtFrom, dtTo, "In", "Out", "Late", "Early", "Work Hrs", "OT", "Status")
    End Function

    ''' <summary>Form 12 detail (caller 6 FORM12, table Salary_Report): fields In, Out and Status of each processed day.</summary>
    Public Function MySP_Form_12_Detail(ByVal strConstring As String, ByVal strEmpID As String, ByVal dtFrom As Date, ByVal dtTo As Date, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Return MonthFields(strConstring, strEmpID, dtFrom, dtTo, "In", "Out", "Status")
    End Function

    ''' <summary>
    ''' Timing registers (caller 6, table Salary_Report): one field of each processed day, as Cond1
    ''' names it: EARLY_ARR the minutes arrived before the shift, LATE_ARR those late, EARLY_DEP those
    ''' left early, LATE_DEP those stayed after the shift, OVERTIME the overtime hours, ABSENT an A on
    ''' the days absent; INDIVIDUAL the fields In, Out, Work Hrs and Status.
    ''' </summary>
    Public Function MySP_PerformanceReg_Timing(ByVal strConstring As String, ByVal strEmpID As String, ByVal dtFrom As Date, ByVal dtTo As Date, ByVal Cond1 As String, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Dim dicFields As New Dictionary(Of String, String()) From {{"EARLY_ARR", {"Early Arrival"}}, {"LATE_ARR", {"Late Arrival"}}, {"EARLY_DEP", {"Early Departure"}}, {"LATE_DEP", {"Late Departure"}},
                                                                   {"OVERTIME", {"Over Time"}}, {"ABSENT", {"Absent"}}, {"INDIVIDUAL", {"In", "Out", "Work Hrs", "Status"}}}
        Dim aryFields() As String = {}
        dicFields.TryGetValue(Cond1, aryFields)
        Return MonthFields(strConstring, strEmpID, dtFrom, dtTo, If(aryFields, {}))
    End Function

    ''' <summary>The first processed day of each employee (MonthDays) with the days and minutes late and left early (late_days, late_min, early_days, early_min).</summary>
    Private Function MonthTotals(ByVal strConstring As String, ByVal strEmpID As String, ByVal dtFrom As Date, ByVal dtTo As Date) As DataTable
        Dim dtDays As DataTable = MonthDays(strConstring, strEmpID, dtFrom, dtTo)
        Dim dt As DataTable = AddColumns(dtDays.Clone, "late_days", GetType(Integer), "late_min", GetType(Integer), "early_days", GetType(Integer), "early_min", GetType(Integer),
                                         "late_dep_days", GetType(Integer), "late_dep_min", GetType(Integer), "early_arr_days", GetType(Integer), "early_arr_min", GetType(Integer), "ot_days", GetType(Integer))
        For Each lstDays As List(Of DataRow) In ByEmployee(dtDays)
            Dim row As DataRow = dt.Rows.Add(lstDays(0).ItemArray)
            row("month_date") = dtFrom.Date
            row("late_days") = lstDays.Where(Function(r) Minutes(r("shift_late_minute")) > 0).Count
            row("late_min") = lstDays.Sum(Function(r) Minutes(r("shift_late_minute")))
            row("early_days") = lstDays.Where(Function(r) Minutes(r("early_dep_minute")) > 0).Count
            row("early_min") = lstDays.Sum(Function(r) Minutes(r("early_dep_minute")))
            row("late_dep_days") = lstDays.Where(Function(r) DayField(r, "Late Departure") IsNot Nothing).Count
            row("late_dep_min") = lstDays.Sum(Function(r) Val(DayField(r, "Late Departure")))
            row("early_arr_days") = lstDays.Where(Function(r) DayField(r, "Early Arrival") IsNot Nothing).Count
            row("early_arr_min") = lstDays.Sum(Function(r) Val(DayField(r, "Early Arrival")))
            row("ot_days") = lstDays.Where(Function(r) Minutes(r("ot_minute")) > 0).Count
        Next
        Return dt
    End Function

    ''' <summary>
    ''' Performance Register summary (caller 6 PRS, table Salary_Report): each employee's totals of
    ''' the period, one row a field: days present, absent, on leave, on duty, weekly off and holiday,
    ''' days late and left early with their minutes, overtime and hours worked (h:mm).
    ''' </summary>
    Public Function MySP_PerformanceReg_Summary(ByVal strConstring As String, ByVal strEmpID As String, ByVal dtFrom As Date, ByVal dtTo As Date, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Dim dicCols As New Dictionary(Of String, String) From {{"Present", "tot_present"}, {"Absent", "tot_absent"}, {"Leave", "tot_leave"}, {"On Duty", "total_od"}, {"Weekly Off", "tot_weeklyoff"}, {"Holiday", "tot_holiday"},
                                                               {"Late Days", "late_days"}, {"Late Minutes", "late_min"}, {"Early Days", "early_days"}, {"Early Minutes", "early_min"}, {"Over Time", "tot_ot"}, {"Work Hrs", "tot_minute"}}
        Return InSet(FieldRows(MonthTotals(strConstring, strEmpID, dtFrom, dtTo), dicCols.Keys.ToArray,
            Function(row, strField) If(strField = "Over Time" Or strField = "Work Hrs", (Minutes(row(dicCols(strField))) \ 60).ToString & ":" & (Minutes(row(dicCols(strField))) Mod 60).ToString("00"), row(dicCols(strField)).ToString)))
    End Function

    ''' <summary>
    ''' Timing summaries (caller 6): one row an employee (table Dt_Late_Overstay for Cond1
    ''' LATE_OVERSTAY and TOTAL_LOSS, Dt_Summery otherwise). Cond1 names what No_Days counts and
    ''' day_status sums in hours (alwname): EARLY_DEP_SUMM the days left early, OVERTIME_SUMM the days
    ''' with overtime, EARLY_ARR_SUMM the days arrived before the shift, any other the days late. Every
    ''' row also has the days and hours left early (EarlyDep_Days, Early_Hour), stayed after the shift
    ''' (LateDep_Days, OverStay = ExcessHour) and the hours lost late and early (total_loss).
    ''' </summary>
    Public Function MySP_PerformanceReg_TimingSummery(ByVal strConstring As String, ByVal strEmpID As String, ByVal dtFrom As Date, ByVal dtTo As Date, ByVal Cond1 As String, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Dim dt As DataTable = AddColumns(New DataTable(If(Cond1 = "LATE_OVERSTAY" Or Cond1 = "TOTAL_LOSS", "Dt_Late_Overstay", "Dt_Summery")), "employee_id", GetType(Integer), "sno", GetType(Integer), "alwname", GetType(String), "No_Days", GetType(Integer),
                                         "day_status", GetType(Decimal), "EarlyDep_Days", GetType(Integer), "Early_Hour", GetType(Decimal), "LateDep_Days", GetType(Integer), "OverStay", GetType(Decimal), "ExcessHour", GetType(Decimal), "total_loss", GetType(Decimal),
                                         "Employee_code", GetType(String), "Employee Name", GetType(String), "Branch", GetType(String), "Department", GetType(String), "Designation", GetType(String), "Machine No", GetType(String),
                                         "Company Name", GetType(String), "card_no", GetType(String), "row_num", GetType(String))
        Dim aryKind() As String = {"Late Arrival", "late_days", "late_min"}
        If Cond1 = "EARLY_DEP_SUMM" Then aryKind = {"Early Departure", "early_days", "early_min"}
        If Cond1 = "OVERTIME_SUMM" Then aryKind = {"Over Time", "ot_days", "tot_ot"}
        If Cond1 = "EARLY_ARR_SUMM" Then aryKind = {"Early Arrival", "early_arr_days", "early_arr_min"}
        Dim hours As Func(Of Integer, Decimal) = Function(intMinutes) Math.Round(intMinutes / 60D, 2)
        For Each row As DataRow In MonthTotals(strConstring, strEmpID, dtFrom, dtTo).Rows
            dt.Rows.Add(row("employee_id"), 1, aryKind(0), row(aryKind(1)), hours(Minutes(row(aryKind(2)))), row("early_days"), hours(Minutes(row("early_min"))), row("late_dep_days"), hours(Minutes(row("late_dep_min"))), hours(Minutes(row("late_dep_min"))),
                        hours(Minutes(row("late_min")) + Minutes(row("early_min"))), row("employee_code"), row("Employee Name"), row("Branch"), row("Department"), row("Designation"), row("Machine No"), row("Company Name"), row("card_no"), row("row_num"))
        Next
        Return InSet(dt)
    End Function

    ''' <summary>
    ''' The days of dtDays per value of the columns aryKeys (table Dt_Percentage): days present,
    ''' absent, on leave, holiday, weekly off, on duty and attended (not absent), each with its share
    ''' of the days in percent, the overtime minutes (tot_ot), the hours worked (tot_hour) and the
    ''' number of employees (total_emp); in order of the first key.
    ''' </summary>
    Private Function Percentages(ByVal dtDays As DataTable, ByVal ParamArray aryKeys() As String) As DataSet
        Dim dt As New DataTable("Dt_Percentage")
        For Each strKey As String In aryKeys
            dt.Columns.Add(strKey, dtDays.Columns(strKey).DataType)
        Next
        Dim aryCols(,) As String = {{"P", "tot_present", "presnt_per"}, {"A", "tot_absent", "absnt_per"}, {"L", "tot_leave", "leave_per"}, {"H", "tot_holiday", "holiday_per"}, {"WO", "tot_weeklyoff", "weeklyoff_per"}, {"OD", "total_od", "Od_per"}, {"", "tot_att_days", "totalDay_per"}}
        For i As Integer = 0 To aryCols.GetUpperBound(0)
            AddColumns(dt, aryCols(i, 1), GetType(Integer), aryCols(i, 2), GetType(Decimal))
        Next
        AddColumns(dt, "tot_ot", GetType(Integer), "tot_hour", GetType(Decimal), "total_emp", GetType(Integer))
        For Each grp As IGrouping(Of String, DataRow) In dtDays.Rows.Cast(Of DataRow).GroupBy(Function(row) String.Join("|", aryKeys.Select(Function(strKey) row(strKey).ToString)))
            Dim lstDays As List(Of DataRow) = grp.ToList
            Dim rowOut As DataRow = dt.NewRow
            For Each strKey As String In aryKeys
                rowOut(strKey) = lstDays(0)(strKey)
            Next
            For i As Integer = 0 To aryCols.GetUpperBound(0)
                Dim strStatus As String = aryCols(i, 0)
                Dim intDays As Integer = lstDays.Where(Function(row) If(strStatus = "", row("day_status").ToString <> "A", row("day_status").ToString = strStatus)).Count
                rowOut(aryCols(i, 1)) = intDays
                rowOut(aryCols(i, 2)) = Math.Round(100D * intDays / lstDays.Count, 2)
            Next
            rowOut("tot_ot") = lstDays.Sum(Function(row) Minutes(row("ot_minute")))
            rowOut("tot_hour") = Math.Round(lstDays.Sum(Function(row) Minutes(row("tot_min"))) / 60D, 2)
            rowOut("total_emp") = lstDays.Select(Function(row) row("employee_id")).Distinct.Count
            dt.Rows.Add(rowOut)
        Next
        dt.DefaultView.Sort = "[" & aryKeys(0) & "]"
        Return InSet(dt.DefaultView.ToTable("Dt_Percentage"))
    End Function

    ''' <summary>The processed days of the period of the employees of strEmpID with the columns Percentages groups by.</summary>
    Private Function PercentDays(ByVal strConstring As String, ByVal strEmpID As String, ByVal dtFrom As Date, ByVal dtTo As Date) As DataTable
        Return JetTable(strConstring, "Days", "select a.employee_id,trim(a.employee_code) as Employee_Code,a.card_no as Card_no," & EMP_NAME & " as [Employee Name],b.name as Branch,c.name as Department,d.name as Designation,a.machine_no as [Machine No],f.company_nm as [Company Name]," &
            "s.name as Shift,t.day_status,t.ot_minute,t.tot_min from (" & EmpFrom("emp_attendance_tra t", "t.emp_id=a.employee_id") & ") left join shift_master s on s.id=t.shift_id where " & EmpIn("t.emp_id", strEmpID) &
            " and t.att_month>=? and t.att_month<?", dtFrom.Date, Until(dtTo))
    End Function

    ''' <summary>Attendance percentages (caller 6, table Dt_Percentage): per employee (Cond1 E) or department (Cond1 D).</summary>
    Public Function MySP_Performance_Percentage(ByVal strConstring As String, ByVal strEmpID As String, ByVal dtFrom As Date, ByVal dtTo As Date, ByVal Cond1 As String, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Dim dtDays As DataTable = PercentDays(strConstring, strEmpID, dtFrom, dtTo)
        If Cond1 = "D" Then Return Percentages(dtDays, "Department")
        Return Percentages(dtDays, "Employee_Code", "employee_id", "Card_no", "Employee Name", "Branch", "Department", "Designation", "Machine No", "Company Name")
    End Function

    ''' <summary>Shift Wise Attendance (caller 6 SHIFTWISEATT, table Dt_Percentage): the percentages per shift.</summary>
    Public Function MySP_Performance_Shift(ByVal strConstring As String, ByVal strEmpID As String, ByVal dtFrom As Date, ByVal dtTo As Date, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Return Percentages(PercentDays(strConstring, strEmpID, dtFrom, dtTo), "Shift")
    End Function

    ''' <summary>
    ''' Form 12, register of adult workers (caller 6 FORM12): one row for each employee of strEmpID
    ''' with the particulars the register asks for (the columns of Emp_Info_PaySlip) and the days
    ''' attended (days) and present (tot_present) in the period, as table Dt_Percentage (the caller
    ''' renames it).
    ''' </summary>
    Public Function MySP_Form_12_Summary(ByVal strConstring As String, ByVal strEmpID As String, ByVal dtFrom As Date, ByVal dtTo As Date, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Const strDays As String = "(select count(*) from emp_attendance_tra x where x.emp_id=a.employee_id and x.att_month>=? and x.att_month<? and x.day_status"
        Return InSet(JetTable(strConstring, "Dt_Percentage", "select " & EMP_INFO & "," & strDays & "<>'A') as days," & strDays & "='P') as tot_present from " & EmpFrom() & " where " & EmpIn("a.employee_id", strEmpID) & " order by " & ROW_NUM,
            dtFrom.Date, Until(dtTo), dtFrom.Date, Until(dtTo)))
    End Function
#End Region

#Region "Leave"
    ''' <summary>The days of the leave entry (leave_from to leave_till) that fall from dtFrom to dtTill.</summary>
    Private Function LeaveDays(ByVal row As DataRow, ByVal dtFrom As Date, ByVal dtTill As Date) As Integer
        Dim dtStart As Date = CDate(row("leave_from")).Date, dtEnd As Date = CDate(row("leave_till")).Date
        If dtEnd < dtFrom.Date OrElse dtStart > dtTill.Date Then Return 0
        Return (If(dtEnd < dtTill.Date, dtEnd, dtTill.Date) - If(dtStart > dtFrom.Date, dtStart, dtFrom.Date)).Days + 1
    End Function

    ''' <summary>True for an approved leave entry (no approval counts as approved).</summary>
    Private Function Approved(ByVal row As DataRow) As Boolean
        Return IsDBNull(row("is_approved")) OrElse row("is_approved").ToString = "A"
    End Function

    ''' <summary>True when leave type intLeaveId is of Cond2 (all types when it is empty or 0).</summary>
    Private Function OfType(ByVal intLeaveId As Integer, ByVal Cond2 As String) As Boolean
        Dim strType As String = Cond2.Trim
        Return strType = "" OrElse strType = "0" OrElse intLeaveId.ToString = strType
    End Function

    ''' <summary>
    ''' The leave data of the employees of strEmpID: their header rows (the employee columns of
    ''' Emp_Leave, in order), their leave entries (emp_leave_entry), the openings and encashments of
    ''' year intYear (emp_leave_tra) and the names of the leave types.
    ''' </summary>
    Private Function LeaveData(ByVal strConstring As String, ByVal strEmpID As String, ByVal intYear As Integer) As DataTable()
        Return {JetTable(strConstring, "Emp_Leave", "select " & LEAVE_HEAD & " from " & EmpFrom() & " where " & EmpIn("a.employee_id", strEmpID) & " order by " & ROW_NUM),
                JetTable(strConstring, "Entries", "select employee_id,leave_id,leave_from,leave_till,is_approved,reason from emp_leave_entry where " & EmpIn("employee_id", strEmpID) & " order by leave_from"),
                JetTable(strConstring, "Openings", "select employee_id,leave_id,opening,encash from emp_leave_tra where " & EmpIn("employee_id", strEmpID) & " and leave_year=?", intYear),
                JetTable(strConstring, "Types", "select id,name,disp_name from emp_common_master where id in (select leave_id from emp_leave_entry) or id in (select leave_id from emp_leave_tra)")}
    End Function

    ''' <summary>
    ''' Adds to dt (Emp_Leave, made from the header rows when Nothing) a row of employee rowEmp and
    ''' leave type intLeaveId of the leave data (LeaveData), with the type's name, the year intYear and
    ''' its opening and encashment (Leave EnCash); returns it.
    ''' </summary>
    Private Function LeaveRow(ByRef dt As DataTable, ByVal data() As DataTable, ByVal rowEmp As DataRow, ByVal intLeaveId As Integer, ByVal intYear As Integer) As DataRow
        If dt Is Nothing Then
            dt = AddColumns(data(0).Clone, "leave_id", GetType(Integer), "leave_type", GetType(String), "disp_name", GetType(String), "year", GetType(Integer), "FromDate", GetType(String), "ToDate", GetType(String),
                            "leave_status", GetType(String), "reason", GetType(String), "Month", GetType(Integer), "MonthName", GetType(String), "taken", GetType(Integer), "opening", GetType(Decimal),
                            "Previous Taken", GetType(Integer), "Leave EnCash", GetType(Decimal), "balance", GetType(Decimal))
        End If
        Dim row As DataRow = dt.Rows.Add(rowEmp.ItemArray)
        row("leave_id") = intLeaveId
        row("year") = intYear
        For Each rowType As DataRow In data(3).Select("id=" & intLeaveId)
            row("leave_type") = rowType("name")
            row("disp_name") = rowType("disp_name")
        Next
        row("opening") = 0D
        row("Leave EnCash") = 0D
        For Each rowOpen As DataRow In data(2).Select("employee_id=" & CInt(rowEmp("employee_id")) & " and leave_id=" & intLeaveId)
            If Not IsDBNull(rowOpen("opening")) Then row("opening") = rowOpen("opening")
            If Not IsDBNull(rowOpen("encash")) Then row("Leave EnCash") = rowOpen("encash")
        Next
        Return row
    End Function

    ''' <summary>An empty Emp_Leave when no row was made.</summary>
    Private Function LeaveSet(ByVal dt As DataTable, ByVal data() As DataTable) As DataSet
        If dt Is Nothing Then dt = data(0).Clone
        Return InSet(dt)
    End Function

    ''' <summary>The approved entries (on duty, 1006, is no leave) of employee rowEmp in data.</summary>
    Private Function ApprovedLeaves(ByVal data() As DataTable, ByVal rowEmp As DataRow) As DataRow()
        Return data(1).Select("employee_id=" & CInt(rowEmp("employee_id")) & " and leave_id<>1006").Where(AddressOf Approved).ToArray
    End Function

    ''' <summary>The leave types of employee rowEmp with an approved entry passing blnKeep or an opening in data, in order of name.</summary>
    Private Function LeaveTypes(ByVal data() As DataTable, ByVal rowEmp As DataRow, ByVal blnKeep As Func(Of DataRow, Boolean)) As IEnumerable(Of Integer)
        Dim lstIds As IEnumerable(Of Integer) = ApprovedLeaves(data, rowEmp).Where(blnKeep).Select(Function(r) CInt(r("leave_id"))).
            Concat(data(2).Select("employee_id=" & CInt(rowEmp("employee_id"))).Select(Function(r) CInt(r("leave_id")))).Distinct
        Return lstIds.OrderBy(Function(id) data(3).Select("id=" & id).Select(Function(r) r("name").ToString).FirstOrDefault)
    End Function

    ''' <summary>
    ''' Leave card (caller 8 LEAVECARD, table Emp_Leave): for each employee of strEmpID and each leave
    ''' type (all, or type Cond2) with an opening (emp_leave_tra) or approved leave in the year of
    ''' dtFrom: the opening, the days taken in the period and before it in the year (Previous Taken),
    ''' the days encashed and the balance (opening less taken before and in the period and encashed).
    ''' </summary>
    Public Function sp_Leave_Detail_Summary(ByVal strConstring As String, ByVal dtFrom As Date, ByVal dtTo As Date, ByVal Cond2 As String, ByVal strEmpID As String, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Dim dtYear As New Date(dtFrom.Year, 1, 1)
        Dim data() As DataTable = LeaveData(strConstring, strEmpID, dtFrom.Year)
        Dim dt As DataTable = Nothing
        For Each rowEmp As DataRow In data(0).Rows
            Dim aryLeaves() As DataRow = ApprovedLeaves(data, rowEmp)
            For Each intLeaveId As Integer In LeaveTypes(data, rowEmp, Function(r) LeaveDays(r, dtFrom, dtTo) > 0 OrElse LeaveDays(r, dtYear, dtFrom.Date.AddDays(-1)) > 0)
                If Not OfType(intLeaveId, Cond2) Then Continue For
                Dim lstType As List(Of DataRow) = aryLeaves.Where(Function(r) CInt(r("leave_id")) = intLeaveId).ToList
                Dim row As DataRow = LeaveRow(dt, data, rowEmp, intLeaveId, dtFrom.Year)
                row("taken") = lstType.Sum(Function(r) LeaveDays(r, dtFrom, dtTo))
                row("Previous Taken") = lstType.Sum(Function(r) LeaveDays(r, dtYear, dtFrom.Date.AddDays(-1)))
                row("balance") = CDec(row("opening")) - CInt(row("Previous Taken")) - CInt(row("taken")) - CDec(row("Leave EnCash"))
            Next
        Next
        Return LeaveSet(dt, data)
    End Function

    ''' <summary>
    ''' Leave taken before the period (caller 8 PREVIOUSTAKEN and LEAVEREGISTER, table Emp_Leave): for
    ''' each employee of strEmpID and each leave type (all, or type Cond2) with an opening or approved
    ''' leave in the year of dtFrom before dtFrom: the opening, the days taken in the year before dtFrom
    ''' (Previous Taken), the days encashed and the balance left at dtFrom. Cond3 is the caller's report.
    ''' </summary>
    Public Function sp_Leave_Previous(ByVal strConstring As String, ByVal dtFrom As Date, ByVal dtTo As Date, ByVal Cond2 As String, ByVal strEmpID As String, ByVal Cond3 As String, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Dim dtYear As New Date(dtFrom.Year, 1, 1)
        Dim data() As DataTable = LeaveData(strConstring, strEmpID, dtFrom.Year)
        Dim dt As DataTable = Nothing
        For Each rowEmp As DataRow In data(0).Rows
            Dim aryLeaves() As DataRow = ApprovedLeaves(data, rowEmp)
            For Each intLeaveId As Integer In LeaveTypes(data, rowEmp, Function(r) LeaveDays(r, dtYear, dtFrom.Date.AddDays(-1)) > 0)
                If Not OfType(intLeaveId, Cond2) Then Continue For
                Dim row As DataRow = LeaveRow(dt, data, rowEmp, intLeaveId, dtFrom.Year)
                row("Previous Taken") = aryLeaves.Where(Function(r) CInt(r("leave_id")) = intLeaveId).Sum(Function(r) LeaveDays(r, dtYear, dtFrom.Date.AddDays(-1)))
                row("balance") = CDec(row("opening")) - CInt(row("Previous Taken")) - CDec(row("Leave EnCash"))
            Next
        Next
        Return LeaveSet(dt, data)
    End Function

    ''' <summary>
    ''' Leave detail (caller 8 DETAIL and LEAVEREGISTER, table Emp_Leave): each leave entry (all, or of
    ''' type Cond2; on duty, 1006, is no leave) of the employees of strEmpID falling in the period: its
    ''' dates, status (Approved, Pending, Rejected), reason and days in the period (taken), with the
    ''' type's opening for the year of dtFrom, the approved days taken before the period in that year
    ''' (Previous Taken) and the balance at the end of the period. Cond3 is the caller's report.
    ''' </summary>
    Public Function sp_Leave_Detail(ByVal strConstring As String, ByVal dtFrom As Date, ByVal dtTo As Date, ByVal Cond2 As String, ByVal strEmpID As String, ByVal Cond3 As String, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Return LeaveEntries(strConstring, dtFrom, dtTo, strEmpID, Function(intLeaveId) intLeaveId <> 1006 AndAlso OfType(intLeaveId, Cond2), True)
    End Function

    ''' <summary>On duty detail (caller 9 OD_DETAIL, table Emp_Leave): each on-duty entry (leave 1006) of the period, with its dates, status, reason and days in the period.</summary>
    Public Function sp_OD_Leave_Detail(ByVal strConstring As String, ByVal strEmpID As String, ByVal dtFrom As Date, ByVal dtTo As Date, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Return LeaveEntries(strConstring, dtFrom, dtTo, strEmpID, Function(intLeaveId) intLeaveId = 1006, False)
    End Function

    ''' <summary>
    ''' The leave entries of the types blnType keeps falling in the period, one row each (LeaveRow)
    ''' with its dates, status, reason and days in the period; with blnBalance the approved days
    ''' taken before the period in the year (Previous Taken) and the balance at the period's end.
    ''' </summary>
    Private Function LeaveEntries(ByVal strConstring As String, ByVal dtFrom As Date, ByVal dtTo As Date, ByVal strEmpID As String, ByVal blnType As Func(Of Integer, Boolean), ByVal blnBalance As Boolean) As DataSet
        Dim dtYear As New Date(dtFrom.Year, 1, 1)
        Dim data() As DataTable = LeaveData(strConstring, strEmpID, dtFrom.Year)
        Dim dt As DataTable = Nothing
        For Each rowEmp As DataRow In data(0).Rows
            Dim aryLeaves() As DataRow = ApprovedLeaves(data, rowEmp)
            For Each rowLeave As DataRow In data(1).Select("employee_id=" & CInt(rowEmp("employee_id")))
                Dim intLeaveId As Integer = CInt(rowLeave("leave_id"))
                If Not blnType(intLeaveId) OrElse LeaveDays(rowLeave, dtFrom, dtTo) = 0 Then Continue For
                Dim row As DataRow = LeaveRow(dt, data, rowEmp, intLeaveId, dtFrom.Year)
                Dim dtLeaveFrom As Date = CDate(rowLeave("leave_from"))
                row("FromDate") = dtLeaveFrom.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
                row("ToDate") = CDate(rowLeave("leave_till")).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
                row("leave_status") = If(Approved(rowLeave), "Approved", If(rowLeave("is_approved").ToString = "R", "Rejected", "Pending"))
                row("reason") = rowLeave("reason")
                row("Month") = dtLeaveFrom.Month
                row("MonthName") = dtLeaveFrom.ToString("MMMM", CultureInfo.InvariantCulture)
                row("taken") = LeaveDays(rowLeave, dtFrom, dtTo)
                If intLeaveId = 1006 Then row("leave_type") = "On Duty" : row("year") = dtLeaveFrom.Year
                If blnBalance Then
                    Dim lstType As List(Of DataRow) = aryLeaves.Where(Function(r) CInt(r("leave_id")) = intLeaveId).ToList
                    row("Previous Taken") = lstType.Sum(Function(r) LeaveDays(r, dtYear, dtFrom.Date.AddDays(-1)))
                    row("balance") = CDec(row("opening")) - CInt(row("Previous Taken")) - lstType.Sum(Function(r) LeaveDays(r, dtFrom, dtTo)) - CDec(row("Leave EnCash"))
                End If
            Next
        Next
        Return LeaveSet(dt, data)
    End Function

    ''' <summary>
    ''' Leave matrix (caller 8 MATRIX / YEARLYMATRIX, table Emp_Leave): for each employee of strEmpID,
    ''' leave type (all, or type Cond2; on duty is no leave) and month of the period, the approved days
    ''' taken in that month of the period, with the type's opening for the year of dtFrom and the
    ''' balance at the end of the period. Cond3 is the caller's report.
    ''' </summary>
    Public Function sp_Leave_Detail_Matrix(ByVal strConstring As String, ByVal dtFrom As Date, ByVal dtTo As Date, ByVal Cond2 As String, ByVal strEmpID As String, ByVal Cond3 As String, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Return LeaveMonths(strConstring, dtFrom, dtTo, strEmpID, Function(intLeaveId) intLeaveId <> 1006 AndAlso OfType(intLeaveId, Cond2), True)
    End Function

    ''' <summary>On duty summary (caller 9 YEARLYMATRIX, table Emp_Leave): the approved on-duty days (leave 1006) of each employee in each month of the period.</summary>
    Public Function sp_OD_Leave_Summary(ByVal strConstring As String, ByVal strEmpID As String, ByVal dtFrom As Date, ByVal dtTo As Date, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Return LeaveMonths(strConstring, dtFrom, dtTo, strEmpID, Function(intLeaveId) intLeaveId = 1006, False)
    End Function

    ''' <summary>
    ''' The approved days of leave of the types blnType keeps, per employee, type (in order of name)
    ''' and month of the period (LeaveRow: year, Month, MonthName, taken); with blnBalance the balance
    ''' at the period's end (opening less the year's days to the period's end and encashed).
    ''' </summary>
    Private Function LeaveMonths(ByVal strConstring As String, ByVal dtFrom As Date, ByVal dtTo As Date, ByVal strEmpID As String, ByVal blnType As Func(Of Integer, Boolean), ByVal blnBalance As Boolean) As DataSet
        Dim dtYear As New Date(dtFrom.Year, 1, 1)
        Dim data() As DataTable = LeaveData(strConstring, strEmpID, dtFrom.Year)
        Dim dt As DataTable = Nothing
        For Each rowEmp As DataRow In data(0).Rows
            Dim lstLeaves As List(Of DataRow) = data(1).Select("employee_id=" & CInt(rowEmp("employee_id"))).Where(Function(r) Approved(r) AndAlso blnType(CInt(r("leave_id")))).ToList
            For Each intLeaveId As Integer In LeaveTypes(data, rowEmp, Function(r) True).Concat(lstLeaves.Select(Function(r) CInt(r("leave_id")))).Distinct
                Dim lstType As List(Of DataRow) = lstLeaves.Where(Function(r) CInt(r("leave_id")) = intLeaveId).ToList
                Dim dtMonth As New Date(dtFrom.Year, dtFrom.Month, 1)
                While dtMonth <= dtTo.Date
                    Dim dtStart As Date = If(dtMonth > dtFrom.Date, dtMonth, dtFrom.Date), dtEnd As Date = If(dtMonth.AddMonths(1).AddDays(-1) < dtTo.Date, dtMonth.AddMonths(1).AddDays(-1), dtTo.Date)
                    Dim intTaken As Integer = lstType.Sum(Function(r) LeaveDays(r, dtStart, dtEnd))
                    If intTaken > 0 Then
                        Dim row As DataRow = LeaveRow(dt, data, rowEmp, intLeaveId, dtStart.Year)
                        row("Month") = dtStart.Month
                        row("MonthName") = dtStart.ToString("MMMM", CultureInfo.InvariantCulture)
                        row("taken") = intTaken
                        If blnBalance Then
                            row("balance") = CDec(row("opening")) - lstType.Sum(Function(r) LeaveDays(r, dtYear, dtTo)) - CDec(row("Leave EnCash"))
                        Else
                            row("leave_type") = "On Duty"
                        End If
                    End If
                    dtMonth = dtMonth.AddMonths(1)
                End While
            Next
        Next
        Return LeaveSet(dt, data)
    End Function
#End Region

#Region "Salary and pay slip"
    ''' <summary>
    ''' The employees of strEmpID (with the allowances x of emp_allowance_tra when blnAllowances) and
    ''' their attendance w of the month intYear-intMonth (emp_working_tra; none: 0 days) in the columns
    ''' of Salary_Report, month_date the month's first day; with the allowances alw_id, alw_name
    ''' (emp_common_master), alw_nature (E earning, D deduction; nature_id 1, 2), rate and paid (an
    ''' earning's rate for the days attended out of the days of the month, a deduction's in full; the
    ''' rate with blnRate), of nature strNature (both when empty).
    ''' </summary>
    Private Function SalaryRows(ByVal strConstring As String, ByVal strTable As String, ByVal intYear As Integer, ByVal intMonth As Integer, ByVal strEmpID As String, ByVal blnAllowances As Boolean, Optional ByVal strNature As String = "", Optional ByVal blnRate As Boolean = False) As DataTable
        Dim values As New List(Of Object)
        Dim strCols As String = "", strFrom As String = EmpFrom()
        If blnAllowances Then
            strCols = ",x.alw_id,m.name as alw_name,x.alw_nature,iif(x.alw_nature='E',1,2) as nature_id,x.rate," & If(blnRate, "x.rate", "iif(x.alw_nature='E',round(x.rate*iif(isnull(w.tot_att_days),0,w.tot_att_days)/?,2),x.rate)") & " as paid"
            If Not blnRate Then values.Add(Date.DaysInMonth(intYear, intMonth))
            strFrom = "(" & EmpFrom("emp_allowance_tra x", "x.employee_id=a.employee_id") & ") left join emp_common_master m on m.id=x.alw_id"
        End If
        values.Add(New Date(intYear, intMonth, 1))
        Dim dt As DataTable = JetTable(strConstring, strTable, "select " & SAL_HEAD & ",iif(isnull(w.tot_present),0,w.tot_present) as tot_present,iif(isnull(w.tot_absent),0,w.tot_absent) as tot_absent,iif(isnull(w.tot_leave),0,w.tot_leave) as tot_leave," &
            "iif(isnull(w.tot_holiday),0,w.tot_holiday) as tot_holiday,iif(isnull(w.tot_weeklyoff),0,w.tot_weeklyoff) as tot_weeklyoff,iif(isnull(w.total_od),0,w.total_od) as total_od,iif(isnull(w.tot_att_days),0,w.tot_att_days) as tot_att_days" & strCols &
            " from (" & strFrom & ") left join (select * from emp_working_tra where month_date=?) w on w.employee_id=a.employee_id where " & EmpIn("a.employee_id", strEmpID) & If(blnAllowances, AndIs("x.alw_nature", strNature, values), "") &
            " order by " & ROW_NUM & If(blnAllowances, ",iif(x.alw_nature='E',1,2),x.alw_id", ""), values.ToArray)
        dt.Columns.Add("month_date", GetType(Date))
        For Each row As DataRow In dt.Rows
            row("month_date") = New Date(intYear, intMonth, 1)
        Next
        Return dt
    End Function

    ''' <summary>
    ''' Salary summary (caller 5 SUMMARY, table Salary_Report): for each employee of strEmpID the
    ''' month's attendance and three rows of pay (alw_name, paid; nature_id 1 to 3): the earnings paid
    ''' for the days attended, the deductions in full and the net pay.
    ''' </summary>
    Public Function MySP_SalarySummary(ByVal strConstring As String, ByVal intYear As Integer, ByVal intMonth As Integer, ByVal strEmpID As String, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Dim dtPay As DataTable = SalaryRows(strConstring, "Pay", intYear, intMonth, strEmpID, True)
        Dim dt As DataTable = AddColumns(SalaryRows(strConstring, "Salary_Report", intYear, intMonth, strEmpID, False), "nature_id", GetType(Integer), "alw_name", GetType(String), "paid", GetType(Decimal))
        For Each row As DataRow In dt.Select()
            Dim aryPay() As DataRow = dtPay.Select("employee_id=" & CInt(row("employee_id")))
            Dim paid As Func(Of String, Decimal) = Function(strNature) aryPay.Where(Function(r) r("alw_nature").ToString = strNature AndAlso Not IsDBNull(r("paid"))).Sum(Function(r) CDec(r("paid")))
            Dim aryLines() As Object = {"Earnings", paid("E"), "Deductions", paid("D"), "Net Pay", paid("E") - paid("D")}
            For i As Integer = 0 To 2
                Dim rowOut As DataRow = dt.Rows.Add(row.ItemArray)
                rowOut("nature_id") = i + 1
                rowOut("alw_name") = aryLines(2 * i)
                rowOut("paid") = aryLines(2 * i + 1)
            Next
            dt.Rows.Remove(row)
        Next
        Return InSet(dt)
    End Function

    ''' <summary>Salary paid matrix (caller 5 PAIDMATRIX, table Salary_Report): each earning and deduction of the employees of strEmpID with the month's amount (paid).</summary>
    Public Function MySP_SalaryPaidMatrix(ByVal strConstring As String, ByVal intYear As Integer, ByVal intMonth As Integer, ByVal strEmpID As String, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Return InSet(SalaryRows(strConstring, "Salary_Report", intYear, intMonth, strEmpID, True))
    End Function

    ''' <summary>Salary rate matrix (caller 5 RATEMATRIX, table Salary_Report): each earning and deduction of the employees of strEmpID with its monthly rate (paid).</summary>
    Public Function MySP_SalaryRateMatrix(ByVal strConstring As String, ByVal intYear As Integer, ByVal intMonth As Integer, ByVal strEmpID As String, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Return InSet(SalaryRows(strConstring, "Salary_Report", intYear, intMonth, strEmpID, True, "", True))
    End Function

    ''' <summary>
    ''' Pay Slip (caller 4) of the month intYear-intMonth: each employee of strEmpID with the
    ''' particulars the slip prints (Emp_info_PaySlip), the days attended (days, of emp_working_tra),
    ''' the sums of the earnings' rates (alw_rate) and of the deductions (ded_rate, ded_amt) and the net
    ''' pay (paid: the earnings for the days attended less the deductions); the attendance lines
    ''' (Emp_att_summary: working, on duty, holidays, weekly off, leave, absent, total), the earnings
    ''' (Emp_Earning) and the deductions (Emp_Deduction) of the employees with an attendance of the month.
    ''' </summary>
    Public Function MySP_PaySlip(ByVal strConstring As String, ByVal strEmpID As String, ByVal intYear As Integer, ByVal intMonth As Integer, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Dim dtMonth As New Date(intYear, intMonth, 1)
        Dim dtInfo As DataTable = JetTable(strConstring, "Emp_info_PaySlip", "select " & EMP_INFO & ",iif(isnull(w.tot_att_days),0,w.tot_att_days) as days from (" & EmpFrom() & ") left join (select employee_id,tot_att_days from emp_working_tra where month_date=?) w on w.employee_id=a.employee_id where " &
            EmpIn("a.employee_id", strEmpID) & " order by " & ROW_NUM, dtMonth)
        Dim dtPay As DataTable = SalaryRows(strConstring, "Pay", intYear, intMonth, strEmpID, True)
        AddColumns(dtInfo, "month_days", GetType(Integer), "alw_rate", GetType(Decimal), "ded_rate", GetType(Decimal), "ded_amt", GetType(Decimal), "paid", GetType(Decimal))
        For Each row As DataRow In dtInfo.Rows
            Dim aryPay() As DataRow = dtPay.Select("employee_id=" & CInt(row("employee_id")))
            Dim sum As Func(Of String, String, Decimal) = Function(strNature, strCol) aryPay.Where(Function(r) r("alw_nature").ToString = strNature AndAlso Not IsDBNull(r(strCol))).Sum(Function(r) CDec(r(strCol)))
            row("month_days") = Date.DaysInMonth(intYear, intMonth)
            row("alw_rate") = sum("E", "rate")
            row("ded_rate") = sum("D", "rate")
            row("ded_amt") = sum("D", "rate")
            row("paid") = sum("E", "paid") - sum("D", "rate")
        Next
        Dim aryLines(,) As String = {{"tot_present", "Working"}, {"total_od", "On Duty"}, {"tot_holiday", "Holidays"}, {"tot_weeklyoff", "Weekly Off"}, {"tot_leave", "Leave"}, {"tot_absent", "Absent"}, {"tot_att_days", "Total Attendance"}}
        Dim lstSql As New List(Of String), values As New List(Of Object)
        For i As Integer = 0 To aryLines.GetUpperBound(0)
            lstSql.Add("select month_date,employee_id," & aryLines(i, 0) & " as days,'" & aryLines(i, 1) & "' as day_status," & (i + 1) & " as sno from emp_working_tra where " & EmpIn("employee_id", strEmpID) & " and year(month_date)=? and month(month_date)=?")
            values.Add(intYear)
            values.Add(intMonth)
        Next
        Dim dtSummary As DataTable = JetTable(strConstring, "Emp_att_summary", String.Join(" union ", lstSql) & " order by employee_id,sno", values.ToArray)
        Dim dtWorking As DataTable = JetTable(strConstring, "Working", "select employee_id from emp_working_tra where month_date=?", dtMonth)
        Dim paySlip As Func(Of String, DataTable) = Function(strNature)
                                                         Dim dt As DataTable = dtPay.Clone
                                                         dt.TableName = If(strNature = "E", "Emp_Earning", "Emp_Deduction")
                                                         For Each r As DataRow In dtPay.Select("alw_nature='" & strNature & "'")
                                                             If dtWorking.Select("employee_id=" & CInt(r("employee_id"))).Length > 0 Then dt.ImportRow(r)
                                                         Next
                                                         Return dt
                                                     End Function
        Return InSet(dtInfo, dtSummary, paySlip("E"), paySlip("D"))
    End Function
#End Region

#Region "Employee lists"
    ''' <summary>
    ''' Employee information list (caller 7, table Salary_Report): for each employee of strEmpID and
    ''' each field of Cond1 ("[Branch],[Grade],..." in the names of View_Employees), in that order
    ''' (sno), one row with the field's name and value (Field_Name, Field_Value), and the employee's
    ''' code, branch, department, designation and machine number (VBranch ...); empty fields are left out.
    ''' </summary>
    Public Function MySP_EmployeeInfoList(ByVal strConstring As String, ByVal strEmpID As String, ByVal Cond1 As String, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Dim dtEmp As DataTable = JetTable(strConstring, "Employees", "select a.employee_id,trim(a.employee_code) as [Employee Code]," & EMP_NAME & " as [Employee Name],trim(a.father_fname & ' ' & a.father_lname) as [Father Name],b.name as Branch,c.name as Department,d.name as Designation," &
            "(select first(name) from category_master_tra where id=a.category_id) as Category,a.birth_date as [Birth Date],a.join_date as [Joining Date],a.gender as [EMP Gender],a.employment_type as [Employment Type],g.name as Grade,a.card_no as [Card No]," &
            "trim(a.monther_fname & ' ' & a.monther_lname) as [Mother Name],trim(a.res_address1 & ' ' & a.res_address2) as [Residencial Address],trim(a.per_address1 & ' ' & a.per_address2) as [Permanent Address],a.res_phone_no as [Phone No],a.res_mobile_no as [Mobile No]," &
            "a.email as [Email ID],a.extension_no as [Extension No],a.marital_status as [Marital Status],bg.name as [Blood Group],a.machine_no as [Machine No],a.bank_account as [Bank A/C No],a.bank_name as [Bank Name],a.bank_branch_name as [Branch Name]," &
            "a.code_ifsc as [IFSC Code],a.Emergency_No as [Emergency No],trim(a.spouse_fname & ' ' & a.spouse_Lname) as [Spouse Name],s.name as [Shift Name] from ((" & EmpFrom() & ") left join emp_common_master bg on bg.id=a.bloodgroup) left join shift_master s on s.id=a.shift_id" &
            " where " & EmpIn("a.employee_id", strEmpID) & " order by " & ROW_NUM)
        Dim dt As DataTable = AddColumns(New DataTable("Salary_Report"), "sno", GetType(Integer), "Field_Name", GetType(String), "Field_Value", GetType(String), "employee_id", GetType(Integer), "Employee Code", GetType(String),
                                         "VBranch", GetType(String), "VDepartment", GetType(String), "VDesignation", GetType(String), "VMachine No", GetType(String))
        Dim aryFields() As String = Array.ConvertAll(Cond1.Split(","c), Function(s) s.Trim.Trim("["c, "]"c))
        For Each row As DataRow In dtEmp.Rows
            For i As Integer = 0 To aryFields.Length - 1
                If Not dtEmp.Columns.Contains(aryFields(i)) OrElse IsDBNull(row(aryFields(i))) Then Continue For
                dt.Rows.Add(i + 1, aryFields(i), row(aryFields(i)).ToString, row("employee_id"), row("Employee Code"), row("Branch"), row("Department"), row("Designation"), row("Machine No"))
            Next
        Next
        Return InSet(dt)
    End Function

    ''' <summary>
    ''' Working / left employees (caller 26, table Emp_Info_PaySlip): of the employees of strEmpID,
    ''' those who had left by the end of the period (Cond1 LEFT), or else those working in it: joined
    ''' by its end and not left before its start (a leaving date before 1900-01-02 is none); by
    ''' department.
    ''' </summary>
    Public Function sp_Emp_Working_Left(ByVal strConstring As String, ByVal Cond1 As String, ByVal strEmpID As String, ByVal dtFrom As Date, ByVal dtTo As Date, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Dim strWhere As String = " and (a.join_date is null or a.join_date<?) and (a.left_date is null or a.left_date<#01/02/1900# or a.left_date>=?)"
        Dim values() As Object = {Until(dtTo), dtFrom.Date}
        If Cond1 = "LEFT" Then
            strWhere = " and a.left_date>=#01/02/1900# and a.left_date<?"
            values = {Until(dtTo)}
        End If
        Return InSet(JetTable(strConstring, "Emp_Info_PaySlip", "select " & EMP_INFO & " from " & EmpFrom() & " where " & EmpIn("a.employee_id", strEmpID) & strWhere & " order by c.name," & ROW_NUM, values))
    End Function

    ''' <summary>
    ''' Employee count (caller 27, table Emp_Info_PaySlip): the employees of strEmpID who have not left
    ''' (a leaving date before 1900-01-02 is none), counted (sno) by Cond1: COMPANY ([Company Name]),
    ''' BRANCH (Location), DESIGNATION, GRADE, CATEGORY ([Emp Group]), else DEPARTMENT; Permanent and
    ''' Probation count those of that employment type.
    ''' </summary>
    Public Function sp_Employee_Count(ByVal strConstring As String, ByVal Cond1 As String, ByVal strEmpID As String, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Dim strGroup As String = "c.name", strCol As String = "Department"
        Select Case Cond1
            Case "COMPANY" : strGroup = "f.company_nm" : strCol = "[Company Name]"
            Case "BRANCH" : strGroup = "b.name" : strCol = "Location"
            Case "DESIGNATION" : strGroup = "d.name" : strCol = "Designation"
            Case "GRADE" : strGroup = "g.name" : strCol = "Grade"
            Case "CATEGORY" : strGroup = "cg.name" : strCol = "[Emp Group]"
        End Select
        Return InSet(JetTable(strConstring, "Emp_Info_PaySlip", "select " & strGroup & " as " & strCol & ",count(*) as sno,sum(iif(a.employment_type='Permanent',1,0)) as Permanent,sum(iif(a.employment_type='Probation',1,0)) as Probation from (" & EmpFrom() &
            ") left join (select distinct id,name from category_master_tra) cg on cg.id=a.category_id where " & EmpIn("a.employee_id", strEmpID) & " and (a.left_date is null or a.left_date<#01/02/1900#) group by " & strGroup & " order by " & strGroup))
    End Function

    ''' <summary>Joined / left employees (caller 24, table Emp_Info_PaySlip): the employees of strEmpID whose joining (Cond1 JOIN_DATE) or leaving date (LEFT_DATE) falls in the period.</summary>
    Public Function sp_Employees_Left_Join(ByVal strConstring As String, ByVal Cond1 As String, ByVal strEmpID As String, ByVal dtFrom As Date, ByVal dtTo As Date, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Dim strCol As String = If(Cond1 = "JOIN_DATE", "a.join_date", "a.left_date")
        Return InSet(JetTable(strConstring, "Emp_Info_PaySlip", "select " & EMP_INFO & " from " & EmpFrom() & " where " & EmpIn("a.employee_id", strEmpID) & " and " & strCol & ">=? and " & strCol & "<? order by " & ROW_NUM, dtFrom.Date, Until(dtTo)))
    End Function
#End Region

#Region "Memo and continuous reports"
    ''' <summary>
    ''' The processed days of the period of the employees of strEmpID narrowed by strWhere (over t),
    ''' in the columns of Template, each its own run (late_from the day, Total_Days 1); with the
    ''' template intTemplate of tbl_TemplateConfig when given (name its Process_tag, template_details
    ''' its text).
    ''' </summary>
    Private Function TemplateDays(ByVal strConstring As String, ByVal strEmpID As String, ByVal dtFrom As Date, ByVal dtTo As Date, ByVal strWhere As String, Optional ByVal intTemplate As Integer? = Nothing) As DataTable
        Dim dt As DataTable = JetTable(strConstring, "Template", "select " & TEMPLATE_HEAD & ",t.att_month,t.day_status,t.shift_late_minute,t.early_dep_minute,t.work_status as remarks from " & EmpFrom("emp_attendance_tra t", "t.emp_id=a.employee_id") &
            " where " & EmpIn("t.emp_id", strEmpID) & " and t.att_month>=? and t.att_month<?" & strWhere & " order by " & ROW_NUM & ",t.att_month", dtFrom.Date, Until(dtTo))
        AddColumns(dt, "late_from", GetType(Date), "Total_Days", GetType(Integer), "name", GetType(String), "template_details", GetType(String))
        Dim dtTemplate As DataTable = Nothing
        If intTemplate.HasValue Then dtTemplate = JetTable(strConstring, "tbl_TemplateConfig", "select Process_tag,template_details from tbl_TemplateConfig where id=?", intTemplate.Value)
        For Each row As DataRow In dt.Rows
            row("late_from") = row("att_month")
            row("Total_Days") = 1
            If dtTemplate Is Nothing OrElse dtTemplate.Rows.Count = 0 Then Continue For
            row("name") = dtTemplate.Rows(0)("Process_tag")
            row("template_details") = dtTemplate.Rows(0)("template_details")
        Next
        Return dt
    End Function

    ''' <summary>The rows of dt by employee, in their order.</summary>
    Private Function ByEmployee(ByVal dt As DataTable) As List(Of List(Of DataRow))
        Return dt.Rows.Cast(Of DataRow).GroupBy(Function(row) CInt(row("employee_id"))).Select(Function(g) g.ToList).ToList
    End Function

    ''' <summary>The runs of each employee's days in a row (in the order of dtDays) that blnHit keeps, of intLength days or more.</summary>
    Private Function Runs(ByVal dtDays As DataTable, ByVal blnHit As Func(Of DataRow, Boolean), ByVal intLength As Integer) As List(Of List(Of DataRow))
        Dim lstRuns As New List(Of List(Of DataRow))
        For Each lstDays As List(Of DataRow) In ByEmployee(dtDays)
            Dim lstRun As New List(Of DataRow)
            For Each row As DataRow In lstDays.Concat({Nothing})
                If row IsNot Nothing AndAlso blnHit(row) Then
                    lstRun.Add(row)
                    Continue For
                End If
                If lstRun.Count > 0 AndAlso lstRun.Count >= intLength Then lstRuns.Add(lstRun)
                lstRun = New List(Of DataRow)
            Next
        Next
        Return lstRuns
    End Function

    ''' <summary>
    ''' Adds to dt one row of the first of the days lstDays for the run, or each day's (blnEachDay),
    ''' with the run's first day (late_from) and length (Total_Days); a run's row has its minutes
    ''' late summed, the template text only with blnText.
    ''' </summary>
    Private Sub AddRun(ByVal dt As DataTable, ByVal lstDays As List(Of DataRow), ByVal blnEachDay As Boolean, ByVal blnText As Boolean)
        For Each row As DataRow In If(blnEachDay, lstDays, lstDays.Take(1))
            Dim rowOut As DataRow = dt.Rows.Add(row.ItemArray)
            rowOut("late_from") = lstDays(0)("att_month")
            rowOut("Total_Days") = lstDays.Count
            If Not blnEachDay Then rowOut("shift_late_minute") = lstDays.Sum(Function(r) Minutes(r("shift_late_minute")))
            If Not blnText Then rowOut("template_details") = DBNull.Value
        Next
    End Sub

    ''' <summary>
    ''' Memo reports (callers 12, 13, 14, table Template): the days of the period on which an employee
    ''' of strEmpID came late or left early: caller 12 one memo a day with the text of template Cond2
    ''' (tbl_TemplateConfig), 13 the same days without it, 14 one row an employee with the number of
    ''' such days (Total_Days), the first (late_from) and the minutes late and early.
    ''' </summary>
    Public Function sp_memo(ByVal strConstring As String, ByVal strEmpID As String, ByVal Cond2 As Integer, ByVal dtFrom As Date, ByVal dtTo As Date, ByVal intCaller As Integer, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Dim dtDays As DataTable = TemplateDays(strConstring, strEmpID, dtFrom, dtTo, " and (t.shift_late_minute>0 or t.early_dep_minute>0)", Cond2)
        If intCaller <> 14 Then
            If intCaller <> 12 Then dtDays.Columns.Remove("template_details")
            Return InSet(dtDays)
        End If
        Dim dt As DataTable = dtDays.Clone
        For Each lstDays As List(Of DataRow) In ByEmployee(dtDays)
            Dim rowOut As DataRow = dt.Rows.Add(lstDays(0).ItemArray)
            rowOut("att_month") = DBNull.Value
            rowOut("Total_Days") = lstDays.Count
            rowOut("shift_late_minute") = lstDays.Sum(Function(r) Minutes(r("shift_late_minute")))
            rowOut("early_dep_minute") = lstDays.Sum(Function(r) Minutes(r("early_dep_minute")))
            rowOut("remarks") = lstDays.Max(Function(r) r("remarks").ToString)
            rowOut("template_details") = DBNull.Value
        Next
        Return InSet(dt)
    End Function

    ''' <summary>
    ''' Continuous memo reports (callers 15, 16, 17, table Template): the runs of Cond5 working days
    ''' or more in a row on which an employee of strEmpID came late (weekly offs and holidays neither
    ''' break nor lengthen a run): caller 15 one memo a run with the text of template Cond2, 16 one row
    ''' a day of each run with the text, 17 one row a run without it.
    ''' </summary>
    Public Function sp_memoCon(ByVal strConstring As String, ByVal strEmpID As String, ByVal Cond2 As Integer, ByVal dtFrom As Date, ByVal dtTo As Date, ByVal intCaller As Integer, ByVal Cond5 As Integer, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Dim dtDays As DataTable = TemplateDays(strConstring, strEmpID, dtFrom, dtTo, " and t.day_status not in ('WO','H')", Cond2)
        Dim dt As DataTable = dtDays.Clone
        For Each lstRun As List(Of DataRow) In Runs(dtDays, Function(row) Minutes(row("shift_late_minute")) > 0, Cond5)
            AddRun(dt, lstRun, intCaller = 16, intCaller <> 17)
        Next
        dt.Columns.Remove("early_dep_minute")
        Return InSet(dt)
    End Function

    ''' <summary>
    ''' Continuous reports (callers 18, 19, 20, table Template): the runs of Cond2 working days or more
    ''' in a row on which an employee of strEmpID came late (18), was absent (19) or left early (20);
    ''' weekly offs and holidays neither break nor lengthen a run. One row a day of each run, with the
    ''' run's first day (late_from) and length (Total_Days).
    ''' </summary>
    Public Function Sp_ConReport(ByVal strConstring As String, ByVal strEmpID As String, ByVal dtFrom As Date, ByVal dtTo As Date, ByVal intCaller As Integer, ByVal Cond2 As Integer, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Dim dtDays As DataTable = TemplateDays(strConstring, strEmpID, dtFrom, dtTo, " and t.day_status not in ('WO','H')")
        Dim blnHit As Func(Of DataRow, Boolean) = Function(row) If(intCaller = 18, Minutes(row("shift_late_minute")) > 0, If(intCaller = 19, row("day_status").ToString = "A", Minutes(row("early_dep_minute")) > 0))
        Dim dt As DataTable = dtDays.Clone
        For Each lstRun As List(Of DataRow) In Runs(dtDays, blnHit, Cond2)
            AddRun(dt, lstRun, True, False)
        Next
        Return InSet(dt)
    End Function
#End Region

#Region "Masters"
    ''' <summary>
    ''' Master list (caller 11, table Master) of the master types kept in emp_common_master
    ''' (DEPARTMENT, DESIGNATION, GRADE, LEAVETYPE, ...): the masters of tag Cond1 by name.
    ''' </summary>
    Public Function sp_Get_Master(ByVal strConstring As String, ByVal Cond1 As String, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Return InSet(JetTable(strConstring, "Master", "select iif(isnull(id),0,id) as id,iif(isnull(name),'',name) as name,iif(isnull(disp_name),'',disp_name) as disp_name,iif(isnull(remarks),'',remarks) as remarks from emp_common_master where tag_type=? order by name", Cond1))
    End Function
#End Region

End Module
