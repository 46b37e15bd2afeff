Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Oracle.DataAccess.Client

''' <summary>
''' Base of the data-access classes. SQL holds the statement (or, for Oracle, a procedure name);
''' InitializeCommand builds a fresh command for it. The type given to each call picks the provider:
''' "SQL" SqlClient, "ACCESS" OleDb, anything else Oracle; all are built from the one connection
''' string, and each keeps its own connection and command.
''' </summary>
Public Class DALBase
    Implements IDisposable

    Protected ReadOnly strConstring As String
    Protected SQL As String
    Protected AccessCommand As OleDbCommand
    Private SqlConn As SqlConnection
    Private SqlCmd As SqlCommand
    Private AccessConn As OleDbConnection
    Private OraConn As OracleConnection
    Private OraCmd As OracleCommand

    Public Sub New(ByVal ConString As String, Optional ByVal strDbType As String = "SQL")
        strConstring = ConString
        DalModuleFunction.strConstring = ConString
    End Sub

    Private Shared Function DbKind(ByVal strDbType As String) As String
        Dim strType As String = If(strDbType, "").Trim.ToUpper
        If strType = "SQL" Or strType = "ACCESS" Then Return strType
        Return "ORACLE"
    End Function

    Protected Sub InitializeCommand(Optional ByVal strDbType As String = "SQL")
        Select Case DbKind(strDbType)
            Case "SQL"
                If SqlConn Is Nothing Then SqlConn = New SqlConnection(strConstring)
                If SqlCmd IsNot Nothing Then SqlCmd.Dispose()
                SqlCmd = New SqlCommand(SQL, SqlConn)
                SqlCmd.CommandTimeout = 0
            Case "ACCESS"
                If AccessConn Is Nothing Then AccessConn = New OleDbConnection(strConstring)
                AccessCommand = New OleDbCommand(SQL, AccessConn)
                AccessCommand.CommandTimeout = 0
            Case Else
                If OraConn Is Nothing Then OraConn = New OracleConnection(strConstring)
                OraCmd = New OracleCommand(SQL, OraConn)
                OraCmd.CommandTimeout = 0
                ' The Oracle branches put either a statement or a bare procedure name in SQL.
                If System.Text.RegularExpressions.Regex.IsMatch(SQL.Trim, "^[A-Za-z_][\w$#.]*$") Then
                    OraCmd.CommandType = CommandType.StoredProcedure
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Keeps the current command of that provider, with its parameters, while it holds SQL;
    ''' otherwise builds a new one without parameters.
    ''' </summary>
    Private Sub PrepareCommand(ByVal strKind As String)
        Select Case strKind
            Case "SQL"
                If SqlCmd Is Nothing OrElse SqlCmd.CommandText <> SQL Then InitializeCommand(strKind)
            Case "ACCESS"
                If AccessCommand Is Nothing OrElse AccessCommand.CommandText <> SQL Then InitializeCommand(strKind)
            Case Else
                If OraCmd Is Nothing OrElse OraCmd.CommandText <> SQL Then InitializeCommand(strKind)
        End Select
    End Sub

    Protected Sub AddParameter(ByVal name As String, ByVal type As SqlDbType, ByVal size As Integer, ByVal value As Object)
        SqlCmd.Parameters.Add(name, type, size).Value = value
    End Sub

    Protected Sub AddParameter(ByVal name As String, ByVal type As OleDbType, ByVal size As Integer, ByVal value As Object)
        AccessCommand.Parameters.Add(name, type, size).Value = value
    End Sub

    Protected Sub AddParameter(ByVal name As String, ByVal type As OracleDbType, ByVal size As Integer, ByVal value As Object, ByVal direction As ParameterDirection)
        OraCmd.Parameters.Add(name, type, size, value, direction)
    End Sub

    ''' <summary>An output cursor: the rows FillDataSet reads.</summary>
    Protected Sub AddParameter(ByVal name As String, ByVal type As OracleDbType, ByVal direction As ParameterDirection)
        OraCmd.Parameters.Add(name, type, direction)
    End Sub

    ''' <summary>Runs SQL without reading rows and returns the number of rows it changed.</summary>
    Protected Function ExecuteStoredProcedure(Optional ByVal strDbType As String = "SQL") As Integer
        Dim strKind As String = DbKind(strDbType)
        PrepareCommand(strKind)
        Select Case strKind
            Case "SQL"
                SqlConn.Open()
                Try
                    Return SqlCmd.ExecuteNonQuery()
                Finally
                    SqlConn.Close()
                End Try
            Case "ACCESS"
                AccessConn.Open()
                Try
                    Return AccessCommand.ExecuteNonQuery()
                Finally
                    AccessConn.Close()
                End Try
            Case Else
                OraConn.Open()
                Try
                    Return OraCmd.ExecuteNonQuery()
                Finally
                    OraConn.Close()
                End Try
        End Select
    End Function

    Protected Sub FillDataSet(ByVal ds As DataSet, ByVal tableName As String, Optional ByVal strDbType As String = "SQL")
        Dim strKind As String = DbKind(strDbType)
        PrepareCommand(strKind)
        Select Case strKind
            Case "SQL"
                Using da As New SqlDataAdapter(SqlCmd)
                    da.Fill(ds, tableName)
                End Using
            Case "ACCESS"
                Using da As New OleDbDataAdapter(AccessCommand)
                    da.Fill(ds, tableName)
                End Using
            Case Else
                Using da As New OracleDataAdapter(OraCmd)
                    da.Fill(ds, tableName)
                End Using
        End Select
    End Sub

    Protected Sub FillDataTable(ByVal dt As DataTable, Optional ByVal strDbType As String = "SQL")
        Dim strKind As String = DbKind(strDbType)
        PrepareCommand(strKind)
        Select Case strKind
            Case "SQL"
                Using da As New SqlDataAdapter(SqlCmd)
                    da.Fill(dt)
                End Using
            Case "ACCESS"
                Using da As New OleDbDataAdapter(AccessCommand)
                    da.Fill(dt)
                End Using
            Case Else
                Using da As New OracleDataAdapter(OraCmd)
                    da.Fill(dt)
                End Using
        End Select
    End Sub

#Region "Bulk insert"
    ''' <summary>
    ''' Writes every row of dt into tableName, column by column in order (the first column of dt
    ''' into the first column of the table, and so on). Returns the number of rows written.
    ''' </summary>
    Protected Function BlukInsert(ByVal dt As DataTable, ByVal tableName As String, Optional ByVal strDbType As String = "SQL") As Integer
        Return WriteRows(dt, tableName, DbKind(strDbType), False)
    End Function

    ''' <summary>
    ''' Writes the downloaded punches into the punch table, each column of dt into the column of the
    ''' same name. Returns the number of rows written.
    ''' </summary>
    Protected Function BlukInsertPunchDownload(ByVal dt As DataTable, ByVal tableName As String, Optional ByVal strDbType As String = "SQL") As Integer
        Return WriteRows(dt, tableName, DbKind(strDbType), True)
    End Function

    Protected Function BlukInsertPunchDownload_sysavo(ByVal dt As DataTable, ByVal tableName As String, Optional ByVal strDbType As String = "SQL") As Integer
        Return WriteRows(dt, tableName, DbKind(strDbType), True)
    End Function

    ''' <summary>
    ''' Runs strDelQry, then writes dt into tableName as BlukInsert does, both in one transaction.
    ''' </summary>
    Protected Function BlukInsert_tran(ByVal dt As DataTable, ByVal tableName As String, ByVal strDelQry As String, Optional ByVal strDbType As String = "SQL") As Boolean
        If DbKind(strDbType) = "ACCESS" Then
            Using cn As New OleDbConnection(strConstring)
                cn.Open()
                Using tran As OleDbTransaction = cn.BeginTransaction()
                    Using cmd As New OleDbCommand(strDelQry, cn, tran)
                        cmd.ExecuteNonQuery()
                    End Using
                    InsertRows(cn, tran, dt, tableName, False)
                    tran.Commit()
                End Using
            End Using
        Else
            Using cn As New SqlConnection(strConstring)
                cn.Open()
                Using tran As SqlTransaction = cn.BeginTransaction()
                    Using cmd As New SqlCommand(strDelQry, cn, tran)
                        cmd.CommandTimeout = 0
                        cmd.ExecuteNonQuery()
                    End Using
                    Using bulk As New SqlBulkCopy(cn, SqlBulkCopyOptions.Default, tran)
                        bulk.DestinationTableName = tableName
                        bulk.BulkCopyTimeout = 0
                        bulk.WriteToServer(dt)
                    End Using
                    tran.Commit()
                End Using
            End Using
        End If
        Return True
    End Function

    Private Function WriteRows(ByVal dt As DataTable, ByVal tableName As String, ByVal strKind As String, ByVal blnByName As Boolean) As Integer
        Select Case strKind
            Case "SQL"
                Using bulk As New SqlBulkCopy(strConstring)
                    bulk.DestinationTableName = tableName
                    bulk.BulkCopyTimeout = 0
                    If blnByName Then
                        For Each col As DataColumn In dt.Columns
                            bulk.ColumnMappings.Add(col.ColumnName, col.ColumnName)
                        Next
                    End If
                    bulk.WriteToServer(dt)
                End Using
            Case "ACCESS"
                ' Jet has no bulk load: one INSERT a row, all in one transaction.
                Using cn As New OleDbConnection(strConstring)
                    cn.Open()
                    Using tran As OleDbTransaction = cn.BeginTransaction()
                        InsertRows(cn, tran, dt, tableName, blnByName)
                        tran.Commit()
                    End Using
                End Using
            Case Else
                Using cn As New OracleConnection(strConstring)
                    cn.Open()
                    Using bulk As New OracleBulkCopy(cn)
                        bulk.DestinationTableName = tableName
                        bulk.BulkCopyTimeout = 0
                        If blnByName Then
                            For Each col As DataColumn In dt.Columns
                                bulk.ColumnMappings.Add(col.ColumnName, col.ColumnName)
                            Next
                        End If
                        bulk.WriteToServer(dt)
                    End Using
                End Using
        End Select
        Return dt.Rows.Count
    End Function

    Private Shared Sub InsertRows(ByVal cn As OleDbConnection, ByVal tran As OleDbTransaction, ByVal dt As DataTable, ByVal tableName As String, ByVal blnByName As Boolean)
        Dim names As New List(Of String)
        Dim marks As New List(Of String)
        For Each col As DataColumn In dt.Columns
            names.Add("[" & col.ColumnName & "]")
            marks.Add("?")
        Next
        Dim strInsert As String = "insert into " & tableName & If(blnByName, " (" & String.Join(",", names) & ")", "") & " values (" & String.Join(",", marks) & ")"
        Using cmd As New OleDbCommand(strInsert, cn, tran)
            For Each row As DataRow In dt.Rows
                cmd.Parameters.Clear()
                For Each col As DataColumn In dt.Columns
                    Dim p As OleDbParameter = cmd.Parameters.AddWithValue(col.ColumnName, row(col))
                    If col.DataType Is GetType(Date) Then p.OleDbType = OleDbType.Date
                Next
                cmd.ExecuteNonQuery()
            Next
        End Using
    End Sub
#End Region

    Public Sub Dispose() Implements IDisposable.Dispose
        If SqlCmd IsNot Nothing Then SqlCmd.Dispose()
        If SqlConn IsNot Nothing Then SqlConn.Dispose()
        If AccessCommand IsNot Nothing Then AccessCommand.Dispose()
        If AccessConn IsNot Nothing Then AccessConn.Dispose()
        If OraConn IsNot Nothing Then OraConn.Dispose()
        SqlCmd = Nothing : SqlConn = Nothing : AccessCommand = Nothing : AccessConn = Nothing
        OraCmd = Nothing : OraConn = Nothing
    End Sub

End Class
