Imports BCLWeldaRo
Imports Xunit

<Collection("Database")>
Public Class BackupAndPunchTests
    Private ReadOnly db As Database

    Public Sub New(ByVal db As Database)
        Me.db = db
    End Sub

    ''' <summary>The backup table of frmBackUpFingre, one row a finger.</summary>
    Friend Shared Function BackupTable(ByVal strDevice As String, ByVal dtBackup As Date, ByVal ParamArray fingers()() As Object) As DataTable
        Dim dt As New DataTable
        dt.Columns.Add("Device_Id", GetType(String))
        dt.Columns.Add("Enroll_No", GetType(String))
        dt.Columns.Add("Finger_No", GetType(Int32))
        dt.Columns.Add("Privilige", GetType(Int32))
        dt.Columns.Add("Password", GetType(Int32))
        dt.Columns.Add("FP_Data", GetType(Byte()))
        dt.Columns.Add("Backup_Date", GetType(Date))
        dt.Columns.Add("comp_id", GetType(Int32))
        dt.Columns.Add("Face_Data", GetType(String))
        dt.Columns.Add("User_EnbStat", GetType(Boolean))
        dt.Columns.Add("User_Flag", GetType(Int32))
        For Each f As Object() In fingers
            dt.Rows.Add(strDevice, f(0), f(1), 0, 0, f(2), dtBackup, 1, "", True, 0)
        Next
        Return dt
    End Function

    ''' <summary>Tbl_Punch of frmPunchDownload.</summary>
    Friend Shared Function PunchTable(ByVal strDevice As String, ByVal ParamArray punches()() As Object) As DataTable
        Dim dt As New DataTable("Tbl_Punch")
        Dim types As Type() = {GetType(Date), GetType(Int32), GetType(String), GetType(Date), GetType(Date), GetType(String), GetType(Int32), GetType(String), GetType(Date), GetType(String), GetType(String), GetType(String), GetType(Int32), GetType(Int32), GetType(Byte()), GetType(String), GetType(Int64), GetType(Int32), GetType(String), GetType(String), GetType(String), GetType(String)}
        Dim names As String() = "Punch_month,Emp_id,Card_Number,Att_PunchDownDate,Att_PunchRecDate,Dev_Id,Dev_Location,Dev_Direction,Punch_RawDate,Dev_Verify,Punch_Tag,Aprved_Tag,Apl_userid,comp_id,Punch_Img,remarks,tran_id,shift_id,dev_sno,att_status,antipass,temperature".Split(","c)
        For i As Integer = 0 To names.Length - 1
            dt.Columns.Add(names(i), types(i))
        Next
        For Each p As Object() In punches
            Dim dtPunch As Date = CDate(p(1))
            dt.Rows.Add(dtPunch.Date, p(0), p(2), Date.Now, dtPunch, strDevice, 1, "IN", dtPunch, "FP", "Device", "D", 0, 1, New Byte() {}, "", 0L, 0, "SN1", "0", "0", "36.5")
        Next
        Return dt
    End Function

    <Fact>
    Public Sub DeviceBackup_IsStoredReplacingTheSameFingerAndReadBackForTheDevice()
        db.Execute("insert into employees (employee_id,employee_code,employee_fname,employee_lname,gender,card_no,branch_id) values (301,'E301','Asha','Rao','F','3001',1)")
        Using dev As New BCLDevice(db.ConString(), 0, "SQL")
            For Each dtDay As Date In {New Date(2024, 3, 1), New Date(2024, 3, 5)}
                db.Execute("delete from Temp_Mst_DevBackup")
                Dim dt As DataTable = BackupTable("31", dtDay, New Object() {"3001", 0, New Byte() {1, 2, dtDay.Day}}, New Object() {"3002", 1, New Byte() {4}})
                Assert.Equal(2, dev.BulkRecordInsert(dt, "Temp_Mst_DevBackup", "SQL"))
                dev.DeleteBackup("exec sp_InsertDeviceBackUP", "SQL")
            Next

            Dim ds As DataSet = dev.GetDeviceBackupEmployee("31", "SQL")
            Dim emp As DataTable = ds.Tables("EmpMst")
            Assert.Equal(2, emp.Rows.Count)
            Assert.Equal(3001L, emp.Rows(0)("Enroll_No"))
            Assert.Equal("Asha Rao", emp.Rows(0)("Emp_Name"))
            Assert.Equal(New Byte() {1, 2, 5}, emp.Rows(0)("fp_data"))
            ' No employee has card 3002: the row is still listed.
            Assert.Equal("NA ", emp.Rows(1)("Emp_Name"))
            Assert.Equal(1, ds.Tables("Backup_Dt").Rows.Count)
            Assert.Equal(0, dev.GetDeviceBackupEmployee("32", "SQL").Tables("EmpMst").Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub PunchDownload_BulkInsertFillsTheFreshTempTable()
        Using dev As New BCLDevice(db.ConString(), , "SQL")
            dev.DeleteBackup("if exists (select * from sysobjects where name='Tran_DeviceAttTmp') begin drop table Tran_DeviceAttTmp end select * into Tran_DeviceAttTmp from Tran_DeviceAttRec where 1=2", "SQL")
            Dim dt As DataTable = PunchTable("41", New Object() {401, "2024-04-01 09:00", "4001"}, New Object() {0, "2024-04-01 18:05", "4999"})

            Assert.Equal(2, dev.BulkRecordInsertPunchDownload(dt, "Tran_DeviceAttTmp", "SQL"))

            Dim rows As DataTable = dev.ExecuteProcedure("select Emp_id,Card_Number,Att_PunchRecDate,Dev_Id,temperature from Tran_DeviceAttTmp order by Att_PunchRecDate", "SQL")
            Assert.Equal(2, rows.Rows.Count)
            Assert.Equal(401, rows.Rows(0)("Emp_id"))
            Assert.Equal(New Date(2024, 4, 1, 18, 5, 0), rows.Rows(1)("Att_PunchRecDate"))
            Assert.Equal("41", rows.Rows(1)("Dev_Id"))
        End Using
    End Sub

    <Fact>
    Public Sub BulkInsertTran_ReplacesTheRowsOrLeavesThemWhenTheInsertFails()
        Dim dtLog As New DataTable
        dtLog.Columns.Add("sno", GetType(Int32))
        dtLog.Columns.Add("dev_id", GetType(Int32))
        dtLog.Columns.Add("dev_code", GetType(String))
        dtLog.Columns.Add("dev_sno", GetType(String))
        dtLog.Columns.Add("rec_count", GetType(Int64))
        dtLog.Columns.Add("del_by", GetType(Int32))
        dtLog.Columns.Add("del_time", GetType(DateTime))
        dtLog.Rows.Add(DBNull.Value, 51, "51", "SN51", 10L, 1, New Date(2024, 5, 1))
        Using dev As New BCLDevice(db.ConString(), 0, "SQL")
            Assert.Equal(1, dev.BulkRecordInsert(dtLog, "devlog_deleted", "SQL"))
            dtLog.Rows(0)("rec_count") = 20L
            Assert.True(dev.BulkInsert_tran(dtLog, "devlog_deleted", "delete from devlog_deleted where dev_id=51", "SQL"))
            Assert.Equal(20L, db.Query("select rec_count from devlog_deleted where dev_id=51").Rows.Cast(Of DataRow).Single()("rec_count"))

            ' The rows do not fit the table: the delete is undone with the failed insert.
            Dim dtWrong As New DataTable
            dtWrong.Columns.Add("sno", GetType(Int32))
            dtWrong.Columns.Add("dev_id", GetType(String))
            dtWrong.Rows.Add(DBNull.Value, "not a number")
            Assert.ThrowsAny(Of Exception)(Sub() dev.BulkInsert_tran(dtWrong, "devlog_deleted", "delete from devlog_deleted where dev_id=51", "SQL"))
            Assert.Equal(20L, db.Query("select rec_count from devlog_deleted where dev_id=51").Rows.Cast(Of DataRow).Single()("rec_count"))
        End Using
    End Sub
End Class
