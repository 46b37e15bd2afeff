Imports System.Data.Common

''' <summary>
''' The helpers of ModGeneral that work on the database.
''' </summary>
Partial Public Module ModGeneral

    ''' <summary>
    ''' Builds G_ConString from the settings read from start_up.ini (G_strDbServer, G_strAuthMode,
    ''' G_strInstanceNm, G_strServerNm, G_strDbUserNm, G_strDbPassword, G_strDatabaseNm, G_strDbPath)
    ''' and opens it once. False when the database cannot be reached.
    ''' </summary>
    Public Function CheckSqlDatabaseConnection() As Boolean
        Dim strDbType As String = "SQL"
        If G_strDbServer.ToUpper = "ACCESS" Or G_strDbServer = String.Empty Then
            strDbType = "ACCESS"
            G_strDbPassword = "DB_PASSWORD_PLACEHOLDER"
            G_ConString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & G_strDbPath & "\dalrabex_att.mdb;Jet OLEDB:Engine Type=5;  Jet OLEDB:Database Password=" & G_strDbPassword & ";"
        ElseIf G_strDbServer.ToUpper = "ORACLE" Then
            Return CheckOracleConnection()
        Else
            Dim strServer As String = G_strServerNm
            If G_strInstanceNm.ToUpper <> "NO" And G_strInstanceNm <> "" Then strServer = G_strServerNm & "\" & G_strInstanceNm
            If G_strAuthMode.ToUpper = "WINDOWS" Then
                G_ConString = "server=" & strServer & ";Trusted_Connection=true;Initial Catalog=" & G_strDatabaseNm & ";"
            Else
                G_ConString = "server=" & strServer & ";Initial Catalog=" & G_strDatabaseNm & ";User ID=" & G_strDbUserNm & ";Password=" & G_strDbPassword & ";Integrated Security=false;"
            End If
        End If
        Try
            Using con As DbConnection = NewConnection(G_ConString, strDbType)
                con.Open()
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Points the connection back at DalraBex_Att when a backup or restore left it on master, for
    ''' example because the backup failed or the user did not confirm the restore.
    ''' </summary>
    Public Sub LeaveMasterDatabase()
        If G_strDatabaseNm = "master" Then
            G_strDatabaseNm = "DalraBex_Att"
            CheckSqlDatabaseConnection()
        End If
    End Sub

    ''' <summary>Runs every statement of arySql in one transaction on strConString.</summary>
    Public Sub Insert_Multiple_Tran(ByVal strConString As String, ByVal arySql As ArrayList, ByVal strDbType As String)
        Try
            ExecuteCommands(arySql, strConString, strDbType)
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Puts the employee_id values of dtEmp into the table of this session named by strstaticTable
    ''' (EMP_SELECTED_RANDOM_..., made on first use), the table the report procedures read the
    ''' selected employees from. Returns the ids.
    ''' </summary>
    Public Function CraeteStaticBulk_EmpTable(ByVal dtEmp As DataTable, ByVal strDbType As String) As ArrayList
        Return CraeteStaticBulk_EmpTable(dtEmp, 0, strDbType)
    End Function

    ''' <summary>intParam is the caller's report mode; the ids are returned in either case.</summary>
    Public Function CraeteStaticBulk_EmpTable(ByVal dtEmp As DataTable, ByVal intParam As Integer, ByVal strDbType As String) As ArrayList
        Dim lstEmp As New ArrayList
        If strstaticTable = "" OrElse Not strstaticTable.StartsWith("EMP_SELECTED_") Then
            strstaticTable = "EMP_SELECTED_" & Create_RandomTableName()
        End If
        Drop_Table(strstaticTable, strDbType)
        ExecuteCommand("create table " & strstaticTable & " (employee_id int)", G_ConString, strDbType)
        Dim arySql As New ArrayList
        For Each dr As DataRow In dtEmp.Rows
            If IsDBNull(dr("employee_id")) Then Continue For
            Dim intEmpId As Integer = CInt(dr("employee_id"))
            arySql.Add(New Object() {"insert into " & strstaticTable & " (employee_id) values ({0})", intEmpId})
            lstEmp.Add(intEmpId.ToString)
        Next
        ExecuteCommands(arySql, G_ConString, strDbType)
        Return lstEmp
    End Function

    ''' <summary>
    ''' Writes one row of the master/transaction log (tbl_log_detail, read by the log report): who
    ''' (strUser) did what (strAction) on which form for employee intEmpId, with the outcome, and
    ''' in the remarks strRemarks followed by the columns whose values dtNew holds differently from
    ''' dtOld.
    ''' </summary>
    Public Sub Transaction_log(ByVal intEmpId As Integer, ByVal strAction As String, ByVal strUser As String, ByVal strForm As String, ByVal strStatus As String, ByVal strRemarks As String, ByVal dtNew As DataTable, ByVal dtOld As DataTable, ByVal objTran As Object, ByVal strDbType As String)
        Try
            Dim sbRemarks As New System.Text.StringBuilder(strRemarks)
            If dtNew IsNot Nothing AndAlso dtNew.Rows.Count > 0 Then
                Dim drNew As DataRow = dtNew.Rows(0)
                Dim drOld As DataRow = Nothing
                If dtOld IsNot Nothing AndAlso dtOld.Rows.Count > 0 Then drOld = dtOld.Rows(0)
                For Each col As DataColumn In dtNew.Columns
                    If col.DataType Is GetType(Byte()) Then Continue For
                    Dim strNew As String = drNew(col).ToString
                    Dim strOld As String = ""
                    If drOld IsNot Nothing AndAlso drOld.Table.Columns.Contains(col.ColumnName) Then strOld = drOld(col.ColumnName).ToString
                    If strNew <> strOld Then sbRemarks.Append(col.ColumnName & ": " & strOld & " -> " & strNew & "; ")
                Next
            End If
            ExecuteCommand("insert into tbl_log_detail (employee_id, call_type, user_name, form_name, status, remarks, tran_date) values ({0}, {1}, {2}, {3}, {4}, {5}, {6})",
                           G_ConString, strDbType, intEmpId, strAction, strUser, strForm, strStatus, sbRemarks.ToString, Date.Now)
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

End Module
