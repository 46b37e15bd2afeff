Imports DALWeldaRo

''' <summary>Business class of the company of a database: each member hands on to DALCompany.</summary>
Public Class BCLCompany
    Implements IDisposable

    Private ReadOnly objCompany As DALCompany
    Private ReadOnly strDbType As String

    ''' <param name="intUserId">the user at work; the calls do not depend on it.</param>
    Public Sub New(ByVal ConString As String, Optional ByVal strDbType As String = "SQL", Optional ByVal intUserId As Integer = 0)
        objCompany = New DALCompany(ConString, strDbType)
        Me.strDbType = strDbType
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        objCompany.Dispose()
    End Sub

    Public Function GetNewCompanyDS() As DataSet
        Return objCompany.GetNewCompanyDS(strDbType)
    End Function

    Public Function AddCompany(ByVal Company As DataSet, Optional ByVal strDbType As String = "SQL") As Boolean
        Return objCompany.AddCompany(Company, strDbType)
    End Function

    Public Function UpdateCompany(ByVal Company As DataSet, Optional ByVal strDbType As String = "SQL") As Boolean
        Return objCompany.UpdateCompany(Company, strDbType)
    End Function

    Public Function DeleteCompany(ByVal strCode As String, Optional ByVal strDbType As String = "SQL") As Boolean
        Return objCompany.DeleteCompany(strCode, strDbType)
    End Function

    Public Function GetMaxCompanyID(Optional ByVal strDbType As String = "SQL") As Integer
        Return objCompany.GetMaxCompanyID(strDbType)
    End Function

    Public Function IsAlreadyExistCompanyname(ByVal strCompanyNm As String, ByVal strCode As String, Optional ByVal strDbType As String = "SQL") As Boolean
        Return objCompany.IsAlreadyExistCompanyname(strCompanyNm, strCode, strDbType)
    End Function

End Class
