Imports BCLWeldaRo
''' <summary>
''' One attendance terminal (Device_info) through BCLDevice: AddDevice and UpdateDevice write it,
''' the GetDeviceBy... lookups refuse a name, code, address or cloud id another device has, and a
''' new device is refused once Device_Count reaches the machines the licence allows. Opened from
''' UserControlMain and as the wizard's last page (MODIFY of device 1).
''' </summary>
Public Class frmDevice
    Dim strMode As String
    Dim intDevId As Integer
    Dim Dt_SelectedRecord As DataTable
    Dim Dt_Branch As DataTable
    Dim strDbType As String
    Dim strPrvsCode As String = ""
    Dim blnStored As Boolean


    Public Sub New(ByVal strMode As String, ByVal intMst_Id As Integer, ByVal Dt_Selected_Record As DataTable, Optional ByVal strDatabaseType As String = "SQL")
        Me.strMode = strMode.ToUpper
        intDevId = intMst_Id
        Dt_SelectedRecord = Dt_Selected_Record
        strDbType = strDatabaseType
        InitializeComponent()
    End Sub

    Private Sub frmDevice_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ddl_DevType.Items.AddRange(New Object() {"Standard", "Picture", "Cloud", "Face", "Face and Finger", "Face With Temperature"})
            ddl_Product.Items.AddRange(New Object() {"S-B10CB", "S-B7C", "S-B6CB", "S-B8CB", "S-B20CB", "S-B25CB", "S-B251CB", "S-BC70", "S-FB4K", "S-FB5K", "S-FBD4K", "S-F1K", "S-F2K", "F7", "F30"})
            ddl_Direction.Items.AddRange(New Object() {"IN", "OUT", "IN-OUT"})
            ddl_ConType.Items.AddRange(New Object() {"NETWORK", "COMM PORT", "USB", "CLOUD"})
            ddl_BaudRate.Items.AddRange(New Object() {"9600", "19200", "38400", "57600", "115200"})
            ddl_Status.Items.AddRange(New Object() {"Online", "Offline"})
            For Each txt As CustomTextBox.CustomTextBox In {txt_Port, txt_Password, txt_ComPort}
                txt.InputType = CustomTextBox.CustomTextBox.KTB_INPUTTYPES_SETTINGS.KTB_INTEGER_ONLY
            Next
            Using objMaster As New BCLCommonMaster(G_ConString, "BRANCH", strDbType, intGlobalUserID)
                Dt_Branch = objMaster.GetMaster(0, strDbType).Tables("Master_info")
            End Using
            ddl_Branch.LoadingType = CustomComboBox.CaricamentoCombo.DataTable
            ddl_Branch.SourceDataString = New String() {"name", "id"}
            ddl_Branch.SourceDataTable = Dt_Branch
            If strMode = "NEW" Then
                Clear_Control(Me)
                Default_Values()
            Else
                Fill_Data()
                If strMode = "VIEW" Then
                    Enable_False(Me)
                    btnSave.Enabled = False
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Default_Values()
        ddl_DevType.SelectedIndex = 0
        ddl_Product.SelectedIndex = 0
        ddl_Direction.SelectedIndex = 2
        ddl_ConType.SelectedIndex = 0
        ddl_BaudRate.SelectedIndex = 4
        ddl_Status.SelectedIndex = 0
        If ddl_Branch.Items.Count > 0 Then ddl_Branch.SelectedIndex = 0
        txt_Port.Text = "5005"
        txt_Password.Text = "0"
        txt_ComPort.Text = "1"
    End Sub

    Private Sub Fill_Data()
        blnStored = False
        Default_Values()
        If Dt_SelectedRecord Is Nothing Then Exit Sub
        Dim drRecord() As DataRow = Dt_SelectedRecord.Select("Dev_Id=" & intDevId.ToString)
        If drRecord.Length = 0 Then Exit Sub
        blnStored = True
        Dim dr As DataRow = drRecord(0)
        txt_DevCode.Text = dr("Dev_Code").ToString
        strPrvsCode = txt_DevCode.Text
        txt_DevName.Text = dr("Dev_Name").ToString
        txt_SortName.Text = dr("Dev_SortName").ToString
        For Each drBranch As DataRow In Dt_Branch.Select("id=" & Val(dr("Dev_Location").ToString))
            ddl_Branch.Text = drBranch("name").ToString
        Next
        ddl_DevType.Text = dr("Dev_Type").ToString
        ddl_Product.Text = dr("Product").ToString
        ddl_Direction.Text = dr("Dev_Direction").ToString
        ddl_ConType.Text = dr("Dev_ConType").ToString
        txt_IP.Text = dr("Dev_Ip").ToString
        txt_Port.Text = dr("Dev_PortNum").ToString
        txt_Password.Text = dr("Dev_Pwd").ToString
        txt_ComPort.Text = dr("Dev_ComPort").ToString
        ddl_BaudRate.Text = dr("Dev_BaudRate").ToString
        ddl_Status.Text = dr("Dev_WorkingStat").ToString
        txt_ServerIP.Text = dr("server_ip").ToString
        txt_UniqueId.Text = dr("UniqueId").ToString
        txt_SerialNo.Text = dr("dev_sno").ToString
        txt_DevFor.Text = dr("dev_for").ToString
    End Sub

    ''' <summary>
    ''' True when code, name, branch and the address of the connection type are given, no other
    ''' device has the name, code, network address or cloud id, and a new device stays within the
    ''' machines the licence allows.
    ''' </summary>
    Public Function CheckControl() As Boolean
        ep.BlinkStyle = ErrorBlinkStyle.AlwaysBlink
        If IsInvalidField(txt_DevCode, ep, "Device Code is Required !", "Require!") = False Then Return False
        If IsInvalidField(txt_DevName, ep, "Device Name is Required !", "Require!") = False Then Return False
        If ddl_Branch.SelectedItem Is Nothing Then
            MessageBox.Show("Branch is Required !", "Require!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ddl_Branch.Focus()
            Return False
        End If
        If ddl_ConType.Text = "NETWORK" AndAlso IsInvalidField(txt_IP, ep, "IP Address is Required !", "Require!") = False Then Return False
        If ddl_ConType.Text = "CLOUD" AndAlso IsInvalidField(txt_UniqueId, ep, "Unique Id is Required !", "Require!") = False Then Return False
        Dim intOwnId As Integer = If(blnStored, intDevId, 0)
        Using objDevice As New BCLDevice(G_ConString, 0, strDbType)
            If Not blnStored AndAlso objDevice.Device_Count() >= intValid_Machine Then
                MessageBox.Show("Your licence allows " & intValid_Machine.ToString & " device(s).", "Device Limit", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            If objDevice.GetDeviceByDeviceCode(txt_DevCode.Text.Trim, intOwnId, strDbType).Tables(0).Rows.Count > 0 Then
                Return Duplicate(txt_DevCode, "Device Code")
            End If
            If objDevice.GetDeviceByDeviceName(txt_DevName.Text.Trim, intOwnId, strDbType).Tables(0).Rows.Count > 0 Then
                Return Duplicate(txt_DevName, "Device Name")
            End If
            If ddl_ConType.Text = "NETWORK" AndAlso objDevice.GetDeviceByDeviceIPAndPortNo(txt_IP.Text.Trim, intOwnId, CInt(Val(txt_Port.Text)).ToString, strDbType).Tables(0).Rows.Count > 0 Then
                Return Duplicate(txt_IP, "IP Address and Port")
            End If
            If txt_UniqueId.Text.Trim <> "" AndAlso objDevice.GetDeviceByUniqueNo(txt_UniqueId.Text.Trim, intOwnId, strDbType).Tables(0).Rows.Count > 0 Then
                Return Duplicate(txt_UniqueId, "Unique Id")
            End If
        End Using
        Return True
    End Function

    Private Function Duplicate(ByVal txt As TextBox, ByVal strField As String) As Boolean
        MessageBox.Show("Please Check " & strField & "....", "Duplicate " & strField, MessageBoxButtons.OK, MessageBoxIcon.Error)
        txt.Focus()
        Return False
    End Function

    ''' <summary>The device as the one-row table "Device" that AddDevice and UpdateDevice read.</summary>
    Private Function DeviceDataSet() As DataSet
        Dim dt As New DataTable("Device")
        For Each strCol As String In {"Dev_Id", "Dev_Location", "Dev_PortNum", "Dev_BaudRate", "Dev_Pwd", "Dev_ComPort"}
            dt.Columns.Add(strCol, GetType(Integer))
        Next
        dt.Columns.Add("Dev_LastLogDown", GetType(Date))
        For Each strCol As String In {"Dev_Code", "Dev_PrvsCode", "Dev_Name", "Dev_SortName", "Dev_Direction", "Dev_ConType", "Dev_Type", "Dev_Ip", "Dev_WorkingStat", "Product", "server_ip", "UniqueId", "dev_sno", "dev_for"}
            dt.Columns.Add(strCol, GetType(String))
        Next
        dt.Rows.Add(intDevId, CInt(ddl_Branch.SelectedItem.Col2), CInt(Val(txt_Port.Text)), CInt(Val(ddl_BaudRate.Text)), CInt(Val(txt_Password.Text)), CInt(Val(txt_ComPort.Text)),
                    New Date(1900, 1, 1), txt_DevCode.Text.Trim, If(strPrvsCode = "", txt_DevCode.Text.Trim, strPrvsCode), txt_DevName.Text.Trim, txt_SortName.Text.Trim,
                    ddl_Direction.Text, ddl_ConType.Text, ddl_DevType.Text, txt_IP.Text.Trim, ddl_Status.Text, ddl_Product.Text, txt_ServerIP.Text.Trim,
                    txt_UniqueId.Text.Trim, txt_SerialNo.Text.Trim, txt_DevFor.Text.Trim)
        Dim ds As New DataSet
        ds.Tables.Add(dt)
        Return ds
    End Function

    Public Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            If sender Is btnSave AndAlso CheckControl() = False Then Exit Sub
            Using objDevice As New BCLDevice(G_ConString, 0, strDbType)
                If Not blnStored And strMode = "NEW" Then intDevId = objDevice.GetMaxDeviceId(strDbType)
                Dim blnSaved As Boolean
                If blnStored Then
                    blnSaved = objDevice.UpdateDevice(DeviceDataSet(), strDbType)
                Else
                    blnSaved = objDevice.AddDevice(DeviceDataSet(), strDbType)
                End If
                If Not blnSaved Then Throw New Exception("Saving the device failed")
                blnStored = True
                strMode = "MODIFY"
                strPrvsCode = txt_DevCode.Text.Trim
            End Using
            If Me.TopLevel Then
                MessageBox.Show(ResultMessage(MessageBoxMessage.Save), GetCaption(Caption.Save), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        Catch ex As Exception
            If sender IsNot btnSave Then Throw
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btn_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Exit.Click
        Me.Close()
    End Sub
End Class
