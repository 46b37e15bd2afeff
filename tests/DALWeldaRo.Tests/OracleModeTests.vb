Imports BCLWeldaRo
Imports Xunit

''' <summary>The same calls with the database type "ORACLE", through the Oracle client.</summary>
<Collection("Database")>
Public Class OracleModeTests
    Private ReadOnly db As Database

    Public Sub New(ByVal db As Database)
        Me.db = db
    End Sub

    <Fact>
    Public Sub Devices_AreAddedUpdatedLookedUpAndCheckedInOracleMode()
        Using dev As New BCLDevice(db.OracleConString(), 0, "ORACLE")
            Assert.True(dev.AddDevice(DeviceTests.DeviceSet(801, "801", "Oracle Gate", "127.8.0.1"), "ORACLE"))
            Assert.Equal("SN801|Attendance", db.Query("select dev_sno + '|' + dev_for from Device_info where Dev_Id=801").Rows(0)(0))
            Assert.True(dev.UpdateDevice(DeviceTests.DeviceSet(801, "802", "Oracle Gate", "127.8.0.2", "801"), "ORACLE"))

            Dim row As DataRow = dev.GetDeviceOrderByID(801, "ORACLE").Tables("Device").Rows(0)
            Assert.Equal("802", row("Dev_Code"))
            Assert.Equal("127.8.0.2", row("Dev_Ip"))
            Assert.Equal(1, dev.GetDeviceByDeviceCode("802", 0, "ORACLE").Tables("Device").Rows.Count)
            Assert.Equal(0, dev.GetDeviceByDeviceCode("802", 801, "ORACLE").Tables("Device").Rows.Count)
        End Using
        Assert.Equal(1, db.Query("select * from tbl_fkdevice_status where device_id='802'").Rows.Count)
    End Sub

    <Fact>
    Public Sub DeviceBackupAndPunches_GoInAndComeOutInOracleMode()
        db.Execute("insert into employees (employee_id,employee_code,employee_fname,employee_lname,gender,card_no,branch_id) values (811,'E811','Ravi','Kumar','M','8101',1)")
        db.Execute("delete from Temp_Mst_DevBackup")
        Using dev As New BCLDevice(db.OracleConString(), 0, "ORACLE")
            Dim dt As DataTable = BackupAndPunchTests.BackupTable("81", New Date(2024, 8, 1), New Object() {"8101", 2, New Byte() {8}})
            Assert.Equal(1, dev.BulkRecordInsert(dt, "Temp_Mst_DevBackup", "ORACLE"))
            dev.DeleteBackup("sp_InsertDeviceBackUP", "ORACLE")

            Dim emp As DataTable = dev.GetDeviceBackupEmployee("81", "ORACLE").Tables("EmpMst")
            Assert.Equal("Ravi Kumar", emp.Rows.Cast(Of DataRow).Single()("Emp_Name"))

            ' frm_BackupRestorePunch's grid of the device's backup, then frmPunchDownload's staging table.
            Dim restore As DataTable = dev.ExecuteProcedure("sp_GetEmpForRestoreByDevID", "RESTORE", "ORACLE", "81", "", "").Tables(0)
            Assert.Equal("E811", restore.Rows.Cast(Of DataRow).Single()("employee_code"))
            Assert.Equal(New Byte() {8}, restore.Rows(0)("FP_Data"))
            db.Execute("insert into tbl_FaceBackup (Dev_Id,Card_No,Face_Data) values ('81','8101','FACE8101')")
            Assert.Equal("FACE8101", dev.ExecuteProcedure("sp_GetEmpForRestoreByDevID", "RESTOREFACE", "ORACLE", "81", "", "").Tables(0).Rows(0)("Face_Data"))
            db.Execute("if not exists (select * from sysobjects where name='Tran_DeviceAttTmp') select * into Tran_DeviceAttTmp from Tran_DeviceAttRec where 1=2 insert into Tran_DeviceAttTmp (Card_Number) values ('old')")
            dev.DeleteBackup("SP_Create_Tran_DeviceAttTmp", "ORACLE")
            Dim punches As DataTable = BackupAndPunchTests.PunchTable("81", New Object() {811, "2024-08-01 09:30", "8101"})
            Assert.Equal(1, dev.BulkRecordInsertPunchDownload(punches, "Tran_DeviceAttTmp", "ORACLE"))
        End Using
        Assert.Equal("8101", db.Query("select Card_Number from Tran_DeviceAttTmp").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub Devices_AreListedNumbersFirstInOracleMode()
        db.Execute("delete from Device_info where Dev_Id between 821 and 823")
        db.Execute("insert into Device_info (Dev_Id, Dev_Code, Dev_Name, Dev_Location) values (821, '10', 'Gate', 1), (822, 'A1', 'Gate', 1), (823, '9', 'Gate', 1)")
        Using dev As New BCLDevice(db.OracleConString(), 0, "ORACLE")
            ' Device Master's list: numeric codes in number order, then the others.
            Dim rows As DataRow() = dev.GetDevice("ORACLE").Tables("Device").Rows.Cast(Of DataRow).Where(Function(r) CInt(r("Dev_Id")) > 820 And CInt(r("Dev_Id")) < 824).ToArray
            Assert.Equal({"9", "10", "A1"}, rows.Select(Function(r) r("Dev_Code").ToString))
            Assert.Equal("A1" & New String("0"c, 47), rows(2)("Row_Num"))
        End Using
    End Sub

    <Fact>
    Public Sub MasterReportList_IsOrderedByNameInOracleMode()
        db.Execute("delete from country_state_city where id in (831,832)")
        db.Execute("insert into country_state_city (id,name,parent_id,tag_type) values (831,'zambia',0,'COUNTRY'),(832,'Yemen',0,'COUNTRY')")
        Using dev As New BCLDevice(db.OracleConString(), 0, "ORACLE")
            Dim names As String() = dev.GetReport_DataSet(11, Cond1:="COUNTRY", strDbtype:="ORACLE").Tables("Master").Rows.Cast(Of DataRow).Select(Function(r) r("name").ToString).ToArray
            Assert.True(Array.IndexOf(names, "Yemen") < Array.IndexOf(names, "zambia"))
            ' A master the report does not query itself goes to sp_Get_Master with its tag.
            Assert.NotNull(dev.GetReport_DataSet(11, Cond1:="DEPARTMENT", strDbtype:="ORACLE").Tables("Master"))
        End Using
    End Sub

    <Fact>
    Public Sub LatestLeaveDay_IsReadInOracleMode()
        db.Execute("insert into emp_leave_entry (employee_id,leave_id,leave_from,leave_till,is_approved) values (811,1,'2099-08-16','2099-08-17 10:00','A')")
        Using dev As New BCLDevice(db.OracleConString(), 0, "ORACLE")
            ' The end of the report callers' date range: the day of the latest leave.
            Assert.Equal(New Date(2099, 8, 17), dev.GetMax_MinDate(8, "MAX", "ORACLE"))
        End Using
        db.Execute("delete from emp_leave_entry where leave_till>='2099-01-01'")
    End Sub

    <Fact>
    Public Sub CanLogIn_WorksInOracleMode()
        UserAndCompanyTests.AddUser(db.ConString(), 91, "oracle_user", "Ab12==", "user")
        Using user As New BCLUser(db.OracleConString(), "ORACLE")
            Dim intUserId As Integer
            Dim strUserType As String = ""
            Assert.Equal(-1, user.CanLogIn("oracle_user", "Ab12==", intUserId, "ORACLE", strUserType))
            Assert.Equal(91, intUserId)
            Assert.Equal(1, user.GetUser_Info("ORACLE").Tables("Users_info").Select("id=91").Length)
        End Using
    End Sub
End Class
