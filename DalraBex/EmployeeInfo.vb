''' <summary>
''' Both fields start as Nothing until they are set.
''' </summary>
<Serializable()> _
Class EmployeeInfo
    ''' <summary>
    ''' The ID is stored and returned exactly as given, with no trimming or checks, so an empty
    ''' string or Nothing is kept.
    ''' </summary>
    Private strEmployeeID As String = Nothing
    Public Property EmployeeID() As String
        Get
            Return strEmployeeID
        End Get
        Set(ByVal value As String)
            strEmployeeID = value
        End Set
    End Property

    ''' <summary>
    ''' Because the class is Serializable, these private fields are what serialization saves and
    ''' restores.
    ''' </summary>
    Private strEmployeeName As String = Nothing
    Public Property EmployeeName() As String
        Get
            Return strEmployeeName
        End Get
        Set(ByVal value As String)
            strEmployeeName = value
        End Set
    End Property
End Class
