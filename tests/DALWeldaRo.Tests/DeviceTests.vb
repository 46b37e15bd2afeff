Imports BCLWeldaRo
Imports Xunit

<Collection("Database")>
Public Class DeviceTests
    Private ReadOnly db As Database

    Public Sub New(ByVal db As Database)
        Me.db = db
    End Sub

    ''' <summary>A "Device" table of one row, as the device form fills it.</summary>
    Friend Shared Function DeviceSet(ByVal intId As Integer, ByVal strCode As String, ByVal strName As String, ByVal strIp As String, Optional ByVal strPrvsCode As String = "") As DataSet
        Dim dt As New DataTable("Device")
        For Each strCol As String In "Dev_Id,Dev_Code,Dev_Name,Dev_SortName,Dev_Location,Dev_Direction,Dev_ConType,Dev_Type,Dev_Ip,Dev_PortNum,Dev_BaudRate,Dev_Pwd,Dev_ComPort,Dev_LastLogDown,Dev_WorkingStat,Product,server_ip,UniqueId,dev_sno,dev_for,Dev_PrvsCode".Split(","c)
            dt.Columns.Add(strCol, GetType(Object))
        Next
        dt.Rows.Add(intId, strCode, strName, strName.Substring(0, 3), 1, "IN", "NETWORK", "Finger", strIp, 5005, 9600, 0, 1,
                    New Date(2024, 1, 2), "Active", "S-B6CB", "127.0.0.1", "U" & strCode, "SN" & strCode, "Attendance", strPrvsCode)
        Dim ds As New DataSet
        ds.Tables.Add(dt)
        Return ds
    End Function

    <Fact>
    Public Sub AddDevice_StoresTheDeviceAndItsStatusRow()
        Using dev As New BCLDevice(db.ConString(), 0, "SQL")
            Assert.True(dev.AddDevice(DeviceSet(101, "101", "Gate One", "127.0.0.101"), "SQL"))

            Dim row As DataRow = dev.GetDeviceOrderByID(101, "SQL").Tables("Device").Rows(0)
            Assert.Equal("Gate One", row("Dev_Name"))
            Assert.Equal("Head Office", row("Dev_Location"))
            Assert.Equal(5005, row("Dev_PortNum"))
        End Using
        Dim status As DataTable = db.Query("select device_name,connected,dev_sno from tbl_fkdevice_status where device_id='101'")
        Assert.Equal("Gate One", status.Rows(0)("device_name"))
        Assert.Equal("SN101", status.Rows(0)("dev_sno"))
    End Sub

    <Fact>
    Public Sub UpdateDevice_RewritesTheRowAndMovesTheStatusRowToTheNewCode()
        Using dev As New BCLDevice(db.ConString(), 0, "SQL")
            dev.AddDevice(DeviceSet(102, "102", "Gate Two", "127.0.0.102"), "SQL")

            Assert.True(dev.UpdateDevice(DeviceSet(102, "202", "Back Door", "127.0.0.202", "102"), "SQL"))

            Dim row As DataRow = dev.GetDeviceOrderByID(102, "SQL").Tables("Device").Rows(0)
            Assert.Equal("202", row("Dev_Code"))
            Assert.Equal("127.0.0.202", row("Dev_Ip"))
            Assert.Equal(1, db.Query("select * from tbl_fkdevice_status where device_id='202'").Rows.Count)
            Assert.Equal(0, db.Query("select * from tbl_fkdevice_status where device_id='102'").Rows.Count)
            ' No device 999: nothing is changed and the update says so.
            Assert.False(dev.UpdateDevice(DeviceSet(999, "999", "Nowhere", "127.0.0.99", "999"), "SQL"))
        End Using
    End Sub

    <Fact>
    Public Sub GetDevice_ListsNumericCodesInNumberOrderBeforeOthers()
        Using dev As New BCLDevice(db.ConString(), 0, "SQL")
            dev.AddDevice(DeviceSet(110, "10", "Ten", "127.0.1.10"), "SQL")
            dev.AddDevice(DeviceSet(109, "9", "Nine", "127.0.1.9"), "SQL")
            dev.AddDevice(DeviceSet(111, "A1", "Alpha", "127.0.1.11"), "SQL")

            Dim codes As List(Of String) = dev.GetDevice("SQL").Tables("Device").AsEnumerable().
                Select(Function(r) r("Dev_Code").ToString).Where(Function(c) c = "9" Or c = "10" Or c = "A1").ToList()
            Assert.Equal({"9", "10", "A1"}, codes)
            Assert.True(dev.GetMaxDeviceId("SQL") > 111)
        End Using
    End Sub

    <Fact>
    Public Sub GetDeviceOrderByName_FindsTheDeviceOfThatName()
        Using dev As New BCLDevice(db.ConString(), 0, "SQL")
            dev.AddDevice(DeviceSet(120, "120", "Canteen", "127.0.2.120"), "SQL")

            Dim rows As DataRowCollection = dev.GetDeviceOrderByName("Canteen", "SQL").Tables("Device").Rows
            Assert.Equal(1, rows.Count)
            Assert.Equal(120, rows(0)("Dev_Id"))
        End Using
    End Sub

    <Fact>
    Public Sub DuplicateChecks_FindAnotherDeviceButNotTheOneBeingEdited()
        Using dev As New BCLDevice(db.ConString(), 0, "SQL")
            dev.AddDevice(DeviceSet(130, "130", "Store Room", "127.0.3.130"), "SQL")

            Assert.Equal(1, dev.GetDeviceByDeviceCode("130", 0, "SQL").Tables("Device").Rows.Count)
            Assert.Equal(0, dev.GetDeviceByDeviceCode("130", 130, "SQL").Tables("Device").Rows.Count)
            Assert.Equal(1, dev.GetDeviceByDeviceName("Store Room", 0, "SQL").Tables("Device").Rows.Count)
            Assert.Equal(0, dev.GetDeviceByDeviceName("Store Room", 130, "SQL").Tables("Device").Rows.Count)
            Assert.Equal(1, dev.GetDeviceByUniqueNo("U130", 0, "SQL").Tables("Device").Rows.Count)
            Assert.Equal(1, dev.GetDeviceByDeviceIP("127.0.3.130", 0, "SQL").Tables("Device").Rows.Count)
            ' Same IP on another port is no clash for the IP-and-port check.
            Assert.Equal(1, dev.GetDeviceByDeviceIPAndPortNo("127.0.3.130", 0, "5005", "SQL").Tables("Device").Rows.Count)
            Assert.Equal(0, dev.GetDeviceByDeviceIPAndPortNo("127.0.3.130", 0, "4370", "SQL").Tables("Device").Rows.Count)
        End Using
    End Sub
End Class
