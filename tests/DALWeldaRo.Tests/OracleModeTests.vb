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

            db.Execute("if exists (select * from sysobjects where name='Tran_DeviceAttTmp') begin drop table Tran_DeviceAttTmp end select * into Tran_DeviceAttTmp from Tran_DeviceAttRec where 1=2")
            Dim punches As DataTable = BackupAndPunchTests.PunchTable("81", New Object() {811, "2024-08-01 09:30", "8101"})
            Assert.Equal(1, dev.BulkRecordInsertPunchDownload(punches, "Tran_DeviceAttTmp", "ORACLE"))
        End Using
        Assert.Equal("8101", db.Query("select Card_Number from Tran_DeviceAttTmp").Rows(0)(0))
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
