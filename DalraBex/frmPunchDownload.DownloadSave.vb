' Lets the user download attendance punches from the checked devices into the form's grid and save
' them to the database. btnDownload_Click fills Ds_Emp, rebuilds Ds_GridRec with Grid_Dataset,
' binds it with Fill_grid, and then calls DownloadAll_DeviceRecord. Depending on the serial number
' and the "new" checkbox, it either saves at once or asks first. btnSave_Click repeats the same
' save path on demand. Every save builds an empty staging table shaped like Tran_DeviceAttRec,
' bulk-inserts the Tbl_Punch rows into it, runs InsertAttendance, and can then start
' Attendance_Process_All. For a fixed list of serial numbers, SaveFromDatatable replaces all of
' this with a single insert of the whole table.
Imports System.Windows.Forms
Imports System.ServiceProcess
Imports System.Data
Imports zkemkeeper
Imports BCLWeldaRo


Partial Public Class frmPunchDownload
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Counter for the download report: btnDownload_Click resets it to 1 and later subtracts one,
    ''' so if it is still 1 after the download the count is zero and the "no records" branch runs.
    ''' </summary>
    Dim i As Integer = 1
    Dim blnDownload As Boolean = False
    ''' <summary>
    ''' Copy of all device rows, checked and unchecked, that is handed to DownloadAll_DeviceRecord;
    ''' it is cleared before each download.
    ''' </summary>
    Dim dtDeviceForRestore As New DataTable
    ''' <summary>
    ''' Progress dialog shared by the download and save steps; each step creates a new one and
    ''' disposes it when done, including inside SaveFromDatatable.
    ''' </summary>
    Dim df As New MyProgress
    Public axCZKEM1 As New CZKEM
    '-----------
    Dim blnAutoCalculate As Boolean = True
    '-----------
    Dim intDiv As Integer = 65536


    ''' <summary>
    ''' The value assigned from strDbType is always replaced by the If block below, so the database
    ''' type comes from blnSqlServer first, then blnAccess, and otherwise is "ORACLE".
    ''' </summary>
    Public Sub New(Optional ByVal strDbType As String = "SQL")
        MyBase.New()
        strDatabaseType = strDbType
        If blnSqlServer = True Then
            strDatabaseType = "SQL"
        ElseIf blnAccess = True Then
            strDatabaseType = "ACCESS"
        Else
            strDatabaseType = "ORACLE"
        End If
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub
    Private Sub btnDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDownload.Click
        Try
            ' Stops early when the device grid is empty, before any table copy or database work is
            ' done.
            If dgvDev.RowCount <= 0 Then
                MessageBox.Show("No device found for download punch", "Please check device....!", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            i = 1
            Dim dt1 As New DataTable
            Dim dt2 As New DataTable
            ' Works on a copy of the view so that setting the RowFilter below does not change what
            ' Dt_Device's own view shows.
            dt1 = Dt_Device.DefaultView.ToTable().Copy()
            If dt1.Rows.Count > 0 Then
                ' Only rows whose chk is 1 go into dt2, and dt2 is used only to check that at
                ' least one device is ticked; for example, 3 devices with none ticked gives 0 rows
                ' and the message below.
                dt1.DefaultView.RowFilter = "chk = 1"
                dt2 = dt1.DefaultView.ToTable
            Else
                Exit Sub

            End If
            If dt2.Rows.Count = 0 Then
                MessageBox.Show("Please select at least one device for download attendance record", "Please select device....!", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            df = New MyProgress
            df.show_data("Please Wait ...Processing")
            Me.Cursor = Cursors.Hand
            blnDownload = True
            ' The H-series and FK downloads read the choice from blnNewRec without setting it.
            blnNewRec = cbxNew.Checked
            btnSave.Enabled = True
            ' Emptied before the table is replaced with dt1.Copy, so no rows from the previous
            ' download carry over.
            dtDeviceForRestore.Clear()

            ' The employee list is loaded before the grid tables are rebuilt, so the download step
            ' has current employee data to match punches against.
            Using objComp As New BCLDevice(G_ConString, , strDatabaseType)
                Ds_Emp = objComp.GetDeviceEmployee(strDatabaseType)
            End Using
            ' Grid_Dataset must run before Fill_grid, because Fill_grid binds to the Emp_Punch
            ' table that Grid_Dataset creates; it also throws away any punches from an earlier
            ' download.
            Grid_Dataset()
            Fill_grid()
            dtDeviceForRestore = dt1.Copy
            ' The full device copy, not the filtered dt2, is passed in, so every row still carries
            ' its chk column.
            DownloadAll_DeviceRecord(dtDeviceForRestore)
            df.Dispose()

            ' A fresh progress dialog stays up through the save; it is disposed at the end of this
            ' method or inside SaveFromDatatable.
            df = New MyProgress
            df.show_data("Please Wait ...Processing")

            ' Undoes the starting value of 1, so i now holds the number of punches counted during
            ' the download.
            i = i - 1
            If i > 0 Then
                Me.Cursor = Cursors.Default
                MessageBox.Show("Total " & System.Convert.ToString(i) & " Punch Download successfully", "Please Verify Records", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' The empty first branch means that for this serial number, or when "new" records
                ' was ticked, the save goes ahead without asking. Otherwise the user is asked.
                ' Answering No jumps to lblExit. Answering Yes with one of the listed serial
                ' numbers uses SaveFromDatatable and returns at once, which skips the grid
                ' restyling at lblDone.
                If m_Variable.strSerialNo = "S01443612" Or (blnNewRec = True) Then
                ElseIf MessageBox.Show("Do you want to save attendance punch..!", "Please confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then
                    GoTo lblExit
                ElseIf m_Variable.strSerialNo = "S41541031" Or m_Variable.strSerialNo = "S41540809" Or m_Variable.strSerialNo = "S81352245" Or m_Variable.strSerialNo = "S81352246" Or m_Variable.strSerialNo = "F71653823" Then
                    SaveFromDatatable()
                    Exit Sub
                End If
                btnSave.Enabled = False
                btnExit.Text = "&Close"
                Using objComp As New BCLDevice(G_ConString, , strDatabaseType)
                    If strDatabaseType.ToUpper = "SQL" Then
                        Tran_DeviceAttTmp = "Tran_DeviceAttTmp"
                        ' On SQL Server this drops any existing staging table and recreates it
                        ' empty from Tran_DeviceAttRec; the condition 1=2 matches no rows, so only
                        ' the column layout is copied.
                        objComp.DeleteBackup("if exists (select * from sysobjects where name='" & Tran_DeviceAttTmp & "') begin drop table " & Tran_DeviceAttTmp & " end select * into " & Tran_DeviceAttTmp & " from Tran_DeviceAttRec where 1=2", strDatabaseType)
                    ElseIf strDatabaseType.ToUpper = "ACCESS" Then
                        ' On Access the staging table gets a new random name each time, and any
                        ' table with that name is dropped before the SELECT INTO creates it again.
                        Tran_DeviceAttTmp = Create_RandomTableName()
                        Drop_Table(Tran_DeviceAttTmp, strDatabaseType)
                        objComp.DeleteBackup("select * into " & Tran_DeviceAttTmp & " from Tran_DeviceAttRec where 1=2", strDatabaseType)
                    Else
                        Tran_DeviceAttTmp = "Tran_DeviceAttTmp"
                        ' For the remaining database type, the staging table is built by the
                        ' stored procedure SP_Create_Tran_DeviceAttTmp under the fixed name.
                        objComp.DeleteBackup("SP_Create_Tran_DeviceAttTmp", strDatabaseType)
                    End If
                End Using

                Using objComp As New BCLDevice(G_ConString, , strDatabaseType)
                    Dim j As Integer
                    ' This single serial number uses a separate bulk insert routine; every other
                    ' serial uses the standard one. Both write Tbl_Punch into the staging table.
                    If m_Variable.strSerialNo.ToUpper = "F22077497" Then
                        j = objComp.BulkRecordInsertPunchDownload_esconet(Ds_GridRec.Tables("Tbl_Punch"), Tran_DeviceAttTmp, strDatabaseType)
                    Else
                        j = objComp.BulkRecordInsertPunchDownload(Ds_GridRec.Tables("Tbl_Punch"), Tran_DeviceAttTmp, strDatabaseType)
                    End If
                    ' j is the count returned by the bulk insert; zero or less shows the failure
                    ' message and skips both InsertAttendance and the attendance processing.
                    If j > 0 Then
                        Using objComp1 As New BCLDevice(G_ConString, , strDatabaseType)
                            ' InsertAttendance is invoked in the form each database needs: through
                            ' Exec on SQL Server, with the staging table name on Access, and by
                            ' bare name otherwise.
                            If strDatabaseType.ToUpper = "SQL" Then
                                objComp1.DeleteBackup("Exec InsertAttendance", strDatabaseType)

                            ElseIf strDatabaseType.ToUpper = "ACCESS" Then
                                objComp1.InsertDeviceBackUP("InsertAttendance", strDatabaseType, Tran_DeviceAttTmp)
                                'directly calling execution as per requirement in in database fucntions.
                            Else
                                objComp1.DeleteBackup("InsertAttendance", strDatabaseType)
                            End If
                        End Using
                        If blnAutoCalculate = True Then
                            If (MessageBox.Show("Do you wish to process attendance..!", "Please confirm...", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes) Then
                                Attendance_Process_All()
                            End If
                        End If

                        ' Because j is known to be positive on this branch, converting it to
                        ' UInt64 cannot fail.
                        MessageBox.Show("Total " & System.Convert.ToUInt64(j) & " Employee Punch Updated...!", "Record Save", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ' Puts the buttons and labels back into the ready-to-download state once
                        ' the punches have been saved.
                        btnDownload.Enabled = True
                        btnSave.Enabled = False
                        dgvData.Refresh()
                        btnExit.Text = "E&xit"
                        lblMessage.Text = ""
                        LabelTotal.Text = ""
                        lblMessage.Visible = False
                        LabelTotal.Visible = False
                    Else
                        MessageBox.Show("Insert Employee Punch Failed", "Try again", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        GoTo lblDone
                    End If
                End Using
            Else
                ' Nothing was counted, so the progress dialog is closed and the Download button is
                ' enabled again before the warning appears.
                df.Dispose()
                Me.Cursor = Cursors.Default
                btnDownload.Enabled = True
                MessageBox.Show("Sorry no records for download", "Try Again", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                GoTo lblDone
            End If
' Reached when the user declines to save; it marks the run as successful and then continues into
' the shared cleanup.
lblExit:
            lblMessage.Text = "Success!"
' Shared cleanup for the non-returning paths: it restores the cursor and resets the device grid's
' row colours.
lblDone:
            Me.Cursor = Cursors.Default
            Dim datagrid As CustomGridView.CustomGridView.CustomGridView
            datagrid = dgvDev
            With datagrid
                .RowsDefaultCellStyle.BackColor = Color.SeaShell
                .RowsDefaultCellStyle.ForeColor = Color.Black
                .AlternatingRowsDefaultCellStyle.BackColor = Color.Beige
            End With
            datagrid = Nothing
            dgvDev.Refresh()

            df.Dispose()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' Any exception closes the progress dialog and restores the cursor, so the form stays
            ' usable after the error is shown.
            df.Dispose()
            Me.Cursor = Cursors.Default
            ShowErrorMessage(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Saves every Tbl_Punch row in one call through BCLCommonMaster. The "SQL" type is fixed here,
    ''' whatever strDatabaseType holds. No staging table, InsertAttendance, or processing prompt is
    ''' involved, and the form is reset just as after a normal save.
    ''' </summary>
    Private Sub SaveFromDatatable()

        Try
            Using objDevice As New BCLCommonMaster(G_ConString, "ATTENDANCE", "SQL", intGlobalUserID)
                Dim ds As DataSet = objDevice.InsertFromTableReturn(Ds_GridRec.Tables("Tbl_Punch"), "SQL")
                MessageBox.Show("Employee Punch Updated...!", "Record Save", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Using
            btnDownload.Enabled = True
            btnSave.Enabled = False
            dgvData.Refresh()
            btnExit.Text = "E&xit"
            lblMessage.Text = ""
            LabelTotal.Text = ""
            lblMessage.Visible = False
            LabelTotal.Visible = False
            ' Closes the progress dialog that btnDownload_Click opened before it called this
            ' method.
            df.Dispose()
        Catch ex As Exception
            df.Dispose()
            Me.Cursor = Cursors.Default
            ShowErrorMessage(ex)
        End Try
    End Sub
    ''' <summary>
    ''' When the "new" option is ticked, both date pickers are disabled; they are enabled only while
    ''' the box is clear.
    ''' </summary>
    Private Sub cbxNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxNew.Click
        Try
            If cbxNew.Checked = True Then
                dtpFrom.Enabled = False
                dtpTo.Enabled = False
            Else
                dtpFrom.Enabled = True
                dtpTo.Enabled = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Binds dgvData to Emp_Punch and defines its columns. Errors are shown in a message box rather
    ''' than passed up, so the download in btnDownload_Click continues even if the binding fails.
    ''' </summary>
    Private Sub Fill_grid()
        Using objDev As New BCLDevice(G_ConString, , strDatabaseType)
            Dim datagrid As CustomGridView.CustomGridView.CustomGridView

            Try
                ' Clearing the DataSource first makes the grid drop the columns it bound to the
                ' previous Ds_GridRec before binding the new table.
                dgvData.DataSource = Nothing
                dgvData.DataSource = Ds_GridRec.Tables("Emp_Punch")
                dgvData.CreateTextBox("Employee_Code", "Employee Code", 80, True, False)
                dgvData.CreateTextBox("Card_No", "Card No", 90, True, True)
                dgvData.CreateTextBox("Employee_Name", "Employee Name", 150, True, True)
                dgvData.CreateTextBox("Branch", "Branch", 150, True, True)
                dgvData.CreateTextBox("Department", "Department", 150, True, True)
                dgvData.CreateTextBox("Designation", "Designation", 150, True, True)
                dgvData.CreateTextBox("Punch_Time", "Punch Time", 140, True, True)
                dgvData.CreateTextBox("Company_Nm", "Company", 150, True, False)
                '---------
                dgvData.CreateTextBox("employee_id", "employee_id", 0, True, False)
                dgvData.CreateTextBox("start_day", "start_day", 0, True, False)
                dgvData.CreateTextBox("dt_start", "dt_start", 120, True, False)
                dgvData.CreateTextBox("dt_end", "dt_end", 120, True, False)
                '---------
                dgvData.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                datagrid = dgvData
                With datagrid
                    .RowsDefaultCellStyle.BackColor = Color.Bisque
                    .AlternatingRowsDefaultCellStyle.BackColor = Color.Beige
                End With
                datagrid = Nothing
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString)
            End Try
        End Using

    End Sub
    ''' <summary>
    ''' Replaces Ds_GridRec with two empty tables. Emp_Punch holds what the user sees in dgvData.
    ''' Tbl_Punch holds the rows that the bulk insert and SaveFromDatatable write to the database.
    ''' Any exception is shown and swallowed, so Ds_GridRec may be left with only some of the
    ''' tables.
    ''' </summary>
    Private Sub Grid_Dataset()
        Try
            Ds_GridRec = New DataSet
            Dim grdData As New DataTable("Emp_Punch")
            Dim ColEmpId As DataColumn = New DataColumn("Employee_Code", System.Type.GetType("System.String"))
            Dim ColEmpName As DataColumn = New DataColumn("Card_No", System.Type.GetType("System.String"))
            Dim colEmp_Name As DataColumn = New DataColumn("Employee_Name", System.Type.GetType("System.String"))
            Dim colbranch As DataColumn = New DataColumn("Branch", System.Type.GetType("System.String"))
            Dim coldepartment As DataColumn = New DataColumn("Department", System.Type.GetType("System.String"))
            Dim coldesignation As DataColumn = New DataColumn("Designation", System.Type.GetType("System.String"))
            ' Punch_Time is typed as DateTime, so values put into it must be dates or convertible
            ' to dates.
            Dim coldate As DataColumn = New DataColumn("Punch_Time", System.Type.GetType("System.DateTime"))
            Dim colcompany As DataColumn = New DataColumn("Company_Nm", System.Type.GetType("System.String"))
            Dim colemployee_id As DataColumn = New DataColumn("employee_id", System.Type.GetType("System.Int32"))
            Dim colstart_day As DataColumn = New DataColumn("start_day", System.Type.GetType("System.Int32"))
            Dim coldt_start As DataColumn = New DataColumn("dt_start", System.Type.GetType("System.DateTime"))
            Dim coldt_end As DataColumn = New DataColumn("dt_end", System.Type.GetType("System.DateTime"))

            grdData.Columns.Add(ColEmpId)
            grdData.Columns.Add(ColEmpName)
            grdData.Columns.Add(colEmp_Name)
            grdData.Columns.Add(colbranch)
            grdData.Columns.Add(coldepartment)
            grdData.Columns.Add(coldesignation)
            grdData.Columns.Add(coldate)
            grdData.Columns.Add(colcompany)
            grdData.Columns.Add(colemployee_id)
            grdData.Columns.Add(colstart_day)
            grdData.Columns.Add(coldt_start)
            grdData.Columns.Add(coldt_end)

            Ds_GridRec.Tables.Add(grdData)

            ' The columns below make up the row layout handed to the save routines; tran_id is
            ' Int64, Punch_Img holds raw bytes, and most of the other columns are strings or
            ' Int32.
            Dim grdData1 As New DataTable("Tbl_Punch")
            Dim Punch_month As DataColumn = New DataColumn("Punch_month", System.Type.GetType("System.DateTime"))
            Dim Emp_id As DataColumn = New DataColumn("Emp_id", System.Type.GetType("System.Int32"))
            Dim Card_Number As DataColumn = New DataColumn("Card_Number", System.Type.GetType("System.String"))
            Dim Att_PunchDownDate As DataColumn = New DataColumn("Att_PunchDownDate", System.Type.GetType("System.DateTime"))
            Dim Att_PunchRecDate As DataColumn = New DataColumn("Att_PunchRecDate", System.Type.GetType("System.DateTime"))
            Dim Dev_Id As DataColumn = New DataColumn("Dev_Id", System.Type.GetType("System.String"))
            Dim Dev_Location As DataColumn = New DataColumn("Dev_Location", System.Type.GetType("System.Int32"))
            Dim Dev_Direction As DataColumn = New DataColumn("Dev_Direction", System.Type.GetType("System.String"))
            Dim Punch_RawDate As DataColumn = New DataColumn("Punch_RawDate", System.Type.GetType("System.DateTime"))
            Dim Dev_Verify As DataColumn = New DataColumn("Dev_Verify", System.Type.GetType("System.String"))
            Dim Punch_Tag As DataColumn = New DataColumn("Punch_Tag", System.Type.GetType("System.String"))
            Dim Aprved_Tag As DataColumn = New DataColumn("Aprved_Tag", System.Type.GetType("System.String"))
            Dim Apl_userid As DataColumn = New DataColumn("Apl_userid", System.Type.GetType("System.Int32"))
            Dim comp_id As DataColumn = New DataColumn("comp_id", System.Type.GetType("System.Int32"))
            Dim Punch_Img As DataColumn = New DataColumn("Punch_Img", System.Type.GetType("System.Byte[]"))
            Dim remarks As DataColumn = New DataColumn("remarks", System.Type.GetType("System.String"))
            Dim tran_id As DataColumn = New DataColumn("tran_id", System.Type.GetType("System.Int64"))
            Dim shift_id As DataColumn = New DataColumn("shift_id", System.Type.GetType("System.Int32"))
            Dim dev_sno As DataColumn = New DataColumn("dev_sno", System.Type.GetType("System.String"))
            Dim att_status As DataColumn = New DataColumn("att_status", System.Type.GetType("System.String"))
            'DEVICE ROW ::antipass,temperature
            Dim antipass As DataColumn = New DataColumn("antipass", System.Type.GetType("System.String"))
            Dim temperature As DataColumn = New DataColumn("temperature", System.Type.GetType("System.String"))

            grdData1.Columns.Add(Punch_month)
            grdData1.Columns.Add(Emp_id)
            grdData1.Columns.Add(Card_Number)
            grdData1.Columns.Add(Att_PunchDownDate)
            grdData1.Columns.Add(Att_PunchRecDate)
            grdData1.Columns.Add(Dev_Id)
            grdData1.Columns.Add(Dev_Location)
            grdData1.Columns.Add(Dev_Direction)
            grdData1.Columns.Add(Punch_RawDate)
            grdData1.Columns.Add(Dev_Verify)
            grdData1.Columns.Add(Punch_Tag)
            grdData1.Columns.Add(Aprved_Tag)
            grdData1.Columns.Add(Apl_userid)
            grdData1.Columns.Add(comp_id)
            grdData1.Columns.Add(Punch_Img)
            grdData1.Columns.Add(remarks)
            grdData1.Columns.Add(tran_id)
            grdData1.Columns.Add(shift_id)
            grdData1.Columns.Add(dev_sno)
            grdData1.Columns.Add(att_status)
            'DEVICE ROW
            grdData1.Columns.Add(antipass)
            grdData1.Columns.Add(temperature)
            Ds_GridRec.Tables.Add(grdData1)
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Lets the user save the punches already in Ds_GridRec after confirming. This follows the same
    ''' staging, InsertAttendance and processing steps as btnDownload_Click. It always uses the
    ''' standard bulk insert and keeps the staging table name in a local variable.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Starts empty so the Catch block only drops a table once one of the branches below has
        ' assigned a name.
        Dim strTableName As String = String.Empty
        Try
            Me.Cursor = Cursors.Default
            If MessageBox.Show(ConfirmationMessage(MessageBoxMessage.Save), GetCaption(Caption.Save), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                ' These serial numbers bypass the staging table and save through
                ' SaveFromDatatable, in the same way as the download path.
                If m_Variable.strSerialNo = "S41541031" Or m_Variable.strSerialNo = "S41540809" Or m_Variable.strSerialNo = "S81352245" Or m_Variable.strSerialNo = "S81352246" Or m_Variable.strSerialNo = "F71653823" Then
                    SaveFromDatatable()
                    Exit Sub
                End If
                Using objComp As New BCLDevice(G_ConString, , strDatabaseType)
                    If strDatabaseType.ToUpper = "SQL" Then
                        strTableName = "Tran_DeviceAttTmp"
                        objComp.DeleteBackup("if exists (select * from sysobjects where name='" & strTableName & "') begin drop table " & strTableName & " end select * into " & strTableName & " from Tran_DeviceAttRec where 1=2", strDatabaseType)
                    ElseIf strDatabaseType.ToUpper = "ACCESS" Then
                        strTableName = Create_RandomTableName()
                        Drop_Table(strTableName, strDatabaseType)
                        objComp.DeleteBackup("select * into " & strTableName & " from Tran_DeviceAttRec where 1=2", strDatabaseType)
                    Else
                        strTableName = "Tran_DeviceAttTmp"
                        objComp.DeleteBackup("SP_Create_Tran_DeviceAttTmp", strDatabaseType)
                    End If
                End Using

                Using objComp As New BCLDevice(G_ConString, , strDatabaseType)
                    Dim j As Integer
                    ' There is no serial-number switch here, so the serial number handled
                    ' separately in btnDownload_Click goes through the standard bulk insert on
                    ' this path.
                    j = objComp.BulkRecordInsertPunchDownload(Ds_GridRec.Tables("Tbl_Punch"), strTableName, strDatabaseType)
                    If j > 0 Then
                        Using objComp1 As New BCLDevice(G_ConString, , strDatabaseType)
                            If strDatabaseType.ToUpper = "SQL" Then
                                objComp1.DeleteBackup("Exec InsertAttendance", strDatabaseType)

                            ElseIf strDatabaseType.ToUpper = "ACCESS" Then
                                objComp1.InsertDeviceBackUP("InsertAttendance", strDatabaseType, strTableName)
                                'directly calling execution as per requirement in in database fucntions.
                            Else
                                objComp1.DeleteBackup("InsertAttendance", strDatabaseType)
                            End If
                        End Using
                        If blnAutoCalculate = True Then
                            If (MessageBox.Show("Do you wish to process attendance..!", "Please confirm...", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes) Then
                                Attendance_Process_All()
                            End If
                        End If
                        MessageBox.Show("Total " & System.Convert.ToUInt64(j) & " Employee Punch Updated...!", "Record Save", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        MessageBox.Show("Insert Employee Punch Failed", "Try again", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    End If
                End Using
                ' Runs after both success and failure, so Save stays disabled until another
                ' download enables it again.
                btnSave.Enabled = False
                btnExit.Text = "&Close"
            End If
        Catch ex As Exception
            ' If any step fails after a staging table has been named, that table is dropped. On
            ' SQL Server and the other non-Access type this is always the fixed name
            ' Tran_DeviceAttTmp.
            If strTableName.Length > 0 Then
                Drop_Table(strTableName, strDatabaseType)
            End If
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message.ToString)
        End Try
    End Sub

End Class
