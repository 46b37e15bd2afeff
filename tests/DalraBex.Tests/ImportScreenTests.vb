Imports DalraBex
Imports Xunit

''' <summary>
''' The imports on files made here: each loads the correct rows, lists the rejected ones with
''' their reason, and stores only the correct ones.
''' </summary>
<Collection("Database")>
Public Class ImportScreenTests
    Private ReadOnly db As Database
    Private ReadOnly strFolder As String = IO.Path.Combine(IO.Path.GetTempPath(), "dalrabex-imports")

    Public Sub New(ByVal db As Database)
        Me.db = db
        Staff.Reset(db)
        IO.Directory.CreateDirectory(strFolder)
    End Sub

    Private Function Count(ByVal strSql As String) As Integer
        Return CInt(db.Query(strSql).Rows(0)(0))
    End Function

    Private Function WriteFile(ByVal strName As String, ByVal ParamArray strLines() As String) As String
        Dim strPath As String = IO.Path.Combine(strFolder, strName)
        IO.File.WriteAllLines(strPath, strLines)
        Return strPath
    End Function

    ''' <summary>Opens frm and uploads strPath; check then runs on the form before Save is clicked.</summary>
    Private Function Import(ByVal newForm As Func(Of Form), ByVal strPath As String, ByVal check As Action(Of Form)) As List(Of String)
        Return Ui.Run(Sub()
                          Dim frm As Form = Ui.Open(newForm())
                          Ui.Find(Of TextBox)(frm, "txt_Path").Text = strPath
                          Ui.Click(frm, "btn_Upload")
                          check(frm)
                          Ui.Click(frm, "btn_Save")
                          frm.Close()
                      End Sub)
    End Function

    <Fact>
    Public Sub EmployeesAreImportedFromASpreadsheet()
        db.Execute("insert into emp_common_master (id, name, tag_type) values (3, 'Stores', 'DEPARTMENT')")
        Dim strPath As String = WriteFile("employees.csv",
            "Employee Code,Card No,Device Code,First Name,Last Name,Birth Date,Join Date,Employment Type,Confirmation Date,Location,Department,Designation,Grade,Gender",
            "E201,201,1,Meena,Iyer,15/08/1990,01/03/2024,Permanent,,Head Office,Stores,,,female",
            "E101,202,1,Arun,,,,,,Depot,,,,Male",
            "E203,20x,1,,,,31/02/2024,,,Head Office,,,,Male")
        Import(Function() New frmImportEmp("SQL"), strPath,
               Sub(frm)
                   Assert.Equal(1, Staff.GridTable(frm, "dgv_Correct").Rows.Count)
                   Dim dtError As DataTable = Staff.GridTable(frm, "dgv_Error")
                   Assert.Equal(2, dtError.Rows.Count)
                   Assert.Equal("Employee Code already exists, Location not found", dtError.Rows(0)("Reason"))
                   Assert.Equal("First Name cannot be blank, Card No should be a number, Join Date is not a date (dd/MM/yyyy)", dtError.Rows(1)("Reason"))
               End Sub)
        Dim dtEmp As DataTable = db.Query("select * from employees where employee_code='E201'")
        Assert.Equal(1, dtEmp.Rows.Count)
        Assert.Equal("201", dtEmp.Rows(0)("card_no"))
        Assert.Equal(1, CInt(dtEmp.Rows(0)("branch_id")))
        Assert.Equal(3, CInt(dtEmp.Rows(0)("department_id")))
        Assert.Equal(1, CInt(dtEmp.Rows(0)("comp_id")))
        Assert.Equal("Female", dtEmp.Rows(0)("gender"))
        Assert.Equal(New Date(2024, 3, 1), CDate(dtEmp.Rows(0)("join_date")))
        Assert.Equal(3, Count("select count(*) from employees"))
    End Sub

    <Fact>
    Public Sub LeaveIsImportedFromASpreadsheet()
        db.Execute("insert into emp_common_master (id, name, tag_type) values (7, 'Casual Leave', 'LEAVETYPE')")
        db.Execute("insert into emp_leave_entry (employee_id, leave_id, leave_from, leave_till, is_approved) values (2, 7, '2024-03-20', '2024-03-20', 'A')")
        Dim strPath As String = WriteFile("leave.csv",
            "Employee Code,Leave Type,From Date,To Date,Reason",
            "E101,Casual Leave,11/03/2024,12/03/2024,Trip",
            "E999,Casual Leave,11/03/2024,12/03/2024,",
            "E102,Casual Leave,19/03/2024,21/03/2024,",
            "E102,Sick Leave,14/03/2024,13/03/2024,")
        Import(Function() New frmImportEmpLeaveEntry("SQL"), strPath,
               Sub(frm)
                   Assert.Equal(1, Staff.GridTable(frm, "dgv_Correct").Rows.Count)
                   Dim strReasons() As String = Staff.GridTable(frm, "dgv_Error").Rows.Cast(Of DataRow).Select(Function(r) r("Reason For Rejection").ToString).ToArray
                   Assert.Equal({"Employee Code not found", "Leave already entered on these days", "Leave Type not found, End Date should be greater than start date"}, strReasons)
               End Sub)
        Assert.Equal(1, Count("select count(*) from emp_leave_entry where employee_id=1 and leave_id=7 and leave_from='2024-03-11' and leave_till='2024-03-12' and reason='Trip'"))
        Assert.Equal(2, Count("select count(*) from emp_leave_entry"))
    End Sub

    <Fact>
    Public Sub PunchesAreImportedFromATextFile()
        Staff.Punch(db, "101", "2024-03-04 09:05")
        Dim strPath As String = WriteFile("punches.txt",
            "101,04/03/2024,09:05,1",
            "102,04/03/2024,09:10",
            "101" & ControlChars.Tab & "04/03/2024" & ControlChars.Tab & "18:01:30",
            "555,04/03/2024,09:00",
            "101,31/02/2024,09:00")
        Dim seen As List(Of String) = Import(Function() New frmImportTxt("SQL"), strPath,
            Sub(frm)
                Assert.Equal(3, Staff.GridTable(frm, "dgv_Correct").Rows.Count)
                Dim strReasons() As String = Staff.GridTable(frm, "dgv_Error").Rows.Cast(Of DataRow).Select(Function(r) r("Reason").ToString).ToArray
                Assert.Equal({"Card No not found", "Invalid date or time (dd/MM/yyyy HH:mm)"}, strReasons)
            End Sub)
        Assert.Contains(seen, Function(m) m.Contains("Total 2 Employee Punch"))
        Assert.Equal(1, Count("select count(*) from Tran_DeviceAttRec where Card_Number='102' and Att_PunchRecDate='2024-03-04 09:10' and Emp_id=2 and Punch_Tag='Text'"))
        Assert.Equal(1, Count("select count(*) from Tran_DeviceAttRec where Card_Number='101' and Att_PunchRecDate='2024-03-04 18:01:30'"))
        Assert.Equal(3, Count("select count(*) from Tran_DeviceAttRec"))
    End Sub

    <Fact>
    Public Sub TerminalLogIsImportedForTheChosenDevice()
        db.Execute("insert into Device_info (Dev_Id, Dev_Code, Dev_Name, Dev_Location) values (1, '5', 'Gate', 1)")
        Dim t As Char = ControlChars.Tab
        Dim strPath As String = WriteFile("glog.txt",
            "# enroll time verify inout photo temperature",
            "101" & t & "2024-03-04 08:59:10" & t & "1" & t & "0" & t & "" & t & "36.6",
            "102" & t & "2024-03-04 09:01:00" & t & "3" & t & "0" & t & "",
            "777" & t & "2024-03-04 09:02:00" & t & "1" & t & "0" & t & "",
            "101" & t & "04/03/2024 18:00" & t & "1" & t & "1" & t & "")
        Import(Function()
                   Dim frmLog As Form = Ui.Open(New frmImportTxtNew("SQL"))
                   Ui.Find(Of ComboBox)(frmLog, "cbo_Device").SelectedValue = "5"
                   Return frmLog
               End Function, strPath,
               Sub(frm)
                   Assert.Equal(2, Staff.GridTable(frm, "dgv_Correct").Rows.Count)
                   Dim strReasons() As String = Staff.GridTable(frm, "dgv_Error").Rows.Cast(Of DataRow).Select(Function(r) r("Reason").ToString).ToArray
                   Assert.Equal({"Enroll No not found", "Invalid time (yyyy-MM-dd HH:mm:ss)"}, strReasons)
               End Sub)
        Assert.Equal(1, Count("select count(*) from Tran_DeviceAttRec where Card_Number='101' and Dev_Id='5' and Dev_Verify='Fp' and temperature='36.6'"))
        Assert.Equal(1, Count("select count(*) from Tran_DeviceAttRec where Card_Number='102' and Dev_Verify='Card'"))
        Assert.Equal(2, Count("select count(*) from Tran_DeviceAttRec"))
    End Sub
End Class
