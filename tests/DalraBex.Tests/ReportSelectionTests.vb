Imports DalraBex
Imports Xunit

''' <summary>
''' The employees picked on a report screen go into this session's table that the report
''' procedures read (CraeteStaticBulk_EmpTable), and edits of an employee are logged.
''' </summary>
<Collection("Database")>
Public Class ReportSelectionTests
    Private ReadOnly db As Database

    Public Sub New(ByVal db As Database)
        Me.db = db
    End Sub

    Private Function Employees(ByVal ParamArray ids() As Integer) As DataTable
        Dim dt As New DataTable
        dt.Columns.Add("employee_id", GetType(Integer))
        For Each id As Integer In ids
            dt.Rows.Add(id)
        Next
        Return dt
    End Function

    <Fact>
    Public Sub SelectedEmployeesReplaceTheLastSelection()
        m_Variable.strstaticTable = ""
        Dim lst As ArrayList = ModGeneral.CraeteStaticBulk_EmpTable(Employees(4, 9, 12), 2, "SQL")
        Assert.Equal(New String() {"4", "9", "12"}, lst.Cast(Of String).ToArray)
        Dim strTable As String = m_Variable.strstaticTable
        Assert.StartsWith("EMP_SELECTED_", strTable)

        ModGeneral.CraeteStaticBulk_EmpTable(Employees(7), "SQL")
        Assert.Equal(strTable, m_Variable.strstaticTable)
        Assert.Equal(New Integer() {7}, db.Query("select employee_id from " & strTable).Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))).ToArray)

        ModMain.Drop_Table(strTable, "SQL")
        Assert.False(ModMain.TableExist(strTable, m_Variable.G_ConString, "SQL"))
    End Sub

    <Fact>
    Public Sub EmployeeEditIsLoggedWithTheChangedFields()
        db.Execute("delete from tbl_log_detail")
        Dim dtOld As New DataTable
        dtOld.Columns.Add("employee_id", GetType(Integer))
        dtOld.Columns.Add("employee_fname", GetType(String))
        dtOld.Columns.Add("email", GetType(String))
        dtOld.Rows.Add(15, "Asha", "a@x.in")
        Dim dtNew As DataTable = dtOld.Clone
        dtNew.Rows.Add(15, "Asha", "asha@x.in")
        ModGeneral.Transaction_log(15, "MODIFY", "Employee Master", "frm_EmployeeMaster", "Success", "", dtNew, dtOld, Nothing, "SQL")
        Dim dt As DataTable = db.Query("select employee_id, call_type, form_name, status, remarks from tbl_log_detail")
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal(15, CInt(dt.Rows(0)("employee_id")))
        Assert.Equal("MODIFY", dt.Rows(0)("call_type").ToString)
        Assert.Equal("email: a@x.in -> asha@x.in; ", dt.Rows(0)("remarks").ToString)
    End Sub

End Class
