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
    Private Const SAL_HEAD As String = "a.employee_id,trim(a.employee_code) as employee_code,trim(a.employee_code) as [Employee Code]," & EMP_NAME & " as [Employee Name],b.name as Branch,c.name as Department,d.name as Designation,a.machine_no as [Machine No],a.card_no,trim(a.father_fname & ' ' & a.father_lname) as father_name,f.company_nm as [Company Name]," & COMP_ADDRESS & " as Comp_Address," & ROW_NUM & " as row_num"
    ''' <summary>The employee columns of Emp_Info_PaySlip.</summary>
    Private Const EMP_INFO As String = "a.employee_id,trim(a.employee_code) as Employee_Code,a.card_no as [Card No]," & EMP_NAME & " as [Employee Name],trim(a.father_fname & ' ' & a.father_lname) as [Father Name],b.name as Location,c.name as Department,d.name as Designation,format(a.join_date,'dd/mm/yyyy') as [Joining Date],a.bank_account,trim(a.res_address1 & ' ' & a.res_address2) as Address,a.res_mobile_no as [Mobile No],a.birth_date as dob,a.email,a.comp_id as Comp_ID,f.company_nm as [Company Name]," & COMP_ADDRESS & " as Comp_Address,format(a.left_date,'dd/mm/yyyy') as [Left Date],a.gender,format(a.confirm_date,'dd/mm/yyyy') as [Confirm Date],format(a.retire_date,'dd/mm/yyyy') as [Retire Date],a.employment_type as [Employeement Type],a.birth_Place as Birth_Place,trim(a.per_address1 & ' ' & a.per_address2) as [Permanent Address],trim(a.monther_fname & ' ' & a.monther_lname) as [Mother Name],(select first(name) from category_master_tra where id=a.category_id) as [Emp Group],g.name as Grade,iif(isnull(a.confirm_date),0,1) as Permanent,iif(isnull(a.confirm_date),1,0) as Probation," & ROW_NUM & " as row_num"
    ''' <summary>The employee columns of Emp_Leave.</summary>
    Private Const LEAVE_HEAD As String = "a.employee_id,trim(a.employee_code) as [Employee Code]," & EMP_NAME & " as [Employee Name],b.name as Branch,c.name as Department,d.name as Designation,a.machine_no as [Machine No],f.company_nm as [Company Name]," & COMP_ADDRESS & " as Comp_Address," & ROW_NUM & " as row_num"
    ''' <summary>The employee columns of Template.</summary>
    Private Const TEMPLATE_HEAD As String = "a.employee_id,trim(a.employee_code) as employee_code," & EMP_NAME & " as employee_name,b.name as Branch,c.name as Department,d.name as Designation,a.machine_no as Machine_No,f.company_nm as Company,a.card_no,trim(a.father_fname & ' ' & a.father_lname) as father_name," & ROW_NUM & " as row_num"
    ''' <summary>Days of approved leave between l.leave_from and l.leave_till.</summary>
    Private Const LEAVE_DAYS As String = "(datediff('d',l.leave_from,l.leave_till)+1)"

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
        Dim strList As String = Convert.ToString(strEmpID).Trim.TrimEnd(","c)
        Dim strIds As String = IdList(strList)
        If strIds <> "" Then Return strCol & " in (" & strIds & ")"
        Return strCol & " in (select employee_id from [" & strList & "])"
    End Function

    ''' <summary>strList as a list of integers, or "" when it is not one.</summary>
    Private Function IdList(ByVal strList As String) As String
        Dim aryIds() As String = Convert.ToString(strList).Split(","c)
        Dim intId As Integer
        If Convert.ToString(strList).Trim = "" OrElse Not Array.TrueForAll(aryIds, Function(s) Integer.TryParse(s.Trim, intId)) Then Return ""
        Return String.Join(",", Array.ConvertAll(aryIds, Function(s) CInt(s.Trim).ToString))
    End Function

    ''' <summary>" and strCol=?" with strValue added to values, or "" when strValue is empty or ALL.</summary>
    Private Function AndIs(ByVal strCol As String, ByVal strValue As String, ByVal values As List(Of Object)) As String
        If Convert.ToString(strValue).Trim = "" OrElse strValue.Trim.ToUpper = "ALL" Then Return ""
        values.Add(strValue)
        Return " and " & strCol & "=?"
    End Function

    ''' <summary>" and strCol in (ids)" for a list of ids in strIds, or "" when it is empty, 0 or ALL.</summary>
    Private Function AndIn(ByVal strCol As String, ByVal strIds As String) As String
        Dim strList As String = IdList(Convert.ToString(strIds).Trim.TrimEnd(","c))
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
        If Not Convert.ToString(strCond5).Trim.ToUpper.StartsWith("F") Then Return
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
    ''' row from the old code Dev_PrvsCode to the new one. True when the device row was changed.
    ''' </summary>
    Public Function sp_Update_Device_info(ByVal strConstring As String, ByVal Device As DataSet, Optional ByVal strDbType As String = "ACCESS") As Boolean
        Dim row As DataRow = Device.Tables("Device").Rows(0)
        Dim intRows As Integer
        Using cn As New OleDbConnection(strConstring)
            cn.Open()
            Using tran As OleDbTransaction = cn.BeginTransaction()
                Using cmd As New OleDbCommand("update Device_info set Dev_Code=?,Dev_Name=?,Dev_SortName=?,Dev_Location=?,Dev_Direction=?,Dev_ConType=?,Dev_Type=?,Dev_Ip=?,Dev_PortNum=?,Dev_BaudRate=?,Dev_Pwd=?,Dev_ComPort=?,Dev_WorkingStat=?,Product=?,server_ip=?,UniqueId=?,dev_sno=?,dev_for=? where Dev_Id=?", cn, tran)
                    For Each strCol As String In New String() {"Dev_Code", "Dev_Name", "Dev_SortName", "Dev_Location", "Dev_Direction", "Dev_ConType", "Dev_Type", "Dev_Ip", "Dev_PortNum", "Dev_BaudRate", "Dev_Pwd", "Dev_ComPort", "Dev_WorkingStat", "Product", "server_ip", "UniqueId", "dev_sno", "dev_for", "Dev_Id"}
                        cmd.Parameters.AddWithValue("@" & strCol, row(strCol))
                    Next
                    intRows = cmd.ExecuteNonQuery()
                End Using
                Using cmd As New OleDbCommand("update tbl_fkdevice_status set device_id=?,device_name=?,device_info=?,dev_sno=? where device_id=?", cn, tran)
                    For Each strCol As String In New String() {"Dev_Code", "Dev_Name", "Product", "dev_sno", "Dev_PrvsCode"}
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
    ''' Employees with a backup to restore: face backups for strTag "restoreface", fingerprint backups
    ''' otherwise; of device deviceID, or of every device when deviceID is empty.
    ''' </summary>
    Public Function sp_GetEmployee4Restore(ByVal strConstring As String, ByVal deviceID As String, ByVal strTag As String, Optional ByVal strDbType As String = "ACCESS") As DataTable
        Dim strBackup As String
        If strTag.ToUpper = "RESTOREFACE" Then
            strBackup = "select Card_No from tbl_FaceBackup where Dev_Id=? or ?=''"
        Else
            strBackup = "select Enroll_No from Mst_DevBackup where Device_Id=? or ?=''"
        End If
        Dim dt As New DataTable
        Using da As New OleDbDataAdapter("select 0 as chk,trim(a.employee_code) as employee_code,a.card_no,trim(a.employee_fname & ' ' & iif(isnull(a.employee_lname),'',a.employee_lname)) as name,iif(isnull(b.name),'',b.name) as location,iif(isnull(a.dev_admin),'USER',a.dev_admin) as dev_admin,iif(isnumeric(trim(a.employee_code))=True, right(String(49,'0') + a.employee_code,49),trim(a.employee_code)) as row_num from employees a left join branch_master b on a.branch_id=b.id where a.card_no in (" & strBackup & ") order by iif(isnumeric(trim(a.employee_code))=True, right(String(49,'0') + a.employee_code,49),trim(a.employee_code))", strConstring)
            da.SelectCommand.Parameters.AddWithValue("@dev1", deviceID)
            da.SelectCommand.Parameters.AddWithValue("@dev2", deviceID)
            da.Fill(dt)
        End Using
        Return dt
    End Function

    ''' <summary>Moves the door-reader rows of tmpDoorImport into the punch table, then empties it.</summary>
    Public Function sp_ImportUHF_Data(ByVal strConstring As String, Optional ByVal strDbType As String = "ACCESS") As Boolean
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
    ''' Present / On Duty / Absent reports (caller 1, table Present_Absent): for each employee of
    ''' strEmpID and each day from dtFrom to dtTo, PRESENT lists the days with punches (first punch
    ''' in_time, last out_time), ONDUTY the days of approved On Duty (leave 1006) and any other Cond1
    ''' the days without punches and without approved leave between the employee's joining and leaving.
    ''' </summary>
    Public Function MySP_PresentAbsent(ByVal strConstring As String, ByVal strEmpID As String, ByVal dtFrom As Date, ByVal dtTo As Date, ByVal Cond1 As String, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Dim intWorkId As Integer = If(Cond1.ToUpper = "PRESENT", 1005, If(Cond1.ToUpper = "ONDUTY", 1006, 1004))
        Dim dtEmp As DataTable = JetTable(strConstring, "Present_Absent", "select " & EMP_HEAD & ",a.join_date,a.left_date from " & EmpFrom() & " where " & EmpIn("a.employee_id", strEmpID) & " order by " & ROW_NUM)
        Dim dtPunch As DataTable = JetTable(strConstring, "Punch", "select Emp_id,datevalue(Att_PunchRecDate) as att_date,min(Att_PunchRecDate) as first_punch,max(Att_PunchRecDate) as last_punch,count(*) as punches from Tran_DeviceAttRec where " & EmpIn("Emp_id", strEmpID) & " and Att_PunchRecDate>=? and Att_PunchRecDate<? group by Emp_id,datevalue(Att_PunchRecDate)", dtFrom.Date, Until(dtTo))
        Dim dtLeave As DataTable = JetTable(strConstring, "Leave", "select employee_id,leave_id,leave_from,leave_till from emp_leave_entry where is_approved='A' and " & EmpIn("employee_id", strEmpID) & " and leave_from<? and leave_till>=?", Until(dtTo), dtFrom.Date)
        Dim dicPunch As New Dictionary(Of String, DataRow)
        For Each row As DataRow In dtPunch.Rows
            If Not IsDBNull(row("Emp_id")) Then dicPunch(row("Emp_id").ToString & "|" & CDate(row("att_date")).ToString("yyyyMMdd")) = row
        Next
        Dim dt As DataTable = AddColumns(dtEmp.Clone, "Punch_Date", GetType(Date), "att_punchrecdate", GetType(Date), "Sr_NO", GetType(Integer), "InOut", GetType(String), "remarks", GetType(String), "in_time", GetType(String), "out_time", GetType(String))
        For Each rowEmp As DataRow In dtEmp.Rows
            Dim intNo As Integer = 0
            Dim dtDay As Date = dtFrom.Date
            While dtDay <= dtTo.Date
                Dim rowPunch As DataRow = Nothing
                dicPunch.TryGetValue(rowEmp("employee_id").ToString & "|" & dtDay.ToString("yyyyMMdd"), rowPunch)
                Dim blnKeep As Boolean
                If intWorkId = 1005 Then
                    blnKeep = rowPunch IsNot Nothing
                ElseIf intWorkId = 1006 Then
                    blnKeep = OnLeave(dtLeave, rowEmp("employee_id"), dtDay, 1006)
                Else
                    blnKeep = rowPunch Is Nothing AndAlso Not OnLeave(dtLeave, rowEmp("employee_id"), dtDay, 0) AndAlso
                        (IsDBNull(rowEmp("join_date")) OrElse CDate(rowEmp("join_date")) <= dtDay) AndAlso (IsDBNull(rowEmp("left_date")) OrElse CDate(rowEmp("left_date")) >= dtDay)
                End If
                If blnKeep Then
                    intNo += 1
                    Dim rowOut As DataRow = dt.Rows.Add(rowEmp.ItemArray)
                    rowOut("Punch_Date") = dtDay
                    rowOut("Sr_NO") = intNo
                    rowOut("InOut") = If(intWorkId = 1005, "P", If(intWorkId = 1006, "OD", "A"))
                    rowOut("remarks") = If(intWorkId = 1005, "Present", If(intWorkId = 1006, "On Duty", "Absent"))
                    rowOut("out_time") = ""
                    If rowPunch IsNot Nothing Then
                        rowOut("att_punchrecdate") = rowPunch("first_punch")
                        rowOut("in_time") = CDate(rowPunch("first_punch")).ToString("HH:mm")
                        If CInt(rowPunch("punches")) > 1 Then rowOut("out_time") = CDate(rowPunch("last_punch")).ToString("HH:mm")
                    End If
                End If
                dtDay = dtDay.AddDays(1)
            End While
        Next
        Return InSet(dt)
    End Function

    ''' <summary>True when dtLeave holds an approved leave of the employee over dtDay (of leave intLeaveId, any when 0).</summary>
    Private Function OnLeave(ByVal dtLeave As DataTable, ByVal objEmpId As Object, ByVal dtDay As Date, ByVal intLeaveId As Integer) As Boolean
        For Each row As DataRow In dtLeave.Select("employee_id=" & CInt(objEmpId))
            If (intLeaveId = 0 OrElse CInt(row("leave_id")) = intLeaveId) AndAlso CDate(row("leave_from")) <= dtDay AndAlso CDate(row("leave_till")) >= dtDay Then Return True
        Next
        Return False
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
    ''' Attendance Report With Graph (caller 23, table DAILYPERFORMANCEGRAPH): for employee intEmpId
    ''' and each day of the period, the first and last punch and the hours between them (work_hours,
    ''' 0 on a day without two punches). Cond4 and Cond1 are the caller's layout.
    ''' </summary>
    Public Function SP_DailyAttendanceGraph(ByVal strConstring As String, ByVal intEmpId As Integer, ByVal Cond4 As String, ByVal dtFrom As Date, ByVal dtTo As Date, ByVal Cond1 As String, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Dim dtEmp As DataTable = JetTable(strConstring, "DAILYPERFORMANCEGRAPH", "select a.employee_id,trim(a.employee_code) as [Employee Code]," & EMP_NAME & " as [Employee Name],b.name as Branch,c.name as Department,d.name as Designation from " & EmpFrom() & " where a.employee_id=?", intEmpId)
        Dim dtPunch As DataTable = JetTable(strConstring, "Punch", "select datevalue(Att_PunchRecDate) as att_date,min(Att_PunchRecDate) as first_punch,max(Att_PunchRecDate) as last_punch,count(*) as punches from Tran_DeviceAttRec where Emp_id=? and Att_PunchRecDate>=? and Att_PunchRecDate<? group by datevalue(Att_PunchRecDate)", intEmpId, dtFrom.Date, Until(dtTo))
        Dim dt As DataTable = AddColumns(dtEmp.Clone, "Att_Date", GetType(Date), "day_name", GetType(String), "in_time", GetType(Date), "out_time", GetType(Date), "work_hours", GetType(Decimal))
        For Each rowEmp As DataRow In dtEmp.Rows
            Dim dtDay As Date = dtFrom.Date
            While dtDay <= dtTo.Date
                Dim rowOut As DataRow = dt.Rows.Add(rowEmp.ItemArray)
                rowOut("Att_Date") = dtDay
                rowOut("day_name") = dtDay.ToString("dddd", CultureInfo.InvariantCulture)
                rowOut("work_hours") = 0D
                For Each rowPunch As DataRow In dtPunch.Rows
                    If CDate(rowPunch("att_date")) <> dtDay Then Continue For
                    rowOut("in_time") = rowPunch("first_punch")
                    If CInt(rowPunch("punches")) > 1 Then
                        rowOut("out_time") = rowPunch("last_punch")
                        rowOut("work_hours") = Math.Round(CDec((CDate(rowPunch("last_punch")) - CDate(rowPunch("first_punch"))).TotalMinutes) / 60D, 2)
                    End If
                Next
                dtDay = dtDay.AddDays(1)
            End While
        Next
        Return InSet(dt)
    End Function
#End Region

#Region "Daily attendance, shift schedule, overtime"
    ''' <summary>
    ''' The processed attendance (emp_attendance_tra, written by attendance processing) of the
    ''' employees of strEmpID from dtFrom to dtTo, one row a day in the columns of Daily_Attendance,
    ''' with the temperatures of the day's first and last punch (Temp_in, Temp_out; Fahrenheit when
    ''' strCond5 is F). strWhere narrows the days (over t).
    ''' </summary>
    Private Function AttendanceRows(ByVal strConstring As String, ByVal strTable As String, ByVal strEmpID As String, ByVal dtFrom As Date, ByVal dtTo As Date, ByVal strCond5 As String, Optional ByVal strWhere As String = "") As DataTable
        Dim dt As DataTable = JetTable(strConstring, strTable, "select trim(a.employee_code) as [Employee Code]," & EMP_NAME & " as [Employee Name],b.name as Branch,c.name as Department,d.name as Designation,a.machine_no as [Machine No],t.att_month,t.emp_id,t.in_time,t.out_time,t.dev_id,t.shiftgroup_id,t.shift_id," &
            "t.tot_min,t.ot_minute,t.shift_late_minute,t.early_dep_minute,t.work_id,t.day_status,s.name as shift,t.shift_start,t.shift_end,t.work_status,sg.name as Shift_Group,t.card_number,t.att_month as Att_Date,t.remarks," & HhMm("t.tot_min") & " as tot_hrs," &
            "f.company_nm as [Company Name]," & COMP_ADDRESS & " as Comp_Address,(select first(r.temperature) from Tran_DeviceAttRec r where r.Card_Number=t.card_number and r.Att_PunchRecDate=t.in_time) as Temp_in," &
            "(select first(r.temperature) from Tran_DeviceAttRec r where r.Card_Number=t.card_number and r.Att_PunchRecDate=t.out_time) as Temp_out,a.gender as Gender," & ROW_NUM & " as row_num" &
            " from ((" & EmpFrom("emp_attendance_tra t", "t.emp_id=a.employee_id") & ") left join shift_master s on s.id=t.shift_id) left join emp_common_master sg on sg.id=t.shiftgroup_id" &
            " where " & EmpIn("t.emp_id", strEmpID) & " and t.att_month>=? and t.att_month<?" & strWhere & " order by " & ROW_NUM & ",t.att_month", dtFrom.Date, Until(dtTo))
        ToFahrenheit(dt, strCond5, "Temp_in", "Temp_out")
        Return dt
    End Function

    ''' <summary>
    ''' Daily Attendance reports (caller 3, table Daily_Attendance): the processed days of the
    ''' period. Cond4 is the layout (DETAIL, SUMMARY, CARDWISE, ...) and Cond1 to Cond3 its headings,
    ''' which the report applies; Cond5 F gives the temperatures in Fahrenheit.
    ''' </summary>
    Public Function MySP_DailyAttendance(ByVal strConstring As String, ByVal strEmpID As String, ByVal dtFrom As Date, ByVal dtTo As Date, ByVal Cond1 As String, ByVal Cond2 As String, ByVal Cond3 As String, ByVal Cond4 As String, ByVal strDbtype As String, Optional ByVal Cond5 As String = "") As DataSet
        Return InSet(AttendanceRows(strConstring, "Daily_Attendance", strEmpID, dtFrom, dtTo, Cond5))
    End Function

    ''' <summary>
    ''' I-Half / II-Half status (caller 3 HALFDAY, table Daily_Attendance): the processed days with the
    ''' status of each half of the shift, split at its middle (I_Half, II_Half): a present day is P in
    ''' the first half when its first punch is before the middle, in the second when its last punch is
    ''' after it, A otherwise; other days carry their status in both halves.
    ''' </summary>
    Public Function MySP_DailyAttendance_Session(ByVal strConstring As String, ByVal strEmpID As String, ByVal dtFrom As Date, ByVal dtTo As Date, ByVal Cond1 As String, ByVal Cond2 As String, ByVal Cond3 As String, ByVal Cond4 As String, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Dim dt As DataTable = AddColumns(AttendanceRows(strConstring, "Daily_Attendance", strEmpID, dtFrom, dtTo, ""), "I_Half", GetType(String), "II_Half", GetType(String))
        For Each row As DataRow In dt.Rows
            Dim strFirst As String = row("day_status").ToString, strSecond As String = strFirst
            If strFirst = "P" AndAlso Not IsDBNull(row("shift_start")) AndAlso Not IsDBNull(row("shift_end")) Then
                Dim dtStart As Date = CDate(row("shift_start"))
                Dim dtMiddle As Date = dtStart.AddTicks((CDate(row("shift_end")) - dtStart).Ticks \ 2)
                Dim dtIn As Date = CDate(row("in_time"))
                Dim dtOut As Date = If(IsDBNull(row("out_time")), dtIn, CDate(row("out_time")))
                strFirst = If(dtIn < dtMiddle, "P", "A")
                strSecond = If(dtOut > dtMiddle, "P", "A")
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
    ''' Over Time (callers 21, 22, table Salary_Report): the processed days with overtime, in minutes
    ''' (tot_minute, tot_hour) and hours (tot_ot, total_ot). Cond2 TOTAL_LOSS gives instead the Time
    ''' Loss report (table TimeLoss_Daily): the days of late arrival or early departure, with the
    ''' hours lost (total_loss), early (Early_hour), stayed after the shift (OverStay) and overtime
    ''' (ExcessHour).
    ''' </summary>
    Public Function MySP_OverTime_Register(ByVal strConstring As String, ByVal strEmpID As String, ByVal dtFrom As Date, ByVal dtTo As Date, ByVal Cond2 As String, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Dim strWhere As String = " where " & EmpIn("t.emp_id", strEmpID) & " and t.att_month>=? and t.att_month<?"
        If Cond2 = "TOTAL_LOSS" Then
            Return InSet(JetTable(strConstring, "TimeLoss_Daily", "select trim(a.employee_code) as employee_code," & EMP_NAME & " as [employee name],b.name as Branch,c.name as Department,d.name as Designation,a.machine_no as [Machine No],f.company_nm as [Company Name],a.card_no," &
                "round((t.shift_late_minute+t.early_dep_minute)/60,2) as total_loss,round(t.ot_minute/60,2) as ExcessHour,round(t.early_dep_minute/60,2) as Early_hour,round(iif(t.out_time>t.shift_end,datediff('n',t.shift_end,t.out_time),0)/60,2) as OverStay," &
                "s.disp_name,format(t.shift_start,'hh:nn') as shift_start,format(t.shift_end,'hh:nn') as shift_end,t.att_month as Att_Month,t.work_status as remarks,t.early_dep_minute,t.shift_late_minute," & ROW_NUM & " as row_num" &
                " from (" & EmpFrom("emp_attendance_tra t", "t.emp_id=a.employee_id") & ") left join shift_master s on s.id=t.shift_id" & strWhere & " and (t.shift_late_minute>0 or t.early_dep_minute>0) order by " & ROW_NUM & ",t.att_month", dtFrom.Date, Until(dtTo)))
        End If
        Return InSet(JetTable(strConstring, "Salary_Report", "select " & SAL_HEAD & ",t.att_month as month_date,t.day_status,t.ot_minute as tot_minute," & HhMm("t.ot_minute") & " as tot_hour,round(t.ot_minute/60,2) as tot_ot,round(t.ot_minute/60,2) as total_ot" &
            " from " & EmpFrom("emp_attendance_tra t", "t.emp_id=a.employee_id") & strWhere & " and t.ot_minute>0 order by " & ROW_NUM & ",t.att_month", dtFrom.Date, Until(dtTo)))
    End Function
#End Region

#Region "Monthly registers and performance"
    ''' <summary>
    ''' The totals (alias w, key w.emp_id) of the processed days from dtFrom to dtTo of the employees
    ''' of strEmpID: days present, absent, on leave, holidays, weekly offs, on duty and attended (not
    ''' absent); minutes worked and of overtime; days and minutes of late arrival, early departure,
    ''' early arrival and late departure. Its values are added to values.
    ''' </summary>
    Private Function Totals(ByVal strEmpID As String, ByVal dtFrom As Date, ByVal dtTo As Date, ByVal values As List(Of Object)) As String
        values.Add(dtFrom.Date)
        values.Add(Until(dtTo))
        Return "(select x.emp_id,sum(iif(x.day_status='P',1,0)) as tot_present,sum(iif(x.day_status='A',1,0)) as tot_absent,sum(iif(x.day_status='L',1,0)) as tot_leave,sum(iif(x.day_status='H',1,0)) as tot_holiday,sum(iif(x.day_status='WO',1,0)) as tot_weeklyoff," &
            "sum(iif(x.day_status='OD',1,0)) as total_od,sum(iif(x.day_status='A',0,1)) as tot_att_days,count(*) as tot_days,sum(x.tot_min) as tot_minute,sum(x.ot_minute) as ot_minutes,sum(iif(x.ot_minute>0,1,0)) as ot_days," &
            "sum(iif(x.shift_late_minute>0,1,0)) as late_days,sum(x.shift_late_minute) as late_minutes,sum(iif(x.early_dep_minute>0,1,0)) as early_days,sum(x.early_dep_minute) as early_minutes," &
            "sum(iif(x.in_time<x.shift_start,1,0)) as early_arr_days,sum(iif(x.in_time<x.shift_start,datediff('n',x.in_time,x.shift_start),0)) as early_arr_minutes," &
            "sum(iif(x.out_time>x.shift_end,1,0)) as late_dep_days,sum(iif(x.out_time>x.shift_end,datediff('n',x.shift_end,x.out_time),0)) as late_dep_minutes" &
            " from emp_attendance_tra x where " & EmpIn("x.emp_id", strEmpID) & " and x.att_month>=? and x.att_month<? group by x.emp_id) w"
    End Function

    ''' <summary>The period's totals of each employee (Totals) in the columns of Salary_Report, month_date the period's first day.</summary>
    Private Function MonthTotals(ByVal strConstring As String, ByVal strEmpID As String, ByVal dtFrom As Date, ByVal dtTo As Date) As DataTable
        Dim values As New List(Of Object)
        Dim dt As DataTable = JetTable(strConstring, "Salary_Report", "select " & SAL_HEAD & ",w.*," & HhMm("w.tot_minute") & " as tot_hour,round(w.ot_minutes/60,2) as tot_ot,round(w.ot_minutes/60,2) as total_ot from " &
            EmpFrom(Totals(strEmpID, dtFrom, dtTo, values), "w.emp_id=a.employee_id") & " order by " & ROW_NUM, values.ToArray)
        dt.Columns.Add("month_date", GetType(Date))
        For Each row As DataRow In dt.Rows
            row("month_date") = dtFrom.Date
        Next
        Return dt
    End Function

    ''' <summary>
    ''' The processed days of the period in the columns of Salary_Report: month_date, day_status,
    ''' the minutes worked (tot_minute, tot_hour; strMinutes gives other minutes instead), the day's
    ''' overtime hours (total_ot), the in and out times (Field_Name, Field_Value) and the employee's
    ''' totals of the period (tot_present ... tot_att_days, tot_ot). strWhere narrows the days (over t).
    ''' </summary>
    Private Function MonthDays(ByVal strConstring As String, ByVal strEmpID As String, ByVal dtFrom As Date, ByVal dtTo As Date, Optional ByVal strWhere As String = "", Optional ByVal strMinutes As String = "t.tot_min") As DataTable
        Dim values As New List(Of Object)
        Dim strTotals As String = Totals(strEmpID, dtFrom, dtTo, values)
        values.Add(dtFrom.Date)
        values.Add(Until(dtTo))
        Return JetTable(strConstring, "Salary_Report", "select " & SAL_HEAD & ",t.att_month as month_date,t.day_status,t.work_status,t.in_time,t.out_time,t.shift_start,t.shift_end,t.shift_late_minute,t.early_dep_minute,t.ot_minute," &
            strMinutes & " as tot_minute," & HhMm(strMinutes) & " as tot_hour,round(t.ot_minute/60,2) as total_ot,format(t.in_time,'hh:nn') as Field_Name,format(t.out_time,'hh:nn') as Field_Value," &
            "w.tot_present,w.tot_absent,w.tot_leave,w.tot_holiday,w.tot_weeklyoff,w.total_od,w.tot_att_days,round(w.ot_minutes/60,2) as tot_ot from " &
            EmpFrom("(emp_attendance_tra t inner join " & strTotals & " on w.emp_id=t.emp_id)", "t.emp_id=a.employee_id") &
            " where " & EmpIn("t.emp_id", strEmpID) & " and t.att_month>=? and t.att_month<?" & strWhere & " order by " & ROW_NUM & ",t.att_month", values.ToArray)
    End Function

    ''' <summary>Minutes as hh:mm text; "" for none.</summary>
    Private Function MinuteText(ByVal objMinutes As Object) As String
        If IsDBNull(objMinutes) OrElse CInt(objMinutes) = 0 Then Return ""
        Return String.Format("{0:00}:{1:00}", CInt(objMinutes) \ 60, CInt(objMinutes) Mod 60)
    End Function

    ''' <summary>One row of dtSource's rows for each pair (Field_Name, Field_Value) of aryFields, numbered in sno.</summary>
    Private Function FieldRows(ByVal dtSource As DataTable, ByVal aryFields() As String, ByVal getValues As Func(Of DataRow, String())) As DataTable
        Dim dt As DataTable = dtSource.Clone
        If Not dt.Columns.Contains("Field_Name") Then AddColumns(dt, "Field_Name", GetType(String), "Field_Value", GetType(String))
        dt.Columns.Add("sno", GetType(Integer))
        For Each row As DataRow In dtSource.Rows
            Dim aryValues() As String = getValues(row)
            For i As Integer = 0 To aryFields.Length - 1
                Dim rowOut As DataRow = dt.Rows.Add(row.ItemArray)
                rowOut("sno") = i + 1
                rowOut("Field_Name") = aryFields(i)
                rowOut("Field_Value") = aryValues(i)
            Next
        Next
        Return dt
    End Function

    ''' <summary>Monthly Attendance Summary (caller 6 SUMMARY, table Salary_Report): each employee's totals of the period.</summary>
    Public Function MySP_MonthlySummary(ByVal strConstring As String, ByVal strEmpID As String, ByVal dtFrom As Date, ByVal dtTo As Date, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Return InSet(MonthTotals(strConstring, strEmpID, dtFrom, dtTo))
    End Function

    ''' <summary>Monthly Attendance Detail (caller 6 DETAIL, table Salary_Report): each processed day with the employee's totals.</summary>
    Public Function MySP_MonthlyDetail(ByVal strConstring As String, ByVal strEmpID As String, ByVal dtFrom As Date, ByVal dtTo As Date, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Return InSet(MonthDays(strConstring, strEmpID, dtFrom, dtTo))
    End Function

    ''' <summary>Muster Roll (caller 6 MROLL, table Salary_Report): each day's status of each employee, with the totals.</summary>
    Public Function MySP_MusterRoll(ByVal strConstring As String, ByVal strEmpID As String, ByVal dtFrom As Date, ByVal dtTo As Date, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Return InSet(MonthDays(strConstring, strEmpID, dtFrom, dtTo))
    End Function

    ''' <summary>Form 25 muster (caller 6 FORM25, table Salary_Report): the muster roll's days in the statutory layout.</summary>
    Public Function MySP_MusterForm_25(ByVal strConstring As String, ByVal strEmpID As String, ByVal dtFrom As Date, ByVal dtTo As Date, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Return InSet(MonthDays(strConstring, strEmpID, dtFrom, dtTo))
    End Function

    ''' <summary>
    ''' Performance Register (caller 6 PR, table Salary_Report): for each processed day seven rows
    ''' (sno, Field_Name, Field_Value): in time, out time, hours worked, late arrival, early
    ''' departure, overtime and status.
    ''' </summary>
    Public Function MySP_PerformanceReg(ByVal strConstring As String, ByVal strEmpID As String, ByVal dtFrom As Date, ByVal dtTo As Date, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Return InSet(FieldRows(MonthDays(strConstring, strEmpID, dtFrom, dtTo), {"In Time", "Out Time", "Work Hrs", "Late Arrival", "Early Departure", "Over Time", "Status"},
            Function(row) {row("Field_Name").ToString, row("Field_Value").ToString, row("tot_hour").ToString, MinuteText(row("shift_late_minute")), MinuteText(row("early_dep_minute")), MinuteText(row("ot_minute")), row("day_status").ToString}))
    End Function

    ''' <summary>
    ''' Performance Register Summary (caller 6 PRS, table Salary_Report): each employee's totals of the
    ''' period, and one row (sno, Field_Name, Field_Value) for each: days present, absent, on leave,
    ''' holidays, weekly offs, on duty, late arrivals and their hours, early departures and their
    ''' hours, hours of overtime and hours worked.
    ''' </summary>
    Public Function MySP_PerformanceReg_Summary(ByVal strConstring As String, ByVal strEmpID As String, ByVal dtFrom As Date, ByVal dtTo As Date, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Return InSet(FieldRows(MonthTotals(strConstring, strEmpID, dtFrom, dtTo), {"Present", "Absent", "Leave", "Holiday", "Weekly Off", "On Duty", "Late Arrivals", "Late Hrs", "Early Departures", "Early Hrs", "Over Time", "Work Hrs"},
            Function(row) {row("tot_present").ToString, row("tot_absent").ToString, row("tot_leave").ToString, row("tot_holiday").ToString, row("tot_weeklyoff").ToString, row("total_od").ToString,
                           row("late_days").ToString, MinuteText(row("late_minutes")), row("early_days").ToString, MinuteText(row("early_minutes")), MinuteText(row("ot_minutes")), row("tot_hour").ToString}))
    End Function

    ''' <summary>
    ''' Timing exceptions (caller 6, table Salary_Report): the processed days on which the employee
    ''' arrived early (Cond1 EARLY_ARR), arrived late (LATE_ARR), left early (EARLY_DEP), left late
    ''' (LATE_DEP), worked overtime (OVERTIME) or was absent (ABSENT), with those minutes in
    ''' tot_minute and tot_hour.
    ''' </summary>
    Public Function MySP_PerformanceReg_Timing(ByVal strConstring As String, ByVal strEmpID As String, ByVal dtFrom As Date, ByVal dtTo As Date, ByVal Cond1 As String, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Select Case Cond1
            Case "EARLY_ARR" : Return InSet(MonthDays(strConstring, strEmpID, dtFrom, dtTo, " and t.in_time<t.shift_start", "datediff('n',t.in_time,t.shift_start)"))
            Case "LATE_ARR" : Return InSet(MonthDays(strConstring, strEmpID, dtFrom, dtTo, " and t.shift_late_minute>0", "t.shift_late_minute"))
            Case "EARLY_DEP" : Return InSet(MonthDays(strConstring, strEmpID, dtFrom, dtTo, " and t.early_dep_minute>0", "t.early_dep_minute"))
            Case "LATE_DEP" : Return InSet(MonthDays(strConstring, strEmpID, dtFrom, dtTo, " and t.out_time>t.shift_end", "datediff('n',t.shift_end,t.out_time)"))
            Case "OVERTIME" : Return InSet(MonthDays(strConstring, strEmpID, dtFrom, dtTo, " and t.ot_minute>0", "t.ot_minute"))
            Case "ABSENT" : Return InSet(MonthDays(strConstring, strEmpID, dtFrom, dtTo, " and t.day_status='A'", "0"))
            Case Else : Return InSet(MonthDays(strConstring, strEmpID, dtFrom, dtTo))
        End Select
    End Function

    ''' <summary>
    ''' Timing summaries (caller 6): per employee, the days (No_Days) and hours (day_status) of early
    ''' departure (Cond1 EARLY_DEP_SUMM), overtime (OVERTIME_SUMM) or early arrival (EARLY_ARR_SUMM),
    ''' table Dt_Summery; for LATE_OVERSTAY and TOTAL_LOSS (table Dt_Late_Overstay) the days and hours
    ''' of late arrival (No_Days, day_status), of staying after the shift (LateDep_Days, OverStay),
    ''' of early departure (EarlyDep_Days, Early_Hour), of overtime (ExcessHour) and the hours lost
    ''' late and early (total_loss).
    ''' </summary>
    Public Function MySP_PerformanceReg_TimingSummery(ByVal strConstring As String, ByVal strEmpID As String, ByVal dtFrom As Date, ByVal dtTo As Date, ByVal Cond1 As String, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Const strHead As String = "a.employee_id,1 as sno,trim(a.employee_code) as Employee_code," & EMP_NAME & " as [Employee Name],b.name as Branch,c.name as Department,d.name as Designation,a.machine_no as [Machine No],f.company_nm as [Company Name],a.card_no,"
        Dim values As New List(Of Object)
        If Cond1 = "LATE_OVERSTAY" Or Cond1 = "TOTAL_LOSS" Then
            Dim strFrom As String = EmpFrom(Totals(strEmpID, dtFrom, dtTo, values), "w.emp_id=a.employee_id")
            Dim strWhere As String = If(Cond1 = "TOTAL_LOSS", "w.late_minutes+w.early_minutes>0", "w.late_days>0 or w.late_dep_days>0")
            Return InSet(JetTable(strConstring, "Dt_Late_Overstay", "select " & strHead & "w.late_days as No_Days,round(w.late_minutes/60,2) as day_status,w.late_dep_days as LateDep_Days,round(w.late_dep_minutes/60,2) as OverStay,w.early_days as EarlyDep_Days," &
                "round(w.early_minutes/60,2) as Early_Hour,round(w.ot_minutes/60,2) as ExcessHour,round((w.late_minutes+w.early_minutes)/60,2) as total_loss from " & strFrom & " where " & strWhere & " order by " & ROW_NUM, values.ToArray))
        End If
        Dim strDays As String = "early_days", strMinutes As String = "early_minutes", strName As String = "Early Departure"
        If Cond1 = "OVERTIME_SUMM" Then strDays = "ot_days" : strMinutes = "ot_minutes" : strName = "Over Time"
        If Cond1 = "EARLY_ARR_SUMM" Then strDays = "early_arr_days" : strMinutes = "early_arr_minutes" : strName = "Early Arrival"
        values.Add(strName)
        Dim strTotals As String = EmpFrom(Totals(strEmpID, dtFrom, dtTo, values), "w.emp_id=a.employee_id")
        Return InSet(JetTable(strConstring, "Dt_Summery", "select " & strHead & "? as alwname,w." & strDays & " as No_Days,round(w." & strMinutes & "/60,2) as day_status from " & strTotals & " where w." & strDays & ">0 order by " & ROW_NUM, values.ToArray))
    End Function

    ''' <summary>Adds to dt the percentage columns of Dt_Percentage, each count over the days getDays gives for the row.</summary>
    Private Function Percentages(ByVal dt As DataTable, ByVal getDays As Func(Of DataRow, Double)) As DataTable
        Dim aryCols(,) As String = {{"tot_present", "presnt_per"}, {"tot_absent", "absnt_per"}, {"tot_leave", "leave_per"}, {"tot_holiday", "holiday_per"}, {"tot_weeklyoff", "weeklyoff_per"}, {"total_od", "Od_per"}, {"tot_att_days", "totalDay_per"}}
        For i As Integer = 0 To aryCols.GetUpperBound(0)
            dt.Columns.Add(aryCols(i, 1), GetType(Decimal))
        Next
        For Each row As DataRow In dt.Rows
            Dim dblDays As Double = getDays(row)
            For i As Integer = 0 To aryCols.GetUpperBound(0)
                row(aryCols(i, 1)) = If(dblDays = 0 OrElse IsDBNull(row(aryCols(i, 0))), 0D, Math.Round(CDec(CDbl(row(aryCols(i, 0))) * 100 / dblDays), 2))
            Next
        Next
        Return dt
    End Function

    ''' <summary>
    ''' Attendance percentages (caller 6, table Dt_Percentage): each employee's days present, absent,
    ''' on leave, holidays, weekly offs, on duty and attended and their share of the period's days
    ''' (Cond1 E); Cond1 D gives the same per department over its employees (total_emp).
    ''' </summary>
    Public Function MySP_Performance_Percentage(ByVal strConstring As String, ByVal strEmpID As String, ByVal dtFrom As Date, ByVal dtTo As Date, ByVal Cond1 As String, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Dim values As New List(Of Object)
        Dim strFrom As String = EmpFrom(Totals(strEmpID, dtFrom, dtTo, values), "w.emp_id=a.employee_id")
        Dim intDays As Integer = (dtTo.Date - dtFrom.Date).Days + 1
        Dim dt As DataTable
        If Cond1 = "D" Then
            dt = JetTable(strConstring, "Dt_Percentage", "select c.name as Department,count(*) as total_emp,sum(w.tot_present) as tot_present,sum(w.tot_absent) as tot_absent,sum(w.tot_leave) as tot_leave,sum(w.tot_holiday) as tot_holiday,sum(w.tot_weeklyoff) as tot_weeklyoff," &
                "sum(w.total_od) as total_od,sum(w.tot_att_days) as tot_att_days,round(sum(w.ot_minutes)/60,2) as tot_ot,round(sum(w.tot_minute)/60,2) as tot_hour from " & strFrom & " group by c.name order by c.name", values.ToArray)
        Else
            dt = JetTable(strConstring, "Dt_Percentage", "select a.employee_id,trim(a.employee_code) as Employee_Code,a.card_no as Card_no," & EMP_NAME & " as [Employee Name],b.name as Branch,c.name as Department,d.name as Designation,a.machine_no as [Machine No],f.company_nm as [Company Name],1 as total_emp," &
                "w.tot_present,w.tot_absent,w.tot_leave,w.tot_holiday,w.tot_weeklyoff,w.total_od,w.tot_att_days,round(w.ot_minutes/60,2) as tot_ot,round(w.tot_minute/60,2) as tot_hour from " & strFrom & " order by " & ROW_NUM, values.ToArray)
        End If
        Return InSet(Percentages(dt, Function(row) intDays * CDbl(row("total_emp"))))
    End Function

    ''' <summary>
    ''' Shift Wise Attendance (caller 6 SHIFTWISEATT, table Dt_Percentage): per shift, its employees
    ''' (total_emp) and their days present, absent, ... in it, with each count's share of its days.
    ''' </summary>
    Public Function MySP_Performance_Shift(ByVal strConstring As String, ByVal strEmpID As String, ByVal dtFrom As Date, ByVal dtTo As Date, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Dim dt As DataTable = JetTable(strConstring, "Dt_Percentage", "select s.name as Shift,count(*) as total_emp,sum(x.tot_present) as tot_present,sum(x.tot_absent) as tot_absent,sum(x.tot_leave) as tot_leave,sum(x.tot_holiday) as tot_holiday,sum(x.tot_weeklyoff) as tot_weeklyoff," &
            "sum(x.total_od) as total_od,sum(x.tot_att_days) as tot_att_days,sum(x.tot_days) as tot_days,round(sum(x.ot_minutes)/60,2) as tot_ot,round(sum(x.tot_minute)/60,2) as tot_hour from (select y.shift_id,y.emp_id,sum(iif(y.day_status='P',1,0)) as tot_present," &
            "sum(iif(y.day_status='A',1,0)) as tot_absent,sum(iif(y.day_status='L',1,0)) as tot_leave,sum(iif(y.day_status='H',1,0)) as tot_holiday,sum(iif(y.day_status='WO',1,0)) as tot_weeklyoff,sum(iif(y.day_status='OD',1,0)) as total_od," &
            "sum(iif(y.day_status='A',0,1)) as tot_att_days,count(*) as tot_days,sum(y.ot_minute) as ot_minutes,sum(y.tot_min) as tot_minute from emp_attendance_tra y where " & EmpIn("y.emp_id", strEmpID) & " and y.att_month>=? and y.att_month<? group by y.shift_id,y.emp_id) x" &
            " left join shift_master s on s.id=x.shift_id group by s.name order by s.name", dtFrom.Date, Until(dtTo))
        Return InSet(Percentages(dt, Function(row) CDbl(row("tot_days"))))
    End Function

    ''' <summary>
    ''' Form 12, register of adult workers (caller 6 FORM12): the employees of strEmpID working in the
    ''' period, in the columns of Emp_Info_PaySlip, as table Dt_Percentage (the caller renames it).
    ''' </summary>
    Public Function MySP_Form_12_Summary(ByVal strConstring As String, ByVal strEmpID As String, ByVal dtFrom As Date, ByVal dtTo As Date, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Return InSet(JetTable(strConstring, "Dt_Percentage", "select " & EMP_INFO & " from " & EmpFrom() & " where " & EmpIn("a.employee_id", strEmpID) &
            " and (a.join_date is null or a.join_date<?) and (a.left_date is null or a.left_date<#01/02/1900# or a.left_date>=?) order by " & ROW_NUM, Until(dtTo), dtFrom.Date))
    End Function

    ''' <summary>Form 12 detail (caller 6 FORM12, table Salary_Report): each processed day of the employees of strEmpID.</summary>
    Public Function MySP_Form_12_Detail(ByVal strConstring As String, ByVal strEmpID As String, ByVal dtFrom As Date, ByVal dtTo As Date, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Return InSet(MonthDays(strConstring, strEmpID, dtFrom, dtTo))
    End Function
#End Region

#Region "Leave"
    ''' <summary>The employees' leave entries l, of leave type lt, with the header of Emp_Leave.</summary>
    Private Function LeaveFrom(ByVal strLeave As String) As String
        Return "(" & EmpFrom(strLeave & " l", "l.employee_id=a.employee_id") & ") left join emp_common_master lt on lt.id=l.leave_id"
    End Function

    ''' <summary>
    ''' Every leave entry of the employees of strEmpID over the period (table Emp_Leave): its type,
    ''' dates, days (taken), status and reason, of the leave types strLeaveIds (all when empty or 0).
    ''' </summary>
    Private Function LeaveEntries(ByVal strConstring As String, ByVal dtFrom As Date, ByVal dtTo As Date, ByVal strLeaveIds As String, ByVal strEmpID As String) As DataSet
        Return InSet(JetTable(strConstring, "Emp_Leave", "select " & LEAVE_HEAD & ",l.leave_id,lt.name as leave_type,lt.disp_name,format(l.leave_from,'dd/mm/yyyy') as FromDate,format(l.leave_till,'dd/mm/yyyy') as ToDate," & LEAVE_DAYS & " as taken," &
            "switch(l.is_approved='A','Approved',l.is_approved='R','Rejected',true,'Pending') as leave_status,l.reason,format(l.leave_from,'mmmm') as MonthName,month(l.leave_from) as [Month],year(l.leave_from) as [year] from " & LeaveFrom("emp_leave_entry") &
            " where " & EmpIn("l.employee_id", strEmpID) & " and l.leave_from<? and l.leave_till>=?" & AndIn("l.leave_id", strLeaveIds) & " order by " & ROW_NUM & ",l.leave_from", Until(dtTo), dtFrom.Date))
    End Function

    ''' <summary>
    ''' Leave Card (caller 8 LEAVECARD, table Emp_Leave): per employee and leave type of Cond2 (all
    ''' when empty or 0), the approved days taken in the period (taken) and before it in the same
    ''' year (Previous Taken).
    ''' </summary>
    Public Function sp_Leave_Detail_Summary(ByVal strConstring As String, ByVal dtFrom As Date, ByVal dtTo As Date, ByVal Cond2 As String, ByVal strEmpID As String, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Dim dt As DataTable = JetTable(strConstring, "Emp_Leave", "select " & LEAVE_HEAD & ",l.leave_id,lt.name as leave_type,lt.disp_name,l.taken,l.prev as [Previous Taken] from " &
            LeaveFrom("(select x.employee_id,x.leave_id,sum(iif(x.leave_from>=?,datediff('d',x.leave_from,x.leave_till)+1,0)) as taken,sum(iif(x.leave_from<?,datediff('d',x.leave_from,x.leave_till)+1,0)) as prev from emp_leave_entry x where x.is_approved='A' and " &
                EmpIn("x.employee_id", strEmpID) & " and x.leave_from>=? and x.leave_from<?" & AndIn("x.leave_id", Cond2) & " group by x.employee_id,x.leave_id)") &
            " order by " & ROW_NUM & ",lt.name", dtFrom.Date, dtFrom.Date, New Date(dtFrom.Year, 1, 1), Until(dtTo))
        dt.Columns.Add("year", GetType(Integer))
        For Each row As DataRow In dt.Rows
            row("year") = dtFrom.Year
        Next
        Return InSet(dt)
    End Function

    ''' <summary>
    ''' Previous Taken (caller 8 PREVIOUSTAKEN and the second table of LEAVEREGISTER, table
    ''' Emp_Leave): per employee and leave type of Cond2, the approved days taken in the year before
    ''' the period (Previous Taken). Cond3 is the caller's layout.
    ''' </summary>
    Public Function sp_Leave_Previous(ByVal strConstring As String, ByVal dtFrom As Date, ByVal dtTo As Date, ByVal Cond2 As String, ByVal strEmpID As String, ByVal Cond3 As String, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Return InSet(JetTable(strConstring, "Emp_Leave", "select " & LEAVE_HEAD & ",l.leave_id,lt.name as leave_type,lt.disp_name,l.prev as [Previous Taken] from " &
            LeaveFrom("(select x.employee_id,x.leave_id,sum(datediff('d',x.leave_from,x.leave_till)+1) as prev from emp_leave_entry x where x.is_approved='A' and " & EmpIn("x.employee_id", strEmpID) &
                " and x.leave_from>=? and x.leave_from<?" & AndIn("x.leave_id", Cond2) & " group by x.employee_id,x.leave_id)") &
            " order by " & ROW_NUM & ",lt.name", New Date(dtFrom.Year, 1, 1), dtFrom.Date))
    End Function

    ''' <summary>
    ''' Leave Detail (caller 8 DETAIL and the first table of LEAVEREGISTER, table Emp_Leave): the
    ''' leave entries over the period of the leave types of Cond2. Cond3 is the caller's layout.
    ''' </summary>
    Public Function sp_Leave_Detail(ByVal strConstring As String, ByVal dtFrom As Date, ByVal dtTo As Date, ByVal Cond2 As String, ByVal strEmpID As String, ByVal Cond3 As String, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Return LeaveEntries(strConstring, dtFrom, dtTo, Cond2, strEmpID)
    End Function

    ''' <summary>
    ''' Leave matrix (caller 8 MATRIX / YEARLYMATRIX, table Emp_Leave): per employee, leave type of
    ''' Cond2 and month, the approved days taken (taken; Month, MonthName, year), which the report
    ''' lays out as a matrix. Cond3 is the caller's layout.
    ''' </summary>
    Public Function sp_Leave_Detail_Matrix(ByVal strConstring As String, ByVal dtFrom As Date, ByVal dtTo As Date, ByVal Cond2 As String, ByVal strEmpID As String, ByVal Cond3 As String, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Return LeaveMonths(strConstring, dtFrom, dtTo, Cond2, strEmpID)
    End Function

    ''' <summary>The approved days of leave of strLeaveIds per employee, leave type and month of the period (table Emp_Leave).</summary>
    Private Function LeaveMonths(ByVal strConstring As String, ByVal dtFrom As Date, ByVal dtTo As Date, ByVal strLeaveIds As String, ByVal strEmpID As String) As DataSet
        Dim dt As DataTable = JetTable(strConstring, "Emp_Leave", "select " & LEAVE_HEAD & ",l.leave_id,lt.name as leave_type,lt.disp_name,l.yr as [year],l.mon as [Month],l.taken from " &
            LeaveFrom("(select x.employee_id,x.leave_id,year(x.leave_from) as yr,month(x.leave_from) as mon,sum(datediff('d',x.leave_from,x.leave_till)+1) as taken from emp_leave_entry x where x.is_approved='A' and " & EmpIn("x.employee_id", strEmpID) &
                " and x.leave_from>=? and x.leave_from<?" & AndIn("x.leave_id", strLeaveIds) & " group by x.employee_id,x.leave_id,year(x.leave_from),month(x.leave_from))") &
            " order by " & ROW_NUM & ",l.yr,l.mon,lt.name", dtFrom.Date, Until(dtTo))
        dt.Columns.Add("MonthName", GetType(String))
        For Each row As DataRow In dt.Rows
            row("MonthName") = New Date(CInt(row("year")), CInt(row("Month")), 1).ToString("MMMM", CultureInfo.InvariantCulture)
        Next
        Return InSet(dt)
    End Function

    ''' <summary>On Duty summary (caller 9 YEARLYMATRIX, table Emp_Leave): the approved days on duty (leave 1006) per employee and month.</summary>
    Public Function sp_OD_Leave_Summary(ByVal strConstring As String, ByVal strEmpID As String, ByVal dtFrom As Date, ByVal dtTo As Date, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Return LeaveMonths(strConstring, dtFrom, dtTo, "1006", strEmpID)
    End Function

    ''' <summary>On Duty detail (caller 9 OD_DETAIL, table Emp_Leave): the On Duty entries (leave 1006) over the period.</summary>
    Public Function sp_OD_Leave_Detail(ByVal strConstring As String, ByVal strEmpID As String, ByVal dtFrom As Date, ByVal dtTo As Date, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Return LeaveEntries(strConstring, dtFrom, dtTo, "1006", strEmpID)
    End Function
#End Region

#Region "Salary and pay slip"
    ''' <summary>
    ''' The allowances x (emp_allowance_tra) of the employees of strEmpID with their month's attendance
    ''' w (emp_working_tra of intYear, intMonth) in the columns of Salary_Report: alw_id, alw_name,
    ''' alw_nature (E earning, D deduction; nature_id 1, 2), rate and paid (the rate over the days of
    ''' the month times the days attended), of nature strNature (both when empty). strValue gives paid.
    ''' </summary>
    Private Function SalaryRows(ByVal strConstring As String, ByVal strTable As String, ByVal intYear As Integer, ByVal intMonth As Integer, ByVal strEmpID As String, ByVal strNature As String, Optional ByVal strValue As String = "round(x.rate*w.tot_att_days/?,2)") As DataTable
        Dim values As New List(Of Object)
        If strValue.Contains("?") Then values.Add(Date.DaysInMonth(intYear, intMonth))
        values.Add(intYear)
        values.Add(intMonth)
        Return JetTable(strConstring, strTable, "select " & SAL_HEAD & ",w.month_date,w.tot_present,w.tot_absent,w.tot_leave,w.tot_holiday,w.tot_weeklyoff,w.total_od,w.tot_att_days,x.alw_id,m.name as alw_name,x.alw_nature,iif(x.alw_nature='E',1,2) as nature_id,x.rate," & strValue & " as paid from (" &
            EmpFrom("(emp_working_tra w inner join emp_allowance_tra x on x.employee_id=w.employee_id)", "w.employee_id=a.employee_id") & ") left join emp_common_master m on m.id=x.alw_id where " & EmpIn("w.employee_id", strEmpID) &
            " and year(w.month_date)=? and month(w.month_date)=?" & AndIs("x.alw_nature", strNature, values) & " order by " & ROW_NUM & ",iif(x.alw_nature='E',1,2),x.alw_id", values.ToArray)
    End Function

    ''' <summary>Salary Summary (caller 5 SUMMARY, table Salary_Report): each employee's allowances and deductions of the month, paid for the days attended.</summary>
    Public Function MySP_SalarySummary(ByVal strConstring As String, ByVal intYear As Integer, ByVal intMonth As Integer, ByVal strEmpID As String, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Return InSet(SalaryRows(strConstring, "Salary_Report", intYear, intMonth, strEmpID, ""))
    End Function

    ''' <summary>Salary Paid Matrix (caller 5 PAIDMATRIX, table Salary_Report): the amounts paid, which the report lays out per allowance.</summary>
    Public Function MySP_SalaryPaidMatrix(ByVal strConstring As String, ByVal intYear As Integer, ByVal intMonth As Integer, ByVal strEmpID As String, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Return InSet(SalaryRows(strConstring, "Salary_Report", intYear, intMonth, strEmpID, ""))
    End Function

    ''' <summary>Salary Rate Matrix (caller 5 RATEMATRIX, table Salary_Report): the allowances' rates in paid, laid out per allowance.</summary>
    Public Function MySP_SalaryRateMatrix(ByVal strConstring As String, ByVal intYear As Integer, ByVal intMonth As Integer, ByVal strEmpID As String, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Return InSet(SalaryRows(strConstring, "Salary_Report", intYear, intMonth, strEmpID, "", "x.rate"))
    End Function

    ''' <summary>
    ''' Pay Slip (caller 4) of the month: the employees of strEmpID with an attendance of the month
    ''' (Emp_info_PaySlip), their attendance lines (Emp_att_summary: working, on duty, holidays, weekly
    ''' off, leave, absent, total), earnings (Emp_Earning) and deductions (Emp_Deduction).
    ''' </summary>
    Public Function MySP_PaySlip(ByVal strConstring As String, ByVal strEmpID As String, ByVal intYear As Integer, ByVal intMonth As Integer, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Dim dtInfo As DataTable = JetTable(strConstring, "Emp_info_PaySlip", "select " & EMP_INFO & " from " & EmpFrom("emp_working_tra w", "w.employee_id=a.employee_id") & " where " & EmpIn("a.employee_id", strEmpID) &
            " and year(w.month_date)=? and month(w.month_date)=? order by " & ROW_NUM, intYear, intMonth)
        Dim aryLines(,) As String = {{"tot_present", "Working"}, {"total_od", "On Duty"}, {"tot_holiday", "Holidays"}, {"tot_weeklyoff", "Weekly Off"}, {"tot_leave", "Leave"}, {"tot_absent", "Absent"}, {"tot_att_days", "Total Attendance"}}
        Dim lstSql As New List(Of String), values As New List(Of Object)
        For i As Integer = 0 To aryLines.GetUpperBound(0)
            lstSql.Add("select month_date,employee_id," & aryLines(i, 0) & " as days,'" & aryLines(i, 1) & "' as day_status," & (i + 1) & " as sno from emp_working_tra where " & EmpIn("employee_id", strEmpID) & " and year(month_date)=? and month(month_date)=?")
            values.Add(intYear)
            values.Add(intMonth)
        Next
        Dim dtSummary As DataTable = JetTable(strConstring, "Emp_att_summary", String.Join(" union ", lstSql) & " order by employee_id,sno", values.ToArray)
        Return InSet(dtInfo, dtSummary, SalaryRows(strConstring, "Emp_Earning", intYear, intMonth, strEmpID, "E"), SalaryRows(strConstring, "Emp_Deduction", intYear, intMonth, strEmpID, "D"))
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
        Dim aryFields() As String = Array.ConvertAll(Convert.ToString(Cond1).Split(","c), Function(s) s.Trim.Trim("["c, "]"c))
        For Each row As DataRow In dtEmp.Rows
            For i As Integer = 0 To aryFields.Length - 1
                If Not dtEmp.Columns.Contains(aryFields(i)) OrElse IsDBNull(row(aryFields(i))) Then Continue For
                dt.Rows.Add(i + 1, aryFields(i), row(aryFields(i)).ToString, row("employee_id"), row("Employee Code"), row("Branch"), row("Department"), row("Designation"), row("Machine No"))
            Next
        Next
        Return InSet(dt)
    End Function

    ''' <summary>
    ''' Working / left employees (caller 26, table Emp_Info_PaySlip): with Cond1 LEFT the employees of
    ''' strEmpID who left in the period, otherwise those joined by its end and not left before its start.
    ''' </summary>
    Public Function sp_Emp_Working_Left(ByVal strConstring As String, ByVal Cond1 As String, ByVal strEmpID As String, ByVal dtFrom As Date, ByVal dtTo As Date, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Dim strWhere As String = " and (a.join_date is null or a.join_date<?) and (a.left_date is null or a.left_date<#01/02/1900# or a.left_date>=?)"
        Dim values() As Object = {Until(dtTo), dtFrom.Date}
        If Convert.ToString(Cond1).Trim.ToUpper = "LEFT" Then
            strWhere = " and a.left_date>=? and a.left_date<?"
            values = {dtFrom.Date, Until(dtTo)}
        End If
        Return InSet(JetTable(strConstring, "Emp_Info_PaySlip", "select " & EMP_INFO & " from " & EmpFrom() & " where " & EmpIn("a.employee_id", strEmpID) & strWhere & " order by " & ROW_NUM, values))
    End Function

    ''' <summary>
    ''' Employee count (caller 27, table Emp_Info_PaySlip): the number of employees of strEmpID (days)
    ''' per company, branch (Location), department, designation or grade as Cond1 names
    ''' (department otherwise), the group's name also in day_status.
    ''' </summary>
    Public Function sp_Employee_Count(ByVal strConstring As String, ByVal Cond1 As String, ByVal strEmpID As String, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Dim strGroup As String = "c.name", strCol As String = "Department"
        Select Case Convert.ToString(Cond1).Trim.ToUpper
            Case "COMPANY" : strGroup = "f.company_nm" : strCol = "[Company Name]"
            Case "BRANCH", "LOCATION" : strGroup = "b.name" : strCol = "Location"
            Case "DESIGNATION" : strGroup = "d.name" : strCol = "Designation"
            Case "GRADE" : strGroup = "g.name" : strCol = "Grade"
        End Select
        Return InSet(JetTable(strConstring, "Emp_Info_PaySlip", "select " & strGroup & " as " & strCol & "," & strGroup & " as day_status,count(*) as days from " & EmpFrom() & " where " & EmpIn("a.employee_id", strEmpID) & " group by " & strGroup & " order by " & strGroup))
    End Function

    ''' <summary>Employees joined / left (caller 24, table Emp_Info_PaySlip): the employees of strEmpID whose joining (Cond1 JOIN_DATE) or leaving date (LEFT_DATE) falls in the period.</summary>
    Public Function sp_Employees_Left_Join(ByVal strConstring As String, ByVal Cond1 As String, ByVal strEmpID As String, ByVal dtFrom As Date, ByVal dtTo As Date, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Dim strCol As String = If(Cond1.ToUpper = "JOIN_DATE", "a.join_date", "a.left_date")
        Return InSet(JetTable(strConstring, "Emp_Info_PaySlip", "select " & EMP_INFO & " from " & EmpFrom() & " where " & EmpIn("a.employee_id", strEmpID) & " and " & strCol & ">=? and " & strCol & "<? order by " & ROW_NUM & "," & strCol, dtFrom.Date, Until(dtTo)))
    End Function
#End Region

#Region "Memo and continuous reports"
    ''' <summary>
    ''' The processed days of the period of the employees of strEmpID narrowed by strWhere (over t),
    ''' in the columns of Template, with the memo template (tbl_TemplateConfig of Process_tag MEMO:
    ''' name, template_details).
    ''' </summary>
    Private Function TemplateDays(ByVal strConstring As String, ByVal strEmpID As String, ByVal dtFrom As Date, ByVal dtTo As Date, ByVal strWhere As String) As DataTable
        Dim dt As DataTable = JetTable(strConstring, "Template", "select " & TEMPLATE_HEAD & ",t.att_month,t.day_status,t.shift_late_minute,t.early_dep_minute,t.work_status as remarks from " & EmpFrom("emp_attendance_tra t", "t.emp_id=a.employee_id") &
            " where " & EmpIn("t.emp_id", strEmpID) & " and t.att_month>=? and t.att_month<?" & strWhere & " order by " & ROW_NUM & ",t.att_month", dtFrom.Date, Until(dtTo))
        Dim dtTemplate As DataTable = JetTable(strConstring, "tbl_TemplateConfig", "select mailheader,template_details from tbl_TemplateConfig where Process_tag=?", "MEMO")
        AddColumns(dt, "name", GetType(String), "template_details", GetType(String), "late_from", GetType(Date), "Total_Days", GetType(Integer))
        For Each row As DataRow In dt.Rows
            If dtTemplate.Rows.Count = 0 Then Exit For
            row("name") = dtTemplate.Rows(0)("mailheader")
            row("template_details") = dtTemplate.Rows(0)("template_details")
        Next
        Return dt
    End Function

    ''' <summary>The rows of dt by employee, in their order.</summary>
    Private Function ByEmployee(ByVal dt As DataTable) As List(Of List(Of DataRow))
        Return dt.Rows.Cast(Of DataRow).GroupBy(Function(row) CInt(row("employee_id"))).Select(Function(g) g.ToList).ToList
    End Function

    ''' <summary>
    ''' Adds to dt one row for the days lstDays of an employee: the first day's columns, late_from the
    ''' first day, att_month the last, Total_Days their number and their minutes late and early.
    ''' </summary>
    Private Sub AddSpan(ByVal dt As DataTable, ByVal lstDays As List(Of DataRow))
        Dim rowOut As DataRow = dt.Rows.Add(lstDays(0).ItemArray)
        rowOut("late_from") = lstDays(0)("att_month")
        rowOut("att_month") = lstDays(lstDays.Count - 1)("att_month")
        rowOut("Total_Days") = lstDays.Count
        rowOut("shift_late_minute") = CInt(lstDays.Sum(Function(row) Val(row("shift_late_minute").ToString)))
        rowOut("early_dep_minute") = CInt(lstDays.Sum(Function(row) Val(row("early_dep_minute").ToString)))
    End Sub

    ''' <summary>Adds to dt the days lstDays, each with their number in Total_Days.</summary>
    Private Sub AddDays(ByVal dt As DataTable, ByVal lstDays As List(Of DataRow))
        For Each row As DataRow In lstDays
            dt.Rows.Add(row.ItemArray)("Total_Days") = lstDays.Count
        Next
    End Sub

    ''' <summary>
    ''' Late arrival memo (callers 12, 13, 14, table Template): the employees of strEmpID late on Cond2
    ''' days or more of the period are given a memo: caller 12 lists their late days, 14 one line each
    ''' (first and last late day, days, minutes late); caller 13 lists the late days of the others.
    ''' </summary>
    Public Function sp_memo(ByVal strConstring As String, ByVal strEmpID As String, ByVal Cond2 As Integer, ByVal dtFrom As Date, ByVal dtTo As Date, ByVal intCaller As Integer, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Dim dtDays As DataTable = TemplateDays(strConstring, strEmpID, dtFrom, dtTo, " and t.shift_late_minute>0")
        Dim dt As DataTable = dtDays.Clone
        For Each lstDays As List(Of DataRow) In ByEmployee(dtDays)
            Dim blnMemo As Boolean = lstDays.Count >= Cond2
            If intCaller = 14 Then
                If blnMemo Then AddSpan(dt, lstDays)
            ElseIf blnMemo = (intCaller = 12) Then
                AddDays(dt, lstDays)
            End If
        Next
        Return InSet(dt)
    End Function

    ''' <summary>
    ''' Consolidated memo (callers 15, 16, 17, table Template): the employees of strEmpID late on Cond2
    ''' days or more, or leaving early on Cond5 days or more, are given a memo: caller 15 one line each
    ''' (first and last such day, days, minutes late and early), 16 their days; caller 17 lists the
    ''' late or early days of the others.
    ''' </summary>
    Public Function sp_memoCon(ByVal strConstring As String, ByVal strEmpID As String, ByVal Cond2 As Integer, ByVal dtFrom As Date, ByVal dtTo As Date, ByVal intCaller As Integer, ByVal Cond5 As Integer, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Dim dtDays As DataTable = TemplateDays(strConstring, strEmpID, dtFrom, dtTo, " and (t.shift_late_minute>0 or t.early_dep_minute>0)")
        Dim dt As DataTable = dtDays.Clone
        For Each lstDays As List(Of DataRow) In ByEmployee(dtDays)
            Dim blnMemo As Boolean = lstDays.Where(Function(row) Val(row("shift_late_minute").ToString) > 0).Count >= Cond2 OrElse lstDays.Where(Function(row) Val(row("early_dep_minute").ToString) > 0).Count >= Cond5
            If intCaller = 15 Then
                If blnMemo Then AddSpan(dt, lstDays)
            ElseIf blnMemo = (intCaller = 16) Then
                AddDays(dt, lstDays)
            End If
        Next
        Return InSet(dt)
    End Function

    ''' <summary>
    ''' Continuous reports (callers 18, 19, 20, table Template): the runs of Cond2 consecutive days or
    ''' more on which an employee of strEmpID was absent (18), late (19) or left early (20), one line
    ''' each: first day (late_from), last day (att_month), days (Total_Days) and minutes late and early.
    ''' </summary>
    Public Function Sp_ConReport(ByVal strConstring As String, ByVal strEmpID As String, ByVal dtFrom As Date, ByVal dtTo As Date, ByVal intCaller As Integer, ByVal Cond2 As Integer, Optional ByVal strDbtype As String = "ACCESS") As DataSet
        Dim strWhere As String = If(intCaller = 18, " and t.day_status='A'", If(intCaller = 19, " and t.shift_late_minute>0", " and t.early_dep_minute>0"))
        Dim dtDays As DataTable = TemplateDays(strConstring, strEmpID, dtFrom, dtTo, strWhere)
        Dim dt As DataTable = dtDays.Clone
        For Each lstDays As List(Of DataRow) In ByEmployee(dtDays)
            Dim lstRun As New List(Of DataRow)
            For Each row As DataRow In lstDays
                If lstRun.Count > 0 AndAlso CDate(row("att_month")).Date <> CDate(lstRun(lstRun.Count - 1)("att_month")).Date.AddDays(1) Then
                    If lstRun.Count >= Cond2 Then AddSpan(dt, lstRun)
                    lstRun = New List(Of DataRow)
                End If
                lstRun.Add(row)
            Next
            If lstRun.Count > 0 AndAlso lstRun.Count >= Cond2 Then AddSpan(dt, lstRun)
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
        Return InSet(JetTable(strConstring, "Master", "select id,trim(name) as name,trim(disp_name) as disp_name,trim(remarks) as remarks from emp_common_master where tag_type=? order by trim(name)", Cond1))
    End Function
#End Region

End Module
