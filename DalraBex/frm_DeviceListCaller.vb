''' <summary>
''' The device report (caller 36): the punches of the period on the device chosen (or every
''' device), one by one or the first and last of each employee and day.
''' </summary>
Public Class frm_DeviceListCaller
    Inherits System.Windows.Forms.Form

    Friend WithEvents Lbl_Header As New Label
    Friend WithEvents dtp_From As New DateTimePicker
    Friend WithEvents dtp_Till As New DateTimePicker
    Friend WithEvents ddl_Report As New ComboBox
    Friend WithEvents ddl_Device As New ComboBox With {.Name = "ddl_Device", .Text = "Device", .DropDownStyle = ComboBoxStyle.DropDownList}
    Friend WithEvents btn_Generate As New Button
    Friend WithEvents btn_Exit As New Button
    Dim strCallType, strHeaderName, strDbType As String
    Dim Caller As Integer
    Dim Dt_Device As DataTable

    Public Sub New(ByVal strCall As String, ByVal strHeaderNm As String, ByVal iCaller As Integer, Optional ByVal _strDbType As String = "SQL")
        strCallType = strCall
        strHeaderName = strHeaderNm
        Caller = iCaller
        strDbType = _strDbType
        Build_CallerLayout(Me, Lbl_Header, dtp_From, dtp_Till, ddl_Report, Nothing, Nothing, btn_Generate, btn_Exit, ddl_Device)
    End Sub

    Private Sub frm_DeviceListCaller_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Lbl_Header.Text = strHeaderName
            Me.Text = strHeaderName
            ddl_Report.Items.AddRange(New Object() {"Device Punches", "Device Punch Summary"})
            ddl_Report.SelectedIndex = 0
            Using objBclCommonMaster As New BCLWeldaRo.BCLCommonMaster(m_Variable.G_ConString, "SELECT_DEVICE", strDbType, 1)
                Dt_Device = objBclCommonMaster.GetMaster(Nothing, strDbType).Tables("Master_info")
            End Using
            ddl_Device.Items.Add("All")
            For Each dr As DataRow In Dt_Device.Rows
                ddl_Device.Items.Add(dr("Dev_Name").ToString)
            Next
            ddl_Device.SelectedIndex = 0
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub btn_Generate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Generate.Click
        Try
            Dim dtFrom As Date = dtp_From.Value.Date, dtTo As Date = dtp_Till.Value.Date
            Dim strDevice As String = If(ddl_Device.SelectedIndex > 0, Dt_Device.Rows(ddl_Device.SelectedIndex - 1)("Dev_Code").ToString, "")
            Dim rptGen As New frmReportsViewer(36, strDevice, dtFrom, dtTo, "", "", ddl_Report.Text & " (" & ddl_Device.Text & ")", If(ddl_Report.SelectedIndex = 0, "Dev_1", "Dev_2"), Period_Text(dtFrom, dtTo), "", "", Nothing, "", strDbType, "")
            rptGen.ShowDialog()
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub btn_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Exit.Click
        Me.Close()
    End Sub

End Class
