Partial Public Class DALDevice
    Inherits DALBase

    ''' <summary>
    ''' Runs strDelQry and then writes Dt_Record into TableName, in one transaction, so the old rows
    ''' are replaced by the new ones or both stay as they were.
    ''' </summary>
    Public Function BulkInsert_tran(ByVal Dt_Record As DataTable, ByVal TableName As String, ByVal strDelQry As String, Optional ByVal strDbType As String = "SQL") As Boolean
        Try
            Return BlukInsert_tran(Dt_Record, TableName, strDelQry, strDbType)
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function

End Class
