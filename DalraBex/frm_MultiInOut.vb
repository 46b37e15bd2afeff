Imports BCLWeldaRo
''' <summary>
''' The multiple in-out punch report (module-wise entry and exit): for the ticked employees and the
''' days from-to, each employee's punches paired into in and out with the time between them
''' (report IN_OUT of the report viewer).
''' </summary>
Public Class frm_MultiInOut
    Dim strFrmTag As String
    Dim strFrmHeader As String
    Dim intCaller As Integer
    Dim strDatabaseType As String
    Dim Dt_Emp As DataTable

    Public Sub New(ByVal strTag As String, ByVal strHeader As String, ByVal intReportCaller As Integer, Optional ByVal strDbtype As String = "SQL")
        strFrmTag = strTag
        strFrmHeader = strHeader
        intCaller = intReportCaller
        strDatabaseType = strDbtype
        InitializeComponent()
    End Sub

    Private Sub frm_MultiInOut_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Text = strFrmHeader
            lbl_Header.Text = strFrmHeader
            dtp_From.Value = Date.Today
            dtp_To.Value = Date.Today
            Using objMaster As New BCLCommonMaster(G_ConString, "REP_EMP_LIST", strDatabaseType, intGlobalUserID)
                Dt_Emp = objMaster.GetMaster(0, strDatabaseType).Tables("Master_info")
            End Using
            dgv_Emp.AutoGenerateColumns = False
            dgv_Emp.DataSource = Dt_Emp
            dgv_Emp.CreateCheckBox("chk", "", 30, False, True, False, False)
            dgv_Emp.CreateTextBox("Employee Code", "Employee Code", 110)
            dgv_Emp.CreateTextBox("Card No", "Card No", 80)
            dgv_Emp.CreateTextBox("Employee Name", "Employee Name", 200)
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
            Dim strCompNm As String = "", strCompAddress As String = ""
            Using objMaster As New BCLCommonMaster(G_ConString, "COMPMST", strDatabaseType, intGlobalUserID)
                Dim dtComp As DataTable = objMaster.GetMaster(0, strDatabaseType).Tables("Master_info")
                If dtComp.Rows.Count > 0 Then
                    strCompNm = dtComp.Rows(0)("company_nm").ToString
                    strCompAddress = (dtComp.Rows(0)("addressL1").ToString & " " & dtComp.Rows(0)("addressL2").ToString).Trim
                End If
            End Using
            Dim dtTo As Date = dtp_To.Value.Date.AddHours(23).AddMinutes(59)
            Dim strPeriod As String = "From " & dtp_From.Value.ToString("dd/MM/yyyy") & " To " & dtp_To.Value.ToString("dd/MM/yyyy")
            Dim frmReport As New frmReportsViewer(intCaller, strstaticTable, dtp_From.Value.Date, dtTo, strCompNm, strCompAddress, "", strFrmHeader, strPeriod, "IN_OUT", "", Nothing, strFrmTag, strDatabaseType)
            frmReport.ShowDialog()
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
