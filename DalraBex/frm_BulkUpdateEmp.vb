Imports BCLWeldaRo
''' <summary>
''' Bulk update of employee information: one field (branch, department, designation, grade,
''' employee group, shift, shift group, holiday group or leave group) is set to one value for all
''' the ticked employees.
''' </summary>
Public Class frm_BulkUpdateEmp
    Dim strFrmTag As String
    Dim strFrmHeader As String
    Dim strDatabaseType As String
    Dim Dt_Emp As DataTable
    ''' <summary>Each field offered: its caption, the employees column and the master key of its values.</summary>
    Private ReadOnly Fields(,) As String = {{"Branch", "branch_id", "BRANCH"}, {"Department", "department_id", "DEPARTMENT"},
        {"Designation", "designation_id", "DESIGNATION"}, {"Grade", "grade_id", "GRADE"}, {"Employee Group", "category_id", "CATEGORY"},
        {"Shift", "shift_id", "SHIFTMASTER"}, {"Shift Group", "shift_groupid", "SHIFTGROUP"}, {"Holiday Group", "holiday_group", "HOLIDAYGROUP"},
        {"Leave Group", "leave_group", "LEAVEGROUP"}}

    Public Sub New(ByVal strTag As String, ByVal strHeader As String, Optional ByVal strDbtype As String = "SQL")
        strFrmTag = strTag
        strFrmHeader = strHeader
        strDatabaseType = strDbtype
        InitializeComponent()
    End Sub

    Private Sub frm_BulkUpdateEmp_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Text = strFrmHeader
            lbl_Header.Text = strFrmHeader
            For i As Integer = 0 To Fields.GetUpperBound(0)
                cbo_Field.Items.Add(Fields(i, 0))
            Next
            Fill_Grid()
            cbo_Field.SelectedIndex = 0
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Fill_Grid()
        Using objMaster As New BCLCommonMaster(G_ConString, "REP_EMP_LIST", strDatabaseType, intGlobalUserID)
            Dt_Emp = objMaster.GetMaster(0, strDatabaseType).Tables("Master_info")
        End Using
        dgv_Emp.AutoGenerateColumns = False
        dgv_Emp.DataSource = Dt_Emp
        dgv_Emp.CreateCheckBox("chk", "", 30, False, True, False, False)
        dgv_Emp.CreateTextBox("Employee Code", "Employee Code", 110)
        dgv_Emp.CreateTextBox("Card No", "Card No", 80)
        dgv_Emp.CreateTextBox("Employee Name", "Employee Name", 200)
        dgv_Emp.CreateTextBox("Joining Date", "Joining Date", 90)
    End Sub

    ''' <summary>The values of the chosen field: the rows of its master.</summary>
    Private Sub cbo_Field_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_Field.SelectedIndexChanged
        Try
            If cbo_Field.SelectedIndex < 0 Then Exit Sub
            Using objMaster As New BCLCommonMaster(G_ConString, Fields(cbo_Field.SelectedIndex, 2), strDatabaseType, intGlobalUserID)
                cbo_Value.DataSource = objMaster.GetMaster(0, strDatabaseType).Tables("Master_info").DefaultView.ToTable(True, "id", "name")
            End Using
            cbo_Value.DisplayMember = "name"
            cbo_Value.ValueMember = "id"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btn_Update_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Update.Click
        Try
            Dim rows() As DataRow = Dt_Emp.Select("chk=1")
            If rows.Length = 0 Then
                MessageBox.Show("Please select at least one employee.", GetCaption(Caption.Require), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            If cbo_Value.SelectedValue Is Nothing Then
                MessageBox.Show("Please select the value of " & cbo_Field.Text & ".", GetCaption(Caption.Require), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            If MessageBox.Show("Do you want to set " & cbo_Field.Text & " to " & cbo_Value.Text & " for " & rows.Length & " employee(s)?", GetCaption(Caption.Update), MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
            Dim strColumn As String = Fields(cbo_Field.SelectedIndex, 1)
            Dim dsEmp As New DataSet
            Dim dtUpdate As DataTable = dsEmp.Tables.Add("Master_info")
            dtUpdate.Columns.Add("employee_id", GetType(Integer))
            dtUpdate.Columns.Add(strColumn, GetType(Integer))
            For Each dr As DataRow In rows
                dtUpdate.Rows.Add(dr("employee_id"), CInt(cbo_Value.SelectedValue))
            Next
            Using objMaster As New BCLCommonMaster(G_ConString, "EMPMST", strDatabaseType, intGlobalUserID)
                objMaster.UpdateMaster(dsEmp, strDatabaseType)
            End Using
            MessageBox.Show("Total " & rows.Length & " Employee(s) Updated...!", GetCaption(Caption.Update), MessageBoxButtons.OK, MessageBoxIcon.Information)
            chk_All.Checked = False
            Fill_Grid()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub chk_All_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_All.CheckedChanged
        If Dt_Emp Is Nothing Then Exit Sub
        For Each dr As DataRow In Dt_Emp.Rows
            dr("chk") = If(chk_All.Checked, 1, 0)
        Next
    End Sub

    Private Sub btn_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Exit.Click
        Me.Close()
    End Sub
End Class
