Imports BCLWeldaRo
''' <summary>
''' Imports employees from a device: Get Users reads the users enrolled on the chosen device (one
''' row an enroll number, marked New when no employee has that card), and Import adds the ticked
''' new ones to the employee master with the enroll number as code and card, the name and gender
''' typed in the list, and the device's branch.
''' </summary>
Public Class frmEmpFrmDevice
    ''' <summary>The products read through the FK library (the others through the SBXPC control).</summary>
    Public Shared ReadOnly FKProducts() As String = {"S-BC70", "S-B8CB", "S-B251CB", "S-B20CB", "S-B25CB", "F7", "F30"}
    Dim strDatabaseType As String
    Dim Dt_Device As DataTable
    Dim Dt_User As DataTable

    Public Sub New(Optional ByVal strDbtype As String = "SQL")
        strDatabaseType = strDbtype
        InitializeComponent()
    End Sub

    Private Sub frmEmpFrmDevice_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Using objMaster As New BCLCommonMaster(G_ConString, "SELECT_DEVICE", strDatabaseType, intGlobalUserID)
                Dt_Device = objMaster.GetMaster(0, strDatabaseType).Tables("Master_info")
            End Using
            cbo_Device.DataSource = Dt_Device
            cbo_Device.DisplayMember = "Dev_Name"
            cbo_Device.ValueMember = "Dev_Id"
            btn_Save.Enabled = False
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Connects to the device of row drDevice (Device_info) and disables it for reading: FK
    ''' products through the FK library, the others through the SBXPC control of objSdk. Returns
    ''' the machine number, or -1 when the device does not answer.
    ''' </summary>
    Public Shared Function Open_Device(ByVal drDevice As DataRow, ByRef objSdk As frmDeviceSdk) As Integer
        Dim strCode As String = drDevice("Dev_Code").ToString.Trim
        Dim strBrand As String = drDevice("Dev_Type").ToString.Trim
        If FKProducts.Contains(drDevice("Product").ToString.Trim) Then
            If Not ModDev.Connect_PelvivelLocalAndRemote(MdlGeneral.ServerClient.TcpList, CLng(strCode), drDevice("Dev_Ip").ToString.Trim, drDevice("Dev_ConType").ToString.Trim, CInt(drDevice("Dev_PortNum")), CUInt(drDevice("Dev_Pwd")), CInt(drDevice("Dev_ComPort")), CInt(drDevice("Dev_BaudRate")), strBrand, mdlPublic.lngLicNo, False) Then Return -1
            If mdlPublic.FK_EnableDevice(1, 0) <> 1 Then
                mdlPublic.FK_DisConnect(1)
                Return -1
            End If
            Return 1
        End If
        objSdk = New frmDeviceSdk
        objSdk.AxSBXPC.DotNET()
        If strBrand = "Cloud" Then strCode = drDevice("UniqueId").ToString.Trim
        If Not ModDev.Connect(objSdk.AxSBXPC, strCode, drDevice("Dev_Ip").ToString.Trim, drDevice("Dev_ConType").ToString.Trim, CInt(drDevice("Dev_PortNum")), CInt(drDevice("Dev_Pwd")), CInt(drDevice("Dev_ComPort")), CInt(drDevice("Dev_BaudRate")), strBrand, drDevice("Product").ToString.Trim) Then
            objSdk.Dispose()
            objSdk = Nothing
            Return -1
        End If
        Dim intMachine As Integer = If(strBrand = "Cloud", ModDev.intDeviceCode, CInt(strCode))
        objSdk.AxSBXPC.EnableDevice(intMachine, 0)
        Return intMachine
    End Function

    ''' <summary>Enables the device again and disconnects.</summary>
    Public Shared Sub Close_Device(ByVal intMachine As Integer, ByVal objSdk As frmDeviceSdk)
        If objSdk Is Nothing Then
            mdlPublic.FK_EnableDevice(1, 1)
            mdlPublic.FK_DisConnect(1)
        Else
            objSdk.AxSBXPC.EnableDevice(intMachine, 1)
            objSdk.AxSBXPC.Disconnect()
            objSdk.Dispose()
        End If
    End Sub

    ''' <summary>The users enrolled on the chosen device, once each, marked New or Exists.</summary>
    Private Sub btn_Get_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Get.Click
        Try
            If cbo_Device.SelectedIndex < 0 Then
                MessageBox.Show("Please select the device.", GetCaption(Caption.Require), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            Dt_User = New DataTable
            Dt_User.Columns.Add("chk", GetType(Integer))
            Dt_User.Columns.Add("Enroll No", GetType(String))
            Dt_User.Columns.Add("Employee Name", GetType(String))
            Dt_User.Columns.Add("Gender", GetType(String))
            Dt_User.Columns.Add("User Type", GetType(String))
            Dt_User.Columns.Add("Status", GetType(String))
            Dim objSdk As frmDeviceSdk = Nothing
            Me.Cursor = Cursors.WaitCursor
            Dim intMachine As Integer = Open_Device(CType(cbo_Device.SelectedItem, DataRowView).Row, objSdk)
            If intMachine < 0 Then
                Me.Cursor = Cursors.Default
                MessageBox.Show(gstrNoDevice, "Device", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            Dim intEnroll, intBackup, intPrivilege, intEnable, intEMachine As Integer
            Dim blnRead As Boolean
            If objSdk Is Nothing Then
                blnRead = (mdlPublic.FK_ReadAllUserID(1) = 1)
            Else
                blnRead = objSdk.AxSBXPC.ReadAllUserID(intMachine)
            End If
            Do While blnRead
                If objSdk Is Nothing Then
                    blnRead = (mdlPublic.FK_GetAllUserID(1, intEnroll, intBackup, intPrivilege, intEnable) = 1)
                Else
                    blnRead = objSdk.AxSBXPC.GetAllUserID(intMachine, intEnroll, intEMachine, intBackup, intPrivilege, intEnable)
                End If
                If blnRead AndAlso Dt_User.Select("[Enroll No]='" & intEnroll & "'").Length = 0 Then
                    Dt_User.Rows.Add(0, intEnroll.ToString, "NA", "Male", If(intPrivilege > 0, "ADMIN", "USER"), "")
                End If
            Loop
            Close_Device(intMachine, objSdk)
            Dim dtEmp As DataTable = frmImportTxt.GetEmployees(strDatabaseType)
            For Each dr As DataRow In Dt_User.Rows
                Dim drEmp() As DataRow = dtEmp.Select("card_no='" & dr("Enroll No").ToString & "'")
                If drEmp.Length > 0 Then
                    dr("Status") = "Exists"
                    dr("Employee Name") = (drEmp(0)("employee_fname").ToString & " " & drEmp(0)("employee_lname").ToString).Trim
                Else
                    dr("Status") = "New"
                End If
            Next
            Me.Cursor = Cursors.Default
            dgv_User.AutoGenerateColumns = False
            dgv_User.DataSource = Dt_User
            dgv_User.CreateCheckBox("chk", "", 30, False, True, False, False)
            dgv_User.CreateTextBox("Enroll No", "Enroll No", 80)
            dgv_User.CreateTextBox("Employee Name", "Employee Name", 200, False)
            dgv_User.CreateTextBox("Gender", "Gender", 70, False)
            dgv_User.CreateTextBox("User Type", "User Type", 70)
            dgv_User.CreateTextBox("Status", "Status", 70)
            btn_Save.Enabled = Dt_User.Select("Status='New'").Length > 0
            lbl_Total.Text = "Total : " & Dt_User.Rows.Count
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>Adds the ticked new users to the employee master.</summary>
    Private Sub btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save.Click
        Try
            Dim rows() As DataRow = Dt_User.Select("chk=1 and Status='New'")
            If rows.Length = 0 Then
                MessageBox.Show("Please select the new users to import.", GetCaption(Caption.Require), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            Dim drDevice As DataRow = CType(cbo_Device.SelectedItem, DataRowView).Row
            Dim dtCompany As DataTable
            Using objMaster As New BCLCommonMaster(G_ConString, "COMPMST", strDatabaseType, intGlobalUserID)
                dtCompany = objMaster.GetMaster(0, strDatabaseType).Tables("Master_info")
            End Using
            Using objMaster As New BCLCommonMaster(G_ConString, "EMPMST", strDatabaseType, intGlobalUserID)
                Dim intEmpId As Integer = objMaster.GetMaxMasterID(strDatabaseType)
                Dim dsEmp As DataSet = objMaster.GetNewMasterDS()
                For Each dr As DataRow In rows
                    Dim drEmp As DataRow = dsEmp.Tables("Master_info").NewRow
                    drEmp("employee_id") = intEmpId
                    drEmp("employee_code") = dr("Enroll No")
                    drEmp("card_no") = dr("Enroll No")
                    drEmp("employee_fname") = dr("Employee Name").ToString.Trim
                    drEmp("gender") = dr("Gender").ToString.Trim
                    drEmp("dev_admin") = dr("User Type")
                    drEmp("branch_id") = drDevice("Branch_id")
                    If dtCompany.Rows.Count > 0 Then drEmp("comp_id") = dtCompany.Rows(0)("id")
                    dsEmp.Tables("Master_info").Rows.Add(drEmp)
                    dr("Status") = "Exists"
                    dr("chk") = 0
                    intEmpId += 1
                Next
                objMaster.AddMaster(dsEmp, strDatabaseType)
            End Using
            MessageBox.Show("Total " & rows.Length & " Employee(s) Imported...!", "Record Save", MessageBoxButtons.OK, MessageBoxIcon.Information)
            btn_Save.Enabled = Dt_User.Select("Status='New'").Length > 0
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub chk_All_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_All.CheckedChanged
        If Dt_User Is Nothing Then Exit Sub
        For Each dr As DataRow In Dt_User.Select("Status='New'")
            dr("chk") = If(chk_All.Checked, 1, 0)
        Next
    End Sub

    Private Sub btn_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Exit.Click
        Me.Close()
    End Sub
End Class
