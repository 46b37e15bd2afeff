' Runs SQL text against a database and returns the results, showing any error in a message box
' instead of throwing it. The SQL Server path can return a DataTable, a DataSet, or an
' affected-row count. Only GetdataSet can also target Access through OleDb or Oracle, depending on
' its type argument. Each call opens and disposes its own connection.
Imports System.Data.SqlClient
Imports Oracle.DataAccess.Client
Module ModSql

  ''' <summary>
  ''' View table . Using SQL only
  ''' </summary>
  Public Function GetDataTable(strSql As String, strConStr As String) As DataTable
    ' Any exception shows its message, and the function then returns Nothing.
    Try
      Using mySqlConnection As New SqlConnection(strConStr)
      Dim myCommand As New SqlCommand(strSql, mySqlConnection)
      If mySqlConnection.State = ConnectionState.Closed Then mySqlConnection.Open()
      Using mydatareader As SqlDataReader = myCommand.ExecuteReader
      Dim dt As New DataTable
      ' Load reads the whole reader before the Using blocks dispose the reader and the connection.
      dt.Load(mydatareader)
      Return dt
      End Using
      End Using
    Catch ex As Exception
      MessageBox.Show(ex.Message.ToString)
    End Try
  End Function


  Public Function GetdataSet(strSql As String, strConStr As String, Optional strDbtype As String = "SQL") As DataSet
    Try

      ' Presetting Nothing means a caught exception returns Nothing.
      GetdataSet = Nothing
      ' The type is trimmed and uppercased, so " access " matches "ACCESS".
      If strDbtype.Trim.ToUpper = "SQL" Then
        Using mySqlConnection As New SqlConnection(strConStr)
        Dim myCommand As New SqlCommand(strSql, mySqlConnection)
        ' A timeout of 0 lets the query run without a time limit.
        myCommand.CommandTimeout = 0
        Dim dataAdapter As New SqlDataAdapter
        dataAdapter.SelectCommand = myCommand
        If mySqlConnection.State = ConnectionState.Closed Then mySqlConnection.Open()
        Dim dataSet As New DataSet
        ' Each result set the SQL returns becomes one table in the DataSet.
        dataAdapter.Fill(dataSet)
        mySqlConnection.Close()
        GetdataSet = dataSet
        End Using

      ElseIf strDbtype.Trim.ToUpper = "ACCESS" Then
        Using mySqlConnection As New OleDb.OleDbConnection(strConStr)
        Dim myCommand As New OleDb.OleDbCommand(strSql, mySqlConnection)
        myCommand.CommandTimeout = 0
        Dim dataAdapter As New OleDb.OleDbDataAdapter
        dataAdapter.SelectCommand = myCommand
        If mySqlConnection.State = ConnectionState.Closed Then mySqlConnection.Open()
        Dim dataSet As New DataSet
        dataAdapter.Fill(dataSet)
        mySqlConnection.Close()
        GetdataSet = dataSet
        End Using
      Else
        ' Any other type string, including an empty one, uses Oracle.
        Using mySqlConnection As New OracleConnection(strConStr)
        Dim myCommand As New OracleCommand(strSql, mySqlConnection)
        myCommand.CommandTimeout = 0
        Dim dataAdapter As New OracleDataAdapter
        dataAdapter.SelectCommand = myCommand
        If mySqlConnection.State = ConnectionState.Closed Then mySqlConnection.Open()
        Dim dataSet As New DataSet
        dataAdapter.Fill(dataSet)
        mySqlConnection.Close()
        GetdataSet = dataSet
        End Using
      End If
      GetdataSet = GetdataSet

    Catch ex As Exception When Err.Number = 53 Or Err.Number = 5
      ' This box appears only when Err.Number is 53 or 5; other errors show their own message
      ' below.
      MessageBox.Show("License server file is missing or invalid.", "Please download latest file.", MessageBoxButtons.OK, MessageBoxIcon.Error)
    Catch ex As Exception
      MessageBox.Show(ex.Message.ToString)
    End Try
  End Function

  ''' <summary>
  ''' Returns the count from ExecuteNonQuery, or 0 if an exception is caught.
  ''' </summary>
  Public Function ExecuteSQL(strSql As String, strConStr As String) As Long
    Dim mySqlConnection As New SqlClient.SqlConnection(strConStr)
    ExecuteSQL = 0
    Try
      Dim myCommand As New SqlCommand(strSql, mySqlConnection)
      If mySqlConnection.State = ConnectionState.Closed Then mySqlConnection.Open()
      myCommand.CommandText = strSql
      ' Allows up to 3600 seconds, one hour, before the command times out.
      myCommand.CommandTimeout = 3600
      ExecuteSQL = myCommand.ExecuteNonQuery
      myCommand.Dispose()
    Catch ex As Exception
      MessageBox.Show(ex.Message.ToString)
    Finally
      ' Runs whether or not the command succeeded.
      mySqlConnection.Dispose()
    End Try
  End Function

End Module
