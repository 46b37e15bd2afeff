''' <summary>
''' The log of changes to masters and transactions (tbl_log_detail) over the period, of one action
''' or every one, in a grid that can be exported to Excel. The period runs over the days the log
''' holds (GetMax_MinDate, caller 25).
''' </summary>
Public Class frm_logReport
    Inherits System.Windows.Forms.Form

    Friend WithEvents Lbl_Header As New Label
    Friend WithEvents dtp_From As New DateTimePicker
    Friend WithEvents dtp_Till As New DateTimePicker
    Friend WithEvents ddl_Report As New ComboBox
    Friend WithEvents dgv_Log As New CustomGridView.CustomGridView.CustomGridView With {.Name = "dgv_Log", .ReadOnly = True}
    Friend WithEvents btn_Generate As New Button
    Friend WithEvents btn_Export As New Button With {.Name = "btn_Export", .Text = "E&xport"}
    Friend WithEvents btn_Exit As New Button
    Friend WithEvents pnl_Export As New Panel With {.Visible = False}
    Friend WithEvents pro_Export As New ProgressBar
    Friend WithEvents lbl_proPer As New Label
    Dim strCallType, strHeaderName, strDbType As String
    Dim Caller As Integer

    Public Sub New(ByVal strCall As String, ByVal strHeaderNm As String, ByVal iCaller As Integer, Optional ByVal _strDbType As String = "SQL")
        strCallType = strCall
        strHeaderName = strHeaderNm
        Caller = iCaller
        strDbType = _strDbType
        Build_CallerLayout(Me, Lbl_Header, dtp_From, dtp_Till, ddl_Report, dgv_Log, Nothing, btn_Generate, btn_Exit)
        btn_Generate.Text = "&Show"
        btn_Export.SetBounds(280, btn_Generate.Top, 84, 28)
        pnl_Export.SetBounds(12, btn_Generate.Top, 250, 28)
        pro_Export.SetBounds(0, 4, 180, 20)
        lbl_proPer.SetBounds(186, 6, 60, 20)
        pnl_Export.Controls.AddRange(New Control() {pro_Export, lbl_proPer})
        Me.Controls.AddRange(New Control() {btn_Export, pnl_Export})
    End Sub

    Private Sub frm_logReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Lbl_Header.Text = strHeaderName
            Me.Text = strHeaderName
            ddl_Report.Items.AddRange(New Object() {"All", "SAVE", "MODIFY", "DELETE"})
            ddl_Report.SelectedIndex = 0
            Using objBcl As New BCLWeldaRo.BCLDevice(m_Variable.G_ConString, Caller, strDbType)
                Dim dtMin As Date = objBcl.GetMax_MinDate(Caller, "MIN", strDbType)
                Dim dtMax As Date = objBcl.GetMax_MinDate(Caller, "MAX", strDbType)
                If dtMin.Year > 1900 Then
                    dtp_From.Value = dtMin
                    dtp_Till.Value = dtMax
                End If
            End Using
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub btn_Generate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Generate.Click
        Try
            Dim dtLog As DataTable
            Using objBclCommonMaster As New BCLWeldaRo.BCLCommonMaster(m_Variable.G_ConString, "LOG_REPORT", strDbType, m_Variable.intGlobalUserID)
                dtLog = objBclCommonMaster.Execute_StoredProcedure(If(ddl_Report.SelectedIndex > 0, ddl_Report.Text, ""), dtp_From.Value.Date, dtp_Till.Value.Date, 0, strDbType).Tables("Attendance_info")
            End Using
            dgv_Log.AutoGenerateColumns = True
            dgv_Log.DataSource = dtLog
            If dtLog.Rows.Count = 0 Then MessageBox.Show("Sorry... No Record Found !", "Record not Found", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub btn_Export_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Export.Click
        ExportData_FromGrid(dgv_Log, strHeaderName, lbl_proPer, pro_Export, pnl_Export)
    End Sub

    Private Sub btn_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Exit.Click
        Me.Close()
    End Sub

End Class
