Imports System.Data.OleDb

''' <summary>
''' The Access (Jet through OleDb) twins of the stored procedures: where the SQL Server branch of
''' DALDevice runs a procedure, the ACCESS branch calls the function of the same name here, which
''' does the same work on the Access database with strConstring.
''' </summary>
Public Module DalModuleFunction

    ''' <summary>The connection string of the last DAL object made (set by DALBase.New).</summary>
    Public strConstring As String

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
    ''' stored (same card, punch time and device), then drops strTableName.
    ''' </summary>
    Public Function InsertAttendance(ByVal strConstring As String, ByVal strTableName As String, Optional ByVal strDbtype As String = "ACCESS") As Boolean
        Const strCols As String = "Punch_month,Emp_id,Card_Number,Att_PunchDownDate,Att_PunchRecDate,Dev_Id,Dev_Location,Dev_Direction,Punch_RawDate,Dev_Verify,Punch_Tag,Aprved_Tag,Apl_userid,comp_id,Punch_Img,remarks,tran_id,shift_id,dev_sno,att_status,antipass,temperature"
        ExecuteJet(strConstring,
            "insert into Tran_DeviceAttRec (" & strCols & ") select " & strCols & " from " & strTableName & " t where not exists (select 1 from Tran_DeviceAttRec r where r.Card_Number=t.Card_Number and r.Att_PunchRecDate=t.Att_PunchRecDate and r.Dev_Id=t.Dev_Id)",
            "drop table " & strTableName)
        Return True
    End Function
#End Region

End Module
