Imports System.Data.Common
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Oracle.DataAccess.Client

''' <summary>
''' Database structure: releases of the database, temporary tables, and the commands the modules
''' run on SQL Server, Access or Oracle. Values go in as parameters; in the SQL text {0}, {1}, ...
''' stand for them.
''' </summary>
Public Module ModMain

    ''' <summary>The release of the database this program works with (TimeMain upgrades below it).</summary>
    Public Const intLastRelease_Id As Integer = 25

#Region "Releases"
    ''' <summary>Brings a SQL Server database of release intRelId up to intLastRelease_Id.</summary>
    Public Sub Release(ByVal intRelId As Integer)
        SaveRelease(intRelId, "SQL")
    End Sub

    ''' <summary>Brings an Access database of release intRelId up to intLastRelease_Id.</summary>
    Public Sub Release_Access(ByVal intRelId As Integer)
        SaveRelease(intRelId, "ACCESS")
    End Sub

    ''' <summary>Brings an Oracle database of release intRelId up to intLastRelease_Id.</summary>
    Public Sub Release_Oracle(ByVal intRelId As Integer)
        SaveRelease(intRelId, "ORACLE")
    End Sub

    ''' <summary>
    ''' Records each release after intRelId in release_info with the version of this program, the
    ''' value TimeMain compares with its own version after LoadMaxRelease.
    ''' </summary>
    Private Sub SaveRelease(ByVal intRelId As Integer, ByVal strDbType As String)
        Try
            Dim strVersion As String = My.Application.Info.Version.ToString.Trim.Replace(".0", "")
            For intId As Integer = intRelId + 1 To intLastRelease_Id
                ExecuteCommand("insert into release_info (rel_id, rel_version, rel_date, remarks) values ({0}, {1}, {2}, {3})", G_ConString, strDbType,
                               intId, strVersion, Date.Now, "Release " & intId.ToString)
            Next
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
#End Region

#Region "Tables"
    ''' <summary>True when the database of strConString holds a table named strTable.</summary>
    Public Function TableExist(ByVal strTable As String, ByVal strConString As String, ByVal strDbType As String) As Boolean
        Select Case strDbType.ToUpper
            Case "ACCESS"
                Using con As New OleDbConnection(strConString)
                    con.Open()
                    Return con.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, strTable, "TABLE"}).Rows.Count > 0
                End Using
            Case "SQL"
                Return GetTable("select name from sysobjects where xtype='U' and name={0}", strConString, strDbType, strTable).Rows.Count > 0
            Case Else
                Return GetTable("select table_name from user_tables where table_name={0}", strConString, strDbType, strTable.ToUpper).Rows.Count > 0
        End Select
    End Function

    ''' <summary>Drops the table strTable of the open database when it is there.</summary>
    Public Sub Drop_Table(ByVal strTable As String, ByVal strDbType As String)
        Try
            If TableExist(strTable, G_ConString, strDbType) Then
                ExecuteCommand("drop table " & strTable, G_ConString, strDbType)
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
#End Region

#Region "Commands"
    ''' <summary>Runs one command; returns the number of rows it changed.</summary>
    Friend Function ExecuteCommand(ByVal strSql As String, ByVal strConString As String, ByVal strDbType As String, ByVal ParamArray values() As Object) As Integer
        If strDbType.ToUpper = "ORACLE" Then
            Using con As New OracleConnection(strConString)
                con.Open()
                Using cmd As OracleCommand = NewOracleCommand(strSql, con, values)
                    Return cmd.ExecuteNonQuery()
                End Using
            End Using
        End If
        Using con As DbConnection = NewConnection(strConString, strDbType)
            con.Open()
            Using cmd As DbCommand = NewCommand(con, strSql, strDbType, values)
                Return cmd.ExecuteNonQuery()
            End Using
        End Using
    End Function

    ''' <summary>Runs one query and returns its rows.</summary>
    Friend Function GetTable(ByVal strSql As String, ByVal strConString As String, ByVal strDbType As String, ByVal ParamArray values() As Object) As DataTable
        Dim dt As New DataTable
        If strDbType.ToUpper = "ORACLE" Then
            Using con As New OracleConnection(strConString)
                con.Open()
                Using adapter As New OracleDataAdapter(NewOracleCommand(strSql, con, values))
                    adapter.Fill(dt)
                End Using
            End Using
            Return dt
        End If
        Using con As DbConnection = NewConnection(strConString, strDbType)
            con.Open()
            Using cmd As DbCommand = NewCommand(con, strSql, strDbType, values)
                dt.Load(cmd.ExecuteReader())
            End Using
        End Using
        Return dt
    End Function

    ''' <summary>
    ''' Runs every command of aryCommands in one transaction (Oracle: one after the other); the first
    ''' failure undoes the ones before it. An item is the SQL text, or an array of the SQL text
    ''' followed by its values.
    ''' </summary>
    Friend Sub ExecuteCommands(ByVal aryCommands As IEnumerable, ByVal strConString As String, ByVal strDbType As String)
        If strDbType.ToUpper = "ORACLE" Then
            For Each objCommand As Object In aryCommands
                ExecuteCommand(CommandText(objCommand), strConString, strDbType, CommandValues(objCommand))
            Next
            Exit Sub
        End If
        Using con As DbConnection = NewConnection(strConString, strDbType)
            con.Open()
            Using tran As DbTransaction = con.BeginTransaction()
                For Each objCommand As Object In aryCommands
                    Using cmd As DbCommand = NewCommand(con, CommandText(objCommand), strDbType, CommandValues(objCommand))
                        cmd.Transaction = tran
                        cmd.ExecuteNonQuery()
                    End Using
                Next
                tran.Commit()
            End Using
        End Using
    End Sub

    Private Function CommandText(ByVal objCommand As Object) As String
        If TypeOf objCommand Is Object() Then Return CStr(CType(objCommand, Object())(0))
        Return CStr(objCommand)
    End Function

    Private Function CommandValues(ByVal objCommand As Object) As Object()
        If TypeOf objCommand Is Object() Then Return CType(objCommand, Object()).Skip(1).ToArray()
        Return New Object() {}
    End Function

    Friend Function NewConnection(ByVal strConString As String, ByVal strDbType As String) As DbConnection
        If strDbType.ToUpper = "ACCESS" Then Return New OleDbConnection(strConString)
        Return New SqlConnection(strConString)
    End Function

    ''' <summary>The command with {n} (when values are given) replaced by the parameter mark of the database (@p0, ? or :p0).</summary>
    Private Function NewCommand(ByVal con As DbConnection, ByVal strSql As String, ByVal strDbType As String, ByVal values() As Object) As DbCommand
        Dim cmd As DbCommand = con.CreateCommand()
        Dim strMarks(values.Length - 1) As Object
        For i As Integer = 0 To values.Length - 1
            strMarks(i) = If(strDbType.ToUpper = "ACCESS", "?", "@p" & i.ToString)
            Dim param As DbParameter = cmd.CreateParameter()
            param.ParameterName = "@p" & i.ToString
            param.Value = If(values(i), DBNull.Value)
            cmd.Parameters.Add(param)
        Next
        cmd.CommandText = If(values.Length = 0, strSql, String.Format(strSql, strMarks))
        cmd.CommandTimeout = 0
        Return cmd
    End Function

    Private Function NewOracleCommand(ByVal strSql As String, ByVal con As OracleConnection, ByVal values() As Object) As OracleCommand
        Dim strMarks(values.Length - 1) As Object
        Dim cmd As New OracleCommand()
        For i As Integer = 0 To values.Length - 1
            strMarks(i) = ":p" & i.ToString
            Dim oraType As OracleDbType = OracleDbType.NVarchar2
            If TypeOf values(i) Is Integer Then oraType = OracleDbType.Int32
            If TypeOf values(i) Is Date Then oraType = OracleDbType.Date
            Dim param As New OracleParameter("p" & i.ToString, oraType)
            param.Value = If(values(i), DBNull.Value)
            cmd.Parameters.Add(param)
        Next
        cmd.CommandText = If(values.Length = 0, strSql, String.Format(strSql, strMarks))
        cmd.Connection = con
        Return cmd
    End Function
#End Region

    ''' <summary>
    ''' Builds the Oracle connection string of G_ConString from the settings of start_up.ini and
    ''' opens it once; False when the server cannot be reached.
    ''' </summary>
    Public Function CheckOracleConnection() As Boolean
        G_ConString = "Data Source=" & G_strServerNm & ":" & strOracle_Port & "/" & G_strInstanceNm & ";User Id=" & G_strDbUserNm & ";Password=" & G_strDbPassword & ";"
        Try
            Using con As New OracleConnection(G_ConString)
                con.Open()
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Module
