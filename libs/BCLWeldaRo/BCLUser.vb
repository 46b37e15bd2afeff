Imports DALWeldaRo

''' <summary>Business class of the application's users: each member hands on to DALUser.</summary>
Public Class BCLUser
    Implements IDisposable

    Private ReadOnly objUser As DALUser

    Public Sub New(ByVal ConString As String, Optional ByVal strDbType As String = "SQL")
        objUser = New DALUser(ConString, strDbType)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        objUser.Dispose()
    End Sub

    ''' <summary>-1 when the name and (encrypted) password match a user, whose id and type it gives back.</summary>
    Public Function CanLogIn(ByVal strLoginName As String, ByVal strPassword As String, ByRef intUserId As Integer, ByVal strDbType As String, ByRef strUserType As String) As Integer
        Return objUser.CanLogIn(strLoginName, strPassword, intUserId, strDbType, strUserType)
    End Function

    Public Function GetUser(Optional ByVal strDbType As String = "SQL") As DataSet
        Return objUser.GetUser(strDbType)
    End Function

    Public Function GetUser_Info(Optional ByVal strDbType As String = "SQL") As DataSet
        Return objUser.GetUser_Info(strDbType)
    End Function

    Public Function AddUser(ByVal User As DataSet, Optional ByVal strDbType As String = "SQL") As Boolean
        Return objUser.AddUser(User, strDbType)
    End Function

    Public Function UpdateUser(ByVal User As DataSet, Optional ByVal strDbType As String = "SQL") As Boolean
        Return objUser.UpdateUser(User, strDbType)
    End Function

    Public Function DeleteUser(ByVal intUserId As Integer, Optional ByVal strDbType As String = "SQL", Optional ByVal strLoginName As String = "") As Boolean
        Return objUser.DeleteUser(intUserId, strDbType, strLoginName)
    End Function

End Class
