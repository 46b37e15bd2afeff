Imports DALWeldaRo

''' <summary>
''' Business class of the company databases: each member hands on to DALCreateDatabase. A database
''' made with ExecuteQry("create database [name]") gets the product's tables and procedures.
''' </summary>
Public Class BCLCreateDatabase
    Implements IDisposable

    Private ReadOnly objCreateDb As DALCreateDatabase
    Private ReadOnly strDbType As String

    Public Sub New(ByVal ConString As String, Optional ByVal strDbType As String = "SQL")
        objCreateDb = New DALCreateDatabase(ConString, strDbType)
        Me.strDbType = strDbType
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        objCreateDb.Dispose()
    End Sub

    Public Sub ExecuteQry(ByVal strQry As String, Optional ByVal strDbType As String = "SQL")
        objCreateDb.ExecuteQry(strQry, strDbType)
    End Sub

    Public Function GetDatabaseName(Optional ByVal strDbType As String = "SQL", Optional ByVal strPrefix As String = "") As DataSet
        Return objCreateDb.GetDatabaseName(strDbType, strPrefix)
    End Function

    Public Function GetcompanyDtl() As DataSet
        Return objCreateDb.GetcompanyDtl(strDbType)
    End Function

    Public Function GetLastDatabaseName() As String
        Return objCreateDb.GetLastDatabaseName(strDbType)
    End Function

End Class
