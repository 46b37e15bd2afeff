Partial Public Class BCLDevice

    ''' <summary>The rows of the report intCaller (DALDevice.Report.vb).</summary>
    Public Function GetReport_DataSet(ByVal intCaller As Integer, Optional ByVal strEmpID As String = "", Optional ByVal dtpFrom As DateTime = Nothing, Optional ByVal dtTo As DateTime = Nothing, Optional ByVal Cond1 As String = "", Optional ByVal Cond2 As String = "", Optional ByVal Cond3 As String = "", Optional ByVal Cond4 As String = "", Optional ByVal Cond5 As String = "", Optional ByVal strDbtype As String = "SQL") As DataSet
        Return objDevice.GetReport_DataSet(intCaller, strEmpID, dtpFrom, dtTo, Cond1, Cond2, Cond3, Cond4, Cond5, strDbtype)
    End Function

End Class
