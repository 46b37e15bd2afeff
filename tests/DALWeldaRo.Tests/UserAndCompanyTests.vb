Imports BCLWeldaRo
Imports Xunit

<Collection("Database")>
Public Class UserAndCompanyTests
    Private ReadOnly db As Database

    Public Sub New(ByVal db As Database)
        Me.db = db
    End Sub

    ''' <summary>Adds a user the way the company list adds its administrator.</summary>
    Friend Shared Sub AddUser(ByVal strConString As String, ByVal intId As Integer, ByVal strName As String, ByVal strPassword As String, ByVal strType As String)
        Using user As New BCLUser(strConString, "SQL")
            Dim ds As DataSet = user.GetUser_Info("SQL")
            Dim row As DataRow = ds.Tables("Users_info").NewRow
            row("id") = intId
            row("login_name") = strName
            row("user_password") = strPassword
            row("login_type") = strType
            row("permission_id") = 0
            ds.Tables("Users_info").Rows.Add(row)
            Assert.True(user.AddUser(ds, "SQL"))
        End Using
    End Sub

    <Fact>
    Public Sub CanLogIn_GivesTheUsersIdAndTypeOnlyForTheRightPassword()
        AddUser(db.ConString(), 61, "manager", "Zx9+Qw==", "admin")
        Using user As New BCLUser(db.ConString(), "SQL")
            Dim intUserId As Integer = 0
            Dim strUserType As String = ""
            Assert.Equal(0, user.CanLogIn("manager", "wrong", intUserId, "SQL", strUserType))
            Assert.Equal(0, intUserId)

            Assert.Equal(-1, user.CanLogIn("manager", "Zx9+Qw==", intUserId, "SQL", strUserType))
            Assert.Equal(61, intUserId)
            Assert.Equal("admin", strUserType)
        End Using
    End Sub

    <Fact>
    Public Sub Users_AreAddedListedAndDeleted()
        AddUser(db.ConString(), 71, "clerk", "pw", "user")
        Using user As New BCLUser(db.ConString(), "SQL")
            Dim users As DataTable = user.GetUser("SQL").Tables("Users")
            Assert.Contains(users.AsEnumerable(), Function(r) CInt(r(0)) = 71 And r("login_name").ToString = "clerk")

            Assert.True(user.DeleteUser(71, "SQL", ""))
            Assert.DoesNotContain(user.GetUser("SQL").Tables("Users").AsEnumerable(), Function(r) CInt(r(0)) = 71)
            Assert.False(user.DeleteUser(71, "SQL", ""))
        End Using
    End Sub

    <Fact>
    Public Sub Company_IsAddedCheckedForDuplicateNamesAndUpdated()
        Using company As New BCLCompany(db.ConString(), "SQL", 1)
            Dim intId As Integer = company.GetMaxCompanyID("SQL")
            Dim ds As DataSet = company.GetNewCompanyDS
            Dim row As DataRow = ds.Tables("Company").NewRow
            row("ID") = intId
            row("Code") = "C" & intId
            row("company_nm") = "Acme Works"
            row("addressL1") = "1 Mill Road"
            ds.Tables("Company").Rows.Add(row)
            Assert.True(company.AddCompany(ds, "SQL"))
            Assert.Equal(intId + 1, company.GetMaxCompanyID("SQL"))

            Assert.True(company.IsAlreadyExistCompanyname("Acme Works", "OTHER", "SQL"))
            Assert.False(company.IsAlreadyExistCompanyname("Acme Works", "C" & intId, "SQL"))

            row("company_nm") = "Acme Mills"
            Assert.True(company.UpdateCompany(ds, "SQL"))
            Using dbs As New BCLCreateDatabase(db.ConString(), "SQL")
                Assert.Contains(dbs.GetcompanyDtl().Tables("Compdtl").AsEnumerable(), Function(r) r("company_nm").ToString = "Acme Mills")
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub CreateDatabase_MakesTheDatabaseWithTheTablesAndProcedures()
        Using dbs As New BCLCreateDatabase(db.ConString(), "SQL")
            Assert.Contains(dbs.GetDatabaseName("SQL", "DALWeldaRo_Tests").Tables("Dbase").AsEnumerable(), Function(r) r(0).ToString = db.Name)
        End Using
        ' Tables.sql and the procedures ran in the new database.
        Assert.Equal(0, db.Query("select * from Tran_DeviceAttRec where 1=2").Rows.Count)
        Assert.Equal(0, db.Query("select * from View_Employees where 1=2").Rows.Count)
        Assert.Equal(1, db.Query("select name from sys.objects where name='sp_InsertDeviceBackUP'").Rows.Count)
    End Sub
End Class
