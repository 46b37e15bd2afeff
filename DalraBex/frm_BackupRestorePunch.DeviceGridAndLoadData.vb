' Loads and filters the employee rows this form shows, and sends stored enroll rows to a reader.
' In restore mode, btnLoadData_Click fills the device list. Ticking a device row then loads Dt_Emp
' for that device through a BCLDevice. The query path depends on strDatabaseType and on the
' device's type and product. Restore_FaceBackup writes each stored row to the reader through
' axCZKEM1 and copies failures into Dt_Emp_Failed. Keys typed into the employee grid go to
' txt_Search, which filters Dt_Emp or Ds_Permission by prefix on the column last entered.
Imports BCLWeldaRo

Partial Public Class frm_BackupRestorePunch
    Inherits System.Windows.Forms.Form

#Region "Variable"
    'variables used for SearchText

#End Region


    ''' <summary>
    ''' Only clicks in the "chk" column do anything. The code treats cell 0 as that checkbox, so the
    ''' "chk" column must stay first in dgv_Device.
    ''' </summary>
    Private Sub dgv_Device_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_Device.CellContentClick
        Try
            If dgv_Device.Columns(e.ColumnIndex).Name = "chk" Then
                ' A null checkbox value means no device can be read from the row, so the employee
                ' grid is emptied.
                If IsDBNull(dgv_Device.Rows(e.RowIndex).Cells(0).Value) Then
                    dgv_Employee.DataSource = Nothing
                    Exit Sub
                End If

                ' If the box reads True, every row is unchecked and then the clicked row is
                ' checked again, so it ends as the only ticked device. Either way the clicked row
                ' ends checked.
                If dgv_Device.Rows(e.RowIndex).Cells(0).Value = True Then
                    For Each RowObj As DataGridViewRow In dgv_Device.Rows
                        RowObj.Cells(0).Value = False
                    Next
                End If
                dgv_Device.Rows(e.RowIndex).Cells(0).Value = True

                Dim strDevCode As String = dgv_Device.Rows(e.RowIndex).Cells("Dev_Code").Value
                Dim strDevType As String = dgv_Device.Rows(e.RowIndex).Cells("Dev_Type").Value
                Dim product As String = dgv_Device.Rows(e.RowIndex).Cells("Product").Value
                Dim strDevConType As String = dgv_Device.Rows(e.RowIndex).Cells("Dev_ConType").Value

                ' There are three query modes: 'restoreface' for network face readers of the two
                ' listed products, 'restore' for other devices in restore mode, and a blank mode
                ' otherwise. Each mode has an SQL, an ACCESS and a fallback path, and every path
                ' leaves its result in Dt_Emp. A missing Product or type value throws when it is
                ' converted or upper-cased, and the Catch reports it.
                Using objDevice As BCLWeldaRo.BCLDevice = New BCLWeldaRo.BCLDevice(G_ConString, , strDatabaseType)
                    Dim sql As String = String.Empty
                    If rdRestore.Checked Then
                        ' Only network Face readers of these two products get the face list; the
                        ' other terminals (S-FB5K faces too) get their stored fingers and users.
                        If strDevType = "Face" And strDevConType = "NETWORK" And (product.ToUpper() = "S-F1K" Or product.ToUpper() = "S-F2K") Then
                            If product.ToUpper() = "S-F1K".ToUpper() Or product.ToUpper() = "S-F2K".ToUpper() Then
                                If strDatabaseType.ToUpper() = "SQL" Then
                                    ' Single quotes in the device code are doubled before it goes
                                    ' into the exec string. For example, A'1 becomes exec
                                    ' sp_GetEmployeeForRestoreByDevIDandDate 'A''1','restoreface'.
                                    sql = "exec sp_GetEmployeeForRestoreByDevIDandDate '" & Replace(strDevCode, "'", "''") & "','restoreface'"
                                    Dt_Emp = objDevice.ExecuteProcedure(sql, strDatabaseType)

                                ElseIf strDatabaseType.ToUpper() = "ACCESS" Then
                                    Dt_Emp = objDevice.GetEmployee4Restore(strDevCode, "restoreface", strDatabaseType)

                                Else
                                    ' Any database type other than SQL or ACCESS takes this path.
                                    ' It passes the mode in upper case and uses the first table of
                                    ' the returned DataSet.
                                    Dt_Emp = objDevice.ExecuteProcedure("sp_GetEmpForRestoreByDevID", "RESTOREFACE", strDatabaseType, strDevCode, "", "").Tables(0)

                                End If
                            End If

                        Else

                            If strDatabaseType.ToUpper() = "SQL" Then
                                sql = "exec sp_GetEmployeeForRestoreByDevIDandDate '" & Replace(strDevCode, "'", "''") & "','restore'"
                                Dt_Emp = objDevice.ExecuteProcedure(sql, strDatabaseType)

                            ElseIf strDatabaseType.ToUpper() = "ACCESS" Then
                                Dt_Emp = objDevice.GetEmployee4Restore(strDevCode, "restore", strDatabaseType)

                            Else
                                Dt_Emp = objDevice.ExecuteProcedure("sp_GetEmpForRestoreByDevID", "RESTORE", strDatabaseType, strDevCode, "", "").Tables(0)

                            End If
                        End If
                    Else
                        If strDatabaseType.ToUpper() = "SQL" Then
                            sql = "exec sp_GetEmployeeForRestoreByDevIDandDate '" & Replace(strDevCode, "'", "''") & "',''"
                            Dt_Emp = objDevice.ExecuteProcedure(sql, strDatabaseType)
                            Dim Ds As DataSet = New DataSet
                            Ds.Tables.Add(Dt_Emp)

                        ElseIf strDatabaseType.ToUpper() = "ACCESS" Then
                            Dt_Emp = objDevice.GetEmployee4Restore(strDevCode, "", strDatabaseType)

                        Else
                            Dt_Emp = objDevice.ExecuteProcedure("sp_GetEmpForRestoreByDevID", "BLANK", strDatabaseType, strDevCode, "", "").Tables(0)

                        End If

                    End If
                    ' Fill_grid runs inside the Using block, after Dt_Emp has been set by
                    ' whichever branch ran.
                    Call Fill_grid()
                End Using


                ' The target-device grid is refilled for the picked device after the BCLDevice has
                ' been disposed.
                Call FillGrid_ToDevice(strDevCode)

            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Committing the edit as soon as the checkbox changes stores the new value right away, instead
    ''' of waiting until the cell loses focus. Later reads of the cell then see the new tick.
    ''' </summary>
    Private Sub dgv_Device_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv_Device.CurrentCellDirtyStateChanged
        Try
            If dgv_Device.IsCurrentCellDirty = True Then

                dgv_Device.CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Sends each stored enroll row to reader intDevId. The Finger_No value decides which SDK call
    ''' is used for the row. Rows the reader rejects, or that cannot be sent, are added to
    ''' Dt_Emp_Failed.
    ''' </summary>
    Private Sub Restore_FaceBackup(ByVal intDevId As Integer, ByVal dbEnrollTble As System.Data.DataTable)

        ' These locals keep their values from one loop pass to the next. Each is overwritten from
        ' the row before use.
        Dim strId, tmpData, cardnumber, Password As String
        Dim UserEnabled, boolIsValid As Boolean
        Dim FingerNo, Privilige, MachineNumber, UserFlag As Integer
        tmpData = ""
        Password = ""
        cardnumber = ""
        UserEnabled = False
        boolIsValid = False
        strId = ""
        MachineNumber = intDevId
        ' Stays True only when the table has rows and the reader stores every one of them.
        Dim blnAllStored As Boolean = dbEnrollTble.Rows.Count > 0
        ' A non-zero row count converts to True, so an empty table skips the upload. The refresh,
        ' re-enable and cursor reset below still run.
        If dbEnrollTble.Rows.Count Then

            ' The reader is disabled for the whole upload and enabled again after RefreshData at
            ' the end.
            axCZKEM1.EnableDevice(MachineNumber, False)

            For Each dbRw As System.Data.DataRow In dbEnrollTble.Rows

                ' A row that throws, such as one with a blank or non-numeric Enroll_No or a null
                ' field, is listed as failed and the rows after it are still sent.
                Try
                ' Parsing and converting back drops leading zeros, so "00123" is sent to the
                ' reader as "123".
                strId = Int32.Parse(dbRw("Enroll_No").ToString())
                FingerNo = dbRw("Finger_No")
                cardnumber = dbRw("Face_Data")
                Privilige = dbRw("Privilige")
                Password = dbRw("Password")
                UserEnabled = dbRw("User_EnbStat")
                UserFlag = dbRw("User_Flag")
                tmpData = dbRw("name")
                ' The Finger_No code picks the SDK call: 52 writes the user record, 0 to 9 a
                ' fingerprint template, 50 a face template and 51 the card number string. For
                ' example, a row with Finger_No 3 goes to SetUserTmpExStr with finger index 3.
                If FingerNo = 52 Then
                    boolIsValid = False
                    ' Finger_No 52 matches none of the branches below, so this result alone
                    ' decides whether the row is listed as failed.
                    boolIsValid = axCZKEM1.SSR_SetUserInfo(MachineNumber, strId, (tmpData), Password, (Privilige), UserEnabled)
                End If
                If FingerNo >= 0 And FingerNo <= 9 Then
                    boolIsValid = False
                    boolIsValid = axCZKEM1.SetUserTmpExStr(MachineNumber, strId, FingerNo, UserFlag, cardnumber)

                ElseIf FingerNo = 50 Then

                    boolIsValid = False
                    boolIsValid = axCZKEM1.SetUserFaceStr(MachineNumber, strId, FingerNo, cardnumber, UserFlag)

                ElseIf FingerNo = 51 Then

                    boolIsValid = False
                    boolIsValid = axCZKEM1.SetStrCardNumber(cardnumber)

                End If
                Catch exRow As Exception
                    boolIsValid = False
                End Try
                ' A failed row is copied into Dt_Emp_Failed with its full ItemArray. Dt_Emp_Failed
                ' must therefore have the same column layout as the enroll table.
                If boolIsValid = False Then
                    blnAllStored = False
                    Dt_Emp_Failed.Rows.Add(dbRw.ItemArray)
                End If

            Next

        End If

        axCZKEM1.RefreshData(MachineNumber)
        axCZKEM1.EnableDevice(MachineNumber, True)
        Me.Cursor = Cursors.Default
        ' The success box appears only when the table had rows and none of them failed.
        If blnAllStored Then MsgBox("Successfully Upload User templates", MsgBoxStyle.Information, "Success")
    End Sub


    ''' <summary>
    ''' The change is committed here as well as on the dirty-state event, so an edit in dgv_ToDevice
    ''' is stored as soon as its value changes.
    ''' </summary>
    Private Sub dgv_ToDevice_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_ToDevice.CellValueChanged
        Try
            If dgv_ToDevice.IsCurrentCellDirty = True Then
                dgv_ToDevice.CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try

    End Sub

    Private Sub dgv_ToDevice_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv_ToDevice.CurrentCellDirtyStateChanged
        Try
            If dgv_ToDevice.IsCurrentCellDirty = True Then

                dgv_ToDevice.CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' EnableTrue returns the form to option selection: options on, Save off, device grid locked,
    ''' and the access key back to Exit. EnableFalse below switches the same controls to the
    ''' opposite state for editing.
    ''' </summary>
    Private Sub EnableTrue()
        Try
            pnOption.Enabled = True
            btn_Save.Enabled = False
            btn_Exit.Text = "E&xit"
            dgv_ToDevice.Enabled = False
            btnLoadData.Enabled = True
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
    Private Sub EnableFalse()
        Try
            pnOption.Enabled = False
            btn_Save.Enabled = True
            btn_Exit.Text = "&Cancel"
            dgv_ToDevice.Enabled = True
            btnLoadData.Enabled = False

        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub


    Private Sub ShowHideDate(ByVal blnvalue As Boolean)
        Try
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Every mode except deleting device admins switches to editing first and resets the
    ''' target-device grid with "-1". Each radio option then prepares its own grids.
    ''' </summary>
    Private Sub btnLoadData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadData.Click
        Try

            dgv_ToDevice.ReadOnly = False
            chk_All_ToDevice.Enabled = True
            If rdDeleteDeviceAdmin.Checked = False Then
                Call EnableFalse()
                Call FillGrid_ToDevice("-1")
            End If
            If rdRestore.Checked Then

                ' Restore mode clears earlier failures and employees. Employees load only later,
                ' once a device is ticked in the list that FillGrid_Device fills.
                Dt_Emp_Failed.Clear()

                dgv_Employee.DataSource = Nothing

                Call FillGrid_Device()

                Call ShowHideDate(True)
                dgv_backup_failed.DataSource = Nothing
                grp_ToDevice.Text = "Restore Device"
                chk_All_ToDevice.Visible = True
            ElseIf rdDeleteDeviceAdmin.Checked Then
                ShowHideDate(False)

                ' If Get_DeviceAdmin returns False, the options panel stays disabled and the rest
                ' of the setup is skipped.
                If Not Get_DeviceAdmin() Then
                    pnOption.Enabled = False

                    Exit Sub
                End If
                grp_ToDevice.Text = "Select Device"
                dgv_ToDevice.ReadOnly = True
                chk_All_ToDevice.Enabled = False

            ElseIf rdSetEmployeeName.Checked Then

                Dt_Emp_Failed.Clear()
                Dt_Emp.Clear()
                chk_All_ToDevice.Visible = True
                Call ShowHideDate(False)

                dgv_Device.DataSource = Nothing

                ' The database type is compared here with its exact case, unlike the upper-cased
                ' checks in the device click. A type other than these three leaves Dt_Emp as it
                ' was, which is empty after the Clear above, and Fill_grid still runs.
                Using objDevice As BCLWeldaRo.BCLDevice = New BCLWeldaRo.BCLDevice(G_ConString, , strDatabaseType)
                    Dim sql As String = String.Empty
                    If strDatabaseType = "SQL" Then
                        ' The empty device code and the 'na' mode load employees without tying
                        ' them to one device.
                        sql = "exec sp_GetEmployeeForRestoreByDevIDandDate '','na'"
                        Dt_Emp = objDevice.ExecuteProcedure(sql, strDatabaseType)
                    ElseIf strDatabaseType = "ACCESS" Then
                        Dt_Emp = objDevice.GetEmployee4Restore("", "na", strDatabaseType)

                    ElseIf strDatabaseType = "ORACLE" Then
                        Dt_Emp = objDevice.ExecuteProcedure("sp_GetEmpForRestoreByDevID", "NA", strDatabaseType, "", "", "").Tables(0)
                    End If
                    Call Fill_grid()
                End Using

                grp_ToDevice.Text = "Select Device"

            ElseIf rdAdmin.Checked Then
                Dt_Emp_Failed.Clear()

                chk_All_ToDevice.Visible = True
                Call ShowHideDate(False)

                dgv_Device.DataSource = Nothing
                ' This branch does not clear Dt_Emp first, so an unmatched database type shows the
                ' previous rows again.
                Using objDevice As BCLWeldaRo.BCLDevice = New BCLWeldaRo.BCLDevice(G_ConString, , strDatabaseType)
                    Dim sql As String = String.Empty
                    If strDatabaseType = "SQL" Then
                        sql = "exec sp_GetEmployeeForRestoreByDevIDandDate '','na'"
                        Dt_Emp = objDevice.ExecuteProcedure(sql, strDatabaseType)
                    ElseIf strDatabaseType = "ACCESS" Then
                        Dt_Emp = objDevice.GetEmployee4Restore("", "na", strDatabaseType)

                    ElseIf strDatabaseType = "ORACLE" Then
                        Dt_Emp = objDevice.ExecuteProcedure("sp_GetEmpForRestoreByDevID", "NA", strDatabaseType, "", "", "").Tables(0)
                    End If
                    Call Fill_grid()
                End Using
                grp_ToDevice.Text = "Select Device"

            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub


    ''' <summary>
    ''' strFieldNm holds the column name that txt_Search_TextChanged filters on, so the search
    ''' follows the column last entered.
    ''' </summary>
    Private Sub dgv_Employee_CellEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_Employee.CellEnter
        'get the Column Name of Current Cell Focused
        strFieldNm = dgv_Employee.Columns(e.ColumnIndex).Name
        lbl_Search.Text = "Search On " + dgv_Employee.Columns(e.ColumnIndex).HeaderText
    End Sub
    ''' <summary>
    ''' Typing in the grid is copied into txt_Search. Tab, Escape and Enter are ignored, and
    ''' Backspace drops the last character, so "ab" becomes "a". Each change to txt_Search fires its
    ''' TextChanged filter.
    ''' </summary>
    Private Sub dgv_Employee_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dgv_Employee.KeyPress
        Try
            Dim textlength As Integer = txt_Search.Text.Length

            If e.KeyChar = Chr(Keys.Tab) Or e.KeyChar = Chr(Keys.Escape) Then
                Exit Sub
            ElseIf e.KeyChar = Chr(Keys.Enter) Then
                Exit Sub
            ElseIf e.KeyChar = Chr(Keys.Back) Then
                If textlength > 0 Then
                    txt_Search.Text = txt_Search.Text.Substring(0, textlength - 1)
                End If
            Else
                txt_Search.Text = txt_Search.Text + Convert.ToString(e.KeyChar)
            End If

        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub txt_Search_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Search.TextChanged
        Try
            Dim lngRowCount As Long
            Dim blnResult As Boolean
            'Check if DataGridView has Data Source
            If dgv_Employee.DataSource Is Nothing Then
                Exit Sub
            End If
            ' vCurCelId keeps the current column index so that the cursor can return to that
            ' column after filtering.
            Dim dv As DataView

            'Get the number of Records in Current Page
            lngRowCount = dgv_Employee.RowCount - 1
            'Check if Current Row Count is Negative Then Leave the Sub Routine
            If lngRowCount < 0 Then
                vCurCelId = vCurCelId
            ElseIf lngRowCount = 0 Then
                vCurCelId = dgv_Employee.CurrentCell.ColumnIndex
            Else
                vCurCelId = dgv_Employee.CurrentCell.ColumnIndex
            End If
            'Use the DataView Filter Feature
            If txt_Search.Text.Trim.Length > 0 Then
                If rdDeleteDeviceAdmin.Checked Then
                    dv = Ds_Permission.Tables(0).DefaultView
                    ' The filter converts the column to text and matches by prefix. Apostrophes
                    ' become spaces so they cannot end the literal, so O'Ne filters on "O Ne%".
                    ' Delete-admin mode filters Ds_Permission; every other mode filters Dt_Emp.
                    dv.RowFilter = " Convert([" & strFieldNm & "],'System.String') Like '" & Replace(txt_Search.Text.Trim, "'", " ") & "%'  "
                Else

                    dv = Dt_Emp.DefaultView
                    dv.RowFilter = " Convert([" & strFieldNm & "],'System.String') Like '" & Replace(txt_Search.Text.Trim, "'", " ") & "%'  "
                End If

            Else
                If rdDeleteDeviceAdmin.Checked Then
                    dv = Ds_Permission.Tables(0).DefaultView
                    dv.RowFilter = ""
                Else

                    dv = Dt_Emp.DefaultView
                    dv.RowFilter = ""
                End If
            End If
            'check the count of records
            If dgv_Employee.RowCount - 1 < 0 Then
                Exit Sub
            Else
                blnResult = True
                'update the form if the result is Ok
                If blnResult = True Then
                    dgv_Employee.CurrentCell = dgv_Employee.Item(vCurCelId, 0)
                End If
            End If

        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Builds a new empty Ds_Permission with a single table. Its column names match the columns
    ''' that Fill_PermissionGrid creates, and that method and the search filter both read
    ''' Ds_Permission.Tables(0), so this must run first.
    ''' </summary>
    Private Sub Grid_Permission()
        Ds_Permission = New DataSet
        Dim Dt_permission As New DataTable
        Dt_permission.Columns.Add("chk", System.Type.GetType("System.Boolean"))
        Dt_permission.Columns.Add("Employee_Code", System.Type.GetType("System.String"))
        Dt_permission.Columns.Add("Card_No", System.Type.GetType("System.String"))
        Dt_permission.Columns.Add("name", System.Type.GetType("System.String"))
        Dt_permission.Columns.Add("Location", System.Type.GetType("System.String"))
        Dt_permission.Columns.Add("dev_admin", System.Type.GetType("System.String"))
        Ds_Permission.Tables.Add(Dt_permission)

    End Sub


    Private Sub Fill_PermissionGrid()
        ' dsEnrolls is loaded and the BCLDevice is disposed before the grid is bound to the
        ' permission table.
        Using objDevice As BCLWeldaRo.BCLDevice = New BCLWeldaRo.BCLDevice(G_ConString, , strDatabaseType)
            dsEnrolls = objDevice.GetDeviceEmployee(strDatabaseType)
        End Using
        dgv_Employee.DataSource = Nothing
        dgv_Employee.DataSource = Ds_Permission.Tables(0)
        dgv_Employee.GridDateFormat = "dd/MM/yyyy"
        chk_AllEmp.Visible = True
        ' Each created column is named after a column of the permission table, so a renamed field
        ' here must also be renamed in Grid_Permission.
        dgv_Employee.CreateCheckBox("chk", "", 50, False, True, False, False)
        dgv_Employee.CreateTextBox("Employee_Code", "Emp. Code", 100, True, True)
        dgv_Employee.CreateTextBox("Card_No", "Card No", 100, True, True)
        dgv_Employee.CreateTextBox("name", "Employee Name", 200, True, True)
        dgv_Employee.CreateTextBox("Location", "Location", 100, True, True)
        dgv_Employee.CreateTextBox("dev_admin", "User Type", 100, True, True)
        dgv_Employee.Columns("name").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        dgv_Employee.Focus()
    End Sub

    ''' <summary>
    ''' After EnableFalse, Load Data is turned back on and Save off, so the user must load admins
    ''' before saving. The select-all box is hidden in this mode.
    ''' </summary>
    Private Sub rdDeleteDeviceAdmin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdDeleteDeviceAdmin.Click
        If rdDeleteDeviceAdmin.Checked Then
            Call EnableFalse()
            Call FillGrid_ToDevice("-1")
            btnLoadData.Enabled = True
            btn_Save.Enabled = False
            chk_All_ToDevice.Visible = False
        End If
    End Sub
End Class
