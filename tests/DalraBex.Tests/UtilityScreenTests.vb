Imports DalraBex
Imports Xunit

''' <summary>The utility screens: bulk update of employees.</summary>
<Collection("Database")>
Public Class UtilityScreenTests
    Private ReadOnly db As Database

    Public Sub New(ByVal db As Database)
        Me.db = db
        Staff.Reset(db)
    End Sub

    Private Function Count(ByVal strSql As String) As Integer
        Return CInt(db.Query(strSql).Rows(0)(0))
    End Function

    <Fact>
    Public Sub BulkUpdateSetsTheFieldOfTheTickedEmployees()
        db.Execute("insert into emp_common_master (id, name, tag_type) values (3, 'Stores', 'DEPARTMENT')")
        db.Execute("insert into emp_common_master (id, name, tag_type) values (4, 'Sales', 'DEPARTMENT')")
        db.Execute("update employees set department_id=4")
        Dim frm As New frm_BulkUpdateEmp("BULKUPDATE", "Bulk Update Employee's Information", "SQL")
        Screens.Open(frm)
        Try
            Screens.Find(Of ComboBox)(frm, "cbo_Field").SelectedItem = "Department"
            Screens.Find(Of ComboBox)(frm, "cbo_Value").SelectedValue = 3
            Screens.Click(frm, "btn_Update")
            Assert.Equal("Please select at least one employee.", Screens.Messages(0))
            Screens.GridTable(frm, "dgv_Emp").Select("[Employee Code]='E102'")(0)("chk") = 1
            Screens.Click(frm, "btn_Update", DialogResult.No)
            Assert.Equal(0, Count("select count(*) from employees where department_id=3"))
            Screens.Click(frm, "btn_Update")
        Finally
            frm.Dispose()
        End Try
        Assert.Equal(3, CInt(db.Query("select department_id from employees where employee_id=2").Rows(0)(0)))
        Assert.Equal(4, CInt(db.Query("select department_id from employees where employee_id=1").Rows(0)(0)))
    End Sub
End Class
