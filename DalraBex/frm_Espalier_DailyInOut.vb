Imports BCLWeldaRo
''' <summary>
''' The employees' punch record: for the ticked employees and the days from-to, the first and the
''' last punch of each day and the number of punches, shown and exported to a spreadsheet.
''' </summary>
Public Class frm_Espalier_DailyInOut
    Dim strFrmTag As String
    Dim strFrmHeader As String
    Dim strDatabaseType As String
    Dim Dt_Emp As DataTable
    Dim Dt_InOut As DataTable

    Public Sub New(ByVal strTag As String, ByVal strHeader As String, Optional ByVal strDbtype As String = "SQL")
        strFrmTag = strTag
        strFrmHeader = strHeader
        strDatabaseType = strDbtype
        InitializeComponent()
    End Sub

    Private Sub frm_Espalier_DailyInOut_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Text = strFrmHeader
            lbl_Header.Text = strFrmHeader
            dtp_From.Value = New Date(Date.Today.Year, Date.Today.Month, 1)
            dtp_To.Value = Date.Today
            Using objMaster As New BCLCommonMaster(G_ConString, "REP_EMP_LIST", strDatabaseType, intGlobalUserID)
                Dt_Emp = objMaster.GetMaster(0, strDatabaseType).Tables("Master_info")
            End Using
            dgv_Emp.AutoGenerateColumns = False
            dgv_Emp.DataSource = Dt_Emp
            dgv_Emp.CreateCheckBox("chk", "", 30, False, True, False, False)
            dgv_Emp.CreateTextBox("Employee Code", "Employee Code", 100)
            dgv_Emp.CreateTextBox("Employee Name", "Employee Name", 160)
            btn_Export.Enabled = False
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btn_Show_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Show.Click
        Try
            Dt_Emp.DefaultView.RowFilter = "chk=1"
            Dim dtSelected As DataTable = Dt_Emp.DefaultView.ToTable(True, "employee_id")
            Dt_Emp.DefaultView.RowFilter = ""
            If dtSelected.Rows.Count = 0 Then
                MessageBox.Show("Please select at least one employee.", GetCaption(Caption.Require), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            CraeteStaticBulk_EmpTable(dtSelected, strDatabaseType)
            Using objMaster As New BCLCommonMaster(G_ConString, "DAILY_INOUT", strDatabaseType, intGlobalUserID)
                Dt_InOut = objMaster.Execute_StoredProcedure(strstaticTable, dtp_From.Value.Date, dtp_To.Value.Date, 0, strDatabaseType).Tables("Attendance_info")
            End Using
            dgv_InOut.AutoGenerateColumns = False
            dgv_InOut.DataSource = Dt_InOut
            dgv_InOut.CreateTextBox("employee_code", "Employee Code", 100)
            dgv_InOut.CreateTextBox("employee_fname", "Name", 120)
            dgv_InOut.CreateDatePicker("punch_date", "Date", 85, True, True, "dd/MM/yyyy")
            dgv_InOut.CreateDatePicker("in_time", "In", 60, True, True, "HH:mm")
            dgv_InOut.CreateDatePicker("out_time", "Out", 60, True, True, "HH:mm")
            dgv_InOut.CreateTextBox("punches", "Punches", 60)
            btn_Export.Enabled = Dt_InOut.Rows.Count > 0
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>Writes the record shown to a spreadsheet the user names.</summary>
    Private Sub btn_Export_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Export.Click
        Try
            Dim dlg As New SaveFileDialog With {.Filter = "Excel files (*.xlsx)|*.xlsx|CSV files (*.csv)|*.csv", .FileName = "PunchRecord.xlsx"}
            If dlg.ShowDialog <> DialogResult.OK Then Exit Sub
            Export_Record(dlg.FileName)
            MessageBox.Show("Punch record exported to " & dlg.FileName, "Export", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Public Sub Export_Record(ByVal strPath As String)
        Dim strHeads() As String = {"Employee Code", "First Name", "Last Name", "Card No", "Date", "In", "Out", "Punches"}
        Dim objApp As New Microsoft.Office.Interop.Excel.Application
        Try
            Dim objBook As Microsoft.Office.Interop.Excel.Workbook = objApp.Workbooks.Add()
            Dim objSheet As Microsoft.Office.Interop.Excel.Worksheet = objBook.Worksheets(1)
            For c As Integer = 0 To strHeads.Length - 1
                objSheet.Cells(1, c + 1) = strHeads(c)
            Next
            For r As Integer = 0 To Dt_InOut.Rows.Count - 1
                Dim dr As DataRow = Dt_InOut.Rows(r)
                Dim values() As Object = {dr("employee_code").ToString, dr("employee_fname").ToString, dr("employee_lname").ToString, dr("card_no").ToString,
                    CDate(dr("punch_date")).ToString("dd/MM/yyyy"), CDate(dr("in_time")).ToString("HH:mm"), If(CInt(dr("punches")) > 1, CDate(dr("out_time")).ToString("HH:mm"), ""), dr("punches")}
                For c As Integer = 0 To values.Length - 1
                    objSheet.Cells(r + 2, c + 1) = values(c)
                Next
            Next
            If IO.File.Exists(strPath) Then IO.File.Delete(strPath)
            objBook.SaveAs(strPath)
            objBook.Close(False)
        Finally
            objApp.Quit()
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
