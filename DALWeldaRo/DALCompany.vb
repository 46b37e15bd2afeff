''' <summary>The company of a database (table company_detail).</summary>
Public Class DALCompany
    Inherits DALBase

    Private Shared ReadOnly strColumns() As String = {"code", "company_nm", "addressL1", "addressL2", "country_nm", "state_nm", "city_nm", "pin_code", "phone_no", "email_id", "website"}

    Public Sub New(ByVal ConString As String, Optional ByVal strDbType As String = "SQL")
        MyBase.New(ConString, strDbType)
    End Sub

    ''' <summary>An empty table "Company" with the columns of company_detail, to fill a new row into.</summary>
    Public Function GetNewCompanyDS(Optional ByVal strDbType As String = "SQL") As DataSet
        Try
            Dim dsCompany As New DataSet
            SQL = "select * from company_detail where 1=2"
            InitializeCommand(strDbType)
            FillDataSet(dsCompany, "Company", strDbType)
            Return dsCompany
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function

    Public Function AddCompany(ByVal Company As DataSet, Optional ByVal strDbType As String = "SQL") As Boolean
        Try
            SQL = "insert into company_detail (id," & String.Join(",", strColumns) & ") values (@id,@" & String.Join(",@", strColumns) & ")"
            Return SaveCompany(Company.Tables("Company").Rows(0), strDbType)
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function

    Public Function UpdateCompany(ByVal Company As DataSet, Optional ByVal strDbType As String = "SQL") As Boolean
        Try
            Dim strSet As New List(Of String)
            For Each strCol As String In strColumns
                strSet.Add(strCol & "=@" & strCol)
            Next
            SQL = "update company_detail set " & String.Join(",", strSet) & " where id=@id"
            Return SaveCompany(Company.Tables("Company").Rows(0), strDbType)
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function

    Private Function SaveCompany(ByVal row As DataRow, ByVal strDbType As String) As Boolean
        InitializeCommand(strDbType)
        AddParameter("@id", SqlDbType.Int, 32, row("id"))
        For Each strCol As String In strColumns
            AddParameter("@" & strCol, SqlDbType.NVarChar, 100, row(strCol))
        Next
        Return (ExecuteStoredProcedure(strDbType) <> 0)
    End Function

    ''' <summary>
    ''' Drops the database of the company with code strCode (the company list gives each company a
    ''' database of that name); the connection must be to another database, such as master.
    ''' </summary>
    Public Function DeleteCompany(ByVal strCode As String, Optional ByVal strDbType As String = "SQL") As Boolean
        Try
            SQL = "declare @sql nvarchar(300) set @sql = 'drop database ' + quotename(@code) exec(@sql)"
            InitializeCommand(strDbType)
            AddParameter("@code", SqlDbType.NVarChar, 128, strCode)
            ExecuteStoredProcedure(strDbType)
            Return True
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function

    Public Function GetMaxCompanyID(Optional ByVal strDbType As String = "SQL") As Integer
        Try
            Dim dsCompany As New DataSet
            SQL = "Select Max(id) as MaxID from company_detail"
            FillDataSet(dsCompany, "Company", strDbType)
            Return CInt(Val(dsCompany.Tables("Company").Rows(0)("MaxID").ToString()) + 1)
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function

    ''' <summary>True when a company other than strCode already has that name.</summary>
    Public Function IsAlreadyExistCompanyname(ByVal strCompanyNm As String, ByVal strCode As String, Optional ByVal strDbType As String = "SQL") As Boolean
        Try
            Dim dsCompany As New DataSet
            SQL = "select company_nm from company_detail where company_nm=@company_nm and code<>@code"
            InitializeCommand(strDbType)
            AddParameter("@company_nm", SqlDbType.NVarChar, 100, strCompanyNm)
            AddParameter("@code", SqlDbType.NVarChar, 15, strCode)
            FillDataSet(dsCompany, "Company", strDbType)
            Return dsCompany.Tables("Company").Rows.Count > 0
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function

End Class
