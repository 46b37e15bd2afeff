Partial Public Class frm_BackupRestorePunch
    Inherits System.Windows.Forms.Form

    ''' <summary>strDbtype is SQL, ACCESS or ORACLE, as the callers compare it.</summary>
    Public Sub New(Optional ByVal strDbtype As String = "SQL")
        strDatabaseType = strDbtype
        InitializeComponent()
    End Sub

    ''' <summary>The idle state: an option is chosen, then Load fills the grids.</summary>
    Private Sub frm_BackupRestorePunch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Dt_Emp = New DataTable
            Dt_Emp_Failed = New DataTable
            Call EnableTrue()
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>While an option is loaded the button reads Cancel and goes back to the options.</summary>
    Private Sub btn_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Exit.Click
        Try
            If btn_Exit.Text = "&Cancel" Then
                dgv_Employee.DataSource = Nothing
                dgv_Device.DataSource = Nothing
                dgv_ToDevice.DataSource = Nothing
                Call EnableTrue()
            Else
                Me.Dispose()
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>Loads the devices into dgv_Device, the devices whose backup is restored.</summary>
    Private Sub FillGrid_Device()
        Try
            Dt_Device = LoadDevices("-1")
            BindDeviceGrid(dgv_Device, Dt_Device)
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Loads into dgv_ToDevice the devices the data goes to: every device but strDevCode, the one
    ''' the backup comes from ("-1" for all devices).
    ''' </summary>
    Private Sub FillGrid_ToDevice(ByVal strDevCode As String)
        Try
            Dt_ToDevice = LoadDevices(strDevCode)
            BindDeviceGrid(dgv_ToDevice, Dt_ToDevice)
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>The device master (the list of frmBackUpFingre) without strDevCode; its chk column starts at 0.</summary>
    Private Function LoadDevices(ByVal strDevCode As String) As DataTable
        Dim dt As DataTable
        Using ObjDev = New BCLWeldaRo.BCLCommonMaster(G_ConString, "FRMBACKUPFINGRE", strDatabaseType, 1)
            dt = ObjDev.GetMaster(0, strDatabaseType).Tables("Master_info")
        End Using
        If DtBackupFailedDevice Is Nothing Then DtBackupFailedDevice = dt.Clone
        For Each dr As DataRow In dt.Select("Dev_Code='" & strDevCode.Replace("'", "''") & "'")
            dt.Rows.Remove(dr)
        Next
        dt.AcceptChanges()
        Return dt
    End Function

    Private Sub BindDeviceGrid(ByVal dgv As CustomGridView.CustomGridView.CustomGridView, ByVal dt As DataTable)
        dgv.AutoGenerateColumns = False
        dgv.DataSource = Nothing
        dgv.DataSource = dt
        dgv.CreateCheckBox("chk", "", 40, False, True, False, False)
        dgv.CreateTextBox("Dev_Code", "Dev Code", 100, True, True)
        dgv.CreateTextBox("Dev_Name", "Device Name", 150, True, True)
        dgv.CreateTextBox("Dev_Location", "Location", 130, True, True)
        dgv.CreateTextBox("Dev_Type", "Category", 90, True, True)
        dgv.CreateTextBox("Product", "Model", 90, True, True)
        dgv.CreateTextBox("Dev_ConType", "Connection Type", 120, True, True)
        dgv.CreateTextBox("Dev_Ip", "IP Address", 110, True, True)
        dgv.CreateTextBox("Dev_WorkingStat", "Status", 70, True, True)
        dgv.Columns("chk").Frozen = True
    End Sub

End Class
