Imports DALWeldaRo

''' <summary>
''' Business class of the masters and queries chosen by a key (EMPMST, DEPARTMENT, SHIFTMASTER,
''' USERPERMISSION, APP_RULES, ATTENDANCE_PROCESS_ALL, ...): each member hands on to
''' DALCommonMaster. The forms make one inside Using with the key, the database type and the
''' user whose permissions limit the lists.
''' </summary>
Public Class BCLCommonMaster
    Implements IDisposable

    Private ReadOnly objMaster As DALCommonMaster

    Public Sub New(ByVal ConString As String, ByVal strMasterType As String, Optional ByVal strDbType As String = "SQL", Optional ByVal UserId As Long = 1)
        objMaster = New DALCommonMaster(ConString, strMasterType, strDbType, UserId)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        objMaster.Dispose()
    End Sub

#Region "Masters"
    ''' <summary>The key's master in table "Master_info" (id: 0 or Nothing for all rows).</summary>
    Public Function GetMaster(ByVal id As Object, Optional ByVal strDbType As String = "SQL") As DataSet
        Return objMaster.GetMaster(id, strDbType)
    End Function

    Public Function GetMasterById(ByVal intId As Integer, ByVal dtDate As Date, Optional ByVal strDbType As String = "SQL") As DataSet
        Return objMaster.GetMasterById(intId, dtDate, strDbType)
    End Function

    Public Function GetMasterByName(ByVal strName As String, ByVal intUserId As Integer, Optional ByVal strDbType As String = "SQL") As DataSet
        Return objMaster.GetMasterByName(strName, intUserId, strDbType)
    End Function

    ''' <summary>An empty "Master_info" with the key's columns, for AddMaster and UpdateMaster.</summary>
    Public Function GetNewMasterDS() As DataSet
        Return objMaster.GetNewMasterDS()
    End Function

    Public Function AddMaster(ByVal Master As DataSet, Optional ByVal strDbType As String = "SQL") As Boolean
        Return objMaster.AddMaster(Master, strDbType)
    End Function

    Public Function UpdateMaster(ByVal Master As DataSet, Optional ByVal strDbType As String = "SQL") As Boolean
        Return objMaster.UpdateMaster(Master, strDbType)
    End Function

    Public Function DeleteMaster(ByVal id As Object, ByVal dtDate As Date, ByVal intParam As Integer, Optional ByVal strDbType As String = "SQL") As Boolean
        Return objMaster.DeleteMaster(id, dtDate, intParam, strDbType)
    End Function

    Public Function GetMaxMasterID(Optional ByVal strDbType As String = "SQL") As Integer
        Return objMaster.GetMaxMasterID(strDbType)
    End Function

    ''' <summary>True when another record than id already has name strName.</summary>
    Public Function IsAlreadyMasterName(ByVal strName As String, ByVal id As Object, ByVal intParam As Integer, Optional ByVal strDbType As String = "SQL", Optional ByVal dtDate As Date = Nothing) As Boolean
        Return objMaster.IsAlreadyMasterName(strName, id, intParam, strDbType, dtDate)
    End Function

    ''' <summary>"" when record intId may be deleted, otherwise why not.</summary>
    Public Function Validate_Deletion(ByVal intId As Integer, Optional ByVal strDbType As String = "SQL", Optional ByVal strTag As String = "") As String
        Return objMaster.Validate_Deletion(intId, strDbType, strTag)
    End Function
#End Region

#Region "Procedures, queries and statements"
    ''' <summary>The key's procedure over employees strParam and dtFrom to dtTo, in "Attendance_info".</summary>
    Public Function Execute_StoredProcedure(ByVal strParam As String, ByVal dtFrom As Date, ByVal dtTo As Date, ByVal intParam As Integer, Optional ByVal strDbType As String = "SQL") As DataSet
        Return objMaster.Execute_StoredProcedure(strParam, dtFrom, dtTo, intParam, strDbType)
    End Function

    Public Function Execute_StoredProcedureWithTable(ByVal strTemplate As String, ByVal strTag As String, ByVal strDbType As String, ByVal intId As Integer, ByVal intUserId As Integer, ByVal strUserType As String, ByVal strName As String, ByVal strTitle As String) As Integer
        Return objMaster.Execute_StoredProcedureWithTable(strTemplate, strTag, strDbType, intId, intUserId, strUserType, strName, strTitle)
    End Function

    Public Sub ExecuteQuery(ByVal strQuery As String, ByRef strError As String, ByRef dt As DataTable, Optional ByVal strDbType As String = "SQL")
        objMaster.ExecuteQuery(strQuery, strError, dt, strDbType)
    End Sub

    Public Function Execute_DML_Qry(ByVal strQuery As String, Optional ByVal strDbType As String = "SQL") As Boolean
        Return objMaster.Execute_DML_Qry(strQuery, strDbType)
    End Function

    Public Function DML_Punch(ByVal strTable As String, ByVal dtFrom As Date, ByVal dtTo As Date, Optional ByVal strDbType As String = "SQL", Optional ByVal intParam As Integer = 0) As Boolean
        Return objMaster.DML_Punch(strTable, dtFrom, dtTo, strDbType, intParam)
    End Function

    Public Function Delete_Allowance(ByVal intEmpId As Integer, ByVal strAlwNature As String, Optional ByVal strDbType As String = "SQL") As Boolean
        Return objMaster.Delete_Allowance(intEmpId, strAlwNature, strDbType)
    End Function

    Public Function InsertFromTableReturn(ByVal dt As DataTable, Optional ByVal strDbType As String = "SQL") As DataSet
        Return objMaster.InsertFromTableReturn(dt, strDbType)
    End Function
#End Region

#Region "ERP and migration"
    Public Function GetERPDataFromSQL(ByVal dtFrom As Date, ByVal dtTo As Date, ByVal strDbType As String, ByVal strTable As String) As DataSet
        Return objMaster.GetERPDataFromSQL(dtFrom, dtTo, strDbType, strTable)
    End Function

    Public Function BulkInsert_ERP_ORACLE(ByVal dt As DataTable, ByVal strTable As String, ByVal strTag As String, ByVal strOraConString As String) As Boolean
        Return objMaster.BulkInsert_ERP_ORACLE(dt, strTable, strTag, strOraConString)
    End Function

    Public Function sub_ImportAccessToSql(ByVal strAccessConString As String) As Boolean
        Return objMaster.sub_ImportAccessToSql(strAccessConString)
    End Function
#End Region

End Class
