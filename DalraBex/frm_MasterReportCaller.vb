''' <summary>The master lists (caller 11): the master chosen, as a report.</summary>
Public Class frm_MasterReportCaller
    Inherits System.Windows.Forms.Form

    Friend WithEvents Lbl_Header As New Label
    Friend WithEvents ddl_Report As New ComboBox
    Friend WithEvents btn_Generate As New Button
    Friend WithEvents btn_Exit As New Button
    Dim strCallType, strHeaderName, strDbType As String
    Dim Caller As Integer
    ''' <summary>The master keys of the ddl_Report entries, in their order.</summary>
    ReadOnly arrMaster() As String = {"COMPANY", "BRANCH", "DEPARTMENT", "DESIGNATION", "GRADE", "QUALIFICATION", "SHIFTMASTER", "SHIFTGROUP", "ROSTERMASTER",
                                      "EMPGROUP", "EMPGROUPWITHRULE", "RULES", "LEAVETYPE", "COUNTRY", "STATE", "CITY", "RELIGION", "NATIONALITY"}

    Public Sub New(ByVal strCall As String, ByVal strHeaderNm As String, ByVal iCaller As Integer, Optional ByVal _strDbType As String = "SQL")
        strCallType = strCall
        strHeaderName = strHeaderNm
        Caller = iCaller
        strDbType = _strDbType
        Build_CallerLayout(Me, Lbl_Header, Nothing, Nothing, ddl_Report, Nothing, Nothing, btn_Generate, btn_Exit)
    End Sub

    Private Sub frm_MasterReportCaller_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Lbl_Header.Text = strHeaderName
        Me.Text = strHeaderName
        ddl_Report.Items.AddRange(New Object() {"Company", "Branch", "Department", "Designation", "Grade", "Qualification", "Shift", "Shift Group", "Shift Roster",
                                                "Employee Group", "Employee Group with Rules", "Rules", "Leave Type", "Country", "State", "City", "Religion", "Nationality"})
        ddl_Report.SelectedIndex = 0
    End Sub

    Private Sub btn_Generate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Generate.Click
        Try
            Dim rptGen As New frmReportsViewer(Caller, "", Date.Today, Date.Today, "", "", arrMaster(ddl_Report.SelectedIndex), ddl_Report.Text, "", "", "", Nothing, "", strDbType, "")
            rptGen.ShowDialog()
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub btn_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Exit.Click
        Me.Close()
    End Sub

End Class
