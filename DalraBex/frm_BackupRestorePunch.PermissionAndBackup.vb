' Sends privilege changes and employee names from DataTables to attendance devices, and reads a
' device's enrolments into dsEnrolls as a backup. Each sending method works through one of three
' device interfaces: a passed AxSBXPC control, TimeMain.AxFP_CLOCK, or the SBXPCDLL module. Each
' one disables the device, works through the rows, re-enables the device, and copies any row the
' device rejects into the shared Dt_Emp_Failed table. The backup path starts in Fill_DeviceRecord,
' which copies each checked device's settings into form-level fields and then calls
' Backup_Employee. Backup_Employee needs Grid_Dataset to have built dsEnrolls first. Fill_grid and
' Fill_grid_Failed_Backup bind Dt_Emp and Dt_Emp_Failed to the two grids, and the two check-box
' handlers set every row's tick at once.
Imports System.Runtime.InteropServices

Partial Public Class frm_BackupRestorePunch
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Applies the admin or user setting in intAdmin to every card in Ds_Permission.Tables(0)
    ''' through TimeMain.AxFP_CLOCK. After each accepted change it writes the matching dev_admin
    ''' value to the employees table. Because of On Error Resume Next, a failing statement is
    ''' skipped and the loop goes on, so one bad row does not stop the rest.
    ''' </summary>
    Private Sub Set_Permission_Timmy(ByVal intDevCode As Integer, ByVal intAdmin As Integer, ByVal Ds_Permission As DataSet)
        On Error Resume Next
        lblMessage.Text = "Working..."
        Application.DoEvents()
        Dim intCount As Integer
        Dim Count As Integer
        ' The device must be disabled before any change is made. If that call fails, the method
        ' shows gstrNoDevice and returns with no row touched and nothing added to Dt_Emp_Failed.
        If TimeMain.AxFP_CLOCK.EnableDevice(intDevCode, False) = False Then
            lblMessage.Text = gstrNoDevice
            Return
        End If
        For Count = 0 To Ds_Permission.Tables(0).Rows.Count - 1
            Dim gblnResult As Boolean
            Dim empCardno As Integer
            Dim empPrivilege As Integer
            ' The card_no value is converted to Integer here. The same number is then concatenated
            ' into the SQL text below.
            empCardno = Ds_Permission.Tables(0).Rows(Count).Item("card_no")
            empPrivilege = 0
            gblnResult = TimeMain.AxFP_CLOCK.ModifyPrivilege(intDevCode, empCardno, intDevCode, empPrivilege, intAdmin)

            If gblnResult = True Then
                intCount = intCount + 1
                Using objBck As New BCLWeldaRo.BCLDevice(G_ConString, 0, strDatabaseType)
                    ' An intAdmin of 1 stores 'ADMIN'. Any other value, including 0, stores
                    ' 'USER'. The database row changes only after the device has accepted the
                    ' change.
                    If intAdmin = 1 Then
                        objBck.DeleteBackup("Update employees set dev_admin='ADMIN' where CARD_NO='" & empCardno & "' ", strDatabaseType)
                    Else
                        objBck.DeleteBackup("Update employees set dev_admin='USER' where CARD_NO='" & empCardno & "' ", strDatabaseType)
                    End If
                End Using
            Else
                Dim NewRow As DataRow
                Dim Row As DataRow
                Dim Items As Object
                ' Values are copied by position through ItemArray, so Dt_Emp_Failed needs the same
                ' column order as the source table. This lets the failed grid show the same
                ' employee_code, card_no, name and location columns.
                NewRow = Dt_Emp_Failed.NewRow
                Row = Ds_Permission.Tables(0).Rows(Count)
                Items = Row.ItemArray
                NewRow.ItemArray = Items

                Dt_Emp_Failed.Rows.Add(NewRow)
            End If
        Next

        If intCount > 0 Then
        End If
        ' The device is re-enabled only on the normal path. The early return above never disabled
        ' it.
        TimeMain.AxFP_CLOCK.EnableDevice(intDevCode, True)
    End Sub
    ''' <summary>
    ''' Does the same work as Set_Permission_Timmy, but through the AxSBXPC control instance the
    ''' caller passes in. That control must already be connected to the device numbered intDevCode.
    ''' </summary>
    Private Sub Set_Permission(ByVal AxSBXPC As AxSBXPCLib.AxSBXPC, ByVal intDevCode As Integer, ByVal intAdmin As Integer, ByVal Ds_Permission As DataSet)
        On Error Resume Next
        lblMessage.Text = "Working..."
        Application.DoEvents()
        Dim intCount As Integer
        Dim Count As Integer
        ' If the device cannot be disabled, the method stops before any rows are processed.
        If AxSBXPC.EnableDevice(intDevCode, False) = False Then
            lblMessage.Text = gstrNoDevice
            Return
        End If
        For Count = 0 To Ds_Permission.Tables(0).Rows.Count - 1
            Dim gblnResult As Boolean
            Dim empCardno As Integer
            Dim empPrivilege As Integer
            empCardno = Ds_Permission.Tables(0).Rows(Count).Item("card_no")
            empPrivilege = 0
            ' The same intDevCode is passed in two argument positions, and privilege 0 is sent
            ' with intAdmin for every row.
            gblnResult = AxSBXPC.ModifyPrivilege(intDevCode, empCardno, intDevCode, empPrivilege, intAdmin)

            If gblnResult = True Then
                intCount = intCount + 1
                Using objBck As New BCLWeldaRo.BCLDevice(G_ConString, 0, strDatabaseType)
                    If intAdmin = 1 Then
                        objBck.DeleteBackup("Update employees set dev_admin='ADMIN' where CARD_NO='" & empCardno & "' ", strDatabaseType)
                    Else
                        objBck.DeleteBackup("Update employees set dev_admin='USER' where CARD_NO='" & empCardno & "' ", strDatabaseType)
                    End If
                End Using
            Else
                Dim NewRow As DataRow
                Dim Row As DataRow
                Dim Items As Object
                ' A rejected card's whole source row is appended to Dt_Emp_Failed, which
                ' Fill_grid_Failed_Backup later shows.
                NewRow = Dt_Emp_Failed.NewRow
                Row = Ds_Permission.Tables(0).Rows(Count)
                Items = Row.ItemArray
                NewRow.ItemArray = Items

                Dt_Emp_Failed.Rows.Add(NewRow)
            End If
        Next

        If intCount > 0 Then
        End If
        AxSBXPC.EnableDevice(intDevCode, True)
    End Sub
    ''' <summary>
    ''' Does the same work as the two methods above, but calls the SBXPCDLL module directly instead
    ''' of a control instance.
    ''' </summary>
    Private Sub Set_Permission_temperature_SB6CB(ByVal intDevCode As Integer, ByVal intAdmin As Integer, ByVal Ds_Permission As DataSet)
        On Error Resume Next
        lblMessage.Text = "Working..."
        Application.DoEvents()
        Dim intCount As Integer
        Dim Count As Integer
        If SBXPCDLL.EnableDevice(intDevCode, False) = False Then
            lblMessage.Text = gstrNoDevice
            Return
        End If
        For Count = 0 To Ds_Permission.Tables(0).Rows.Count - 1
            Dim gblnResult As Boolean
            Dim empCardno As Integer
            Dim empPrivilege As Integer
            ' The loop goes through every row of the first table. An empty table just disables the
            ' device and enables it again.
            empCardno = Ds_Permission.Tables(0).Rows(Count).Item("card_no")
            empPrivilege = 0
            gblnResult = SBXPCDLL.ModifyPrivilege(intDevCode, empCardno, intDevCode, empPrivilege, intAdmin)

            If gblnResult = True Then
                intCount = intCount + 1
                Using objBck As New BCLWeldaRo.BCLDevice(G_ConString, 0, strDatabaseType)
                    If intAdmin = 1 Then
                        objBck.DeleteBackup("Update employees set dev_admin='ADMIN' where CARD_NO='" & empCardno & "' ", strDatabaseType)
                    Else
                        objBck.DeleteBackup("Update employees set dev_admin='USER' where CARD_NO='" & empCardno & "' ", strDatabaseType)
                    End If
                End Using
            Else
                Dim NewRow As DataRow
                Dim Row As DataRow
                Dim Items As Object
                NewRow = Dt_Emp_Failed.NewRow
                Row = Ds_Permission.Tables(0).Rows(Count)
                Items = Row.ItemArray
                NewRow.ItemArray = Items

                Dt_Emp_Failed.Rows.Add(NewRow)
            End If
        Next

        If intCount > 0 Then
        End If
        SBXPCDLL.EnableDevice(intDevCode, 255)
    End Sub

    ''' <summary>
    ''' Writes each employee's name to the device under that employee's card number, using the
    ''' passed AxSBXPC control.
    ''' </summary>
    Private Sub Set_All_EmployeeName(ByVal AxSBXPC As AxSBXPCLib.AxSBXPC, ByVal intDevCode As Integer, ByVal dsEnrolls As DataSet)
        Dim intRow As Integer
        Dim strName As String
        Dim strCardNo As String
        Dim strStatus As String
        Try

            ' A row is added to Dt_Emp_Failed when the device rejects a name. An exception ends
            ' the loop, re-enables the device and shows the message.
            AxSBXPC.EnableDevice(intDevCode, False)
            For intRow = 0 To dsEnrolls.Tables(0).Rows.Count - 1
                ' Both card_no and name are read as strings. A DBNull name raises an exception,
                ' which ends the loop through the Catch block.
                strCardNo = dsEnrolls.Tables(0).Rows(intRow).Item("card_no")
                strName = dsEnrolls.Tables(0).Rows(intRow).Item("name")
                strStatus = AxSBXPC.SetUserName1(intDevCode, strCardNo, strName)
                If strStatus = False Then
                    Dim NewRow As DataRow
                    Dim Row As DataRow
                    Dim Items As Object
                    NewRow = Dt_Emp_Failed.NewRow
                    Row = dsEnrolls.Tables(0).Rows(intRow)
                    Items = Row.ItemArray
                    NewRow.ItemArray = Items

                    Dt_Emp_Failed.Rows.Add(NewRow)
                End If
            Next
            AxSBXPC.EnableDevice(intDevCode, True)
        Catch ex As Exception
            AxSBXPC.EnableDevice(intDevCode, True)
            ShowErrorMessage(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Sends names through TimeMain.AxFP_CLOCK and collects rejected rows in Dt_Emp_Failed. Any
    ''' exception re-enables the device and shows the error.
    ''' </summary>
    Private Sub Set_All_EmployeeName_Timmy(ByVal intDevCode As Integer, ByVal dsEnrolls As DataSet)
        Dim intCommandNo As Integer
        Dim intRow As Integer
        Dim strName As String
        Dim strCardNo As String
        Dim strStatus As String
        Try

            TimeMain.AxFP_CLOCK.EnableDevice(intDevCode, False)
            For intRow = 0 To dsEnrolls.Tables(0).Rows.Count - 1
                strCardNo = dsEnrolls.Tables(0).Rows(intRow).Item("card_no")
                strName = dsEnrolls.Tables(0).Rows(intRow).Item("name")
                Dim name_ As Object
                ' The name is wrapped in a VariantWrapper, so it is marshalled to the COM control
                ' as a by-reference VARIANT instead of a plain string.
                name_ = New System.Runtime.InteropServices.VariantWrapper(strName)
                ' intCommandNo is never assigned here, so it keeps its default of 0. The device id
                ' comes from the form-level intDevId, not from intDevCode, which is used only to
                ' enable and disable the device.
                strStatus = TimeMain.AxFP_CLOCK.SetUserName(intCommandNo, intDevId, strCardNo, intDevId, name_)
                If strStatus = False Then
                    Dim NewRow As DataRow
                    Dim Row As DataRow
                    Dim Items As Object
                    NewRow = Dt_Emp_Failed.NewRow
                    Row = dsEnrolls.Tables(0).Rows(intRow)
                    Items = Row.ItemArray
                    NewRow.ItemArray = Items

                    Dt_Emp_Failed.Rows.Add(NewRow)
                End If
            Next
            TimeMain.AxFP_CLOCK.EnableDevice(intDevCode, True)
        Catch ex As Exception
            TimeMain.AxFP_CLOCK.EnableDevice(intDevCode, True)
            ShowErrorMessage(ex)
        End Try
    End Sub
    ''' <summary>
    ''' The SBXPCDLL version of the name upload. It enables and disables the device through the
    ''' module, both on the normal path and in the Catch block.
    ''' </summary>
    Private Sub Set_All_EmployeeName_temperature_SB6CB(ByVal intDevCode As Integer, ByVal dsEnrolls As DataSet)
        Dim intRow As Integer
        Dim strName As String
        Dim strCardNo As String
        Dim strStatus As String
        Try

            SBXPCDLL.EnableDevice(intDevCode, False)
            For intRow = 0 To dsEnrolls.Tables(0).Rows.Count - 1
                strCardNo = dsEnrolls.Tables(0).Rows(intRow).Item("card_no")
                strName = dsEnrolls.Tables(0).Rows(intRow).Item("name")
                strStatus = SBXPCDLL.SetUserName1(intDevCode, strCardNo, strName)
                If strStatus = False Then
                    Dim NewRow As DataRow
                    Dim Row As DataRow
                    Dim Items As Object
                    NewRow = Dt_Emp_Failed.NewRow
                    Row = dsEnrolls.Tables(0).Rows(intRow)
                    Items = Row.ItemArray
                    NewRow.ItemArray = Items

                    Dt_Emp_Failed.Rows.Add(NewRow)
                End If
            Next
            SBXPCDLL.EnableDevice(intDevCode, 255)
        Catch ex As Exception
            SBXPCDLL.EnableDevice(intDevCode, 255)
            ShowErrorMessage(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Replaces dsEnrolls with a new empty one-table schema that Backup_Employee fills. Calling it
    ''' again throws away earlier backup rows, so it must run before each backup pass that should
    ''' start empty.
    ''' </summary>
    Private Sub Grid_Dataset()
        dsEnrolls = New DataSet
        Dim tblEnrolls As New DataTable
        tblEnrolls.Columns.Add("Sel", GetType(System.Boolean))
        tblEnrolls.Columns.Add("EMachineNumber", GetType(System.Int32))
        tblEnrolls.Columns.Add("EnrollNumber", GetType(System.Int32))
        tblEnrolls.Columns.Add("Emp_Name", GetType(System.String))
        tblEnrolls.Columns.Add("FingerNumber", GetType(System.Int32))
        tblEnrolls.Columns.Add("Privilige", GetType(System.Int32))
        tblEnrolls.Columns.Add("Password1", GetType(System.Int32))
        ' FPdata holds the 1770-byte packed template that Backup_Employee builds. BackDt holds the
        ' backup date. Password and card records leave both null.
        tblEnrolls.Columns.Add("FPdata", GetType(Byte()))
        tblEnrolls.Columns.Add("BackDt", GetType(System.DateTime))
        dsEnrolls.Tables.Add(tblEnrolls)
    End Sub
    ''' <summary>
    ''' Binds Dt_Emp to dgv_Employee with columns built by hand, then fills the two total labels
    ''' according to which mode radio button is checked.
    ''' </summary>
    Private Sub Fill_grid()
        Dim intAdmin As Integer
        Try
            dgv_Employee.AutoGenerateColumns = False
            ' The data source is cleared first, so an empty Dt_Emp leaves the grid blank after the
            ' warning.
            dgv_Employee.DataSource = Nothing

            If Dt_Emp.Rows.Count = 0 Then
                MessageBox.Show("There is no backup for selected device", "Device Not Selected", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            Else
                chk_AllEmp.Visible = True
                dgv_Employee.DataSource = Dt_Emp
                ' The chk column is created first, so it sits at index 0.
                ' chk_AllEmp_CheckedChanged relies on that position.
                dgv_Employee.CreateCheckBox("chk", "", 30, False, True, False, False)
                dgv_Employee.CreateTextBox("employee_code", "Employee Code", 120, True, True)
                dgv_Employee.CreateTextBox("card_no", "Card No", 100, True, True)
                dgv_Employee.CreateTextBox("name", "Employee Name", 200, True, True)
                dgv_Employee.CreateTextBox("location", "Location", 200, True, True)
                ' The dev_admin column is created with a different last argument when admin or
                ' delete-admin mode is selected than in the other modes.
                If rdAdmin.Checked Or rdDeleteDeviceAdmin.Checked Then
                    dgv_Employee.CreateTextBox("dev_admin", "User Type", 100, True, True)
                Else
                    dgv_Employee.CreateTextBox("dev_admin", "User Type", 100, True, False)
                End If

                dgv_Employee.CreateTextBox("row_num", "row_num", 100, True, False)
                dgv_Employee.Columns("name").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                With dgv_Employee
                    .RowsDefaultCellStyle.BackColor = Color.Bisque
                    .AlternatingRowsDefaultCellStyle.BackColor = Color.Beige
                End With

                distinctUser = New DataTable
                If rdRestore.Checked Then
                    ' In restore mode, Dt_Emp has one row per finger. Distinct card_no values give
                    ' the user count, and all rows give the finger count. For example, three rows
                    ' for card 5 and two for card 7 show "Total User : 2" and "Total Finger : 5".
                    distinctUser = Dt_Emp.DefaultView.ToTable(True, "card_no")
                    lbl_TotalUser.Text = "Total User : " & distinctUser.Rows.Count
                    lbl_TotalFinger.Text = "Total Finger : " & Dt_Emp.Rows.Count
                Else
                    If rdAdmin.Checked Then
                        ' Compute counts the rows whose dev_admin is 'ADMIN'. The subtraction
                        ' below runs before the & concatenation, so 10 rows with 3 admins show
                        ' "Total User : 7" and "Total Admin : 3".
                        intAdmin = Dt_Emp.Compute("count(dev_admin)", "dev_admin='ADMIN'")
                        lbl_TotalUser.Text = "Total User : " & Dt_Emp.Rows.Count - intAdmin
                        lbl_TotalFinger.Text = "Total Admin : " & intAdmin
                    Else
                        lbl_TotalUser.Text = ""
                        lbl_TotalFinger.Text = ""
                    End If
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try

    End Sub
    ''' <summary>
    ''' Binds Dt_Emp_Failed, the rows the device rejected, to dgv_backup_failed. The early exit
    ''' checks Dt_Emp's row count, not Dt_Emp_Failed's.
    ''' </summary>
    Private Sub Fill_grid_Failed_Backup()
        Try
            dgv_backup_failed.AutoGenerateColumns = False
            dgv_backup_failed.DataSource = Nothing

            If Dt_Emp.Rows.Count = 0 Then
                MsgBox("There is no backup for selected device and date")
                Return
            Else
                dgv_backup_failed.DataSource = Dt_Emp_Failed
                dgv_backup_failed.CreateCheckBox("chk", "", 30, False, False, False, False)
                dgv_backup_failed.CreateTextBox("employee_code", "Employee Code", 120, True, True)
                dgv_backup_failed.CreateTextBox("card_no", "Card No", 100, True, True)
                dgv_backup_failed.CreateTextBox("name", "Employee Name", 200, True, True)
                dgv_backup_failed.CreateTextBox("location", "Location", 200, True, True)

                dgv_backup_failed.Columns("name").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                With dgv_backup_failed
                    .RowsDefaultCellStyle.BackColor = Color.Bisque
                    .AlternatingRowsDefaultCellStyle.BackColor = Color.Beige
                End With

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try

    End Sub
    ''' <summary>
    ''' For each device row whose chk value reads "TRUE", copies that row's connection settings into
    ''' form-level fields and then calls Backup_Employee. Backup_Employee reads only those fields,
    ''' so they must be set before each call.
    ''' </summary>
    Private Sub Fill_DeviceRecord()
        Try
            For intRow = 0 To Dt_Device.Rows.Count - 1
                ' Rows are read from DefaultView.ToTable, so any sort or filter on the view
                ' decides which row each index reaches. Each access builds a new table.
                If Dt_Device.DefaultView.ToTable.Rows(intRow).Item("chk").ToString.ToUpper = "TRUE" Then

                    strDevCode = Dt_Device.DefaultView.ToTable.Rows(intRow).Item("Dev_Code").ToString
                    strDevLocation = Dt_Device.DefaultView.ToTable.Rows(intRow).Item("Dev_Location").ToString
                    strDevDirection = Dt_Device.DefaultView.ToTable.Rows(intRow).Item("Dev_Direction").ToString
                    strDevCate = Dt_Device.DefaultView.ToTable.Rows(intRow).Item("Dev_Type").ToString
                    strConnType = Dt_Device.DefaultView.ToTable.Rows(intRow).Item("Dev_ConType").ToString
                    strIpAddress = Dt_Device.DefaultView.ToTable.Rows(intRow).Item("Dev_Ip").ToString
                    ' Port, password, COM port and baud rate are read as strings and converted on
                    ' assignment. A non-numeric value throws, lands in the Catch block, and stops
                    ' the remaining devices.
                    intPortNum = Dt_Device.DefaultView.ToTable.Rows(intRow).Item("Dev_PortNum").ToString
                    intPassword = Dt_Device.DefaultView.ToTable.Rows(intRow).Item("Dev_Pwd").ToString

                    intCommPort = Dt_Device.DefaultView.ToTable.Rows(intRow).Item("Dev_ComPort").ToString
                    intbaudRate = Dt_Device.DefaultView.ToTable.Rows(intRow).Item("Dev_BaudRate").ToString
                    Backup_Employee()
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Connects to one device through a new frmDeviceSdk's AxSBXPC control and reads its user list.
    ''' It then fetches each record's enrolment data and appends a row to dsEnrolls.Tables(0). Every
    ''' exit path jumps to ReleaseBackup, which frees the pinned buffer, disconnects and disposes
    ''' the control host.
    ''' </summary>
    Private Sub Backup_Employee()
        On Error Resume Next

        Dim m_dt As DataTable
        Dim m_dr As DataRow
        Dim valPIN2 As Integer
        Dim username As Integer
        Dim m_CardNo As Integer
        Dim intFinNo As Integer
        Dim intErrorCode As Integer
        Dim FPTemplateSize As Integer
        Dim dsdata As DataSet
        Dim objSbxpc As frmDeviceSdk
        Dim intRow As Integer

        Dim hGlobal As GCHandle
        Dim pEnrollData As IntPtr


        Dim pString As String = ""

        ' gTemplngEnrollData is pinned so its address can be passed as an Int64 to GetEnrollData1.
        ' The device writes template data straight into this array, which the packing loop below
        ' reads.
        hGlobal = GCHandle.Alloc(gTemplngEnrollData, GCHandleType.Pinned)
        pEnrollData = hGlobal.AddrOfPinnedObject()



        objSbxpc = New frmDeviceSdk
        objSbxpc.AxSBXPC.DotNET()

        mMachineNumber = Convert.ToInt32(strDevCode)

        ' USB connects serially with port 0 and baud 0. NETWORK and PICTURE use TCP/IP with the IP
        ' address, port and password. COMM PORT uses the stored COM port and baud rate. Any other
        ' type skips connecting and goes straight on to EnableDevice.
        If strConnType = "USB" Then
            If objSbxpc.AxSBXPC.ConnectSerial(mMachineNumber, 0, 0) Then
                m_BlnMachineOpenStat = True
            Else
                GoTo ReleaseBackup
            End If
        ElseIf strConnType = "NETWORK" Or strConnType = "PICTURE" Then
            If objSbxpc.AxSBXPC.ConnectTcpip(mMachineNumber, strIpAddress, intPortNum, intPassword) Then
                m_BlnMachineOpenStat = True
            Else
                GoTo ReleaseBackup
            End If
        ElseIf strConnType = "COMM PORT" Then
            If objSbxpc.AxSBXPC.ConnectSerial(mMachineNumber, intCommPort, intbaudRate) Then
                m_BlnMachineOpenStat = True
            Else
                GoTo ReleaseBackup
            End If
        End If
        Dim status As Integer

        lblMessage.Text = "Working..."
        Application.DoEvents()
        status = objSbxpc.AxSBXPC.EnableDevice(mMachineNumber, False)

        ' A False result converts to 0. In that case the method shows gstrNoDevice and goes to
        ' cleanup without reading anything.
        If status = 0 Then
            lblMessage.Text = gstrNoDevice
            GoTo ReleaseBackup
        End If

        ' ReadAllUserID loads the device's user list. Each later GetAllUserID call in the loop
        ' returns the next entry through its ByRef arguments, until it no longer returns True.
        status = objSbxpc.AxSBXPC.ReadAllUserID(mMachineNumber)
        If status = True Then
            lblMessage.Text = "ReadAllUserID OK"
        Else
            objSbxpc.AxSBXPC.GetLastError(intErrorCode)

            lblMessage.Text = ModDev.ErrorPrint(intErrorCode)

            objSbxpc.AxSBXPC.EnableDevice(mMachineNumber, True)
            GoTo ReleaseBackup
        End If

        Me.Cursor = Cursors.WaitCursor
        Dim blnOK As Boolean
        blnOK = False
        m_dt = dsEnrolls.Tables(0)
        ' gGetState stays True for the length of the read loop and is reset both on Cancel and
        ' after the loop ends.
        gGetState = True

        While True

            'Get All Users Infomation
            status = objSbxpc.AxSBXPC.GetAllUserID(mMachineNumber, m_CardNo, intFinNo, FPTemplateSize, valPIN2, username)
            If status <> True Then
                Exit While
            End If
            ' blnOK is set again for each record read, so it ends False only if no record was
            ' read, or if the last record's template fetch failed and the user went on.
            blnOK = True

            'Get All Users FP Template Data
RetryEnroll:
            ' Records whose FPTemplateSize is 50 or more are skipped with no row added and no
            ' status text.
            If FPTemplateSize >= 50 Then Continue While
            status = objSbxpc.AxSBXPC.GetEnrollData1(mMachineNumber, m_CardNo, FPTemplateSize, valPIN2, pEnrollData.ToInt64, glngEnrollPData)
            If status <> True Then
                blnOK = False
                pString = "GetEnrollData"
                objSbxpc.AxSBXPC.GetLastError(intErrorCode)

                status = MsgBox(ModDev.ErrorPrint(intErrorCode) & ": Continue ?", MsgBoxStyle.YesNoCancel, "GetEnrollData")
                ' Yes repeats the fetch for the same record. Cancel re-enables the device and goes
                ' to cleanup. No keeps whatever the buffer holds and still adds the row.
                If status = MsgBoxResult.Yes Then GoTo RetryEnroll

                If status = MsgBoxResult.Cancel Then
                    Me.Cursor = Cursors.Default
                    objSbxpc.AxSBXPC.EnableDevice(mMachineNumber, True)
                    gGetState = False
                    GoTo ReleaseBackup
                End If
            End If

            ' A record that matches an existing row on EnrollNumber, EMachineNumber and
            ' FingerNumber is not added again. It goes to NextRecord, which only updates the
            ' status label.
            For Each m_dr In m_dt.Rows
                If (m_dr("EnrollNumber") = m_CardNo) And (m_dr("EMachineNumber") = intFinNo) And (m_dr("FingerNumber") = FPTemplateSize) Then
                    lblMessage.Text = "Double ID"
                    GoTo NextRecord
                End If
            Next
            m_dr = m_dt.NewRow
            m_dr("Sel") = 0
            ' The GetAllUserID outputs map to columns as follows: intFinNo goes to EMachineNumber,
            ' m_CardNo to EnrollNumber, FPTemplateSize to FingerNumber and valPIN2 to Privilige.
            m_dr("EMachineNumber") = intFinNo
            m_dr("EnrollNumber") = m_CardNo
            ' This looks up the name through Dt_Emp's card_no and name columns. The
            ' filter is cleared on Dt_Emp.DefaultView after the lookup.
            Dt_Emp.DefaultView.RowFilter = "card_no='" & m_CardNo & "'"
            If Dt_Emp.DefaultView.ToTable.Rows.Count > 0 Then
                m_dr("Emp_Name") = Dt_Emp.DefaultView.ToTable.Rows(0).Item("name")
            Else
                m_dr("Emp_Name") = "NA"
            End If
            Dt_Emp.DefaultView.RowFilter = ""
            m_dr("FingerNumber") = FPTemplateSize

            m_dr("Privilige") = valPIN2
            If FPTemplateSize = 10 Then 'PASSWORD
                m_dr("Password1") = glngEnrollPData
            ElseIf FPTemplateSize = 11 Then ';VISITOR CARD
                m_dr("Password1") = glngEnrollPData
            Else
                m_dr("Password1") = 0

                ' Packs 354 template values into 5 bytes each: a sign flag, then the absolute
                ' value in big-endian order. For example, -258 becomes 0, 0, 0, 1, 2. Math.Abs
                ' writes back into gTemplngEnrollData, so the buffer ends up holding absolute
                ' values.
                For intRow = 0 To 353
                    gbytEnrollData(intRow * 5) = 1
                    If gTemplngEnrollData(intRow) < 0 Then
                        gbytEnrollData(intRow * 5) = 0
                        gTemplngEnrollData(intRow) = Math.Abs(gTemplngEnrollData(intRow))

                    End If
                    gbytEnrollData(intRow * 5 + 1) = gTemplngEnrollData(intRow) \ (256 * 256 * 256)
                    gbytEnrollData(intRow * 5 + 2) = gTemplngEnrollData(intRow) \ (256 * 256) Mod 256
                    gbytEnrollData(intRow * 5 + 3) = gTemplngEnrollData(intRow) \ 256 Mod 256
                    gbytEnrollData(intRow * 5 + 4) = gTemplngEnrollData(intRow) Mod 256

                Next
                ' A new 1770-byte array is made for each record, so each row keeps its own copy
                ' instead of pointing at the shared gbytEnrollData buffer, which the next record
                ' overwrites.
                Dim gBytEnroll(1769) As Byte
                Dim intRow2 As Integer
                For intRow2 = 0 To 1769
                    gBytEnroll(intRow2) = gbytEnrollData(intRow2)
                Next
                m_dr("FPdata") = gBytEnroll
                ' The backup date is today's date with the time set to midnight.
                m_dr("BackDt") = New Date(Date.Today.Year, Date.Today.Month, Date.Today.Day)

            End If

            m_dt.Rows.Add(m_dr)
NextRecord:

            ' The status shows intFinNo as at least three digits and the card number as at least
            ' five. For example, 7, 42 and size 0 show "007-00042-0".
            lblMessage.Text = intFinNo.ToString("00#") & "-" & m_CardNo.ToString("0000#") & "-" & FPTemplateSize
            Application.DoEvents()

        End While

        ' GetChanges returns the rows added since the last AcceptChanges on dsEnrolls.
        dsdata = dsEnrolls.GetChanges


        ' The handle is freed here on the normal path. ReleaseBackup then checks IsAllocated, so
        ' falling through into it does not free the handle a second time.
        hGlobal.Free()
        gGetState = False

        Me.Cursor = Cursors.Default

        If blnOK Then
            lblMessage.Text = "GetAllUserID OK"
        Else
            lblMessage.Text = pString & ":" & ModDev.ErrorPrint(intErrorCode)
        End If

        Application.DoEvents()
        objSbxpc.AxSBXPC.EnableDevice(mMachineNumber, True)
        lblMessage.Text = "File Name"

' Shared cleanup for every path. The device connection is closed and the frmDeviceSdk made for
' this call is disposed, so each call gets a fresh control.
ReleaseBackup:
        If hGlobal.IsAllocated Then hGlobal.Free()
        objSbxpc.AxSBXPC.Disconnect()
        objSbxpc.Dispose()
    End Sub

    ''' <summary>
    ''' Copies the header box's state into the chk cell of every row in dgv_ToDevice, found by
    ''' column name.
    ''' </summary>
    Private Sub chk_All_ToDevice_CheckedChanged(sender As Object, e As EventArgs) Handles chk_All_ToDevice.CheckedChanged
        Try
            For Each vRow As DataGridViewRow In dgv_ToDevice.Rows
                vRow.Cells("chk").Value = chk_All_ToDevice.Checked
            Next
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Sets column 0, the chk column Fill_grid creates first, in every row of dgv_Employee to match
    ''' chk_AllEmp.
    ''' </summary>
    Private Sub chk_AllEmp_CheckedChanged(sender As Object, e As EventArgs) Handles chk_AllEmp.CheckedChanged
        Try
            For Each vRow As DataGridViewRow In dgv_Employee.Rows
                vRow.Cells(0).Value = chk_AllEmp.Checked
            Next
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
End Class
