Imports BCLWeldaRo
Imports DalraBex
Imports Xunit

''' <summary>
''' A new database on the SQL Server stand-in (SQL_STANDIN_SERVER, SQL_STANDIN_USER,
''' SQL_STANDIN_PASSWORD), made once for the tests the way the program makes one, and opened as
''' the program's database (m_Variable.G_ConString).
''' </summary>
Public Class Database
    Public ReadOnly Name As String = "DalraBex_Tests_" & DateTime.Now.ToString("yyyyMMddHHmmssfff")
    Private ReadOnly Server As String = If(Environment.GetEnvironmentVariable("SQL_STANDIN_SERVER"), "127.0.0.1,14330")
    Private ReadOnly User As String = If(Environment.GetEnvironmentVariable("SQL_STANDIN_USER"), "sa")
    Private ReadOnly Password As String = If(Environment.GetEnvironmentVariable("SQL_STANDIN_PASSWORD"), "DalraBex#2024")

    Public Sub New()
        Using db As New BCLCreateDatabase("Data Source=" & Server & ";Initial Catalog=master;User ID=" & User & ";Password=" & Password, "SQL")
            db.ExecuteQry("create database [" & Name & "]", "SQL")
        End Using
        m_Variable.G_strDbServer = "SQL"
        m_Variable.G_strAuthMode = "SQL"
        m_Variable.G_strInstanceNm = "NO"
        m_Variable.G_strServerNm = Server
        m_Variable.G_strDbUserNm = User
        m_Variable.G_strDbPassword = Password
        m_Variable.G_strDatabaseNm = Name
        Assert.True(ModGeneral.CheckSqlDatabaseConnection())
    End Sub

    ''' <summary>Runs a statement through the program's general execute call.</summary>
    Public Sub Execute(ByVal strSql As String)
        Using dev As New BCLDevice(m_Variable.G_ConString, 0, "SQL")
            dev.DeleteBackup(strSql, "SQL")
        End Using
    End Sub

    Public Function Query(ByVal strSql As String) As DataTable
        Using dev As New BCLDevice(m_Variable.G_ConString, 0, "SQL")
            Return dev.ExecuteProcedure(strSql, "SQL")
        End Using
    End Function
End Class

<CollectionDefinition("Database")>
Public Class DatabaseCollection
    Implements ICollectionFixture(Of Database)
End Class
