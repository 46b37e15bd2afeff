Imports BCLWeldaRo
Imports Xunit

''' <summary>The device and punch procedures, each through the call its screen makes.</summary>
<Collection("Database")>
Public Class PunchProcedureTests
    Private ReadOnly db As Database

    Public Sub New(ByVal db As Database)
        Me.db = db
    End Sub

    ''' <summary>frmPunchDownload's save: a fresh Tran_DeviceAttTmp, the bulk insert, Exec InsertAttendance.</summary>
    Private Sub SavePunches(ByVal dtPunch As DataTable)
        Using dev As New BCLDevice(db.ConString(), , "SQL")
            dev.DeleteBackup("if exists (select * from sysobjects where name='Tran_DeviceAttTmp') begin drop table Tran_DeviceAttTmp end select * into Tran_DeviceAttTmp from Tran_DeviceAttRec where 1=2", "SQL")
            Assert.Equal(dtPunch.Rows.Count, dev.BulkRecordInsertPunchDownload(dtPunch, "Tran_DeviceAttTmp", "SQL"))
            dev.DeleteBackup("Exec InsertAttendance", "SQL")
        End Using
    End Sub

    <Fact>
    Public Sub PunchDownload_StoresEachPunchOnce()
        ' The first download holds one punch twice; the second repeats both and brings one more.
        SavePunches(BackupAndPunchTests.PunchTable("71", New Object() {701, "2024-07-01 09:00", "7001"},
                                                   New Object() {701, "2024-07-01 09:00", "7001"},
                                                   New Object() {701, "2024-07-01 18:00", "7001"}))
        SavePunches(BackupAndPunchTests.PunchTable("71", New Object() {701, "2024-07-01 09:00", "7001"},
                                                   New Object() {701, "2024-07-01 18:00", "7001"},
                                                   New Object() {701, "2024-07-02 09:00", "7001"}))
        ' The same time on another device is another punch.
        SavePunches(BackupAndPunchTests.PunchTable("72", New Object() {701, "2024-07-01 09:00", "7001"}))

        Dim rows As DataTable = db.Query("select Dev_Id,Att_PunchRecDate,Emp_id from Tran_DeviceAttRec where Card_Number='7001' order by Dev_Id,Att_PunchRecDate")
        Assert.Equal(4, rows.Rows.Count)
        Assert.Equal(New Date(2024, 7, 2, 9, 0, 0), rows.Rows(2)("Att_PunchRecDate"))
        Assert.Equal("72", rows.Rows(3)("Dev_Id"))
        Assert.Equal(701, rows.Rows(3)("Emp_id"))
    End Sub

    <Fact>
    Public Sub DeviceBackup_IsReadBackForRestoreByFingerFaceAndEmployee()
        db.Execute("insert into employees (employee_id,employee_code,employee_fname,employee_lname,gender,card_no,branch_id,dev_admin) values (601,'E601','Ravi','Kumar','M','6001',1,'ADMIN'),(602,'E602','Mina',null,'F','6002',1,null)")
        Using dev As New BCLDevice(db.ConString(), 0, "SQL")
            ' frmBackUpFingre: the device's backup into the temp tables, then sp_InsertDeviceBackUP.
            db.Execute("delete from Temp_Mst_DevBackup delete from Temp_tbl_FaceBackup")
            dev.BulkRecordInsert(BackupAndPunchTests.BackupTable("61", New Date(2024, 6, 1), New Object() {"6001", 0, New Byte() {6, 0}}, New Object() {"6001", 1, New Byte() {6, 1}}), "Temp_Mst_DevBackup", "SQL")
            db.Execute("insert into Temp_tbl_FaceBackup (Dev_Id,Card_No,Face_Data,Backup_Date) values ('61','6002','FACE6002','2024-06-01')")
            dev.DeleteBackup("exec sp_InsertDeviceBackUP", "SQL")

            ' frm_BackupRestorePunch: one row a finger, with what the restore routines send.
            Dim dtFinger As DataTable = dev.ExecuteProcedure("exec sp_GetEmployeeForRestoreByDevIDandDate '61','restore'", "SQL")
            Assert.Equal(2, dtFinger.Rows.Count)
            Assert.Equal("Ravi Kumar", dtFinger.Rows(0)("name"))
            Assert.Equal(0, dtFinger.Rows(0)("chk"))
            Assert.Equal(1, dtFinger.Rows(1)("Finger_No"))
            Assert.Equal(New Byte() {6, 1}, dtFinger.Rows(1)("FP_Data"))

            Dim dtFace As DataTable = dev.ExecuteProcedure("exec sp_GetEmployeeForRestoreByDevIDandDate '61','restoreface'", "SQL")
            Assert.Equal("FACE6002", dtFace.Rows.Cast(Of DataRow).Single()("Face_Data"))
            Assert.Equal("6002", dtFace.Rows(0)("card_no"))

            ' Other modes list employees: those backed up on the device, or every employee.
            Dim dtOnDevice As DataTable = dev.ExecuteProcedure("exec sp_GetEmployeeForRestoreByDevIDandDate '61',''", "SQL")
            Assert.Equal("ADMIN", dtOnDevice.Rows.Cast(Of DataRow).Single()("dev_admin"))
            Dim dtAll As DataTable = dev.ExecuteProcedure("exec sp_GetEmployeeForRestoreByDevIDandDate '','na'", "SQL")
            Assert.Equal(db.Query("select employee_id from employees").Rows.Count, dtAll.Rows.Count)
            Assert.Equal(0, dev.ExecuteProcedure("exec sp_GetEmployeeForRestoreByDevIDandDate '62','restore'", "SQL").Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub FtpSettings_ReplaceTheSavedOnes()
        Using dev As New BCLDevice(db.ConString(), 0, "SQL")
            dev.ExecuteProcedure("Exec SP_FtpConfig 'ftp.one','u1','p1'  ", "SQL")
            dev.ExecuteProcedure("Exec SP_FtpConfig 'ftp.two','u''2','p2'  ", "SQL")
        End Using
        Dim dt As DataTable = db.Query("select server_ip,user_name,password from tbl_FtpConfig")
        Assert.Equal("ftp.two", dt.Rows.Cast(Of DataRow).Single()("server_ip"))
        Assert.Equal("u'2", dt.Rows(0)("user_name"))
    End Sub
End Class
