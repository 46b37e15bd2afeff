' Pushes employee data or device-administrator rights from the form's tables to each checked,
' online biometric device when the save button is pressed, based on which of four radio buttons is
' chosen: restore, set names, set administrator or delete administrator. The handler first checks
' the employee and device selections, then walks Dt_ToDevice row by row, copies each row into
' shared fields such as strBrand, strProduct and strIpAddress, and picks a connect, act and
' disconnect sequence by product code and brand. Each device's grid row turns red when its
' connection fails and green on the product-list path once it connects. Rows that the restore and
' admin calls report back collect in Dt_Emp_Failed, which feeds a failed-items grid at the end.
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Data.OleDb
Imports BiometricCommLibrary
Imports System.Math
Imports System.ComponentModel
Imports CustomControls
Partial Public Class frm_BackupRestorePunch
    Inherits System.Windows.Forms.Form

    Private Sub btn_Save_Click(sender As System.Object, e As System.EventArgs) Handles btn_Save.Click
        Dim Send_EmailAutomatic As Boolean = True
        Dim blnQuery As Boolean = False
        ' strBrand is set here from the checked devices: "Face" only when every checked device is
        ' a Face unit. For Face with delete-administrator no employee list is built, matching the
        ' Hanvon removal below, which takes none.
        strBrand = If(Dt_ToDevice.Select("chk = 1 AND ISNULL(Dev_Type, '') <> 'Face'").Length = 0, "Face", "")
        ' The empty branch skips the employee-grid check only for Face units with
        ' delete-administrator, because that path needs no employee rows.
        If strBrand = "Face" And rdDeleteDeviceAdmin.Checked = True Then
        Else
            ' For every other case, an empty employee grid stops the handler before any progress
            ' bar or status text changes.
            If dgv_Employee.RowCount = 0 Then
                MessageBox.Show("Employee not found for processing", "Employee Not Fund", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        End If

        ' The loop below runs on the UI thread, so the Refresh calls force the label and grid to
        ' repaint at once instead of after the handler returns.
        MyProgress.Visible = True
        lblStatus.Text = String.Empty
        lblStatus.Refresh()

        Try

            ' DT and dtSelectedItem start as empty tables, so the Face delete-administrator case
            ' later passes an empty WorkTable on.
            Dim DT As New DataTable
            Dim dtSelectedItem As New DataTable
            If strBrand = "Face" And rdDeleteDeviceAdmin.Checked = True Then
            Else
                ' AcceptChanges marks every row as unchanged before the copy, so the copy carries
                ' no pending row edits.
                Dt_Emp.AcceptChanges()
                If rdDeleteDeviceAdmin.Checked Then
                    ' Delete-administrator takes its candidates from the first table of
                    ' Ds_Permission rather than from the employee table.
                    DT = Ds_Permission.Tables(0).Copy
                Else

                    DT = Dt_Emp.Copy()
                End If
                ' The chk = 1 filter drops both unchecked rows and rows whose chk is null, and
                ' ToTable turns the filtered view into a separate table that holds only those
                ' rows.
                DT.DefaultView.RowFilter = "chk =1"
                dtSelectedItem = DT.DefaultView.ToTable
                ' An empty selection stops the handler here, before ShowWorking is called, so
                ' there is nothing to undo.
                If dtSelectedItem.Rows.Count = 0 Then
                    MessageBox.Show("Please select at least one employee ", "Employee Not Selected", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                    Exit Sub
                End If
            End If
            Dt_ToDevice.AcceptChanges()
            Dim DeviceTable As New DataTable
            ' The copy is used only for this count check; the loop itself reads Dt_ToDevice
            ' through DtDev.
            DeviceTable = Dt_ToDevice.Copy()
            Dim fdev() As DataRow = DeviceTable.Select("chk = 1", "")

            If fdev.Length = 0 Then
                MessageBox.Show("Please select at least one device", "Device Not Selected", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            ' DtDev refers to the same table object as Dt_ToDevice, so clearing its view's filter
            ' and sort also changes what dgv_ToDevice shows.
            Dim DtDev As DataTable = Dt_ToDevice
            ' Grid rows follow the table order only with no search filter or column sort.
            DtDev.DefaultView.RowFilter = ""
            DtDev.DefaultView.Sort = ""
            Dim WorkTable As New DataTable
            If strBrand = "Face" And rdDeleteDeviceAdmin.Checked = True Then
            Else
                ' WorkTable is the checked-only table built above, and each device action gets
                ' this same set of employees.
                WorkTable = dtSelectedItem
                If rdAdmin.Checked Then
                    ' Every row of WorkTable already has chk = 1, so the sum equals the row count:
                    ' six checked employees give 6, which is over 5 and stops the handler.
                    Dim intSelectedCount As Integer = WorkTable.Compute("sum(chk)", "chk=1")
                    If intSelectedCount > 5 Then
                        MessageBox.Show("Maximum 5 employee can be selected" + Chr(13) + "To set as Device Administrator or Delete Device Administrator", "Validation", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If

                End If
            End If
            ShowWorking()
            ' Clone copies only the schema of Dt_Emp, so each run starts with an empty failure
            ' table that has the same columns.
            Dt_Emp_Failed = Dt_Emp.Clone()
            Dt_Emp_Failed.Clear()
            ' The maximum is the full device row count, not the checked count, because the
            ' increment at the skip label runs once for every row, checked or not.
            MyProgress.Maximum = DtDev.Rows.Count
            MyProgress.Minimum = 0
            MyProgress.Value = 0

            Dim intchk As Integer
            Dim i As Integer
            If DtDev.Rows.Count <> 0 Then
                For i = 0 To DtDev.Rows.Count - 1
                    ' IIf evaluates both arms, but reading the cell is harmless, and a null chk
                    ' counts as 0, so that device is skipped.
                    intchk = IIf(IsDBNull(DtDev.Rows(i).Item("chk")), 0, DtDev.Rows(i).Item("chk"))
                    If intchk = 1 Then
                        ' These assignments overwrite shared fields, including strBrand, so the
                        ' value set before the loop matters only for the checks above it.
                        strDevCode = DtDev.Rows(i).Item("Dev_Code").ToString
                        strDevLocation = DtDev.Rows(i).Item("Dev_Location").ToString
                        intDevLocation = DtDev.Rows(i).Item("Branch_id").ToString
                        strDevDirection = DtDev.Rows(i).Item("Dev_Direction").ToString
                        strBrand = DtDev.Rows(i).Item("Dev_Type").ToString
                        strProduct = DtDev.Rows(i).Item("Product").ToString
                        strCommunication = DtDev.Rows(i).Item("Dev_ConType").ToString
                        strIpAddress = DtDev.Rows(i).Item("Dev_Ip").ToString
                        ' An exception at any step in the loop, such as a conversion here, ends
                        ' the loop for every remaining device and goes to the Catch block.
                        intPortNum = DtDev.Rows(i).Item("Dev_PortNum")
                        intPassword = DtDev.Rows(i).Item("Dev_Pwd")
                        intCommPort = DtDev.Rows(i).Item("Dev_ComPort")
                        intbaudRate = DtDev.Rows(i).Item("Dev_BaudRate")
                        strDevStatus = DtDev.Rows(i).Item("Dev_WorkingStat").ToString
                        strUniqueId = DtDev.Rows(i).Item("UniqueId").ToString
                        lblStatus.Text = "Working For Device ID : " + strDevCode + ", " + "Location : " + strDevLocation + " , " + "with IP Address : " + strIpAddress
                        lblStatus.Refresh()
                        ' ToUpper makes the status match case-insensitive; a device that is not
                        ' online gets no colour and no action, and only moves the progress bar.
                        If strDevStatus.ToUpper = "ONLINE" Then
                            ' This product list is tested before the brand, so these models take
                            ' the PelviVel path whatever their Dev_Type is.
                            If strProduct = "S-BC70" Or strProduct = "S-B8CB" Or strProduct = "S-B251CB" Or strProduct = "S-B20CB" Or strProduct = "S-B25CB" Or strProduct = "F7" Or strProduct = "F30" Then
                                ' The connect call gets the shared TCP list and the licence
                                ' number, and the final False is passed as it stands.
                                Dim status As Boolean = Connect_PelvivelLocalAndRemote(MdlGeneral.ServerClient.TcpList, strDevCode, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand, mdlPublic.lngLicNo, False)
                                ' A failed connection marks the row red and goes straight on to
                                ' the next device, with no disconnect call.
                                If status = False Then
                                    lblStatus.Text = "Device ID :" + strDevCode + ", " + "Location : " + strDevLocation + " ," + "with IP Address :" + strIpAddress + " is not connected"
                                    lblStatus.Refresh()
                                    ' Rows of dgv_ToDevice are addressed by the same index i as
                                    ' the Dt_ToDevice rows, so the filter and sort are cleared
                                    ' before the loop.
                                    dgv_ToDevice.Rows(i).DefaultCellStyle.BackColor = Color.Red
                                    dgv_ToDevice.Refresh()
                                ElseIf status = True Then

                                    If rdRestore.Checked = True Then
                                        'Program Changes, Devcode replace with product code
                                        If strProduct = "S-BC70" Then
                                            ' Only S-BC70 takes the separate restore routine; the
                                            ' other listed products share Restore_PelviVel, and
                                            ' both return the updated failure table.
                                            Dt_Emp_Failed = Restore_PelviVel_SFB14K(1, WorkTable, Dt_Emp_Failed)
                                        Else
                                            Dt_Emp_Failed = Restore_PelviVel(1, WorkTable, Dt_Emp_Failed)
                                        End If
                                    ElseIf rdSetEmployeeName.Checked = True Then
                                        Dim dtName As New DataTable
                                        dtName = WorkTable.Copy()
                                        ' The table name joins the row index and the IP text, so
                                        ' row 3 gives a name that starts with "3" and is followed
                                        ' by the IP, and each device call gets its own name.
                                        dtName.TableName = i.ToString() + "" + strIpAddress
                                        ' Unlike the restore and admin calls, the return value
                                        ' here is not assigned back to Dt_Emp_Failed.
                                        SetName_PelviVel(1, dtName, Dt_Emp_Failed)
                                    ElseIf rdAdmin.Checked = True Then
                                        Dim DsAdmin As New DataSet()
                                        Dim DtAdmin As New DataTable()
                                        DtAdmin = WorkTable.Copy()
                                        DtAdmin.TableName = i.ToString() + "" + strIpAddress
                                        DsAdmin.Tables.Add(DtAdmin)
                                        ' The second argument selects the action: 1 here to set
                                        ' administrator, 0 in the delete branch below, with the
                                        ' same WorkTable copy.
                                        Dt_Emp_Failed = SetAdmin_PelviVel(1, 1, strDatabaseType, DsAdmin, Dt_Emp_Failed)
                                    ElseIf rdDeleteDeviceAdmin.Checked = True Then
                                        Dim DsAdmin As New DataSet()
                                        Dim DtAdmin As New DataTable()
                                        DtAdmin = WorkTable.Copy()
                                        DtAdmin.TableName = i.ToString() + "" + strIpAddress
                                        DsAdmin.Tables.Add(DtAdmin)
                                        Dt_Emp_Failed = SetAdmin_PelviVel(1, 0, strDatabaseType, DsAdmin, Dt_Emp_Failed)

                                    End If
                                    ' Green follows any successful connection, whatever the action
                                    ' call did with the employees.
                                    dgv_ToDevice.Rows(i).DefaultCellStyle.BackColor = Color.Green
                                    dgv_ToDevice.Refresh()
                                    ' S-BC70 is disconnected by its device code. Every other
                                    ' PelviVel model is disconnected by machine number 1, the same
                                    ' number passed to the calls above.
                                    If strProduct = "S-BC70" Then
                                        FK_DisConnect(strDevCode)
                                    Else
                                        FK_DisConnect(1)
                                    End If
                                End If
                            ElseIf strBrand = "Standard" Or strBrand = "Picture" Then
                                If strProduct = "S-B7C" Or strProduct = "S-B10CB" Then
                                    If intPassword = 0 Then
                                        ' A zero password is swapped for this fixed value before
                                        ' any Hseries call on these two products.
                                        intPassword = 4294967295
                                    End If
                                    If rdRestore.Checked = True Then
                                        Dt_Emp_Failed = Restore_Hseries(Convert.ToDouble(strDevCode), strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand, strProduct, WorkTable, Dt_Emp_Failed)

                                    ElseIf rdSetEmployeeName.Checked Then
                                        ' Setting names is not done for these two products; each
                                        ' such device shows this warning and the loop goes on.
                                        MessageBox.Show("Please use Restore Emp option(Take latest device backup before restore)" + Chr(13) + "Device Code=" + strDevCode + "(" + strProduct + ")", "Validation", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    ElseIf rdAdmin.Checked = True Then
                                        Dim DsAdmin As New DataSet()
                                        Dim DtAdmin As New DataTable()
                                        DtAdmin = WorkTable.Copy()
                                        DtAdmin.TableName = i.ToString() + "" + strIpAddress
                                        DsAdmin.Tables.Add(DtAdmin)
                                        ' The admin flag comes after Dt_Emp_Failed in this
                                        ' signature, 1 to set and 0 to remove, and the return
                                        ' value is not kept.
                                        SetAdmin_Hseries(Convert.ToDouble(strDevCode), strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand, strProduct, DsAdmin, Dt_Emp_Failed, 1, strDatabaseType)
                                    ElseIf rdDeleteDeviceAdmin.Checked = True Then
                                        Dim DsAdmin As New DataSet()
                                        Dim DtAdmin As New DataTable()
                                        DtAdmin = WorkTable.Copy()
                                        DtAdmin.TableName = i.ToString() + "" + strIpAddress
                                        DsAdmin.Tables.Add(DtAdmin)
                                        SetAdmin_Hseries(Convert.ToDouble(strDevCode), strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand, strProduct, DsAdmin, Dt_Emp_Failed, 0, strDatabaseType)

                                    End If
                                Else
                                    ' A new frmDeviceSdk is made for each device, and DotNET is
                                    ' called on its control before it connects; the form is
                                    ' disposed at the end of this branch on both outcomes.
                                    Dim axSBX As New frmDeviceSdk
                                    axSBX.AxSBXPC.DotNET()
                                    Dim status As Boolean = Connect_SecurEye(axSBX.AxSBXPC, strDevCode, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand)


                                    If status = False Then
                                        lblStatus.Text = "Device ID :" + strDevCode + ", " + "Location : " + strDevLocation + " ," + "with IP Address :" + strIpAddress + " is not connected"
                                        lblStatus.Refresh()
                                        dgv_ToDevice.Rows(i).DefaultCellStyle.BackColor = Color.Red
                                        dgv_ToDevice.Refresh()
                                    ElseIf status = True Then
                                        If rdRestore.Checked = True Then
                                            ' Integer.Parse throws on a non-numeric Dev_Code; the
                                            ' False argument here differs from the Cloud path,
                                            ' which passes True.
                                            Dt_Emp_Failed = Restore_Employee(axSBX.AxSBXPC, Integer.Parse(strDevCode), WorkTable, Dt_Emp_Failed, False, strDatabaseType)
                                            ' Each action disconnects right after its call, and
                                            ' the failed-connection path only disposes the form.
                                            axSBX.AxSBXPC.Disconnect()

                                        ElseIf rdSetEmployeeName.Checked = True Then
                                            Dim DsName As New DataSet()
                                            Dim DtName As New DataTable()
                                            DtName = WorkTable.Copy()
                                            DtName.TableName = i.ToString() + "" + strIpAddress
                                            DsName.Tables.Add(DtName)
                                            ' Names go in as a one-table DataSet, whose table name
                                            ' is built from the row index and IP as above.
                                            Set_All_EmployeeName(axSBX.AxSBXPC, Integer.Parse(strDevCode), DsName)
                                            axSBX.AxSBXPC.Disconnect()
                                        ElseIf rdAdmin.Checked = True Then
                                            Dim DsAdmin As New DataSet()
                                            Dim DtAdmin As New DataTable()
                                            DtAdmin = WorkTable.Copy()
                                            DtAdmin.TableName = i.ToString() + "" + strIpAddress
                                            DsAdmin.Tables.Add(DtAdmin)
                                            ' Set_Permission takes 1 to grant and 0 to remove
                                            ' administrator rights, as the matching delete branch
                                            ' shows.
                                            Set_Permission(axSBX.AxSBXPC, Integer.Parse(strDevCode), 1, DsAdmin)
                                            axSBX.AxSBXPC.Disconnect()
                                        ElseIf rdDeleteDeviceAdmin.Checked = True Then
                                            Dim DsAdmin As New DataSet()
                                            Dim DtAdmin As New DataTable()
                                            DtAdmin = WorkTable.Copy()
                                            DtAdmin.TableName = i.ToString() + "" + strIpAddress
                                            DsAdmin.Tables.Add(DtAdmin)
                                            Set_Permission(axSBX.AxSBXPC, Integer.Parse(strDevCode), 0, DsAdmin)
                                            axSBX.AxSBXPC.Disconnect()
                                        End If
                                    End If
                                    axSBX.Dispose()
                                End If
                            ElseIf strBrand = "Cloud" Then
                                Dim axSBX As New frmDeviceSdk
                                axSBX.AxSBXPC.DotNET()
                                ' Cloud devices connect by UniqueId instead of Dev_Code, and the
                                ' calls below pass intDeviceCode rather than the parsed code.
                                Dim status As Boolean = Connect_SecurEye(axSBX.AxSBXPC, strUniqueId, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand)

                                If status = False Then
                                    lblStatus.Text = "Device ID :" + strDevCode + ", " + "Location : " + strDevLocation + " ," + "with IP Address :" + strIpAddress + " is not connected"
                                    lblStatus.Refresh()
                                    dgv_ToDevice.Rows(i).DefaultCellStyle.BackColor = Color.Red
                                    dgv_ToDevice.Refresh()
                                ElseIf status = True Then
                                    If rdRestore.Checked = True Then
                                        ' True as the fifth argument is the one place in the loop
                                        ' where Restore_Employee gets that value.
                                        Dt_Emp_Failed = Restore_Employee(axSBX.AxSBXPC, intDeviceCode, WorkTable, Dt_Emp_Failed, True, strDatabaseType)
                                        axSBX.AxSBXPC.Disconnect()

                                    ElseIf rdSetEmployeeName.Checked = True Then
                                        Dim DsName As New DataSet()
                                        Dim DtName As New DataTable()
                                        DtName = WorkTable.Copy()
                                        DtName.TableName = i.ToString() + "" + strIpAddress
                                        DsName.Tables.Add(DtName)
                                        Set_All_EmployeeName(axSBX.AxSBXPC, intDeviceCode, DsName)
                                        axSBX.AxSBXPC.Disconnect()
                                    ElseIf rdAdmin.Checked = True Then
                                        Dim DsAdmin As New DataSet()
                                        Dim DtAdmin As New DataTable()
                                        DtAdmin = WorkTable.Copy()
                                        DtAdmin.TableName = i.ToString() + "" + strIpAddress
                                        DsAdmin.Tables.Add(DtAdmin)
                                        Set_Permission(axSBX.AxSBXPC, intDeviceCode, 1, DsAdmin)
                                        axSBX.AxSBXPC.Disconnect()
                                    ElseIf rdDeleteDeviceAdmin.Checked = True Then
                                        Dim DsAdmin As New DataSet()
                                        Dim DtAdmin As New DataTable()
                                        DtAdmin = WorkTable.Copy()
                                        DtAdmin.TableName = i.ToString() + "" + strIpAddress
                                        DsAdmin.Tables.Add(DtAdmin)
                                        Set_Permission(axSBX.AxSBXPC, intDeviceCode, 0, DsAdmin)
                                        axSBX.AxSBXPC.Disconnect()
                                    End If
                                End If
                                ' The form is disposed for Cloud devices after both success and
                                ' failure, as in the branch above.
                                axSBX.Dispose()
                            ElseIf strBrand = "Face" And strCommunication = "NETWORK" Then


                                If strProduct = "S-FB5K" Then
                                    ' For S-FB5K a failed connection jumps straight to the
                                    ' progress step, without red marking or a status message.
                                    Dim s As Boolean = ModDev.Connect_Zkeeper(strCommunication, strIpAddress, intPortNum)
                                    If s = False Then
                                        GoTo skip
                                    ElseIf s = True Then
                                        ' Only restore acts on this product; the other radio
                                        ' choices connect and then disconnect with no change.
                                        If rdRestore.Checked = True Then
                                            Restore_FaceBackup(Integer.Parse(strDevCode), WorkTable)
                                        End If

                                        ' The disconnect goes through the form's AxCZKEM1 control,
                                        ' not through an object made in this branch.
                                        AxCZKEM1.Disconnect()
                                    End If

                                ElseIf strProduct.ToUpper = "S-F1K".ToUpper Or strProduct.ToUpper = "S-F2K".ToUpper Then
                                    Dim status As Boolean = mHanFace.Connect_hanvon(strIpAddress, intPortNum, intPassword)
                                    If status = False Then
                                        lblStatus.Text = "Device ID :" + strDevCode + ", " + "Location : " + strDevLocation + " ," + "with IP Address :" + strIpAddress + " is not connected"
                                        lblStatus.Refresh()
                                        dgv_ToDevice.Rows(i).DefaultCellStyle.BackColor = Color.Red
                                        dgv_ToDevice.Refresh()
                                    ElseIf status = True Then
                                        If rdRestore.Checked = True Then
                                            ' The mHanFace calls take address, port and password
                                            ' directly, and restore and set-name both return the
                                            ' failure table; set-administrator has no action on
                                            ' these products.
                                            Dt_Emp_Failed = mHanFace.Restore_HanvonFace(strDevCode, strIpAddress, intPortNum, intPassword, WorkTable, Dt_Emp_Failed)

                                        ElseIf rdSetEmployeeName.Checked Then
                                            Dim DsName As New DataSet()
                                            Dim DtName As New DataTable()
                                            DtName = WorkTable.Copy
                                            DtName.TableName = i.ToString() + "" + strIpAddress
                                            DsName.Tables.Add(DtName)
                                            Dt_Emp_Failed = mHanFace.SetName_HanvonFace(strDevCode, strIpAddress, intPortNum, intPassword, DsName, Dt_Emp_Failed)
                                        ElseIf rdDeleteDeviceAdmin.Checked Then
                                            mHanFace.DelAdmin_HanvonFace(strDevCode, strIpAddress, intPortNum, intPassword)

                                        End If

                                    End If
                                End If
                            ElseIf strBrand = "Face and Finger" Then
                                ' S-FB4K and S-FBD4K are tested with two separate If blocks, not
                                ' ElseIf; a product matches at most one, so at most one block
                                ' runs.
                                If strProduct = "S-FB4K" Then
                                    Dim axSBX As New frmDeviceSdk
                                    axSBX.AxSBXPC.DotNET()
                                    Dim status As Boolean = ModDev.Connect_SecurEye(axSBX.AxSBXPC, strDevCode, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand)

                                    If status = False Then
                                        lblStatus.Text = "Device ID :" + strDevCode + ", " + "Location : " + strDevLocation + " ," + "with IP Address :" + strIpAddress + " is not connected"
                                        lblStatus.Refresh()
                                        dgv_ToDevice.Rows(i).DefaultCellStyle.BackColor = Color.Red
                                        dgv_ToDevice.Refresh()
                                    ElseIf status = True Then
                                        If rdRestore.Checked = True Then
                                            ' This restore passes the literal "SQL" as the
                                            ' database type instead of strDatabaseType.
                                            Dt_Emp_Failed = Restore_Employee(axSBX.AxSBXPC, Integer.Parse(strDevCode), WorkTable, Dt_Emp_Failed, False, "SQL")
                                            axSBX.AxSBXPC.Disconnect()

                                        ElseIf rdSetEmployeeName.Checked = True Then
                                            Dim DsName As New DataSet()
                                            Dim DtName As New DataTable()
                                            DtName = WorkTable.Copy()
                                            DtName.TableName = i.ToString() + "" + strIpAddress
                                            DsName.Tables.Add(DtName)
                                            Set_All_EmployeeName(axSBX.AxSBXPC, Integer.Parse(strDevCode), DsName)
                                            axSBX.AxSBXPC.Disconnect()
                                        ElseIf rdAdmin.Checked = True Then
                                            Dim DsAdmin As New DataSet()
                                            Dim DtAdmin As New DataTable()
                                            DtAdmin = WorkTable.Copy()
                                            DtAdmin.TableName = i.ToString() + "" + strIpAddress
                                            DsAdmin.Tables.Add(DtAdmin)
                                            Set_Permission(axSBX.AxSBXPC, Integer.Parse(strDevCode), 1, DsAdmin)
                                            axSBX.AxSBXPC.Disconnect()

                                        ElseIf rdDeleteDeviceAdmin.Checked = True Then
                                            Dim DsAdmin As New DataSet()
                                            Dim DtAdmin As New DataTable()
                                            DtAdmin = WorkTable.Copy()
                                            DtAdmin.TableName = i.ToString() + "" + strIpAddress
                                            DsAdmin.Tables.Add(DtAdmin)
                                            Set_Permission(axSBX.AxSBXPC, Integer.Parse(strDevCode), 0, DsAdmin)
                                            axSBX.AxSBXPC.Disconnect()

                                        End If
                                    End If
                                    axSBX.Dispose()
                                End If
                                If strProduct = "S-FBD4K" Then
                                    ' S-FBD4K uses the TimeMain.AxFP_CLOCK control, so every
                                    ' action closes its port on that control afterwards.
                                    Dim status As Boolean = Connect_TimmySecurEye(strDevCode, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand)
                                    If status = False Then
                                        lblStatus.Text = "Device ID :" + strDevCode + ", " + "Location : " + strDevLocation + " ," + "with IP Address :" + strIpAddress + " is not connected"
                                        lblStatus.Refresh()
                                        dgv_ToDevice.Rows(i).DefaultCellStyle.BackColor = Color.Red
                                        dgv_ToDevice.Refresh()
                                    ElseIf status = True Then
                                        If rdRestore.Checked = True Then
                                            ' Restore returns the updated failure table, while the
                                            ' name and permission calls below return nothing that
                                            ' is kept.
                                            Dt_Emp_Failed = Restore_TimmyEmployee(Integer.Parse(strDevCode), WorkTable, Dt_Emp_Failed, False)
                                            TimeMain.AxFP_CLOCK.CloseCommPort()
                                        ElseIf rdSetEmployeeName.Checked = True Then
                                            Dim DsName As New DataSet()
                                            Dim DtName As New DataTable()
                                            DtName = WorkTable.Copy()
                                            DtName.TableName = i.ToString() + "" + strIpAddress
                                            DsName.Tables.Add(DtName)
                                            Set_All_EmployeeName_Timmy(Integer.Parse(strDevCode), DsName)
                                            TimeMain.AxFP_CLOCK.CloseCommPort()
                                        ElseIf rdAdmin.Checked = True Then
                                            Dim DsAdmin As New DataSet()
                                            Dim DtAdmin As New DataTable()
                                            DtAdmin = WorkTable.Copy()
                                            DtAdmin.TableName = i.ToString() + "" + strIpAddress
                                            DsAdmin.Tables.Add(DtAdmin)
                                            Set_Permission_Timmy(Integer.Parse(strDevCode), 1, DsAdmin)
                                            TimeMain.AxFP_CLOCK.CloseCommPort()
                                        ElseIf rdDeleteDeviceAdmin.Checked = True Then
                                            Dim DsAdmin As New DataSet()
                                            Dim DtAdmin As New DataTable()
                                            DtAdmin = WorkTable.Copy()
                                            DtAdmin.TableName = i.ToString() + "" + strIpAddress
                                            DsAdmin.Tables.Add(DtAdmin)
                                            Set_Permission_Timmy(Integer.Parse(strDevCode), 0, DsAdmin)
                                            TimeMain.AxFP_CLOCK.CloseCommPort()
                                        End If
                                    End If
                                End If

                            ElseIf strBrand = "Face With Temperature" Then
                                Dim status As Boolean
                                Dim intTempDevCode As Integer
                                ' An empty UniqueId means the device is reached by Dev_Code with
                                ' the flag False, and later calls use that code as an Integer;
                                ' otherwise UniqueId is used with True, and later calls use
                                ' intDeviceCode.
                                If strUniqueId.Length = 0 Then
                                    status = Connect_SecurEye_Temperature_SB6CB(strDevCode, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand, False)
                                    ' Assigning the string to an Integer converts it at run time,
                                    ' and a non-numeric code throws into the Catch block.
                                    intTempDevCode = strDevCode
                                Else
                                    status = Connect_SecurEye_Temperature_SB6CB(strUniqueId, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand, True)
                                    intTempDevCode = intDeviceCode
                                End If

                                If status = False Then
                                    lblStatus.Text = "Device ID :" + strDevCode + ", " + "Location : " + strDevLocation + " ," + "with IP Address :" + strIpAddress + " is not connected"
                                    lblStatus.Refresh()
                                    dgv_ToDevice.Rows(i).DefaultCellStyle.BackColor = Color.Red
                                    dgv_ToDevice.Refresh()
                                ElseIf status = True Then
                                    ' These are separate If blocks, and the GoTo skip after each
                                    ' action keeps a later block from running, so they behave like
                                    ' an ElseIf chain.
                                    If rdRestore.Checked = True Then
                                        Dt_Emp_Failed = Restore_Employee_temperatureS_B6CB(intTempDevCode, WorkTable, Dt_Emp_Failed, False)
                                        ' Each action disconnects through SBXPCDLL with the same
                                        ' number that it used for the call.
                                        SBXPCDLL.Disconnect(intTempDevCode)
                                        GoTo skip
                                    End If
                                    If rdSetEmployeeName.Checked Then
                                        Dim dsname As New DataSet()
                                        Dim dtname As New DataTable()
                                        dtname = WorkTable.Copy()
                                        dtname.TableName = i.ToString() + "" + strIpAddress
                                        dsname.Tables.Add(dtname)
                                        Set_All_EmployeeName_temperature_SB6CB(intTempDevCode, dsname)
                                        SBXPCDLL.Disconnect(intTempDevCode)
                                        GoTo skip
                                    End If

                                    If rdAdmin.Checked Then
                                        Dim DsAdmin As New DataSet()
                                        Dim DtAdmin As New DataTable()
                                        DtAdmin = WorkTable.Copy()
                                        DtAdmin.TableName = i.ToString() + "" + strIpAddress
                                        DsAdmin.Tables.Add(DtAdmin)
                                        Set_Permission_temperature_SB6CB(intTempDevCode, 1, DsAdmin)
                                        SBXPCDLL.Disconnect(intTempDevCode)
                                        GoTo skip
                                    End If

                                    If rdDeleteDeviceAdmin.Checked Then
                                        Dim DsAdmin As New DataSet()
                                        Dim DtAdmin As New DataTable()
                                        DtAdmin = WorkTable.Copy()
                                        DtAdmin.TableName = i.ToString() + "" + strIpAddress
                                        DsAdmin.Tables.Add(DtAdmin)
                                        Set_Permission_temperature_SB6CB(intTempDevCode, 0, DsAdmin)
                                        SBXPCDLL.Disconnect(intTempDevCode)
                                    End If
                                    ' After the delete-administrator block, or when no option
                                    ' matched, control jumps to the progress step, the same place
                                    ' the loop would reach anyway.
                                    GoTo skip

                                End If

                            End If
                        End If

                    End If
skip:

                    ' This increment runs for every device row, including skipped, offline and
                    ' failed ones, so the bar reaches its maximum when the loop ends.
                    MyProgress.Value += 1
                Next
                ' The failed grid is filled only when some call returned rows; a Nothing result is
                ' replaced by an empty table so later code finds a table.
                If Dt_Emp_Failed IsNot Nothing Then
                    If Dt_Emp_Failed.Rows.Count > 0 Then
                        Fill_grid_Failed_Backup()
                    End If
                Else
                    Dt_Emp_Failed = New DataTable()
                End If
                MyProgress.Visible = False

            End If
            ' The status text and HideWorking run only when no exception was thrown; the Catch
            ' block hides the working display on its own.
            lblStatus.Text = "Finish Working"
            HideWorking()
            If blnQuery Then
                ViewEmployeeImageTransferReport()
            End If
            ' After EnableTrue the select-all checkbox is hidden by default; delete-administrator
            ' and restore then make the device grid editable again, and restore also shows the
            ' checkbox.
            EnableTrue()
            chk_All_ToDevice.Visible = False
            If rdDeleteDeviceAdmin.Checked Then
                dgv_ToDevice.Enabled = True
                dgv_ToDevice.ReadOnly = False
                chk_All_ToDevice.Visible = False
            ElseIf rdRestore.Checked = True Then
                chk_All_ToDevice.Visible = True
                dgv_ToDevice.ReadOnly = False
                dgv_ToDevice.Enabled = True
            ElseIf rdRestore.Checked = True Then

            ElseIf rdAdmin.Checked = True Then

            End If

            MyProgress.Visible = False
        Catch ex As Exception
            HideWorking()
            MyProgress.Visible = False
            ' The exception message is shown with no title or icon, and later devices in the loop
            ' are not processed.
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub

End Class
