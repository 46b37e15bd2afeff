Imports System.Data.OleDb
Imports Oracle.DataAccess.Client

''' <summary>The application's users (table login_info).</summary>
Public Class DALUser
    Inherits DALBase

    Public Sub New(ByVal ConString As String, Optional ByVal strDbType As String = "SQL")
        MyBase.New(ConString, strDbType)
    End Sub

    ''' <summary>
    ''' Returns -1 when a user of that name has that password (as stored, encrypted), and gives back
    ''' the user's id and type; 0 otherwise.
    ''' </summary>
    Public Function CanLogIn(ByVal strLoginName As String, ByVal strPassword As String, ByRef intUserId As Integer, ByVal strDbType As String, ByRef strUserType As String) As Integer
        Try
            Dim dsUser As New DataSet
            If strDbType.Trim.ToUpper = "SQL" Then
                SQL = "select id,login_type from login_info where login_name=@login_name and user_password=@user_password"
                InitializeCommand(strDbType)
                AddParameter("@login_name", SqlDbType.NVarChar, 50, strLoginName)
                AddParameter("@user_password", SqlDbType.NVarChar, 50, strPassword)
            ElseIf strDbType.Trim.ToUpper = "ACCESS" Then
                SQL = "select id,login_type from login_info where login_name=@login_name and user_password=@user_password"
                InitializeCommand(strDbType)
                AddParameter("@login_name", OleDbType.Char, 50, strLoginName)
                AddParameter("@user_password", OleDbType.Char, 50, strPassword)
            Else
                SQL = "select id,login_type from login_info where login_name=:login_name and user_password=:user_password"
                InitializeCommand(strDbType)
                AddParameter(":login_name", OracleDbType.NVarchar2, 50, strLoginName, ParameterDirection.Input)
                AddParameter(":user_password", OracleDbType.NVarchar2, 50, strPassword, ParameterDirection.Input)
            End If
            FillDataSet(dsUser, "Users", strDbType)
            If dsUser.Tables("Users").Rows.Count = 0 Then Return 0
            intUserId = CInt(dsUser.Tables("Users").Rows(0)("id"))
            strUserType = dsUser.Tables("Users").Rows(0)("login_type").ToString
            Return -1
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function

    ''' <summary>The users for the user list; the first column is the id.</summary>
    Public Function GetUser(Optional ByVal strDbType As String = "SQL") As DataSet
        Try
            Dim dsUser As New DataSet
            SQL = "select id,login_name,login_type from login_info order by id"
            InitializeCommand(strDbType)
            FillDataSet(dsUser, "Users", strDbType)
            Return dsUser
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function

    ''' <summary>Every column of every user, in table "Users_info".</summary>
    Public Function GetUser_Info(Optional ByVal strDbType As String = "SQL") As DataSet
        Try
            Dim dsUser As New DataSet
            SQL = "select * from login_info"
            InitializeCommand(strDbType)
            FillDataSet(dsUser, "Users_info", strDbType)
            Return dsUser
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function

    ''' <summary>Stores the rows added to User.Tables("Users_info").</summary>
    Public Function AddUser(ByVal User As DataSet, Optional ByVal strDbType As String = "SQL") As Boolean
        Return StoreUsers(User, "insert into login_info (id,login_name,user_password,login_type,permission_id,user_emailid,mobile_no) values (@id,@login_name,@user_password,@login_type,@permission_id,@user_emailid,@mobile_no)", True, strDbType)
    End Function

    ''' <summary>Writes the rows of User.Tables("Users_info") over the users of the same id.</summary>
    Public Function UpdateUser(ByVal User As DataSet, Optional ByVal strDbType As String = "SQL") As Boolean
        Return StoreUsers(User, "update login_info set login_name=@login_name,user_password=@user_password,login_type=@login_type,permission_id=@permission_id,user_emailid=@user_emailid,mobile_no=@mobile_no where id=@id", False, strDbType)
    End Function

    ''' <summary>Runs strSql for each row of User.Tables("Users_info"), with blnAddedOnly only for the added ones.</summary>
    Private Function StoreUsers(ByVal User As DataSet, ByVal strSql As String, ByVal blnAddedOnly As Boolean, ByVal strDbType As String) As Boolean
        Try
            Dim intRows As Integer
            For Each row As DataRow In User.Tables("Users_info").Rows
                If blnAddedOnly AndAlso row.RowState <> DataRowState.Added Then Continue For
                SQL = strSql
                InitializeCommand(strDbType)
                AddParameter("@id", SqlDbType.Int, 32, row("id"))
                AddParameter("@login_name", SqlDbType.NVarChar, 50, row("login_name"))
                AddParameter("@user_password", SqlDbType.NVarChar, 50, row("user_password"))
                AddParameter("@login_type", SqlDbType.NVarChar, 50, row("login_type"))
                AddParameter("@permission_id", SqlDbType.Int, 32, row("permission_id"))
                AddParameter("@user_emailid", SqlDbType.NVarChar, 100, row("user_emailid"))
                AddParameter("@mobile_no", SqlDbType.NVarChar, 50, row("mobile_no"))
                intRows += ExecuteStoredProcedure(strDbType)
            Next
            Return intRows > 0
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function

    Public Function DeleteUser(ByVal intUserId As Integer, Optional ByVal strDbType As String = "SQL", Optional ByVal strLoginName As String = "") As Boolean
        Try
            SQL = "delete from login_info where id=@id"
            InitializeCommand(strDbType)
            AddParameter("@id", SqlDbType.Int, 32, intUserId)
            Return (ExecuteStoredProcedure(strDbType) <> 0)
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function

End Class
