Imports BCLWeldaRo
Imports Xunit

''' <summary>The masters of BCLCommonMaster, each family through its key as the screens call it.</summary>
<Collection("Database")>
Public Class CommonMasterTests
    Private ReadOnly db As Database

    Public Sub New(ByVal db As Database)
        Me.db = db
    End Sub

    Private Function Master(ByVal strKey As String, Optional ByVal lngUserId As Long = 1) As BCLCommonMaster
        Return New BCLCommonMaster(db.ConString(), strKey, "SQL", lngUserId)
    End Function

    ''' <summary>A new row of the key's GetNewMasterDS with the given column values, added.</summary>
    Friend Shared Function NewRows(ByVal m As BCLCommonMaster, ByVal ParamArray rows()() As Object) As DataSet
        Dim ds As DataSet = m.GetNewMasterDS
        For Each values As Object() In rows
            Dim row As DataRow = ds.Tables("Master_info").NewRow
            For i As Integer = 0 To values.Length - 1 Step 2
                row(CStr(values(i))) = values(i + 1)
            Next
            ds.Tables("Master_info").Rows.Add(row)
        Next
        Return ds
    End Function

    Private Shared Function Rows(ByVal ds As DataSet, Optional ByVal strTable As String = "Master_info") As IEnumerable(Of DataRow)
        Return ds.Tables(strTable).AsEnumerable
    End Function

    Private Sub AddEmployee(ByVal intId As Integer, ByVal strColumn As String, ByVal value As Object)
        db.Execute("insert into employees (employee_id,employee_code,employee_fname,gender," & strColumn & ") values (" & intId & ",'U" & intId & "','User','M','" & value.ToString & "')")
    End Sub

    <Theory>
    <InlineData("DEPARTMENT", "department_id")>
    <InlineData("DESIGNATION", "designation_id")>
    <InlineData("GRADE", "grade_id")>
    Public Sub CommonMaster_IsAddedRenamedListedCheckedAndDeleted(ByVal strKey As String, ByVal strEmpColumn As String)
        Using m As BCLCommonMaster = Master(strKey)
            Dim intId As Integer = m.GetMaxMasterID("SQL")
            Assert.True(m.AddMaster(NewRows(m, {"id", intId, "name", strKey & " One"}), "SQL"))
            Assert.Equal(intId + 1, m.GetMaxMasterID("SQL"))
            Assert.True(m.IsAlreadyMasterName(strKey & " One", 0, 0, "SQL"))
            Assert.False(m.IsAlreadyMasterName(strKey & " One", intId, 0, "SQL"))

            Assert.True(m.UpdateMaster(NewRows(m, {"id", intId, "name", strKey & " Two"}), "SQL"))
            Assert.Contains(Rows(m.GetMaster(0, "SQL")), Function(r) CInt(r("id")) = intId And r("name").ToString = strKey & " Two")
            Using sel As BCLCommonMaster = Master("SELECT_" & strKey)
                Assert.Contains(Rows(sel.GetMaster(0, "SQL")), Function(r) CInt(r("id")) = intId And CInt(r("chk")) = 0 And r("name").ToString = strKey & " Two")
            End Using

            Assert.Equal("", m.Validate_Deletion(intId, "SQL", strKey))
            AddEmployee(9000 + intId, strEmpColumn, intId)
            Assert.NotEqual("", m.Validate_Deletion(intId, "SQL", strKey))
            db.Execute("delete from employees where employee_id=" & (9000 + intId))

            Assert.True(m.DeleteMaster(intId, Date.MinValue, 0, "SQL"))
            Assert.DoesNotContain(Rows(m.GetMaster(0, "SQL")), Function(r) CInt(r("id")) = intId)
        End Using
    End Sub

    <Fact>
    Public Sub Branch_IsAddedRenamedCheckedAndDeleted_AndListedOnlyAsFarAsTheUserMaySee()
        Using m As BCLCommonMaster = Master("BRANCH")
            Dim intId As Integer = m.GetMaxMasterID("SQL")
            Assert.True(m.AddMaster(NewRows(m, {"id", intId, "name", "North Yard", "pin_code", "560001"}), "SQL"))
            Assert.True(m.IsAlreadyMasterName("North Yard", 0, 0, "SQL"))
            Assert.True(m.UpdateMaster(NewRows(m, {"id", intId, "name", "North Gate"}), "SQL"))
            Dim row As DataRow = Rows(m.GetMaster(Nothing, "SQL")).Single(Function(r) CInt(r("id")) = intId)
            Assert.Equal("North Gate", row("name"))
            Assert.Equal("560001", row("pin_code"))

            ' A user given branch intId sees that branch only; a user given none sees all.
            db.Execute("insert into user_app_permission (userid,master_id,tag) values (95," & intId & ",'BRANCH')")
            Using limited As BCLCommonMaster = Master("SELECT_BRANCH", 95)
                Assert.Equal({intId}, Rows(limited.GetMaster(0, "SQL")).Select(Function(r) CInt(r("id"))).ToArray)
            End Using
            Using all As BCLCommonMaster = Master("BRANCH", 96)
                Assert.Contains(Rows(all.GetMaster(Nothing, "SQL")), Function(r) CInt(r("id")) = 1)
            End Using
            db.Execute("delete from user_app_permission where userid=95")

            AddEmployee(9100, "branch_id", intId)
            Assert.NotEqual("", m.Validate_Deletion(intId, "SQL", "BRANCH"))
            db.Execute("delete from employees where employee_id=9100")
            Assert.Equal("", m.Validate_Deletion(intId, "SQL", "BRANCH"))
            Assert.True(m.DeleteMaster(intId, Date.MinValue, 0, "SQL"))
            Assert.False(m.IsAlreadyMasterName("North Gate", 0, 0, "SQL"))
        End Using
    End Sub

    <Fact>
    Public Sub EmployeeGroup_IsStoredWithItsRulesRewrittenOnEditAndDeletedWhole()
        Using m As BCLCommonMaster = Master("CATEGORY")
            Dim intId As Integer = m.GetMaxMasterID("SQL")
            Assert.True(m.AddMaster(NewRows(m, {"id", intId, "name", "Staff", "first_weekly_off", "Sunday", "rule_id", 1},
                                               {"id", intId, "name", "Staff", "first_weekly_off", "Sunday", "rule_id", 2}), "SQL"))
            Assert.Equal(2, Rows(m.GetMaster(0, "SQL")).Count(Function(r) CInt(r("id")) = intId))
            Using combo As BCLCommonMaster = Master("EMPCATEGORY_COMBO")
                Assert.Equal(1, Rows(combo.GetMaster(0, "SQL")).Count(Function(r) CInt(r("id")) = intId))
            End Using

            Assert.True(m.UpdateMaster(NewRows(m, {"id", intId, "name", "Workers", "first_weekly_off", "Friday", "rule_id", 3}), "SQL"))
            Dim row As DataRow = Rows(m.GetMaster(0, "SQL")).Single(Function(r) CInt(r("id")) = intId)
            Assert.Equal("Workers", row("name"))
            Assert.Equal("Friday", row("first_weekly_off"))
            Assert.True(m.IsAlreadyMasterName("Workers", 0, 0, "SQL"))

            AddEmployee(9200, "category_id", intId)
            Assert.NotEqual("", m.Validate_Deletion(intId, "SQL", "CATEGORY"))
            db.Execute("delete from employees where employee_id=9200")
            Assert.True(m.DeleteMaster(intId, Date.MinValue, 0, "SQL"))
            Assert.DoesNotContain(Rows(m.GetMaster(0, "SQL")), Function(r) CInt(r("id")) = intId)
        End Using
    End Sub

    <Fact>
    Public Sub Shift_IsAddedEditedCheckedAndDeleted_AndTheWeeklyOffMarkIsNoShift()
        Using m As BCLCommonMaster = Master("SHIFTMASTER")
            Dim intId As Integer = m.GetMaxMasterID("SQL")
            Assert.True(m.AddMaster(NewRows(m, {"id", intId, "name", "GEN", "disp_name", "General", "shift_start", #1/1/1900 9:00:00 AM#, "shift_end", #1/1/1900 6:00:00 PM#, "shift_minute", 540}), "SQL"))
            Assert.True(m.UpdateMaster(NewRows(m, {"id", intId, "name", "GEN", "shift_start", #1/1/1900 9:30:00 AM#}), "SQL"))
            Dim shifts As DataTable = m.GetMaster(Nothing, "SQL").Tables("Master_info")
            Dim row As DataRow = shifts.Select("id=" & intId).Single
            Assert.Equal(#1/1/1900 9:30:00 AM#, row("shift_start"))
            Assert.Equal("General", row("disp_name"))
            Assert.Empty(shifts.Select("id in (101,102)"))
            Assert.True(m.IsAlreadyMasterName("GEN", 0, 0, "SQL"))

            AddEmployee(9300, "shift_id", intId)
            Assert.NotEqual("", m.Validate_Deletion(intId, "SQL", "SHIFTMASTER"))
            db.Execute("delete from employees where employee_id=9300")
            Assert.True(m.DeleteMaster(intId, Date.MinValue, 0, "SQL"))
            Assert.Empty(m.GetMaster(Nothing, "SQL").Tables("Master_info").Select("id=" & intId))
        End Using
    End Sub

    <Fact>
    Public Sub ShiftGroup_KeepsItsShiftsForTheMonth_AndIsRewrittenCheckedAndDeleted()
        Dim intA As Integer, intB As Integer
        Using s As BCLCommonMaster = Master("SHIFTMASTER")
            intA = s.GetMaxMasterID("SQL")
            s.AddMaster(NewRows(s, {"id", intA, "name", "MORN", "shift_start", #1/1/1900 6:00:00 AM#, "shift_end", #1/1/1900 2:00:00 PM#}), "SQL")
            intB = intA + 1
            s.AddMaster(NewRows(s, {"id", intB, "name", "EVE", "shift_start", #1/1/1900 2:00:00 PM#, "shift_end", #1/1/1900 10:00:00 PM#}), "SQL")
        End Using
        Using m As BCLCommonMaster = Master("SHIFTGROUP")
            Dim intId As Integer = m.GetMaxMasterID("SQL")
            Dim dtMonth As Date = #3/1/2024#
            Assert.True(m.AddMaster(NewRows(m, {"id", intId, "name", "Rotation", "shift_id", intA, "applicable_month", dtMonth},
                                               {"id", intId, "name", "Rotation", "shift_id", intB, "applicable_month", dtMonth}), "SQL"))
            Assert.Equal(dtMonth, Rows(m.GetMaster(Nothing, "SQL")).First(Function(r) CInt(r("id")) = intId)("applicable_month"))
            Using dtl As BCLCommonMaster = Master("SHIFTGROUPDTL")
                Dim shifts As DataTable = dtl.GetMasterById(intId, dtMonth, "SQL").Tables("Master_info")
                Assert.Equal({"06:00", "14:00"}, shifts.AsEnumerable.OrderBy(Function(r) r("start_time").ToString).Select(Function(r) r("start_time").ToString).ToArray)
                Assert.True(shifts.AsEnumerable.All(Function(r) CInt(r("grp_id")) = intId))
            End Using
            Using sel As BCLCommonMaster = Master("SELECT_SHIFT")
                Assert.Contains(Rows(sel.GetMaster(0, "SQL")), Function(r) CInt(r("grp_id")) = intId And r("shift_name").ToString = "EVE" And r("shift_end").ToString = "22:00" And r("shift_group").ToString = "Rotation")
            End Using

            Assert.True(m.UpdateMaster(NewRows(m, {"id", intId, "name", "Mornings", "shift_id", intA, "applicable_month", dtMonth}), "SQL"))
            Using dtl As BCLCommonMaster = Master("SHIFTGROUPDTL")
                Assert.Equal({"MORN"}, dtl.GetMasterById(intId, dtMonth, "SQL").Tables("Master_info").AsEnumerable.Select(Function(r) r("name").ToString).ToArray)
            End Using
            Assert.True(m.IsAlreadyMasterName("Mornings", 0, 0, "SQL"))

            AddEmployee(9400, "shift_groupid", intId)
            Assert.NotEqual("", m.Validate_Deletion(intId, "SQL", "SHIFTGROUP"))
            db.Execute("delete from employees where employee_id=9400")
            Assert.True(m.DeleteMaster(intId, Date.MinValue, 0, "SQL"))
            Assert.Equal(0, db.Query("select * from grp_master_assign where grp_id=" & intId).Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub Employee_IsAddedWithARosterListedEditedCheckedAndDeleted()
        Dim intShift As Integer
        Using s As BCLCommonMaster = Master("SHIFTMASTER")
            intShift = s.GetMaxMasterID("SQL")
            s.AddMaster(NewRows(s, {"id", intShift, "name", "DAY", "shift_start", #1/1/1900 8:00:00 AM#, "shift_end", #1/1/1900 4:00:00 PM#}), "SQL")
        End Using
        db.Execute("insert into grp_master_assign (grp_id,shift_id,applicable_month) values (9501," & intShift & ",'20240301')")
        db.Execute("insert into roster_master (id,name,category_id,shift_grp_id,start_date,end_date,first_weekly_off) values (9501,'March week',1,9501,'20240304','20240310','Sunday')")

        Using m As BCLCommonMaster = Master("EMPMST")
            Dim intId As Integer = m.GetMaxMasterID("SQL")
            Dim ds As DataSet = NewRows(m, {"employee_id", intId, "employee_code", "E" & intId, "employee_fname", "Meera", "employee_lname", "Iyer", "gender", "F", "comp_id", "1", "branch_id", "1", "card_no", 4711.0, "left_date", #1/1/1900#, "is_active", True})
            Assert.True(m.AddMaster(ds, "SQL"))
            Assert.True(m.IsAlreadyMasterName("E" & intId, 0, 0, "SQL"))
            Assert.False(m.IsAlreadyMasterName("E" & intId, intId, 0, "SQL"))
            Using list As BCLCommonMaster = Master("REP_EMP_LIST")
                Dim row As DataRow = Rows(list.GetMaster(0, "SQL")).Single(Function(r) CInt(r("employee_id")) = intId)
                Assert.Equal("Meera Iyer", row("Employee Name"))
                Assert.Equal("4711", row("Card No"))
                Assert.Equal(#1/1/1900#, row("left_date"))
            End Using

            Assert.True(m.UpdateMaster(NewRows(m, {"employee_id", intId, "employee_code", "E" & intId, "employee_lname", "Nair", "gender", "F"}), "SQL"))
            Assert.Equal("Nair", db.Query("select employee_lname from employees where employee_id=" & intId).Rows(0)(0))
            Assert.Equal("Meera", db.Query("select employee_fname from employees where employee_id=" & intId).Rows(0)(0))

            ' The roster lays its shift over its week, Sunday off.
            Using sched As BCLCommonMaster = Master("SHIFT_SCHEDULE")
                sched.DeleteMaster(intId, Date.MinValue, 9501, "SQL")
                Assert.True(sched.AddMaster(NewRows(sched, {"employee_id", intId, "roster_id", 9501}), "SQL"))
            End Using
            Dim days As DataTable = db.Query("select month_date,shift_id from emp_shift_schedule where employee_id=" & intId & " order by month_date")
            Assert.Equal(7, days.Rows.Count)
            Assert.Equal(101, CInt(days.Rows(6)("shift_id")))
            Assert.True(days.AsEnumerable.Take(6).All(Function(r) CInt(r("shift_id")) = intShift))

            db.Execute("insert into login_info (id,login_name,user_password,emp_id) values (9501,'meera','x'," & intId & ")")
            Assert.NotEqual("", m.Validate_Deletion(intId, "SQL", "EMPMST"))
            db.Execute("delete from login_info where id=9501")
            Assert.Equal("", m.Validate_Deletion(intId, "SQL", "EMPMST"))
            Assert.True(m.DeleteMaster(intId, #1/1/1900#, 0, "SQL"))
            Assert.Equal(0, db.Query("select * from emp_shift_schedule where employee_id=" & intId).Rows.Count)
            Assert.False(m.IsAlreadyMasterName("E" & intId, 0, 0, "SQL"))
        End Using
    End Sub

    <Fact>
    Public Sub UserPermissions_AreGivenListedCheckedAndTakenBack()
        UserAndCompanyTests.AddUser(db.ConString(), 97, "auditor", "pw", "user")
        Dim intDept As Integer
        Using d As BCLCommonMaster = Master("DEPARTMENT")
            intDept = d.GetMaxMasterID("SQL")
            d.AddMaster(NewRows(d, {"id", intDept, "name", "Audit"}, {"id", intDept + 1, "name", "Stores"}), "SQL")
        End Using
        Using users As BCLCommonMaster = Master("SELECT_USER")
            Assert.Contains(Rows(users.GetMaster(0, "SQL")), Function(r) CInt(r("id")) = 97 And r("name").ToString = "auditor")
        End Using

        Using p As BCLCommonMaster = Master("USERPERMISSION")
            Assert.False(p.IsAlreadyMasterName("", "97", 0, "SQL", Date.MinValue))
            ' Saved the way the permission screen saves them.
            Dim dt As New DataTable
            dt.Columns.Add("sno", GetType(Integer)) : dt.Columns.Add("userid", GetType(Integer))
            dt.Columns.Add("master_id", GetType(Integer)) : dt.Columns.Add("tag", GetType(String))
            dt.Rows.Add(DBNull.Value, 97, intDept, "DEPARTMENT")
            dt.Rows.Add(DBNull.Value, 97, 1, "BRANCH")
            Using dev As New BCLDevice(db.ConString(), 0, "SQL")
                Assert.Equal(2, dev.BulkRecordInsert(dt, "dbo.user_app_permission", "SQL"))
            End Using
            Assert.True(p.IsAlreadyMasterName("", "97", 0, "SQL", Date.MinValue))

            Dim depts As DataTable = p.Execute_StoredProcedure("DEPARTMENT", Date.Now.Date, Date.Now.Date, 97, "SQL").Tables("Attendance_info")
            Assert.Equal(1, CInt(depts.Select("id=" & intDept).Single()("chk")))
            Assert.Equal(0, CInt(depts.Select("id=" & (intDept + 1)).Single()("chk")))
            Dim users As DataTable = p.Execute_StoredProcedure("USER", Date.Now.Date, Date.Now.Date, 97, "SQL").Tables("Attendance_info")
            Assert.Equal(1, CInt(users.Select("id=97").Single()("chk")))
            Assert.Equal(1, users.Select("chk=1").Length)
            Using sel As BCLCommonMaster = Master("SELECT_DEPARTMENT", 97)
                Assert.Equal({"Audit"}, Rows(sel.GetMaster(0, "SQL")).Select(Function(r) r("name").ToString).ToArray)
            End Using

            Assert.True(p.GetMaxMasterID("SQL") >= 1)
            Assert.True(p.DeleteMaster("97", Date.MinValue, 0, "SQL"))
            Assert.False(p.IsAlreadyMasterName("", "97", 0, "SQL", Date.MinValue))
            Assert.Equal(0, CInt(p.Execute_StoredProcedure("DEPARTMENT", Date.Now.Date, Date.Now.Date, 97, "SQL").Tables("Attendance_info").Compute("sum(chk)", "")))
        End Using
    End Sub

    <Fact>
    Public Sub AppRules_AreAddedReadChangedAndDeleted()
        Using m As BCLCommonMaster = Master("APP_RULES")
            Assert.True(m.AddMaster(NewRows(m, {"id", 14, "value", "YES"}), "SQL"))
            Assert.True(m.IsAlreadyMasterName("14", 0, 0, "SQL"))
            Dim rules As DataTable = m.GetMaster(0, "SQL").Tables("Master_info")
            rules.DefaultView.RowFilter = "id=14"
            Assert.Equal("YES", rules.DefaultView.ToTable().Rows(0)("value"))

            Assert.True(m.UpdateMaster(NewRows(m, {"id", 14, "value", "NO"}), "SQL"))
            Assert.Equal("NO", m.GetMaster(0, "SQL").Tables("Master_info").Select("id=14").Single()("value"))
            Assert.Equal("", m.Validate_Deletion(14, "SQL", "APP_RULES"))
            Assert.True(m.DeleteMaster(14, Date.MinValue, 0, "SQL"))
            Assert.False(m.IsAlreadyMasterName("14", 0, 0, "SQL"))
        End Using
    End Sub
End Class
