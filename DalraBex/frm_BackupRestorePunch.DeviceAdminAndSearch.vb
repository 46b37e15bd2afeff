' Reads administrator and permission records from the one device checked in the restore grid, and
' wires up the search boxes and small helpers around it. Get_DeviceAdmin copies the checked row
' into form-level device fields, picks a ModDev connect-and-read routine by brand and product,
' stores what it reads in Ds_Permission and colours the grid row by outcome. The two device grids
' share strFieldNm and vCurCelId. Entering a cell sets the search column, and typing in a grid
' feeds its search box. Each box's TextChanged then applies a prefix RowFilter to Dt_Device or
' Dt_ToDevice.
Imports System.Data.Sql
Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports System.Net.Mail
Imports System.Data.SqlTypes
Imports ZKEMKeeper
Imports zkemkeeper.CZKEMClass
Imports System.IO.Ports
Imports System.ComponentModel
Imports BCLWeldaRo.BCLDevice
Imports NotificationWindow

Partial Public Class frm_BackupRestorePunch
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns False when the selection checks fail or an exception occurs, and re-enables the
    ''' controls before doing so. An exception anywhere in the loop stops the remaining rows and
    ''' shows the error.
    ''' </summary>
    Private Function Get_DeviceAdmin() As Boolean
        ' Sets the default result; every exit path below ends in an explicit Return, so this value
        ' is overridden.
        Get_DeviceAdmin = True
        Try
            ' AcceptChanges ends any row edit still pending on Dt_ToDevice, so the copy below sees
            ' the current chk values.
            DtBackupFailedDevice.Rows.Clear()
            Dt_ToDevice.AcceptChanges()

            Dim Dtr As DataTable
            Dtr = New DataTable
            ' The copy is used only to count checked rows, and the empty table created just above
            ' is discarded. Select's empty sort string keeps table order.
            Dtr = Dt_ToDevice.Copy
            Dim row As DataRow() = Dtr.Select("chk = 1", "")

            ' Exactly one checked row may go through: zero gives "select device", two or more give
            ' "only one". Only the second case also re-enables chk_All_ToDevice.
            If row.Length = 0 Then
                MsgBox("Please select device")
                btnLoadData.Enabled = True
                EnableTrue()
                dgv_ToDevice.Enabled = True
                Return False
            ElseIf row.Length > 1 Then
                MsgBox("Please select only one device")
                btnLoadData.Enabled = True
                EnableTrue()
                dgv_ToDevice.Enabled = True
                chk_All_ToDevice.Enabled = True
                Return False
            End If


            If dgv_ToDevice.DataSource Is Nothing Then
                MsgBox("Please select device")
                btnLoadData.Enabled = True
                EnableTrue()
                dgv_ToDevice.Enabled = True
                Return False
            End If

            ShowWorking()

            Dim dt As DataTable
            ' The loop below indexes dt.Rows(i) and dgv_ToDevice.Rows(i) with the same i. Clearing
            ' the filter and sort also resets what the grid displays.
            dt = dgv_ToDevice.DataSource
            ' Grid rows follow the table order only with no search filter or column sort.
            dt.DefaultView.RowFilter = ""
            dt.DefaultView.Sort = ""

            Dim iChk As Integer = 0
            Dim i As Integer
            Dim sb6cCheck As Integer
            If dt.Rows.Count <> 0 Then
                MyProgress.Visible = True
                ' Progress starts at 1 with Maximum at row count plus one, and every iteration
                ' adds exactly one, either at the loop foot or just before a Continue For. For
                ' example, with 3 rows, Maximum is 4 and Value goes 1, 2, 3, 4.
                MyProgress.Maximum = dt.Rows.Count + 1
                MyProgress.Value = 1
                lblStatus.Text = ""
                For i = 0 To dt.Rows.Count - 1
                    ' A null chk counts as unchecked. Unchecked rows are skipped but still advance
                    ' the progress bar.
                    iChk = IIf(IsDBNull(dt.Rows(i)("chk")), 0, dt.Rows(i)("chk"))
                    If iChk = 1 Then
                        ' These form-level fields are what the ModDev calls and FK_DisConnect work
                        ' from. The numeric columns are assigned without null checks, so a DBNull
                        ' port, password, COM port or baud rate throws and the Catch ends the
                        ' whole run.
                        strDevCode = dt.Rows(i)("Dev_Code").ToString
                        strDevLocation = dt.Rows(i)("Dev_Location").ToString
                        intDevLocation = dt.Rows(i)("Branch_id").ToString()
                        strDevDirection = dt.Rows(i)("Dev_Direction").ToString
                        strBrand = dt.Rows(i)("Dev_Type").ToString
                        strProduct = dt.Rows(i)("Product").ToString
                        strCommunication = dt.Rows(i)("Dev_ConType").ToString
                        strIpAddress = dt.Rows(i)("Dev_Ip").ToString
                        intPortNum = dt.Rows(i)("Dev_PortNum")
                        intPassword = dt.Rows(i)("Dev_Pwd")
                        intCommPort = dt.Rows(i)("Dev_ComPort")
                        intbaudRate = dt.Rows(i)("Dev_BaudRate")
                        strDevStatus = dt.Rows(i)("Dev_WorkingStat").ToString
                        strUniqueId = dt.Rows(i)("UniqueId").ToString

                        lblStatus.Text = "Working For Device ID : " & strDevCode & ", Location : " & strDevLocation & " , with IP Address : " & strIpAddress
                        lblStatus.Refresh()

                        ' Only devices whose status is ONLINE in any letter case are contacted.
                        ' Any other status paints the row yellow without connecting.
                        If strDevStatus.ToUpper = "ONLINE" Then
                            ' Brand picks the path: Standard, Picture or Face and Finger split
                            ' further by product; then Cloud, Face With Temperature, and Face over
                            ' NETWORK. A brand matching none of these leaves the row uncoloured
                            ' but still counts in the progress.
                            If strBrand = "Standard" Or strBrand = "Picture" Or strBrand = "Face and Finger" Then

                                ' The first three brand paths call these two before any read. The
                                ' Face over NETWORK path does not.
                                Grid_Permission()
                                Fill_PermissionGrid()

                                ' These two products use DelAdmin_Hseries with no separate connect
                                ' result, so the row turns green whenever the call returns without
                                ' throwing. They are also the only ones where a zero password is
                                ' swapped for 4294967295.
                                If strProduct = "S-B7C" Or strProduct = "S-B10CB" Then

                                    If intPassword = 0 Then
                                        intPassword = 4294967295
                                    End If
                                    Ds_Permission = ModDev.DelAdmin_Hseries(dgv_Employee, Convert.ToDouble(strDevCode), strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand, strProduct, dsEnrolls, Ds_Permission, strDatabaseType)

                                    dgv_ToDevice.Rows(i).DefaultCellStyle.BackColor = Color.Green
                                    dgv_ToDevice.Refresh()

                                ElseIf strProduct = "S-B8CB" Or strProduct = "S-B251CB" Or strProduct = "S-B20CB" Or strProduct = "S-B25CB" Or strProduct = "F7" Or strProduct = "F30" Then

                                    Dim returnResult As Boolean
                                    ' The connection goes through the server's TcpList and the
                                    ' licence number. The Long conversion of strDevCode throws on
                                    ' a non-numeric code.
                                    returnResult = ModDev.Connect_PelvivelLocalAndRemote(MdlGeneral.ServerClient.TcpList, Convert.ToInt64(strDevCode), strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand, lngLicNo, False)

                                    ' A failed connect only paints the row red and falls through
                                    ' to the shared progress increment. No disconnect is
                                    ' attempted.
                                    If returnResult = False Then
                                        lblStatus.Text = "Device ID :" & strDevCode & ", Location : " & strDevLocation & " ,with IP Address :" & strIpAddress & " is not connected"
                                        lblStatus.Refresh()
                                        dgv_ToDevice.Rows(i).DefaultCellStyle.BackColor = Color.Red
                                        dgv_ToDevice.Refresh()
                                    ElseIf returnResult = True Then
                                        Ds_Permission = ModDev.GetAdmin_PelviVel(dgv_Employee, dsEnrolls, Ds_Permission, 1)
                                        dgv_ToDevice.Rows(i).DefaultCellStyle.BackColor = Color.Green
                                        dgv_ToDevice.Refresh()
                                        ' Closes the connection opened above once
                                        ' GetAdmin_PelviVel has read into Ds_Permission.
                                        FK_DisConnect(strDevCode)
                                    End If
                                Else

                                    ' Every remaining product gets a new frmDeviceSdk per device
                                    ' to host the AxSBXPC control. DotNET() is called on it before
                                    ' connecting.
                                    Dim objFrm As New frmDeviceSdk
                                    objFrm.AxSBXPC.DotNET()

                                    Dim returnResult As Boolean = ModDev.Connect_SecurEye(objFrm.AxSBXPC, strDevCode, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand)

                                    ' The failure path increments progress and disposes the form
                                    ' itself, because Continue For skips both the shared increment
                                    ' and the Dispose below.
                                    If returnResult = False Then
                                        lblStatus.Text = "Device ID :" & strDevCode & ", Location : " & strDevLocation & " ,with IP Address :" & strIpAddress & " is not connected"
                                        lblStatus.Refresh()
                                        dgv_ToDevice.Rows(i).DefaultCellStyle.BackColor = Color.Red
                                        dgv_ToDevice.Refresh()
                                        MyProgress.Value += 1
                                        objFrm.Dispose()
                                        Continue For
                                    ElseIf returnResult = True Then
                                        ' Here the device code is parsed as Integer, unlike the
                                        ' Int64 conversions elsewhere, so a code outside Integer
                                        ' range throws into the Catch.
                                        Ds_Permission = ModDev.Get_permission(objFrm.AxSBXPC, dgv_Employee, dsEnrolls, Ds_Permission, Integer.Parse(strDevCode), "", False)
                                        dgv_ToDevice.Rows(i).DefaultCellStyle.BackColor = Color.Green
                                        dgv_ToDevice.Refresh()
                                        objFrm.AxSBXPC.Disconnect()
                                    End If
                                    objFrm.Dispose()

                                End If
                            ElseIf strBrand = "Cloud" Then

                                Grid_Permission()
                                Fill_PermissionGrid()

                                Dim objFrm As New frmDeviceSdk
                                objFrm.AxSBXPC.DotNET()

                                ' Cloud devices connect by strUniqueId rather than the device
                                ' code. The read then gets intDeviceCode, a form field not set in
                                ' this method, plus strDevCode and True.
                                Dim returnResult As Boolean = ModDev.Connect_SecurEye(objFrm.AxSBXPC, strUniqueId, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand)

                                If returnResult = False Then
                                    lblStatus.Text = "Device ID :" & strDevCode & ", Location : " & strDevLocation & " ,with IP Address :" & strIpAddress & " is not connected"
                                    lblStatus.Refresh()
                                    dgv_ToDevice.Rows(i).DefaultCellStyle.BackColor = Color.Red
                                    dgv_ToDevice.Refresh()
                                    MyProgress.Value += 1
                                    objFrm.Dispose()
                                    Continue For
                                ElseIf returnResult = True Then
                                    Ds_Permission = ModDev.Get_permission(objFrm.AxSBXPC, dgv_Employee, dsEnrolls, Ds_Permission, intDeviceCode, strDevCode, True)
                                    dgv_ToDevice.Rows(i).DefaultCellStyle.BackColor = Color.Green
                                    dgv_ToDevice.Refresh()
                                    objFrm.AxSBXPC.Disconnect()
                                End If
                                objFrm.Dispose()


                            ElseIf strBrand = "Face With Temperature" Then
                                Grid_Permission()
                                Fill_PermissionGrid()

                                If strProduct = "S-B6CB" Then
                                    Dim returnResult As Boolean
                                    ' With an empty UniqueId the S-B6CB is reached by device code,
                                    ' and that code (converted to Integer) becomes the handle.
                                    ' Otherwise it is reached by UniqueId and intDeviceCode is the
                                    ' handle. The same sb6cCheck is used to read and to
                                    ' disconnect.
                                    If strUniqueId.Length = 0 Then
                                        returnResult = ModDev.Connect_SecurEye_Temperature_SB6CB(strDevCode, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand, False)
                                        sb6cCheck = strDevCode
                                    Else
                                        returnResult = ModDev.Connect_SecurEye_Temperature_SB6CB(strUniqueId, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand, True)
                                        sb6cCheck = intDeviceCode
                                    End If
                                    If returnResult = False Then
                                        lblStatus.Text = "Device ID :" & strDevCode & ", Location : " & strDevLocation & " ,with IP Address :" & strIpAddress & " is not connected"
                                        lblStatus.Refresh()
                                        dgv_ToDevice.Rows(i).DefaultCellStyle.BackColor = Color.Red
                                        dgv_ToDevice.Refresh()
                                        MyProgress.Value += 1
                                        ' Continue For skips the increment at the loop foot, so
                                        ' the line above does it.
                                        Continue For
                                    ElseIf returnResult = True Then
                                        Ds_Permission = ModDev.Get_permission_temperature_SB6CB(dgv_Employee, dsEnrolls, Ds_Permission, sb6cCheck, "", False)
                                        dgv_ToDevice.Rows(i).DefaultCellStyle.BackColor = Color.Green
                                        dgv_ToDevice.Refresh()
                                        SBXPCDLL.Disconnect(sb6cCheck)
                                    End If
                                End If
                                ' This is a separate If rather than ElseIf, but the product tests
                                ' differ, so at most one of the two blocks runs. S-BC70 follows
                                ' the same connect, read and disconnect sequence as F7 and the
                                ' others.
                                If strProduct = "S-BC70" Then
                                    Dim returnResult As Boolean
                                    returnResult = ModDev.Connect_PelvivelLocalAndRemote(MdlGeneral.ServerClient.TcpList, Convert.ToInt64(strDevCode), strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand, lngLicNo, False)

                                    If returnResult = False Then
                                        lblStatus.Text = "Device ID :" & strDevCode & ", Location : " & strDevLocation & " ,with IP Address :" & strIpAddress & " is not connected"
                                        lblStatus.Refresh()
                                        dgv_ToDevice.Rows(i).DefaultCellStyle.BackColor = Color.Red
                                        dgv_ToDevice.Refresh()
                                    ElseIf returnResult = True Then
                                        Ds_Permission = ModDev.GetAdmin_PelviVel(dgv_Employee, dsEnrolls, Ds_Permission, 1)
                                        dgv_ToDevice.Rows(i).DefaultCellStyle.BackColor = Color.Green
                                        dgv_ToDevice.Refresh()
                                        FK_DisConnect(strDevCode)
                                    End If
                                End If

                            ElseIf (strBrand = "Face" And strCommunication = "NETWORK") Then

                                If strProduct = "S-BC70" Then
                                    Dim returnResult As Boolean
                                    returnResult = ModDev.Connect_PelvivelLocalAndRemote(MdlGeneral.ServerClient.TcpList, Convert.ToInt64(strDevCode), strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand, lngLicNo, False)

                                    If returnResult = False Then
                                        lblStatus.Text = "Device ID :" & strDevCode & ", Location : " & strDevLocation & " ,with IP Address :" & strIpAddress & " is not connected"
                                        lblStatus.Refresh()
                                        dgv_ToDevice.Rows(i).DefaultCellStyle.BackColor = Color.Red
                                        dgv_ToDevice.Refresh()
                                    ElseIf returnResult = True Then
                                        Ds_Permission = ModDev.GetAdmin_PelviVel(dgv_Employee, dsEnrolls, Ds_Permission, 1)
                                        dgv_ToDevice.Rows(i).DefaultCellStyle.BackColor = Color.Green
                                        dgv_ToDevice.Refresh()
                                        FK_DisConnect(strDevCode)
                                    End If
                                End If
                            End If
                        Else
                            dgv_ToDevice.Rows(i).DefaultCellStyle.BackColor = Color.Yellow
                        End If
                    End If
                    MyProgress.Value += 1
                Next

                HideWorking()
            End If

            ' A completed loop always leads here, even if every device failed to connect. Load is
            ' then disabled and Save enabled, and the function returns True.
            btnLoadData.Enabled = False
            btn_Save.Enabled = True
        Catch ex As Exception
            ' Any exception, including a bad column value in one row, abandons the remaining rows
            ' and restores the controls.
            ShowErrorMessage(ex)
            HideWorking()
            btnLoadData.Enabled = True
            EnableTrue()
            dgv_ToDevice.Enabled = True
            Return False
        End Try
        Return True
    End Function


    ''' <summary>
    ''' Only the EMPLOYEE CODE header is handled, and it sorts by the row_num column rather than the
    ''' clicked one. blnSort toggles: when it is False the click sorts descending and sets it True,
    ''' so the next click sorts ascending.
    ''' </summary>
    Private Sub dgv_Employee_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv_Employee.ColumnHeaderMouseClick

        Try
            If dgv_Employee.Columns(e.ColumnIndex).HeaderText.ToUpper = "EMPLOYEE CODE" Then
                If blnSort = True Then
                    dgv_Employee.Sort(dgv_Employee.Columns("row_num"), System.ComponentModel.ListSortDirection.Ascending)
                    blnSort = False
                Else
                    dgv_Employee.Sort(dgv_Employee.Columns("row_num"), System.ComponentModel.ListSortDirection.Descending)
                    blnSort = True
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btn_VideoHelp_Click(sender As System.Object, e As System.EventArgs) Handles btn_VideoHelp.Click
        ' Opens the help video form modally with the DEVICE_RESTORE key.
        Dim ViodFrm As New frmVideo("DEVICE_RESTORE")
        ViodFrm.ShowInTaskbar = True
        ViodFrm.ShowDialog()

    End Sub
    Private Sub Timer_VidoHelp_Tick(sender As System.Object, e As System.EventArgs) Handles Timer_VidoHelp.Tick
        Try
            ' Each tick swaps between yellow-on-black and white-on-red. Any other starting colour
            ' becomes yellow on the first tick.
            If btn_VideoHelp.BackColor = Color.Yellow Then
                btn_VideoHelp.BackColor = Color.Red
                btn_VideoHelp.ForeColor = Color.White
            Else
                btn_VideoHelp.BackColor = Color.Yellow
                btn_VideoHelp.ForeColor = Color.Black
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub dgv_Device_CellEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_Device.CellEnter
        ' strFieldNm is shared with dgv_ToDevice_CellEnter, so whichever grid had a cell entered
        ' last decides the column both search boxes filter on.
        strFieldNm = dgv_Device.Columns(e.ColumnIndex).Name
        lbl_backup.Text = "Search On " + dgv_Device.Columns(e.ColumnIndex).HeaderText
    End Sub

    Private Sub btn_ClearBranch_Click(sender As System.Object, e As System.EventArgs) Handles btn_ClearBakDev.Click
        txt_backupdev.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Typing while the backup grid has focus edits txt_backupdev, which fires its TextChanged
    ''' filter. Tab, Escape and Enter are ignored, and Backspace drops the last character only if
    ''' there is one.
    ''' </summary>
    Private Sub dgv_Device_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles dgv_Device.KeyPress
        Try
            Dim intLen As Integer = txt_backupdev.Text.Length
            If e.KeyChar = Chr(Keys.Tab) Or e.KeyChar = Chr(Keys.Escape) Then Exit Sub
            If e.KeyChar = Chr(Keys.Enter) Then Exit Sub
            If e.KeyChar = Chr(Keys.Back) Then
                If intLen > 0 Then
                    txt_backupdev.Text = txt_backupdev.Text.Substring(0, intLen - 1)
                End If
            Else
                txt_backupdev.Text = txt_backupdev.Text & e.KeyChar
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub


    Private Sub txt_SearchBakDev_TextChanged(sender As Object, e As System.EventArgs) Handles txt_backupdev.TextChanged
        Try
            If dgv_Device.DataSource Is Nothing Then Exit Sub

            ' With no rows, vCurCelId keeps its last value. Otherwise it takes the current cell's
            ' column, which throws into the Catch if there is no current cell.
            If dgv_Device.RowCount - 1 < 0 Then
                vCurCelId = vCurCelId
            ElseIf dgv_Device.RowCount - 1 = 0 Then
                vCurCelId = dgv_Device.CurrentCell.ColumnIndex
            Else
                vCurCelId = dgv_Device.CurrentCell.ColumnIndex
            End If
            If txt_backupdev.Text.Trim.Length > 0 Then

                ' Prefix match on the column converted to text, with single quotes replaced by
                ' spaces so they cannot end the literal. For example, column Dev_Code with text
                ' "10" keeps 10, 101 and 1050. A typed % or * still acts as a wildcard.
                Dt_Device.DefaultView.RowFilter = " Convert([" & strFieldNm & "],'System.String') Like '" & Replace(txt_backupdev.Text.Trim, "'", " ") & "%'  "
            Else
                Dt_Device.DefaultView.RowFilter = ""
            End If

            ' After filtering, the current cell moves to the first visible row in the remembered
            ' column. An empty result exits before that.
            If dgv_Device.RowCount - 1 < 0 Then Exit Sub
            dgv_Device.CurrentCell = dgv_Device(vCurCelId, 0)
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub dgv_ToDevice_CellEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_ToDevice.CellEnter
        ' Overwrites the same shared strFieldNm as the backup grid, and shows the column name in
        ' the restore label.
        strFieldNm = dgv_ToDevice.Columns(e.ColumnIndex).Name
        lbl_restore.Text = "Search On " + dgv_ToDevice.Columns(e.ColumnIndex).HeaderText
    End Sub

    Private Sub btn_ClearResDev_Click(sender As System.Object, e As System.EventArgs) Handles btn_ClearResDev.Click
        txt_restoredev.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Mirrors the backup grid's key handling for txt_restoredev.
    ''' </summary>
    Private Sub dgv_ToDevice_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles dgv_ToDevice.KeyPress
        Try
            Dim intLen As Integer = txt_restoredev.Text.Length
            If e.KeyChar = Chr(Keys.Tab) Or e.KeyChar = Chr(Keys.Escape) Then Exit Sub
            If e.KeyChar = Chr(Keys.Enter) Then Exit Sub
            If e.KeyChar = Chr(Keys.Back) Then
                If intLen > 0 Then
                    txt_restoredev.Text = txt_restoredev.Text.Substring(0, intLen - 1)
                End If
            Else
                txt_restoredev.Text = txt_restoredev.Text & e.KeyChar
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub


    Private Sub txt_SearchResDev_TextChanged(sender As Object, e As System.EventArgs) Handles txt_restoredev.TextChanged
        Try
            If dgv_ToDevice.DataSource Is Nothing Then Exit Sub
            If dgv_ToDevice.RowCount - 1 < 0 Then
                vCurCelId = vCurCelId
            ElseIf dgv_ToDevice.RowCount - 1 = 0 Then
                vCurCelId = dgv_ToDevice.CurrentCell.ColumnIndex
            Else
                vCurCelId = dgv_ToDevice.CurrentCell.ColumnIndex
            End If
            If txt_restoredev.Text.Trim.Length > 0 Then

                ' Same prefix filter as the backup search, applied to Dt_ToDevice. Get_DeviceAdmin
                ' later clears this filter before its loop.
                Dt_ToDevice.DefaultView.RowFilter = " Convert([" & strFieldNm & "],'System.String') Like '" & Replace(txt_restoredev.Text.Trim, "'", " ") & "%'  "
            Else
                Dt_ToDevice.DefaultView.RowFilter = ""
            End If
            If dgv_ToDevice.RowCount - 1 < 0 Then Exit Sub
            dgv_ToDevice.CurrentCell = dgv_ToDevice(vCurCelId, 0)
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub txt_clearEmp_Click(sender As System.Object, e As System.EventArgs) Handles txt_clearEmp.Click
        txt_Search.Text = String.Empty
    End Sub


    ''' <summary>
    ''' On Error Resume Next lets every failure continue to the next statement. The method works
    ''' only on device 1: it is disabled before names are written and re-enabled after. If disabling
    ''' does not return 1, nothing is written.
    ''' </summary>
    Private Sub UpdateEmpName_Pelvivel(dsEnrolls As DataSet)
        On Error Resume Next
        Dim intDevCode As Integer = 1, ix, iResult As Integer, iEmpCode As Integer
        Dim strEmpname As String
        iResult = FK_EnableDevice(intDevCode, 0)
        If iResult <> 1 Then
            Exit Sub
        End If

        For ix = 0 To dsEnrolls.Tables(0).Rows.Count() - 1

            ' Err is cleared for each row so that only this row's conversion errors are seen. A
            ' card_no such as "A12" fails the Integer conversion, iResult becomes 0 and the row is
            ' recorded as failed.
            Err.Clear()
            iEmpCode = dsEnrolls.Tables(0).Rows(ix).Item("card_no").ToString
            strEmpname = dsEnrolls.Tables(0).Rows(ix).Item("name")
            If Err.Number <> 0 Then
                iResult = 0
            Else
                iResult = FK_SetUserName(intDevCode, iEmpCode, strEmpname)
            End If
            If iResult <> 1 Then

                ' Failed rows are copied whole into Dt_Emp_Failed. If that table's columns do not
                ' fit the ItemArray, the error is swallowed and the row is not added.
                Dim dr As DataRow = Dt_Emp_Failed.NewRow()
                dr.ItemArray() = dsEnrolls.Tables(0).Rows(ix).ItemArray
                Dt_Emp_Failed.Rows.Add(dr)
            End If
        Next ix

        ' The device is re-enabled whatever happened in the loop, and the result is not checked.
        iResult = FK_EnableDevice(intDevCode, 1)

    End Sub

    Private Sub grp_ToDevice_Enter(sender As Object, e As System.EventArgs) Handles grp_ToDevice.Enter
    End Sub


    ''' <summary>
    ''' Builds a BCLDevice from the connection string, caller id and database type, and disposes it
    ''' through Using. The optional arguments are passed straight to GetReport_DataSet.
    ''' </summary>
    Private Sub LoadEmployee(ByVal intCaller As Integer, Optional ByVal strEmpID As String = "", Optional ByVal dtpFrom As Date = Nothing, Optional ByVal dtTo As Date = Nothing, Optional ByVal Cond1 As String = "", Optional ByVal Cond2 As String = "", Optional ByVal Cond3 As String = "", Optional ByVal Cond4 As String = "", Optional ByVal Cond5 As String = "")
        Using objReport As New BCLWeldaRo.BCLDevice(G_ConString, intCaller, strDatabaseType)
            Try
                ' Because objEmpDataSet is replaced with an empty DataSet first, a failed report
                ' call leaves it empty rather than holding the previous result.
                objEmpDataSet = New DataSet
                objEmpDataSet = objReport.GetReport_DataSet(intCaller, strEmpID, dtpFrom, dtTo, Cond1, Cond2, Cond3, Cond4, Cond5, strDatabaseType)

            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString())
            End Try
        End Using
    End Sub

End Class
