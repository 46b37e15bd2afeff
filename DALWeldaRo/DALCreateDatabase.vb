Imports System.Data.SqlClient
Imports System.IO
Imports System.Text.RegularExpressions

''' <summary>
''' The company databases (SQL Server). A database made through ExecuteQry("create database [x]")
''' gets the product's schema: the tables of Sql/Tables.sql, then each procedure of Sql/Procedures,
''' all embedded in this assembly, each script run batch by batch (batches end at a line "GO").
''' </summary>
Public Class DALCreateDatabase
    Inherits DALBase

    Public Sub New(ByVal ConString As String, Optional ByVal strDbType As String = "SQL")
        MyBase.New(ConString, strDbType)
    End Sub

    ''' <summary>Runs strQry as it is (DDL such as create database, create table, create procedure).</summary>
    Public Sub ExecuteQry(ByVal strQry As String, Optional ByVal strDbType As String = "SQL")
        Try
            SQL = strQry
            InitializeCommand(strDbType)
            ExecuteStoredProcedure(strDbType)
            Dim m As Match = Regex.Match(strQry, "^\s*create\s+database\s+(\[(?<name>(?:[^\]]|\]\])+)\]|(?<name>[^\s;]+))", RegexOptions.IgnoreCase)
            If m.Success Then CreateSchema(m.Groups("name").Value.Replace("]]", "]"))
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Sub

    Private Sub CreateSchema(ByVal strDatabase As String)
        Dim csb As New SqlConnectionStringBuilder(strConstring)
        csb.InitialCatalog = strDatabase
        Dim asm As Reflection.Assembly = GetType(DALCreateDatabase).Assembly
        Dim scripts As New List(Of String) From {"Sql/Tables.sql"}
        scripts.AddRange(asm.GetManifestResourceNames().Where(Function(n) n.StartsWith("Sql/Procedures/")).OrderBy(Function(n) n, StringComparer.Ordinal))
        Using cn As New SqlConnection(csb.ConnectionString)
            cn.Open()
            For Each strScript As String In scripts
                Dim strText As String
                Using sr As New StreamReader(asm.GetManifestResourceStream(strScript))
                    strText = sr.ReadToEnd()
                End Using
                For Each strBatch As String In Regex.Split(strText, "^[ \t]*GO[ \t]*\r?$", RegexOptions.Multiline Or RegexOptions.IgnoreCase)
                    If strBatch.Trim.Length = 0 Then Continue For
                    Using cmd As New SqlCommand(strBatch, cn)
                        cmd.CommandTimeout = 0
                        cmd.ExecuteNonQuery()
                    End Using
                Next
            Next
        End Using
    End Sub

    ''' <summary>
    ''' The databases whose name starts with strPrefix and the company databases (named "WeldaRo"
    ''' and a five-digit number, as the company list makes them), in table "Dbase".
    ''' </summary>
    Public Function GetDatabaseName(Optional ByVal strDbType As String = "SQL", Optional ByVal strPrefix As String = "") As DataSet
        Try
            Dim dsDb As New DataSet
            SQL = "select name from sys.databases where name like @prefix + '%' or name like 'WeldaRo%' order by name"
            InitializeCommand(strDbType)
            AddParameter("@prefix", SqlDbType.NVarChar, 128, strPrefix)
            FillDataSet(dsDb, "Dbase", strDbType)
            Return dsDb
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function

    ''' <summary>The company of the connected database, in table "Compdtl".</summary>
    Public Function GetcompanyDtl(Optional ByVal strDbType As String = "SQL") As DataSet
        Try
            Dim dsComp As New DataSet
            SQL = "select * from company_detail"
            InitializeCommand(strDbType)
            FillDataSet(dsComp, "Compdtl", strDbType)
            Return dsComp
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function

    ''' <summary>
    ''' The name of the newest company database (the company list names them "WeldaRo" and a
    ''' five-digit number); "" when there is none.
    ''' </summary>
    Public Function GetLastDatabaseName(Optional ByVal strDbType As String = "SQL") As String
        Try
            Dim dsDb As New DataSet
            SQL = "select top 1 name from sys.databases where name like 'WeldaRo%' order by name desc"
            InitializeCommand(strDbType)
            FillDataSet(dsDb, "Dbase", strDbType)
            If dsDb.Tables("Dbase").Rows.Count = 0 Then Return ""
            Return dsDb.Tables("Dbase").Rows(0)("name").ToString
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function

End Class
