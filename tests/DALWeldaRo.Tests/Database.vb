Imports BCLWeldaRo
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A new database on the SQL Server stand-in (SQL_STANDIN_SERVER, SQL_STANDIN_USER,
''' SQL_STANDIN_PASSWORD), made once for all tests the way the program makes one:
''' BCLCreateDatabase.ExecuteQry("create database [...]"), which also lays the schema.
''' </summary>
Public Class Database
    Public ReadOnly Name As String = "DALWeldaRo_Tests_" & DateTime.Now.ToString("yyyyMMddHHmmssfff")
    Public ReadOnly Server As String = If(Environment.GetEnvironmentVariable("SQL_STANDIN_SERVER"), "127.0.0.1,14330")
    Private ReadOnly User As String = If(Environment.GetEnvironmentVariable("SQL_STANDIN_USER"), "sa")
    Private ReadOnly Password As String = If(Environment.GetEnvironmentVariable("SQL_STANDIN_PASSWORD"), "DalraBex#2024")

    Public Sub New()
        Using db As New BCLCreateDatabase(ConString("master"), "SQL")
            db.ExecuteQry("create database [" & Name & "]", "SQL")
        End Using
        Execute("insert into branch_master (id,name) values (1,'Head Office')")
    End Sub

    Public Function ConString(Optional ByVal strDatabase As String = Nothing) As String
        Return "Data Source=" & Server & ";Initial Catalog=" & If(strDatabase, Name) & ";User ID=" & User & ";Password=" & Password
    End Function

    ''' <summary>The same database seen through the Oracle client: Data Source=host:port/database.</summary>
    Public Function OracleConString() As String
        Return "Data Source=" & Server.Replace(",", ":") & "/" & Name & ";User Id=" & User & ";Password=" & Password
    End Function

    ''' <summary>Runs a statement through the program's own general execute call.</summary>
    Public Sub Execute(ByVal strSql As String)
        Using dev As New BCLDevice(ConString(), 0, "SQL")
            dev.DeleteBackup(strSql, "SQL")
        End Using
    End Sub

    Public Function Query(ByVal strSql As String) As DataTable
        Using dev As New BCLDevice(ConString(), 0, "SQL")
            Return dev.ExecuteProcedure(strSql, "SQL")
        End Using
    End Function
End Class

<CollectionDefinition("Database")>
Public Class DatabaseCollection
    Implements ICollectionFixture(Of Database)
End Class
