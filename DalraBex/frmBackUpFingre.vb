' Runs maintenance actions on the biometric terminals listed in the device master table:
' enrollment backup, company-name and clock setting, admin-card deletion, serial-number refresh
' and attendance-log clearing. Fill_grid binds the master rows to dgvDev, and the user ticks rows
' and may narrow them with the search box. Each action copies the filtered view, walks it row by
' row, loads the row into the shared str/int fields, and picks a connect routine and SDK calls
' from Dev_Type and Product. Rows turn green, red or yellow, and connection failures are copied
' into DtBackupFailedDevice for the second grid. dbEnrollTble is a shared buffer that each action
' rebuilds with its own columns before writing.
#Region " Imports "
Imports BCLWeldaRo
Imports System.Runtime.InteropServices
Imports System.IO.Ports
#End Region

Public Class frmBackUpFingre

#Region "Declaration"

    Dim strSplitData() As String
    Dim Dt_Grid As DataTable


    ''' <summary>
    ''' Holds the single empty Emp_Punch table that Grid_Dataset builds; no other method here reads
    ''' it.
    ''' </summary>
    Private Ds_GridRec As DataSet
    ''' <summary>
    ''' Device master data from GetMaster. Tables(0) is bound to dgvDev, and every action copies its
    ''' DefaultView, so the search filter and the grid's sort order decide which rows an action sees
    ''' and in what order.
    ''' </summary>
    Private Ds_Device As DataSet
    Private Ds_Emp As DataSet
    Private imgListStst As New ImageList
    ''' <summary>
    ''' Shared result buffer whose columns depend on the action: CreateTable for backup,
    ''' CreateTblDevSno for serial numbers, Grid_DataTable for the log-clearing audit. Each builder
    ''' replaces the table, so code that writes rows must run after the matching builder or the
    ''' column names it uses will not exist.
    ''' </summary>
    Private dbEnrollTble As DataTable

    Private mytimer As Timer, myactionStatus As Boolean


    ''' <summary>
    ''' Set once in New (default "SQL") and passed to every data-layer call. Comparisons against
    ''' "SQL" and "ACCESS" choose the SQL text, temp-table handling and procedure names after each
    ''' device loop.
    ''' </summary>
    Dim strDatatbaseType As String
    Private strEmpCode As String
    Private strEmpCard As String
    Private strEmpName As String
    Private strEmpBranch As String
    Private strEmpDept As String
    Private strEmpDesig As String
    Private strDevCode As String
    Private strDevSortNm As String
    Private strDevNm As String
    Private strDevLocation As String
    Private strDevDirection As String
    Private strDevCate As String
    Private strConnType As String
    Private strIpAddress As String
    Private strDevVerifyMod As String
    Private strCompNm As String
    Private strProduct As String
    Private strCommunication As String
    Private strDevStatus As String
    Private strBrand As String
    Private strUniqueId As String

    Private intPortNum As Int32
    Private intCommPort As Int32
    Private intbaudRate As Int32
    Private IntCompId As Int32
    Private intDevId As Int32
    ''' <summary>
    ''' Column index of dgvDev's current cell, kept across search-filter changes so the cursor
    ''' returns to the same column on the first remaining row.
    ''' </summary>
    Private vCurCelId As Int32
    Private m_intErrorCode As Int32
    Private intDevLocation As Int32
    Private intCheck As Int32
    ''' <summary>
    ''' Int64 rather than Int32 so that the substitute password 4294967295, which is larger than
    ''' Int32.MaxValue, fits when a zero password is replaced.
    ''' </summary>
    Private intPassword As Int64
    ''' <summary>
    ''' Filled from the InputBox in btnSetCompanyName_Click and read by SetCompanyName; it is reset
    ''' to empty before each prompt.
    ''' </summary>
    Private strCompanyName As String
    ''' <summary>
    ''' Filled from the admin-card InputBox and parsed with Integer.Parse inside
    ''' DeleteAdminPassword, so a non-numeric entry raises an exception there and ends that run in
    ''' its Catch.
    ''' </summary>
    Private strCardNo As String
    ''' <summary>
    ''' Name of the dgvDev column the user last entered, set by dgvDev_CellEnter.
    ''' txt_Search_TextChanged builds its RowFilter on this column, so it stays Nothing until a cell
    ''' has been entered.
    ''' </summary>
    Private strFieldNm As String
    ''' <summary>
    ''' Takes the Master_info schema through Clone in Fill_grid. Failed rows are copied in by
    ''' ItemArray from rows of Tables(0), so the two tables must keep the same columns in the same
    ''' order. Each action clears it at the start, and Fill_grid_back_Failed shows it at the end.
    ''' </summary>
    Private DtBackupFailedDevice As New DataTable
    ''' <summary>
    ''' Stays Nothing until the first CreatefaceTable call on this form. The backup insert sends
    ''' whatever it holds at that point to Temp_tbl_FaceBackup.
    ''' </summary>
    Private dbFaceEnrollTble As DataTable

    ''' <summary>
    ''' Outcome of the last GetSerialNumber call. strDevSerial receives the serial read from the
    ''' terminal, and strDevSrGot holds the value stored in the row's dev_sno, for comparison in
    ''' btn_UpdateSNO_Click.
    ''' </summary>
    Private blnDevSr As Boolean
    Private vRet As Boolean
    Private strDevSerial As String
    Private strDevSrGot As String
    ''' <summary>
    ''' Record count read from a terminal while clearing its log, written as rec_count in the audit
    ''' row.
    ''' </summary>
    Private intAttCount As Long
#End Region

#Region " LOAD EVENTS OF FORM "

    ''' <summary>
    ''' strDatatbaseType is already set by the constructor at this point, so Fill_grid can query the
    ''' right database. Any failure is shown as a plain message box and the form stays open with an
    ''' empty or partial grid.
    ''' </summary>
    Private Sub frmDownload_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            lblStatus.Text = ""
            Fill_grid()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try

    End Sub


    ''' <summary>
    ''' Returns the result of a single ping of hostname, so reachability is judged at the network
    ''' level and no port is contacted. An unresolvable host can make the ping throw rather than
    ''' return False.
    ''' </summary>
    Public Function CheckPortOpen1(ByVal hostname As String) As Boolean
        If My.Computer.Network.Ping(hostname) Then
            Return True
        Else
            Return False
        End If
    End Function


#End Region


#Region " METHODS "

    ''' <summary>
    ''' Loads the device master rows, keeps an empty copy of their schema for the failed-device
    ''' list, and lays out dgvDev's columns. The grid columns are defined after binding, so their
    ''' names must match the columns returned by GetMaster.
    ''' </summary>
    Private Sub Fill_grid()
        Try
            Ds_Device = New DataSet
            ' The data object is disposed at the end of the Using block. Clone copies only the
            ' column structure of Master_info, which is what lets failed rows be copied later by
            ' ItemArray.
            Using ObjDev = New BCLWeldaRo.BCLCommonMaster(G_ConString, "FRMBACKUPFINGRE", strDatatbaseType, 1)
                Ds_Device = ObjDev.GetMaster(0, strDatatbaseType)
                DtBackupFailedDevice = Ds_Device.Tables("Master_info").Clone
            End Using
            ' Clearing DataSource before rebinding detaches the grid from any table it showed
            ' before, so a reload does not leave old rows or columns bound.
            dgvDev.DataSource = Nothing
            dgvDev.DataSource = Ds_Device.Tables(0)
            dgvDev.GridDateFormat = "dd/MM/yyyy"
            ' The "chk" column is the selection flag. Every action filters on chk = 1, chkAll
            ' writes it, and it is frozen below, so renaming it breaks all of these.
            dgvDev.CreateCheckBox("chk", "", 40, False, True, False, False)
            dgvDev.CreateTextBox("Dev_Id", "Dev Id", 120, True, False)
            dgvDev.CreateTextBox("Dev_Code", "Dev Code", 120, True, True)
            dgvDev.CreateTextBox("Dev_Name", "Device Name", 150, True, True)
            dgvDev.CreateTextBox("Dev_SortName", "Short Name", 105, True, True)
            dgvDev.CreateTextBox("Dev_Location", "Location", 150, True, True)
            dgvDev.CreateTextBox("Dev_Type", "Category", 100, True, True)
            dgvDev.CreateTextBox("Product", "Model", 100, True, True)
            dgvDev.CreateTextBox("Dev_Direction", "Direction", 80, True, True)
            dgvDev.CreateTextBox("Dev_ConType", "Connection Type", 130, True, True)
            dgvDev.CreateTextBox("Dev_Ip", "IP Address", 110, True, True)
            dgvDev.CreateTextBox("Dev_PortNum", "Port Number", 110, True, True)
            dgvDev.CreateTextBox("Dev_Pwd", "Password", 80, True, False)
            dgvDev.CreateTextBox("Dev_ComPort", "ComPort", 70, True, True)
            dgvDev.CreateTextBox("Dev_BaudRate", "Baud Rate", 80, True, True)
            dgvDev.CreateTextBox("Dev_LastLogDown", "Dev_LastLogDown", 80, True, False)
            dgvDev.CreateTextBox("Dev_WorkingStat", "Status", 70, True, True)
            dgvDev.CreateTextBox("Branch_id", "Branch_id", 80, True, False)
            dgvDev.CreateTextBox("server_ip", "server_ip", 0, True, False)
            dgvDev.CreateTextBox("UniqueId", "Unique Id", 100, True, True)
            dgvDev.CreateTextBox("dev_sno", "Serial No", 130, True, True)
            dgvDev.DefaultCellStyle.Font = New System.Drawing.Font("Tahoma", 9, FontStyle.Regular)
            dgvDev.AlternatingRowsDefaultCellStyle.BackColor = Color.Bisque
            ' The header height is set while resizing is enabled and then locked, so the user
            ' cannot drag it to another height.
            dgvDev.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
            dgvDev.ColumnHeadersHeight = 25
            dgvDev.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            ' Freezing the checkbox column keeps it in view when the wide grid is scrolled
            ' sideways.
            dgvDev.Columns("chk").Frozen = True

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Rebinds dgvBackupFailedDevice to DtBackupFailedDevice and rebuilds its columns. It is called
    ''' at the end of the backup, company-name, time and admin-delete runs, so the second grid shows
    ''' only the failures of the latest run.
    ''' </summary>
    Private Sub Fill_grid_back_Failed()
        Try

            dgvBackupFailedDevice.DataSource = Nothing
            dgvBackupFailedDevice.DataSource = DtBackupFailedDevice
            dgvBackupFailedDevice.GridDateFormat = "dd/MM/yyyy"

            dgvBackupFailedDevice.CreateCheckBox("chk", "", 40, False, False, False, False)
            dgvBackupFailedDevice.CreateTextBox("Dev_Id", "Dev Id", 120, True, False)
            dgvBackupFailedDevice.CreateTextBox("Dev_Code", "Dev Code", 100, True, True)
            dgvBackupFailedDevice.CreateTextBox("Dev_Name", "Device Name", 150, True, True)
            dgvBackupFailedDevice.CreateTextBox("Dev_SortName", "Short Name", 100, True, True)
            dgvBackupFailedDevice.CreateTextBox("Dev_Location", "Location", 150, True, True)
            dgvBackupFailedDevice.CreateTextBox("Dev_Type", "Category", 100, True, True)
            dgvBackupFailedDevice.CreateTextBox("Product", "Model", 100, True, True)
            dgvBackupFailedDevice.CreateTextBox("Dev_Direction", "Direction", 80, True, True)
            dgvBackupFailedDevice.CreateTextBox("Dev_ConType", "Connection Type", 130, True, True)
            dgvBackupFailedDevice.CreateTextBox("Dev_Ip", "IP Address", 110, True, True)
            dgvBackupFailedDevice.CreateTextBox("Dev_PortNum", "Port Number", 120, True, True)
            dgvBackupFailedDevice.CreateTextBox("Dev_Pwd", "Password", 80, True, False)
            dgvBackupFailedDevice.CreateTextBox("Dev_ComPort", "ComPort", 80, True, True)
            dgvBackupFailedDevice.CreateTextBox("Dev_BaudRate", "Baud Rate", 100, True, True)
            dgvBackupFailedDevice.CreateTextBox("Dev_LastLogDown", "Dev_LastLogDown", 80, True, False)
            dgvBackupFailedDevice.CreateTextBox("Dev_WorkingStat", "Status", 80, True, True)
            dgvBackupFailedDevice.CreateTextBox("Branch_id", "Branch_id", 80, True, False)
            dgvBackupFailedDevice.CreateTextBox("server_ip", "server_ip", 80, True, False)
            dgvBackupFailedDevice.CreateTextBox("UniqueId", "Unique Id", 100, True, True)
            dgvBackupFailedDevice.CreateTextBox("dev_sno", "Serial No", 130, True, True)


            dgvBackupFailedDevice.DefaultCellStyle.Font = New System.Drawing.Font("Tahoma", 9, FontStyle.Regular)
            dgvBackupFailedDevice.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
            dgvBackupFailedDevice.ColumnHeadersHeight = 25
            dgvBackupFailedDevice.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            dgvBackupFailedDevice.Columns("chk").Frozen = True

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Builds Ds_GridRec with one empty Emp_Punch table of six text columns and a DateTime
    ''' Punch_Time column; nothing is filled in here.
    ''' </summary>
    Private Sub Grid_Dataset()
        Try

            Ds_GridRec = New DataSet
            Dim dtpunch As New DataTable("Emp_Punch")
            dtpunch.Columns.Add("Employee_Code", Type.GetType("System.String"))
            dtpunch.Columns.Add("Card_No", Type.GetType("System.String"))
            dtpunch.Columns.Add("Employee_Name", Type.GetType("System.String"))
            dtpunch.Columns.Add("Branch", Type.GetType("System.String"))
            dtpunch.Columns.Add("Department", Type.GetType("System.String"))
            dtpunch.Columns.Add("Designation", Type.GetType("System.String"))
            dtpunch.Columns.Add("Punch_Time", Type.GetType("System.DateTime"))
            Ds_GridRec.Tables.Add(dtpunch)


        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)

        End Try

    End Sub

    ''' <summary>
    ''' Disconnects the SDK control on the default frmDeviceSdk instance and then ends the whole
    ''' application, not just this form.
    ''' </summary>
    Private Sub btn_Exit_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        frmDeviceSdk.AxSBXPC.Disconnect()
        Application.Exit()


    End Sub

    ''' <summary>
    ''' When the user minimises the form it is hidden as well, so it drops out of view until another
    ''' part of the program shows it again.
    ''' </summary>
    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        Try
            If Me.WindowState = FormWindowState.Minimized Then
                Me.WindowState = FormWindowState.Minimized

                Me.Hide()

            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Dispose closes the form and releases its controls. Any SDK connection is not touched here.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnExit.Click
        Try
            Me.Dispose()

        Catch ex As Exception
            ShowErrorMessage(ex)

        End Try
    End Sub
    ''' <summary>
    ''' Only rows passing the current search filter are in dgvDev.Rows, so ticking chkAll selects
    ''' just the visible devices; rows hidden by the filter keep their old chk value.
    ''' </summary>
    Private Sub chkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Try
            Dim r As DataGridViewRow
            For Each r In dgvDev.Rows
                r.Cells("chk").Value = chkAll.Checked
            Next
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

#End Region


#Region " Download Punch "

    ''' <summary>
    ''' Backs up enrollment data from each ticked, visible, online device into dbEnrollTble (and
    ''' dbFaceEnrollTble for face-only models). It then replaces the two temp backup tables and runs
    ''' the backup procedure. Connection failures go to the failed-device grid, and the rest of the
    ''' run continues.
    ''' </summary>
    Private Sub cmdbackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBackUp.Click
        Dim flgsts As Boolean = True
        Dim RetVal As Integer
        Dim blnConStatus As Boolean
        Dim intChk As Integer
        Dim SelectedRows() As DataRow, SelectedDevTable As DataTable
        lblStatus.Text = ""
        lblStatus.Refresh()
        Try
            ' The action buttons stay disabled for the whole loop so another action cannot start
            ' on the shared fields. Every exit path below, including the Catch, re-enables them.
            Btn_Status(False)
            DtBackupFailedDevice.Rows.Clear()
            ' AcceptChanges ends any edit still open on a DataRow, so a value just committed from
            ' the grid is part of the copy taken next.
            Ds_Device.Tables(0).AcceptChanges()

            SelectedDevTable = New DataTable
            ' ToTable follows the view's RowFilter and sort, so only devices visible under the
            ' search filter are backed up, in the order the grid shows them.
            SelectedDevTable = Ds_Device.Tables(0).DefaultView.ToTable.Copy
            ' This Select only checks that something is ticked. The loop below tests chk again row
            ' by row, because DtDevice also holds unticked rows.
            SelectedRows = SelectedDevTable.Select("chk = 1", "")
            If SelectedRows.Length = 0 Then
                MsgBox("Please select at least one device for backup", MsgBoxStyle.OkOnly)
                Btn_Status(True)
                Exit Sub
            End If
            ShowWorking()

            ' CreateTable gives dbEnrollTble the backup schema that the ModDev backup routines and
            ' Backup_FingerFace fill; without it the buffer could still hold another action's
            ' columns.
            CreateTable()
            dbEnrollTble.Clear()

            ' DtDevice has the same rows in the same order as dgvDev, since both come from the
            ' same view. This is why index i also addresses the grid row to colour.
            Dim DtDevice = SelectedDevTable.Copy
            Dim i As Integer = 0
            If DtDevice.Rows.Count = 0 Then GoTo tagEnd
            Me.MyProgress.Visible = True
            ' The bar starts at 1 with a maximum of count + 1, and each device adds exactly one
            ' step, either on a failure path before Continue For or at KH. For 3 ticked devices
            ' the maximum is 4 and the value goes 1, 2, 3, 4.
            Me.MyProgress.Maximum = DtDevice.Rows.Count + 1
            Me.MyProgress.Value = 1
            lblStatus.Text = ""
            For i = 0 To DtDevice.Rows.Count - 1

                ' A DBNull chk counts as 0. IIf evaluates both branches, which is harmless here
                ' because both are plain reads of the same cell.
                intChk = IIf(IsDBNull(DtDevice.Rows(i)("chk")), 0, DtDevice.Rows(i)("chk"))
                If intChk <> 1 Then
                    GoTo KH

                End If
                ' The row is loaded into form-level fields that the connect and backup calls below
                ' read. CInt and CLng on a DBNull port, password, COM port or baud rate throw, and
                ' the outer Catch then ends the whole run.
                strDevCode = Trim(DtDevice.Rows(i)("Dev_Code").ToString)
                strDevLocation = Trim(DtDevice.Rows(i)("Dev_Location").ToString)
                ' Branch_id is converted implicitly from trimmed text to Integer, so an empty or
                ' non-numeric value throws and stops the run rather than skipping the device.
                intDevLocation = Trim(DtDevice.Rows(i)("Branch_id").ToString)
                strDevDirection = Trim(DtDevice.Rows(i)("Dev_Direction").ToString)
                strBrand = Trim(DtDevice.Rows(i)("Dev_Type").ToString)
                strProduct = Trim(DtDevice.Rows(i)("Product").ToString)
                strCommunication = Trim(DtDevice.Rows(i)("Dev_ConType").ToString)
                strIpAddress = Trim(DtDevice.Rows(i)("Dev_Ip").ToString)
                intPortNum = CInt(DtDevice.Rows(i)("Dev_PortNum"))
                intPassword = CLng(DtDevice.Rows(i)("Dev_Pwd"))
                intCommPort = CInt(DtDevice.Rows(i)("Dev_ComPort"))
                intbaudRate = CInt(DtDevice.Rows(i)("Dev_BaudRate"))
                strDevStatus = DtDevice.Rows(i)("Dev_WorkingStat").ToString
                strUniqueId = DtDevice.Rows(i)("UniqueId").ToString
                lblStatus.Text = "Working For Device ID : " & strDevCode & ",  Location : " & strDevLocation & " , with IP Address : " & strIpAddress
                lblStatus.Refresh()

                ' Only rows whose Dev_WorkingStat reads ONLINE in any case are contacted. Any
                ' other status turns the row yellow, adds nothing to the failed list and still
                ' advances the progress bar at KH.
                If (strDevStatus.ToUpper = "ONLINE") Then

                    ' These seven models go through the PelviVel connection whatever their
                    ' Dev_Type, because this test comes before any brand test. The same list
                    ' appears in every action on this form and must be kept in step.
                    If strProduct = "S-BC70" Or strProduct = "S-B8CB" Or strProduct = "S-B251CB" Or strProduct = "S-B20CB" Or strProduct = "S-B25CB" Or strProduct = "F7" Or strProduct = "F30" Then
                        ' Connects through the shared TCP listener and licence number with the
                        ' device code as a number, so a non-numeric Dev_Code throws here.
                        blnConStatus = Connect_PelvivelLocalAndRemote(ServerClient.TcpList, Convert.ToInt64(strDevCode), strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand, lngLicNo, False)
                        If blnConStatus = False Then
                            lblStatus.Text = "Device ID :" & strDevCode & ", Location : " & strDevLocation & " ,with IP Address :" & strIpAddress & " is not connected"
                            lblStatus.Refresh()
                            ' Failure handling repeated in every branch: colour the row red, copy
                            ' it into the failed list, advance the bar once, then Continue For so
                            ' KH does not add a second step.
                            dgvDev.Rows(i).DefaultCellStyle.BackColor = Color.Red
                            dgvDev.Refresh()
                            Dim RowF_Failed As DataRow = DtBackupFailedDevice.NewRow()
                            RowF_Failed.ItemArray = DtDevice.Rows(i).ItemArray
                            DtBackupFailedDevice.Rows.Add(RowF_Failed)
                            Me.MyProgress.Value += 1

                            Continue For
                        ElseIf blnConStatus = flgsts Then

                            ' The S-BC70 model uses its own backup routine and is disconnected by
                            ' device code. The other PelviVel models are backed up and
                            ' disconnected as terminal 1.
                            If strProduct = "S-BC70" Then
                                dbEnrollTble = ModDev.Backup_PelviVel_SFB14K(dbEnrollTble, strDevCode, 1, strDatatbaseType)
                                FK_DisConnect(strDevCode)
                            Else
                                dbEnrollTble = ModDev.Backup_PelviVel(dbEnrollTble, strDevCode, 1, strDatatbaseType)
                                FK_DisConnect(1)
                            End If
                            dgvDev.Rows(i).DefaultCellStyle.BackColor = Color.Green
                            dgvDev.Refresh()
                        End If
                        ' Reached after a successful PelviVel backup. Jumping to KH adds the row's
                        ' single progress step and bypasses the brand tests that follow.
                        GoTo KH
                    ElseIf (strBrand = "Standard" Or strBrand = "Picture") Then
                        If (strProduct = "S-B7C" Or strProduct = "S-B10CB") Then
                            ' A stored password of 0 is replaced by 4294967295, the largest UInt32
                            ' value, before the H-series call.
                            If intPassword = 0 Then intPassword = 4294967295

                            ' This path has no separate connect test. The row turns green whatever
                            ' happens inside Backup_HseriesSylvia, and its return value becomes
                            ' the new dbEnrollTble.
                            dbEnrollTble = ModDev.Backup_HseriesSylvia(dbEnrollTble, Convert.ToDouble(strDevCode), strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand, strProduct, strDatatbaseType)

                            dgvDev.Rows(i).DefaultCellStyle.BackColor = Color.Green
                            dgvDev.Refresh()
                        Else
                            ' Each device gets its own frmDeviceSdk instance, and DotNET() is
                            ' called on its SDK control before any connect call uses it.
                            Dim objFrm As New frmDeviceSdk
                            objFrm.AxSBXPC.DotNET()
                            blnConStatus = Connect_SecurEye(objFrm.AxSBXPC, strDevCode, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand)
                            If blnConStatus = False Then
                                lblStatus.Text = "Device ID :" & strDevCode & ", Location : " & strDevLocation & " ,with IP Address :" & strIpAddress & " is not connected"
                                lblStatus.Refresh()
                                dgvDev.Rows(i).DefaultCellStyle.BackColor = Color.Red
                                dgvDev.Refresh()
                                Dim RowF_Failed As DataRow = DtBackupFailedDevice.NewRow()
                                RowF_Failed.ItemArray = DtDevice.Rows(i).ItemArray
                                DtBackupFailedDevice.Rows.Add(RowF_Failed)
                                Me.MyProgress.Value += 1
                                Continue For
                            ElseIf blnConStatus = flgsts Then
                                ' Local terminals are addressed by Dev_Code parsed as Integer,
                                ' with an empty second key and False as the fourth argument. The
                                ' cloud calls below pass intDeviceCode, Dev_Code and True instead.
                                dbEnrollTble = ModDev.Backup_Employee(objFrm.AxSBXPC, dbEnrollTble, Integer.Parse(strDevCode), "", False, strDatatbaseType)
                                dgvDev.Rows(i).DefaultCellStyle.BackColor = Color.Green
                                dgvDev.Refresh()
                                objFrm.AxSBXPC.Disconnect()
                            End If
                            objFrm.Dispose()
                        End If
                    ElseIf (strBrand = "Cloud") Then
                        Dim objFrm As New frmDeviceSdk
                        objFrm.AxSBXPC.DotNET()
                        blnConStatus = Connect_SecurEye(objFrm.AxSBXPC, strUniqueId, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand)
                        If blnConStatus = False Then
                            lblStatus.Text = "Device ID :" & strDevCode & ", Location : " & strDevLocation & " ,with IP Address :" & strIpAddress & " is not connected"
                            lblStatus.Refresh()
                            dgvDev.Rows(i).DefaultCellStyle.BackColor = Color.Red
                            dgvDev.Refresh()
                            Dim RowF_Failed As DataRow = DtBackupFailedDevice.NewRow()
                            RowF_Failed.ItemArray = DtDevice.Rows(i).ItemArray
                            DtBackupFailedDevice.Rows.Add(RowF_Failed)
                            Me.MyProgress.Value += 1
                            Continue For
                        ElseIf blnConStatus = flgsts Then
                            ' This call passes the literal "SQL" as the database type, whereas the
                            ' other branches pass strDatatbaseType.
                            dbEnrollTble = ModDev.Backup_Employee(objFrm.AxSBXPC, dbEnrollTble, intDeviceCode, strDevCode, True, "SQL")
                            dgvDev.Rows(i).DefaultCellStyle.BackColor = Color.Green
                            dgvDev.Refresh()

                            objFrm.AxSBXPC.Disconnect()
                        End If
                        objFrm.Dispose()

                    ElseIf strBrand = "Face" And strCommunication = "NETWORK" Then

                        If strProduct = "S-FB5K" Then
                            ' The S-FB5K model connects with only connection type, IP and port,
                            ' and is then read through the axCZKEM1 control by Backup_FingerFace,
                            ' which adds rows straight into dbEnrollTble.
                            blnConStatus = Connect_Zkeeper(strCommunication, strIpAddress, intPortNum)
                            If blnConStatus = False Then
                                lblStatus.Text = "Device ID :" & strDevCode & ", Location : " & strDevLocation & " ,with IP Address :" & strIpAddress & " is not connected"
                                lblStatus.Refresh()
                                dgvDev.Rows(i).DefaultCellStyle.BackColor = Color.Red
                                dgvDev.Refresh()
                                Dim RowF_Failed As DataRow = DtBackupFailedDevice.NewRow()
                                RowF_Failed.ItemArray = DtDevice.Rows(i).ItemArray
                                DtBackupFailedDevice.Rows.Add(RowF_Failed)
                                Me.MyProgress.Value += 1

                                Continue For
                            ElseIf blnConStatus = flgsts Then
                                Backup_FingerFace(Integer.Parse(strDevCode))
                                dgvDev.Rows(i).DefaultCellStyle.BackColor = Color.Green
                                dgvDev.Refresh()
                            Else
                                GoTo KH
                            End If
                        ElseIf strProduct.ToUpper = "S-F1K".ToUpper Or strProduct.ToUpper = "S-F2K".ToUpper Then
                            blnConStatus = mHanFace.Connect_hanvon(strIpAddress, intPortNum, intPassword)
                            If blnConStatus = False Then
                                lblStatus.Text = "Device ID :" & strDevCode & ", Location : " & strDevLocation & " ,with IP Address :" & strIpAddress & " is not connected"
                                lblStatus.Refresh()
                                dgvDev.Rows(i).DefaultCellStyle.BackColor = Color.Red
                                dgvDev.Refresh()
                                Dim RowF_Failed As DataRow = DtBackupFailedDevice.NewRow()
                                RowF_Failed.ItemArray = DtDevice.Rows(i).ItemArray
                                DtBackupFailedDevice.Rows.Add(RowF_Failed)
                                Me.MyProgress.Value += 1

                                Continue For

                            ElseIf blnConStatus = flgsts Then

                                ' CreatefaceTable replaces dbFaceEnrollTble with a new empty table
                                ' each time this branch connects, before Backup_HanvonFace fills
                                ' it.
                                CreatefaceTable()

                                ' A False result from the face backup after a good connection is
                                ' reported with the same "not connected" text, red row and
                                ' failed-list entry as a connection failure.
                                blnConStatus = mHanFace.Backup_HanvonFace(strDevCode, strIpAddress, intPortNum, intPassword, dbFaceEnrollTble)
                                If blnConStatus = True Then
                                    dgvDev.Rows(i).DefaultCellStyle.BackColor = Color.Green
                                    dgvDev.Refresh()

                                Else
                                    lblStatus.Text = "Device ID :" & strDevCode & ", Location : " & strDevLocation & " ,with IP Address :" & strIpAddress & " is not connected"
                                    lblStatus.Refresh()
                                    dgvDev.Rows(i).DefaultCellStyle.BackColor = Color.Red
                                    dgvDev.Refresh()
                                    Dim RowF_Failed As DataRow = DtBackupFailedDevice.NewRow()
                                    RowF_Failed.ItemArray = DtDevice.Rows(i).ItemArray
                                    DtBackupFailedDevice.Rows.Add(RowF_Failed)
                                    Me.MyProgress.Value += 1
                                    Continue For
                                End If


                            End If
                        End If
                    ElseIf strBrand = "Face and Finger" Then
                        If strProduct = "S-FB4K" Then
                            Dim objFrm As New frmDeviceSdk
                            objFrm.AxSBXPC.DotNET()
                            blnConStatus = Connect_SecurEye(objFrm.AxSBXPC, strDevCode, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand)
                            If blnConStatus = False Then
                                lblStatus.Text = "Device ID :" & strDevCode & ", Location : " & strDevLocation & " ,with IP Address :" & strIpAddress & " is not connected"
                                lblStatus.Refresh()
                                dgvDev.Rows(i).DefaultCellStyle.BackColor = Color.Red
                                dgvDev.Refresh()
                                Dim RowF_Failed As DataRow = DtBackupFailedDevice.NewRow()
                                RowF_Failed.ItemArray = DtDevice.Rows(i).ItemArray
                                DtBackupFailedDevice.Rows.Add(RowF_Failed)
                                Me.MyProgress.Value += 1
                                Continue For
                            ElseIf blnConStatus = flgsts Then
                                ' Unlike the Standard and Cloud paths, the database type is passed
                                ' upper-cased here.
                                dbEnrollTble = ModDev.Backup_Employee(objFrm.AxSBXPC, dbEnrollTble, Integer.Parse(strDevCode), "", False, strDatatbaseType.ToUpper)
                                dgvDev.Rows(i).DefaultCellStyle.BackColor = Color.Green
                                dgvDev.Refresh()
                                objFrm.AxSBXPC.Disconnect()
                            End If
                            objFrm.Dispose()
                        End If
                        If strProduct = "S-FBD4K" Then
                            ' S-FBD4K uses its own connect routine without an SDK form. The
                            ' success path ends by closing the COM port of the AxFP_CLOCK control
                            ' on TimeMain.
                            blnConStatus = Connect_TimmySecurEye(strDevCode, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand)
                            If blnConStatus = False Then
                                lblStatus.Text = "Device ID :" & strDevCode & ", Location : " & strDevLocation & " ,with IP Address :" & strIpAddress & " is not connected"
                                lblStatus.Refresh()
                                dgvDev.Rows(i).DefaultCellStyle.BackColor = Color.Red
                                dgvDev.Refresh()
                                Dim RowF_Failed As DataRow = DtBackupFailedDevice.NewRow()
                                RowF_Failed.ItemArray = DtDevice.Rows(i).ItemArray
                                DtBackupFailedDevice.Rows.Add(RowF_Failed)
                                ' Only this failure path guards the bar. A ProgressBar throws
                                ' ArgumentOutOfRangeException when Value goes past Maximum, so the
                                ' step is skipped once the bar is full.
                                If Me.MyProgress.Value >= Me.MyProgress.Maximum Then
                                Else
                                    Me.MyProgress.Value += 1
                                End If
                                Continue For
                            ElseIf blnConStatus = flgsts Then
                                dbEnrollTble = ModDev.Backup_TimmyEmployee(dbEnrollTble, Integer.Parse(strDevCode), "", False, strDatatbaseType.ToUpper)
                                dgvDev.Rows(i).DefaultCellStyle.BackColor = Color.Green
                                dgvDev.Refresh()
                            End If
                            ' Continue For on the failure path leaves before this line, so the COM
                            ' port is closed only after a successful connect.
                            TimeMain.AxFP_CLOCK.CloseCommPort()
                        End If
                    ElseIf strBrand = "Face With Temperature" Then
                        Dim objFrm As New frmDeviceSdk
                        objFrm.AxSBXPC.DotNET()
                        ' An empty UniqueId means a locally addressed terminal reached by
                        ' Dev_Code. Otherwise the terminal is treated as a cloud device.
                        If strUniqueId.Length = 0 Then
                            blnConStatus = Connect_SecurEye(objFrm.AxSBXPC, strDevCode, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand)
                            If blnConStatus = False Then
                                lblStatus.Text = "Device ID :" & strDevCode & ", Location : " & strDevLocation & " ,with IP Address :" & strIpAddress & " is not connected"
                                lblStatus.Refresh()
                                dgvDev.Rows(i).DefaultCellStyle.BackColor = Color.Red
                                dgvDev.Refresh()
                                Dim RowF_Failed As DataRow = DtBackupFailedDevice.NewRow()
                                RowF_Failed.ItemArray = DtDevice.Rows(i).ItemArray
                                DtBackupFailedDevice.Rows.Add(RowF_Failed)
                                Me.MyProgress.Value += 1
                                Continue For
                            ElseIf blnConStatus = flgsts Then
                                dbEnrollTble = ModDev.Backup_Employee(objFrm.AxSBXPC, dbEnrollTble, Integer.Parse(strDevCode), "", False, strDatatbaseType)
                                dgvDev.Rows(i).DefaultCellStyle.BackColor = Color.Green
                                dgvDev.Refresh()
                                objFrm.AxSBXPC.Disconnect()
                            End If
                        Else
                            ' strBrand is overwritten with "Cloud" so the connect routine takes
                            ' its cloud path. The change lasts only for this row, because the next
                            ' iteration reloads strBrand from its row.
                            strBrand = "Cloud"
                            blnConStatus = Connect_SecurEye(objFrm.AxSBXPC, strUniqueId, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand)
                            If blnConStatus = False Then
                                lblStatus.Text = "Device ID :" & strDevCode & ", Location : " & strDevLocation & " ,with IP Address :" & strIpAddress & " is not connected"
                                lblStatus.Refresh()
                                dgvDev.Rows(i).DefaultCellStyle.BackColor = Color.Red
                                dgvDev.Refresh()
                                Dim RowF_Failed As DataRow = DtBackupFailedDevice.NewRow()
                                RowF_Failed.ItemArray = DtDevice.Rows(i).ItemArray
                                DtBackupFailedDevice.Rows.Add(RowF_Failed)
                                Me.MyProgress.Value += 1
                                Continue For
                            ElseIf blnConStatus = flgsts Then
                                ' As on the Cloud branch, the terminal is addressed through
                                ' intDeviceCode with Dev_Code as the second key and True as the
                                ' fourth argument.
                                dbEnrollTble = ModDev.Backup_Employee(objFrm.AxSBXPC, dbEnrollTble, intDeviceCode, strDevCode, True, strDatatbaseType)
                                dgvDev.Rows(i).DefaultCellStyle.BackColor = Color.Green
                                dgvDev.Refresh()
                                objFrm.AxSBXPC.Disconnect()
                            End If
                        End If
                        objFrm.Dispose()
                    End If
                Else
                    ' Devices not marked ONLINE are shown in yellow and take no other action.
                    dgvDev.Rows(i).DefaultCellStyle.BackColor = Color.Yellow
                End If

' Common end of a row. This is the one progress step for rows that did not leave through Continue
' For.
KH:
                Me.MyProgress.Value += 1

            Next

            ' For Access the two columns are renamed to Password_ and Privilige_ before the bulk
            ' insert, so the DataTable column names line up with the Access backup table.
            If strDatatbaseType.ToUpper = "ACCESS" Then
                dbEnrollTble.Columns("Password").ColumnName = "Password_"
                dbEnrollTble.Columns("Privilige").ColumnName = "Privilige_"
            End If

            Dim strSlQ As New ArrayList

            ' Both temp backup tables are emptied through Insert_Multiple_Tran before the insert,
            ' so they hold only this run's rows even when the insert adds nothing.
            strSlQ.Add("delete from Temp_Mst_DevBackup")
            strSlQ.Add("delete from Temp_tbl_FaceBackup")
            Insert_Multiple_Tran(G_ConString, strSlQ, strDatatbaseType)


            ' A face table left over from an earlier run on this form is sent too, because
            ' dbFaceEnrollTble is not reset at the start of a backup.
            Using ObjDev As New BCLWeldaRo.BCLDevice(G_ConString, 0, strDatatbaseType)
                If dbEnrollTble IsNot Nothing Then
                    RetVal = ObjDev.BulkRecordInsert(dbEnrollTble, "Temp_Mst_DevBackup", strDatatbaseType)
                End If
                If dbFaceEnrollTble IsNot Nothing Then
                    RetVal += ObjDev.BulkRecordInsert(dbFaceEnrollTble, "Temp_tbl_FaceBackup", strDatatbaseType)
                End If
                ' RetVal adds the inserted counts of both tables. For example, 120 finger rows and
                ' 0 face rows give 120, which runs the merge procedure; 0 in total shows the "not
                ' available" message instead.
                If RetVal > 0 Then
                    Using ObjDev1 As New BCLWeldaRo.BCLDevice(G_ConString, 0, strDatatbaseType)
                        ' SQL runs the procedure through an "exec" statement, Access calls
                        ' InsertDeviceBackUP, and any other database type passes the bare
                        ' procedure name to DeleteBackup.
                        If strDatatbaseType.ToUpper = "SQL" Then
                            ObjDev1.DeleteBackup("exec sp_InsertDeviceBackUP", strDatatbaseType)
                        ElseIf strDatatbaseType.ToUpper = "ACCESS" Then
                            ObjDev1.InsertDeviceBackUP("InsertDeviceBackUP", strDatatbaseType, "")
                        Else
                            ObjDev1.DeleteBackup("sp_InsertDeviceBackUP", strDatatbaseType)
                        End If
                    End Using
                    lblStatus.Text = "Backup Successfully taken"
                    lblStatus.Refresh()
                Else
                    lblStatus.Text = "Sorry, Fingers data is not available"
                    lblStatus.Refresh()
                End If
            End Using

' Common end point: the failed-device grid is refreshed, the progress bar hidden and the buttons
' re-enabled.
tagEnd:
            Fill_grid_back_Failed()
            HideWorking()
            Me.MyProgress.Visible = False
            Btn_Status(True)
        Catch ex As Exception
            HideWorking()
            ShowErrorMessage(ex)
            Btn_Status(True)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds dbEnrollTble with the eleven backup columns used by all backup routines. Access
    ''' renames Password and Privilige afterwards, so these names are the ones the routines write
    ''' to.
    ''' </summary>
    Private Sub CreateTable()
        Try
            Me.dbEnrollTble = New DataTable

            With dbEnrollTble
                .Columns.Add("Device_Id", GetType(String))
                .Columns.Add("Enroll_No", GetType(String))
                ' In rows written by Backup_FingerFace, Finger_No says what the row holds: 0 to 9
                ' for finger templates, 50 for the face template, 51 for the card number and 52
                ' for the user record itself.
                .Columns.Add("Finger_No", GetType(Int32))
                .Columns.Add("Privilige", GetType(Int32))
                .Columns.Add("Password", GetType(Int32))
                .Columns.Add("FP_Data", GetType(Byte()))
                .Columns.Add("Backup_Date", GetType(Date))
                .Columns.Add("comp_id", GetType(Int32))
                ' Face_Data is text and also carries finger templates and card numbers in
                ' Backup_FingerFace, since those are read from the SDK as strings.
                .Columns.Add("Face_Data", GetType(String))
                .Columns.Add("User_EnbStat", GetType(Boolean))
                .Columns.Add("User_Flag", GetType(Int32))

            End With
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Schema for face templates read by the face-only backup: device, card number, template text
    ''' and backup date.
    ''' </summary>
    Private Sub CreatefaceTable()
        Try
            Me.dbFaceEnrollTble = New DataTable

            With dbFaceEnrollTble
                .Columns.Add("Dev_Id", GetType(String))
                .Columns.Add("Card_No", GetType(String))
                .Columns.Add("Face_Data", GetType(String))
                .Columns.Add("Backup_Date", GetType(Date))
            End With
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try

    End Sub
#End Region

    ''' <summary>
    ''' Reads every user from the terminal held by axCZKEM1 and appends rows to dbEnrollTble: one
    ''' user row, an optional card row, one row per stored finger template and an optional face row.
    ''' The terminal must already be connected by Connect_Zkeeper. It is disabled for the read and
    ''' disconnected at the end.
    ''' </summary>
    Private Sub Backup_FingerFace(ByVal intDevId As Integer)
        Dim dRw As DataRow
        Dim idwFingerIndex As Integer
        Dim dwEnrollNumber As String = ""
        Dim sName As String = ""
        Dim sPassword As String = ""
        Dim sTmpData As String = ""
        Dim intPrevilige As Integer
        Dim bEnabled As Boolean = False
        Dim pass As Integer
        Dim iFlag As Integer
        Dim iUF As Integer
        Dim Serial As String = ""
        Dim intDev As Integer

        intDev = intDevId

        ' The terminal is disabled while its data is read, so users cannot change enrollments at
        ' the keypad mid-read. It is re-enabled only after the loop.
        axCZKEM1.EnableDevice(intDev, False)
        Cursor = Cursors.WaitCursor
        ' ReadAllUserID and ReadAllTemplate are called first so the SDK holds users and templates
        ' before the per-user calls below.
        axCZKEM1.ReadAllUserID(intDev)
        axCZKEM1.ReadAllTemplate(intDev)

        ' Each True result moves to the next user and fills the ByRef variables. The loop ends
        ' when the SDK returns False after the last user.
        While axCZKEM1.SSR_GetAllUserInfo(intDev, dwEnrollNumber, sName, sPassword, intPrevilige, bEnabled)
            ' An empty device password is stored as 0. A non-numeric one makes Integer.Parse
            ' throw, which ends the whole backup in the caller's Catch.
            If sPassword = String.Empty Then
                pass = 0
            Else
                pass = Integer.Parse(sPassword)
            End If
            'userid,fngno,password,privilige,fp template

            dRw = dbEnrollTble.NewRow()

            ' The user row keeps the real privilege and password, with Finger_No 52 and User_Flag
            ' 99. For example, user "15" with password "1234" becomes Device_Id = code, Enroll_No
            ' "15", Password 1234.
            dRw("Device_Id") = intDevId
            dRw("Enroll_No") = dwEnrollNumber
            dRw("Finger_No") = 52
            dRw("Privilige") = intPrevilige
            dRw("Password") = pass
            dRw("FP_Data") = 0
            dRw("Face_Data") = ""
            dRw("Backup_Date") = New Date(Date.Today.Year, Date.Today.Month, Date.Today.Day)
            dRw("User_EnbStat") = bEnabled
            dRw("User_Flag") = 99
            dbEnrollTble.Rows.Add(dRw)

            ' A card row is added only when the card number read is neither empty nor "0". Its
            ' Privilige and Password are filled with 99 because only Face_Data matters for it.
            axCZKEM1.GetStrCardNumber(Serial)
            If Serial <> String.Empty And Serial <> "0" Then
                dRw = dbEnrollTble.NewRow()
                dRw("Device_Id") = intDevId
                dRw("Enroll_No") = dwEnrollNumber
                dRw("Finger_No") = 51
                dRw("Privilige") = 99
                dRw("Password") = 99
                dRw("FP_Data") = 0
                dRw("Face_Data") = Serial
                dRw("Backup_Date") = New Date(Date.Today.Year, Date.Today.Month, Date.Today.Day)
                dRw("User_EnbStat") = bEnabled
                dRw("User_Flag") = 99
                dbEnrollTble.Rows.Add(dRw)
            End If


            ' Finger indexes 0 to 9 are tried, and a row is added only for indexes that hold a
            ' template. User_Flag takes the flag returned with that template.
            For idwFingerIndex = 0 To 9
                If axCZKEM1.GetUserTmpExStr(intDev, dwEnrollNumber, idwFingerIndex, iFlag, sTmpData, iUF) Then
                    dRw = dbEnrollTble.NewRow()
                    dRw("Device_Id") = intDevId
                    dRw("Enroll_No") = dwEnrollNumber
                    dRw("Finger_No") = idwFingerIndex
                    dRw("Privilige") = 99
                    dRw("Password") = 99
                    dRw("FP_Data") = 0
                    dRw("Face_Data") = sTmpData
                    dRw("Backup_Date") = New Date(Date.Today.Year, Date.Today.Month, Date.Today.Day)
                    dRw("User_EnbStat") = bEnabled
                    dRw("User_Flag") = iFlag
                    dbEnrollTble.Rows.Add(dRw)
                End If
            Next
            ' Face templates are asked for at index 50, which is also the Finger_No stored for
            ' them. User_Flag carries the value returned in iUF.
            idwFingerIndex = 50
            If axCZKEM1.GetUserFaceStr(intDev, dwEnrollNumber, idwFingerIndex, sTmpData, iUF) Then
                dRw = dbEnrollTble.NewRow()
                dRw("Device_Id") = intDevId
                dRw("Enroll_No") = dwEnrollNumber
                dRw("Finger_No") = idwFingerIndex
                dRw("Privilige") = 99
                dRw("Password") = 99
                dRw("FP_Data") = 0
                dRw("Face_Data") = sTmpData
                dRw("Backup_Date") = New Date(Date.Today.Year, Date.Today.Month, Date.Today.Day)
                dRw("User_EnbStat") = bEnabled
                dRw("User_Flag") = iUF
                dbEnrollTble.Rows.Add(dRw)
            End If
            ' AcceptChanges marks this user's rows as unchanged before the next user is read.
            dbEnrollTble.AcceptChanges()
        End While

        ' The terminal is re-enabled and disconnected only when the loop ends normally. The wait
        ' cursor set above is restored here too.
        axCZKEM1.EnableDevice(intDev, True)
        Me.Cursor = Cursors.Default

        axCZKEM1.Disconnect()
    End Sub

#Region "Fingerprint function"
    ''' <summary>
    ''' Maps SDK error codes 0 to 8 to their names, with any other code giving an empty string. The
    ''' argument is ByRef but is not changed.
    ''' </summary>
    Public Function ErrorPrint(ByRef aErrorCode As Integer) As String
        Select Case aErrorCode
            Case 0
                Return "SUCCESS"

            Case 1
                Return "ERR_COMPORT_ERROR"

            Case 2
                Return "ERR_WRITE_FAIL"

            Case 3
                Return "ERR_READ_FAIL"

            Case 4
                Return "ERR_INVALID_PARAM"

            Case 5
                Return "ERR_NON_CARRYOUT"

            Case 6
                Return "ERR_LOG_END"

            Case 7
                Return "ERR_MEMORY"

            Case 8
                Return "ERR_MULTIUSER"

            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Asks for a company name and writes it to every ticked device. InputBox returns an empty
    ''' string on Cancel, so Cancel and an empty entry both skip SetCompanyName.
    ''' </summary>
    Private Sub btnSetCompanyName_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSetCompanyName.Click
        Try

            Btn_Status(False)
            lblStatus.Text = ""
            lblStatus.Refresh()
            strCompanyName = String.Empty
            strCompanyName = InputBox("Set Company Name", "Set Company Name")
            If String.IsNullOrEmpty(strCompanyName) Then
            Else
                SetCompanyName()
            End If
            Btn_Status(True)
        Catch ex As Exception
            ' The Catch re-enables the buttons without showing the error. SetCompanyName reports
            ' its own errors in its own Catch.
            Btn_Status(True)
        End Try
    End Sub


    ''' <summary>
    ''' Writes strCompanyName to each ticked, visible device, choosing the connect and write
    ''' routines by brand and model as in the backup. Unlike the backup, it does not test
    ''' Dev_WorkingStat, so offline devices are tried too.
    ''' </summary>
    Private Sub SetCompanyName()
        Dim flgsts As Boolean = True
        Dim blnConStatus As Boolean

        Dim SelectedRows() As DataRow
        Try

            DtBackupFailedDevice.Rows.Clear()
            Ds_Device.Tables(0).AcceptChanges()
            Dim SelectedDevTable As DataTable
            SelectedDevTable = New DataTable
            SelectedDevTable = Ds_Device.Tables(0).DefaultView.ToTable.Copy
            SelectedRows = SelectedDevTable.Select("chk = 1", "")
            If SelectedRows.Length = 0 Then
                MsgBox("Please select at least one device for Set Company Name", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ShowWorking()

            CreateTable()
            dbEnrollTble.Clear()


            Dim DtDevice = SelectedDevTable.Copy
            Dim i As Integer
            If DtDevice.Rows.Count = 0 Then GoTo tagEnd


            Me.MyProgress.Visible = True
            Me.MyProgress.Maximum = DtDevice.Rows.Count + 1
            Me.MyProgress.Value = 1
            For i = 0 To DtDevice.Rows.Count - 1

                ' Any chk value other than 0 counts as ticked here, whereas the backup requires
                ' exactly 1.
                intCheck = IIf(IsDBNull(DtDevice.Rows(i)("chk")), 0, DtDevice.Rows(i)("chk"))
                If intCheck = 0 Then
                    GoTo KH

                End If
                strDevCode = DtDevice.Rows(i)("Dev_Code").ToString
                strDevNm = DtDevice.Rows(i)("Dev_Name").ToString
                strDevSortNm = DtDevice.Rows(i)("Dev_SortName").ToString
                strDevLocation = DtDevice.Rows(i)("Dev_Location").ToString
                strDevDirection = DtDevice.Rows(i)("Dev_Direction").ToString
                strBrand = DtDevice.Rows(i)("Dev_Type").ToString
                strProduct = DtDevice.Rows(i)("Product").ToString
                strCommunication = DtDevice.Rows(i)("Dev_ConType").ToString
                strIpAddress = DtDevice.Rows(i)("Dev_Ip").ToString
                ' The numeric fields are converted from text, so an empty or DBNull value throws
                ' FormatException and ends the whole run in the Catch.
                intPortNum = Convert.ToInt32(DtDevice.Rows(i)("Dev_PortNum").ToString)
                intPassword = Convert.ToInt32(DtDevice.Rows(i)("Dev_Pwd").ToString)
                intCommPort = Convert.ToInt32(DtDevice.Rows(i)("Dev_ComPort").ToString)
                intbaudRate = Convert.ToInt32(DtDevice.Rows(i)("Dev_BaudRate").ToString)
                strDevStatus = DtDevice.Rows(i)("Dev_WorkingStat").ToString
                strDevStatus = DtDevice.Rows(i)("Dev_WorkingStat").ToString
                strUniqueId = DtDevice.Rows(i)("UniqueId").ToString
                lblStatus.Text = "Working For Device ID :" & strDevCode & ", Location : " & strDevLocation & " ,with IP Address : " & strIpAddress
                lblStatus.Refresh()
                ' Only these four brands are handled. A row of any other brand, including "Cloud",
                ' is loaded and shown in the status label but not contacted.
                If (strBrand = "Standard" Or strBrand = "Picture" Or strBrand = "Face and Finger" Or strBrand = "Face With Temperature") Then
                    If strProduct = "S-BC70" Or strProduct = "S-B8CB" Or strProduct = "S-B251CB" Or strProduct = "S-B20CB" Or strProduct = "S-B25CB" Or strProduct = "F7" Or strProduct = "F30" Then
                        blnConStatus = Connect_PelvivelLocalAndRemote(ServerClient.TcpList, Convert.ToInt64(strDevCode), strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand, lngLicNo, False)
                        If blnConStatus = False Then
                            lblStatus.Text = "Device ID :" & strDevCode & ", Location : " & strDevLocation & " ,with IP Address :" & strIpAddress & " is not connected"
                            lblStatus.Refresh()
                            dgvDev.Rows(i).DefaultCellStyle.BackColor = Color.Red
                            dgvDev.Refresh()
                            Dim RowF_Failed As DataRow = DtBackupFailedDevice.NewRow()
                            RowF_Failed.ItemArray = DtDevice.Rows(i).ItemArray
                            DtBackupFailedDevice.Rows.Add(RowF_Failed)
                            Me.MyProgress.Value += 1
                            GoTo KH
                        ElseIf blnConStatus = flgsts Then
                            ' The PelviVel terminal is addressed as 1 here, while FK_DisConnect
                            ' below picks code or 1 by model. The disconnect runs after both
                            ' success and failure of the write.
                            Dim result As Boolean = ModDev.SetCompany_PelviVel(1, strCompanyName)
                            If result = False Then
                                lblStatus.Text = "Device ID :" & strDevCode & ", Location : " & strDevLocation & " ,with IP Address :" & strIpAddress & " is not connected"
                                lblStatus.Refresh()
                                dgvDev.Rows(i).DefaultCellStyle.BackColor = Color.Red
                                dgvDev.Refresh()
                                Dim RowF_Failed As DataRow = DtBackupFailedDevice.NewRow()
                                RowF_Failed.ItemArray = DtDevice.Rows(i).ItemArray
                                DtBackupFailedDevice.Rows.Add(RowF_Failed)
                                Me.MyProgress.Value += 1
                            ElseIf result = flgsts Then
                                dgvDev.Rows(i).DefaultCellStyle.BackColor = Color.Green
                                dgvDev.Refresh()
                            End If
                            If strProduct = "S-BC70" Then
                                FK_DisConnect(strDevCode)
                            Else
                                FK_DisConnect(1)
                            End If

                        End If
                    ElseIf strProduct = "S-B7C" Or strProduct = "S-B10CB" Then
                        ' H-series models connect through Connect_HSeries here, and the
                        ' zero-password substitution used by the backup and time actions is not
                        ' applied.
                        blnConStatus = Connect_HSeries(Convert.ToInt64(strDevCode), strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand, strProduct)
                        If blnConStatus = False Then
                            lblStatus.Text = "Device ID :" & strDevCode & ", Location : " & strDevLocation & " ,with IP Address :" & strIpAddress & " is not connected"
                            lblStatus.Refresh()
                            dgvDev.Rows(i).DefaultCellStyle.BackColor = Color.Red
                            dgvDev.Refresh()
                            Dim RowF_Failed As DataRow = DtBackupFailedDevice.NewRow()
                            RowF_Failed.ItemArray = DtDevice.Rows(i).ItemArray
                            DtBackupFailedDevice.Rows.Add(RowF_Failed)
                            Me.MyProgress.Value += 1
                            GoTo KH
                        ElseIf blnConStatus = flgsts Then
                            ' The company name is written to terminal 1 once the connection is up,
                            ' and the result alone decides red or green.
                            Dim result As Boolean = ModDev.SetCompany_HSeries(1, strCompanyName)
                            If result = False Then
                                lblStatus.Text = "Device ID :" & strDevCode & ", Location : " & strDevLocation & " ,with IP Address :" & strIpAddress & " is not connected"
                                lblStatus.Refresh()
                                dgvDev.Rows(i).DefaultCellStyle.BackColor = Color.Red
                                dgvDev.Refresh()
                                Dim RowF_Failed As DataRow = DtBackupFailedDevice.NewRow()
                                RowF_Failed.ItemArray = DtDevice.Rows(i).ItemArray
                                DtBackupFailedDevice.Rows.Add(RowF_Failed)
                                Me.MyProgress.Value += 1
                                GoTo KH
                            ElseIf result = flgsts Then
                                dgvDev.Rows(i).DefaultCellStyle.BackColor = Color.Green
                                dgvDev.Refresh()
                                GoTo KH
                            End If
                        Else
                            GoTo KH
                        End If
                    ElseIf strProduct = "S-B6CB" Then
                        If strUniqueId.Length = 0 Then

                            blnConStatus = Connect_SecurEye_Temperature_SB6CB(strDevCode, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand, False)

                            If blnConStatus = False Then
                                lblStatus.Text = "Device ID :" & strDevCode & ", Location : " & strDevLocation & " ,with IP Address :" & strIpAddress & " is not connected"
                                lblStatus.Refresh()
                                dgvDev.Rows(i).DefaultCellStyle.BackColor = Color.Red
                                dgvDev.Refresh()
                                Dim RowF_Failed As DataRow = DtBackupFailedDevice.NewRow()
                                RowF_Failed.ItemArray = DtDevice.Rows(i).ItemArray
                                DtBackupFailedDevice.Rows.Add(RowF_Failed)
                                Me.MyProgress.Value += 1
                                GoTo KH
                            ElseIf blnConStatus = flgsts Then
                                Set_All_CompanyName_temperatureSB6CB(strDevCode, strCompanyName)
                                dgvDev.Rows(i).DefaultCellStyle.BackColor = Color.Green
                                dgvDev.Refresh()

                            End If
                            ' The local S-B6CB connection is closed by Dev_Code parsed as Integer
                            ' after both a failed and a successful write.
                            SBXPCDLL.Disconnect(Integer.Parse(strDevCode))
                        Else
                            Dim BlnCloudConn As Boolean = Connect_SecurEye_Temperature_SB6CB(strUniqueId, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand, True)

                            If BlnCloudConn = False Then
                                lblStatus.Text = "Device ID :" & strDevCode & ", Location : " & strDevLocation & " ,with IP Address :" & strIpAddress & " is not connected"
                                lblStatus.Refresh()
                                dgvDev.Rows(i).DefaultCellStyle.BackColor = Color.Red
                                dgvDev.Refresh()
                                Dim RowF_Failed As DataRow = DtBackupFailedDevice.NewRow()
                                RowF_Failed.ItemArray = DtDevice.Rows(i).ItemArray
                                DtBackupFailedDevice.Rows.Add(RowF_Failed)
                                Me.MyProgress.Value += 1
                                GoTo KH
                            ElseIf BlnCloudConn = flgsts Then
                                ' After a cloud connection the terminal is addressed by
                                ' intDeviceCode, turned into text because the helper parses its
                                ' first argument back to Integer.
                                Set_All_CompanyName_temperatureSB6CB(Convert.ToString(intDeviceCode), strCompanyName)
                                dgvDev.Rows(i).DefaultCellStyle.BackColor = Color.Green
                                dgvDev.Refresh()

                            End If
                            SBXPCDLL.Disconnect(intDeviceCode)

                        End If


                    Else
                        ' All other models of the four brands go through the generic Connect with
                        ' the product code, on a new frmDeviceSdk. This path sets no colour after
                        ' a successful write.
                        Dim objFrm As New frmDeviceSdk
                        objFrm.AxSBXPC.DotNET()
                        blnConStatus = Connect(objFrm.AxSBXPC, strDevCode, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand, strProduct)
                        If blnConStatus = False Then
                            lblStatus.Text = "Device ID :" & strDevCode & ", Location : " & strDevLocation & " ,with IP Address :" & strIpAddress & " is not connected"
                            lblStatus.Refresh()
                            dgvDev.Rows(i).DefaultCellStyle.BackColor = Color.Red
                            dgvDev.Refresh()
                            Dim RowF_Failed As DataRow = DtBackupFailedDevice.NewRow()
                            RowF_Failed.ItemArray = DtDevice.Rows(i).ItemArray
                            DtBackupFailedDevice.Rows.Add(RowF_Failed)
                            Me.MyProgress.Value += 1
                            GoTo KH
                        ElseIf blnConStatus = flgsts Then

                            If strBrand.ToUpper = "CLOUD" Then
                                Set_All_CompanyName(Convert.ToString(intDeviceCode), strCompanyName)
                            Else
                                Set_All_CompanyName(strDevCode, strCompanyName)
                            End If

                            objFrm.AxSBXPC.Disconnect()
                        End If
                        objFrm.Dispose()
                    End If
                End If
' KH here carries no progress step, so the bar advances only where a failure path adds one.
KH:
            Next

' The failed-device grid and the final status text are shown even when some rows failed.
tagEnd:
            Fill_grid_back_Failed()
            lblStatus.Text = "Finish Working"
            lblStatus.Refresh()
            HideWorking()
        Catch ex As Exception
            HideWorking()
            ShowErrorMessage(ex)
        End Try
    End Sub


    ''' <summary>
    ''' Sets the clock of each ticked, visible device, choosing the route by brand and model. A
    ''' failed connection lands the row in the failed-device grid, and a failed set after a good
    ''' connection only turns the row red on some paths.
    ''' </summary>
    Private Sub SetDeviceTime()
        Dim flgsts As Boolean = True
        Dim blnConStatus As Boolean
        Dim SelectedRows() As DataRow
        Dim strDevCodests As String

        Try
            DtBackupFailedDevice.Rows.Clear()
            Ds_Device.Tables(0).AcceptChanges()
            Dim SelectedDevTable As New DataTable
            SelectedDevTable = Ds_Device.Tables(0).DefaultView.ToTable.Copy
            SelectedRows = SelectedDevTable.Select("chk = 1", "")
            If SelectedRows.Length = 0 Then
                MsgBox("Please select at least one device for Set Device Time", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ShowWorking()
            CreateTable()
            dbEnrollTble.Clear()
            Dim DtDevice = SelectedDevTable.Copy
            Dim i As Integer
            If DtDevice.Rows.Count = 0 Then GoTo tagEnd
            Me.MyProgress.Visible = True
            Me.MyProgress.Maximum = DtDevice.Rows.Count + 1
            Me.MyProgress.Value = 1
            For i = 0 To DtDevice.Rows.Count - 1

                intCheck = IIf(IsDBNull(DtDevice.Rows(i)("chk")), 0, DtDevice.Rows(i)("chk"))
                If intCheck = 0 Then
                    GoTo KH

                End If
                strDevCode = Trim(DtDevice.Rows(i)("Dev_Code").ToString)
                strDevNm = Trim(DtDevice.Rows(i)("Dev_Name").ToString)
                strDevSortNm = Trim(DtDevice.Rows(i)("Dev_SortName").ToString)
                strDevLocation = Trim(DtDevice.Rows(i)("Dev_Location").ToString)
                strDevDirection = Trim(DtDevice.Rows(i)("Dev_Direction").ToString)
                strBrand = Trim(DtDevice.Rows(i)("Dev_Type").ToString)
                strProduct = Trim(DtDevice.Rows(i)("Product").ToString)
                strCommunication = Trim(DtDevice.Rows(i)("Dev_ConType").ToString)
                strIpAddress = Trim(DtDevice.Rows(i)("Dev_Ip").ToString)
                intPortNum = Convert.ToInt32(DtDevice.Rows(i)("Dev_PortNum").ToString)
                intPassword = Convert.ToInt32(DtDevice.Rows(i)("Dev_Pwd").ToString)
                intCommPort = Convert.ToInt32(DtDevice.Rows(i)("Dev_ComPort").ToString)
                intbaudRate = Convert.ToInt32(DtDevice.Rows(i)("Dev_BaudRate").ToString)
                strDevStatus = Trim(DtDevice.Rows(i)("Dev_WorkingStat").ToString)
                strUniqueId = Trim(DtDevice.Rows(i)("UniqueId").ToString)
                ' The untrimmed Dev_Location is kept separately for the status messages on most
                ' paths, while strDevLocation holds the trimmed value.
                strDevCodests = DtDevice.Rows(i)("Dev_Location").ToString
                lblStatus.Text = "Working For Device ID :" & strDevCode & ", Location : " & strDevCodests & " ,with IP Address : " & strIpAddress
                lblStatus.Refresh()
                If (strBrand = "Standard" Or strBrand = "Picture" Or strBrand = "Face and Finger" Or strBrand = "Face With Temperature") Then
                    If strProduct.ToUpper = "S-B7C" Or strProduct.ToUpper = "S-B10CB" Then
                        ' As in the backup, a zero password is replaced by 4294967295 for the
                        ' H-series call.
                        If intPassword = 0 Then intPassword = 4294967295

                        ' SetTime_Hseries connects and sets the time in one call. Its result only
                        ' colours the row and adds nothing to the failed list.
                        Dim BlnstatusS = SetTime_Hseries(Convert.ToDouble(strDevCode), strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand, strProduct.ToUpper)
                        If BlnstatusS = True Then
                            dgvDev.Rows(i).DefaultCellStyle.BackColor = Color.Green
                            dgvDev.Refresh()

                        Else
                            dgvDev.Rows(i).DefaultCellStyle.BackColor = Color.Red
                            dgvDev.Refresh()
                        End If

                    ElseIf strProduct.ToUpper = "S-B6CB" Then
                        If strUniqueId.Length = 0 Then
                            blnConStatus = Connect_SecurEye_Temperature_SB6CB(strDevCode, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand, False)

                            If blnConStatus = False Then
                                lblStatus.Text = "Device ID :" & strDevCode & ", Location : " & strDevCodests & " ,with IP Address :" & strIpAddress & " is not connected"
                                lblStatus.Refresh()
                                dgvDev.Rows(i).DefaultCellStyle.BackColor = Color.Red
                                dgvDev.Refresh()
                                Dim RowF_Failed As DataRow = DtBackupFailedDevice.NewRow()
                                RowF_Failed.ItemArray = DtDevice.Rows(i).ItemArray
                                DtBackupFailedDevice.Rows.Add(RowF_Failed)
                                Me.MyProgress.Value += 1
                                Continue For
                            ElseIf blnConStatus = flgsts Then
                                ' Set_All_DeviceTime works through a new frmDeviceSdk instance.
                                ' The SBXPCDLL connection opened above is then closed with
                                ' Dev_Code converted implicitly to Integer.
                                Set_All_DeviceTime(strDevCode)
                                SBXPCDLL.Disconnect(strDevCode)
                            Else
                                GoTo KH
                            End If
                        Else
                            Dim BlnCloudConn1 = Connect_SecurEye_Temperature_SB6CB(strUniqueId, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand, True)

                            If BlnCloudConn1 = False Then
                                lblStatus.Text = "Device ID :" & strDevCode & ", Location : " & strDevCodests & " ,with IP Address :" & strIpAddress & " is not connected"
                                lblStatus.Refresh()
                                dgvDev.Rows(i).DefaultCellStyle.BackColor = Color.Red
                                dgvDev.Refresh()
                                Dim RowF_Failed As DataRow = DtBackupFailedDevice.NewRow()
                                RowF_Failed.ItemArray = DtDevice.Rows(i).ItemArray
                                DtBackupFailedDevice.Rows.Add(RowF_Failed)
                                Me.MyProgress.Value += 1
                                Continue For
                            ElseIf BlnCloudConn1 = flgsts Then
                                ' For cloud-connected S-B6CB terminals the time call and the
                                ' disconnect both use intDeviceCode instead of Dev_Code.
                                Set_All_DeviceTime(intDeviceCode)
                                SBXPCDLL.Disconnect(intDeviceCode)
                                GoTo KH
                            End If
                        End If
                    ElseIf strProduct = "S-BC70" Or strProduct = "S-B8CB" Or strProduct = "S-B251CB" Or strProduct = "S-B20CB" Or strProduct = "S-B25CB" Or strProduct = "F7" Or strProduct = "F30" Then
                        blnConStatus = Connect_PelvivelLocalAndRemote(ServerClient.TcpList, Convert.ToInt64(strDevCode), strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand, lngLicNo, False)
                        If blnConStatus = False Then
                            lblStatus.Text = "Device ID :" & strDevCode & ", Location : " & strDevLocation & " ,with IP Address :" & strIpAddress & " is not connected"
                            lblStatus.Refresh()
                            dgvDev.Rows(i).DefaultCellStyle.BackColor = Color.Red
                            dgvDev.Refresh()
                            Dim RowF_Failed As DataRow = DtBackupFailedDevice.NewRow()
                            RowF_Failed.ItemArray = DtDevice.Rows(i).ItemArray
                            DtBackupFailedDevice.Rows.Add(RowF_Failed)
                            Me.MyProgress.Value += 1
                            Continue For
                        ElseIf blnConStatus = flgsts Then
                            ' The time is set on terminal 1. A False result is reported as "not
                            ' connected" and the row is added to the failed list.
                            Dim result As Boolean = ModDev.SetTime_PelviVel(1)
                            If result = False Then
                                lblStatus.Text = "Device ID :" & strDevCode & ", Location : " & strDevLocation & " ,with IP Address :" & strIpAddress & " is not connected"
                                lblStatus.Refresh()
                                dgvDev.Rows(i).DefaultCellStyle.BackColor = Color.Red
                                dgvDev.Refresh()
                                Dim RowF_Failed As DataRow = DtBackupFailedDevice.NewRow()
                                RowF_Failed.ItemArray = DtDevice.Rows(i).ItemArray
                                DtBackupFailedDevice.Rows.Add(RowF_Failed)
                                Me.MyProgress.Value += 1
                            ElseIf result = flgsts Then
                                ' The time is read back after setting it. The terminal is
                                ' disconnected only when that read returns something other than
                                ' "NONE", and the row turns green either way.
                                Dim strtime As String = ModDev.GetTime_PelviVel(1)
                                If strtime <> "NONE" Then
                                    If strProduct = "S-BC70" Then
                                        FK_DisConnect(strDevCode)
                                    Else
                                        FK_DisConnect(1)
                                    End If


                                End If
                                dgvDev.Rows(i).DefaultCellStyle.BackColor = Color.Green
                                dgvDev.Refresh()

                            Else
                                GoTo KH
                            End If
                        Else
                            GoTo KH
                        End If

                    Else
                        Dim objFrm As New frmDeviceSdk
                        objFrm.AxSBXPC.DotNET()
                        blnConStatus = Connect(objFrm.AxSBXPC, strDevCode, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand, strProduct)
                        If blnConStatus = False Then
                            lblStatus.Text = "Device ID :" & strDevCode & ", Location : " & strDevCodests & " ,with IP Address :" & strIpAddress & " is not connected"
                            lblStatus.Refresh()
                            dgvDev.Rows(i).DefaultCellStyle.BackColor = Color.Red
                            dgvDev.Refresh()
                            Dim RowF_Failed As DataRow = DtBackupFailedDevice.NewRow()
                            RowF_Failed.ItemArray = DtDevice.Rows(i).ItemArray
                            DtBackupFailedDevice.Rows.Add(RowF_Failed)
                            Me.MyProgress.Value += 1
                            Continue For
                        ElseIf blnConStatus = flgsts Then
                            Set_All_DeviceTime(strDevCode)

                            objFrm.AxSBXPC.Disconnect()
                        End If
                        objFrm.Dispose()
                    End If
                ElseIf strBrand = "Cloud" Then
                    Dim objFrm As New frmDeviceSdk
                    objFrm.AxSBXPC.DotNET()
                    blnConStatus = Connect(objFrm.AxSBXPC, strUniqueId, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand, strProduct)
                    If blnConStatus = False Then
                        lblStatus.Text = "Device ID :" & strDevCode & ", Location : " & strDevCodests & " ,with IP Address :" & strIpAddress & " is not connected"
                        lblStatus.Refresh()
                        dgvDev.Rows(i).DefaultCellStyle.BackColor = Color.Red
                        dgvDev.Refresh()
                        Dim RowF_Failed As DataRow = DtBackupFailedDevice.NewRow()
                        RowF_Failed.ItemArray = DtDevice.Rows(i).ItemArray
                        DtBackupFailedDevice.Rows.Add(RowF_Failed)
                        Me.MyProgress.Value += 1
                        Continue For
                    ElseIf blnConStatus = flgsts Then

                        Set_All_DeviceTime(intDeviceCode)

                        objFrm.AxSBXPC.Disconnect()
                    End If
                    objFrm.Dispose()
                End If
' Single progress step for rows that did not leave through Continue For.
KH:
                Me.MyProgress.Value += 1
            Next
tagEnd:
            Fill_grid_back_Failed()
            lblStatus.Text = "Finish Working"
            lblStatus.Refresh()
            Me.MyProgress.Visible = False
            HideWorking()
        Catch ex As Exception
            HideWorking()
            ShowErrorMessage(ex)
        End Try
    End Sub


    ''' <summary>
    ''' Writes a company name to one terminal through a new frmDeviceSdk instance, not the caller's.
    ''' The code is parsed with Integer.Parse, so non-numeric text throws into the caller's Catch.
    ''' </summary>
    Private Sub Set_All_CompanyName(ByVal strDevCode As String, ByVal strCompanyNm As String)
        Dim objFrm As New frmDeviceSdk
        objFrm.AxSBXPC.DotNET()
        Application.DoEvents()
        Dim strCompany As String
        Dim bRet As Boolean
        ' The terminal is disabled before the write. If that fails the method returns at once,
        ' with no write, no re-enable and nothing reported to the caller.
        bRet = objFrm.AxSBXPC.EnableDevice(Integer.Parse(strDevCode), 0)
        If bRet = False Then Exit Sub

        strCompany = strCompanyNm
        ' The result of SetCompanyName1 does not change what happens next. The terminal is
        ' re-enabled with -1 either way.
        bRet = objFrm.AxSBXPC.SetCompanyName1(Integer.Parse(strDevCode), 1, strCompany)
        If bRet = True Then
        End If
        objFrm.AxSBXPC.EnableDevice(Integer.Parse(strDevCode), -1)
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Same steps as Set_All_CompanyName but through SBXPCDLL on the already open connection. The
    ''' terminal is re-enabled with &amp;HFF (255) instead of -1.
    ''' </summary>
    Private Sub Set_All_CompanyName_temperatureSB6CB(ByVal strDevCode As String, ByVal strCompanyNm As String)
        Application.DoEvents()
        Dim strCompany As String
        Dim bRet As Boolean
        bRet = SBXPCDLL.EnableDevice(Integer.Parse(strDevCode), 0)
        If bRet = False Then Exit Sub

        strCompany = strCompanyNm
        bRet = SBXPCDLL.SetCompanyName1(Integer.Parse(strDevCode), 1, strCompany)
        If bRet = True Then
        End If
        SBXPCDLL.EnableDevice(Integer.Parse(strDevCode), &HFF)
        Application.DoEvents()
    End Sub


    ''' <summary>
    ''' Disables the terminal, sets its time and re-enables it with -1, all through a new
    ''' frmDeviceSdk instance. It returns nothing, so callers cannot tell whether the time was set.
    ''' </summary>
    Private Sub Set_All_DeviceTime(ByVal strDevCode As String)
        Dim objFrm As New frmDeviceSdk
        objFrm.AxSBXPC.DotNET()
        Application.DoEvents()
        Dim idwErrorCode As Integer
        Dim bRet As Boolean
        bRet = objFrm.AxSBXPC.EnableDevice(Integer.Parse(strDevCode), 0)
        If bRet = False Then Exit Sub

        bRet = objFrm.AxSBXPC.SetDeviceTime(Integer.Parse(strDevCode))
        If bRet = True Then
        Else
            ' On failure the SDK's last error code is read into idwErrorCode, and the method then
            ' carries on to the re-enable.
            objFrm.AxSBXPC.GetLastError(idwErrorCode)
        End If
        objFrm.AxSBXPC.EnableDevice(Integer.Parse(strDevCode), -1)
        Application.DoEvents()

    End Sub


    ''' <summary>
    ''' Disables the action buttons for the run and re-enables them whether SetDeviceTime ends
    ''' normally or throws.
    ''' </summary>
    Private Sub btnSetDeviceTime_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSetDeviceTime.Click
        Try
            Btn_Status(False)
            lblStatus.Text = ""
            lblStatus.Refresh()

            SetDeviceTime()
            Btn_Status(True)
        Catch ex As Exception
            ShowErrorMessage(ex)
            Btn_Status(True)
        End Try
    End Sub
    ''' <summary>
    ''' Deletes the enrollment given by strCardNo from each ticked device of the Standard, Picture,
    ''' Face and Finger or Cloud brands, using DeleteEnrollData with 10 as its last argument. Other
    ''' brands are loaded but not contacted.
    ''' </summary>
    Private Sub DeleteAdminPassword()

        Dim flgsts As Boolean = True
        ' This local vRet hides the form field of the same name inside this method.
        Dim vRet As Boolean
        Dim blnConstatus As Boolean
        Try
            DtBackupFailedDevice.Rows.Clear()
            Ds_Device.Tables(0).AcceptChanges()

            Dim SelectedDevTable As DataTable
            SelectedDevTable = New DataTable
            ' Unlike the other actions, this copies the whole table rather than the view, so the
            ' search filter is ignored and only chk = 1 decides. DtDevice therefore holds only
            ' ticked rows, and the loop does not test chk again.
            SelectedDevTable = Ds_Device.Tables(0).Copy
            SelectedDevTable.DefaultView.RowFilter = "chk = 1"
            Dim SelectedDevTabled As New DataTable
            SelectedDevTabled = SelectedDevTable.DefaultView.ToTable
            If SelectedDevTabled.Rows.Count = 0 Then
                MsgBox("Please select at least one device for Delete Admin Password", MsgBoxStyle.OkOnly)
                Exit Sub
            End If
            ShowWorking()

            CreateTable()
            dbEnrollTble.Clear()


            Dim DtDevice = SelectedDevTabled
            Dim i As Integer
            If DtDevice.Rows.Count = 0 Then GoTo tagEnd
            Me.MyProgress.Visible = True
            Me.MyProgress.Maximum = DtDevice.Rows.Count + 1
            Me.MyProgress.Value = 1
            For i = 0 To DtDevice.Rows.Count - 1

                strDevCode = DtDevice.Rows(i)("Dev_Code").ToString
                strDevNm = DtDevice.Rows(i)("Dev_Name").ToString
                strDevSortNm = DtDevice.Rows(i)("Dev_SortName").ToString
                strDevLocation = DtDevice.Rows(i)("Dev_Location").ToString
                strDevDirection = DtDevice.Rows(i)("Dev_Direction").ToString
                strBrand = DtDevice.Rows(i)("Dev_Type").ToString
                strProduct = DtDevice.Rows(i)("Product").ToString
                strCommunication = DtDevice.Rows(i)("Dev_ConType").ToString
                strIpAddress = DtDevice.Rows(i)("Dev_Ip").ToString
                intPortNum = Convert.ToInt32(DtDevice.Rows(i)("Dev_PortNum").ToString)
                intPassword = Convert.ToInt32(DtDevice.Rows(i)("Dev_Pwd").ToString)
                intCommPort = Convert.ToInt32(DtDevice.Rows(i)("Dev_ComPort").ToString)
                intbaudRate = Convert.ToInt32(DtDevice.Rows(i)("Dev_BaudRate").ToString)
                strDevStatus = DtDevice.Rows(i)("Dev_WorkingStat").ToString
                strUniqueId = DtDevice.Rows(i)("UniqueId").ToString
                lblStatus.Text = "Working For Device ID :" & strDevCode & ", Location : " & strDevLocation & " ,with IP Address : " & strIpAddress
                lblStatus.Refresh()
                If (strBrand = "Standard" Or strBrand = "Picture" Or strBrand = "Face and Finger") Then
                    Dim objFrm As New frmDeviceSdk
                    objFrm.AxSBXPC.DotNET()
                    blnConstatus = Connect(objFrm.AxSBXPC, strDevCode, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand, strProduct)
                    If blnConstatus = False Then
                        lblStatus.Text = "Device ID :" & strDevCode & ", Location : " & strDevLocation & " ,with IP Address :" & strIpAddress & " is not connected"
                        lblStatus.Refresh()
                        dgvDev.Rows(i).DefaultCellStyle.BackColor = Color.Red
                        dgvDev.Refresh()
                        Dim RowF_Failed As DataRow = DtBackupFailedDevice.NewRow()
                        RowF_Failed.ItemArray = DtDevice.Rows(i).ItemArray
                        DtBackupFailedDevice.Rows.Add(RowF_Failed)
                        Me.MyProgress.Value += 1
                        Continue For
                    ElseIf blnConstatus = flgsts Then

                        ' The card number is parsed with Integer.Parse for every device, so a
                        ' non-numeric entry throws on the first connected device and the Catch
                        ' ends the run.
                        vRet = objFrm.AxSBXPC.DeleteEnrollData(Integer.Parse(strDevCode), Integer.Parse(strCardNo), Integer.Parse(strDevCode), 10)
                        objFrm.AxSBXPC.Disconnect()
                    End If
                    objFrm.Dispose()
                    Me.MyProgress.Value += 1
                ElseIf strBrand = "Face With Temperature" Then
                    If strUniqueId.Length <> 0 Then
                    End If

                ElseIf strBrand = "Cloud" Then
                    Dim objFrm As New frmDeviceSdk
                    objFrm.AxSBXPC.DotNET()
                    blnConstatus = Connect(objFrm.AxSBXPC, strUniqueId, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand, strProduct)
                    If blnConstatus = False Then
                        lblStatus.Text = "Device ID :" & strDevCode & ", Location : " & strDevLocation & " ,with IP Address :" & strIpAddress & " is not connected"
                        lblStatus.Refresh()
                        dgvDev.Rows(i).DefaultCellStyle.BackColor = Color.Red
                        dgvDev.Refresh()
                        Dim RowF_Failed As DataRow = DtBackupFailedDevice.NewRow()
                        RowF_Failed.ItemArray = DtDevice.Rows(i).ItemArray
                        DtBackupFailedDevice.Rows.Add(RowF_Failed)
                        Me.MyProgress.Value += 1
                        GoTo KH
                    ElseIf blnConstatus = flgsts Then
                        ' Cloud terminals are addressed by intDeviceCode in the first argument,
                        ' while the third argument is still Dev_Code parsed as Integer.
                        vRet = objFrm.AxSBXPC.DeleteEnrollData(intDeviceCode, Integer.Parse(strCardNo), Integer.Parse(strDevCode), 10)
                        objFrm.AxSBXPC.Disconnect()
                    End If
                    objFrm.Dispose()
                    Me.MyProgress.Value += 1
                End If
KH:
            Next

tagEnd:
            Fill_grid_back_Failed()
            lblStatus.Text = "Finish Working"
            lblStatus.Refresh()

            HideWorking()
        Catch ex As Exception
            HideWorking()
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub btnDeleteAdminPassword_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDeleteAdminPassword.Click
        Try
            lblStatus.Text = ""
            lblStatus.Refresh()
            Btn_Status(False)
            strCardNo = String.Empty
            ' InputBox returns an empty string on Cancel, so Cancel and an empty entry both skip
            ' the deletion.
            strCardNo = InputBox("Delete Admin Card No " & vbNewLine & vbNewLine & " Please enter Admin Card No ", "")
            If String.IsNullOrEmpty(strCardNo) Then
            Else
                DeleteAdminPassword()
            End If
            Btn_Status(True)
        Catch ex As Exception
            ShowErrorMessage(ex)
            Btn_Status(True)
        End Try
    End Sub

    ''' <summary>
    ''' Filters the device grid to rows whose value in the last entered column starts with the
    ''' search text. The cursor then moves to the first remaining row in the same column.
    ''' </summary>
    Private Sub txt_Search_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Search.TextChanged
        Try
            ' With no rows CurrentCell is Nothing, so the remembered column index is kept
            ' unchanged.
            If dgvDev.RowCount - 1 < 0 Then
                vCurCelId = vCurCelId
            ElseIf dgvDev.RowCount - 1 = 0 Then
                vCurCelId = dgvDev.CurrentCell.ColumnIndex
            Else
                vCurCelId = dgvDev.CurrentCell.ColumnIndex
            End If
            If txt_Search.Text.Trim.Length > 0 Then
                ' Converting to text lets numeric and date columns be matched by prefix too. For
                ' example, on Dev_Ip with text 192.168 the filter becomes
                ' Convert([Dev_Ip],'System.String') Like '192.168%'. Single quotes in the search
                ' text become spaces so the literal stays well formed.
                Ds_Device.Tables(0).DefaultView.RowFilter = " Convert([" & strFieldNm & "],'System.String') Like '" & Replace(txt_Search.Text.Trim, "'", " ") & "%'  "
            Else
                Ds_Device.Tables(0).DefaultView.RowFilter = ""
            End If
            If dgvDev.RowCount - 1 < 0 Then Exit Sub
            ' After filtering, the first row in the remembered column becomes current, which also
            ' fires CellEnter and keeps strFieldNm on that column.
            dgvDev.CurrentCell = dgvDev.Item(vCurCelId, 0)
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Remembers which column the search applies to and shows its header text in the search label.
    ''' </summary>
    Private Sub dgvDev_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDev.CellEnter
        strFieldNm = dgvDev.Columns(e.ColumnIndex).Name
        lbl_Search.Text = "Search On " & dgvDev.Columns(e.ColumnIndex).HeaderText
    End Sub
    ''' <summary>
    ''' Typing while the grid has focus edits the search box, so each key reapplies the filter
    ''' through txt_Search_TextChanged. Backspace removes the last character, and Tab, Escape and
    ''' Enter are ignored.
    ''' </summary>
    Private Sub dgvDev_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dgvDev.KeyPress
        Try
            Dim iLen As Integer = txt_Search.Text.Length
            If e.KeyChar = Chr(Keys.Tab) Or e.KeyChar = Chr(Keys.Escape) Then Exit Sub
            If e.KeyChar = Chr(Keys.Enter) Then
                Exit Sub
            ElseIf e.KeyChar = Chr(Keys.Back) Then
                If iLen > 0 Then
                    txt_Search.Text = txt_Search.Text.Substring(0, iLen - 1)
                End If
            Else
                txt_Search.Text = txt_Search.Text & CStr(e.KeyChar)
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Turns the six action and exit buttons on or off together. Every action disables them for its
    ''' run and re-enables them on each exit path.
    ''' </summary>
    Private Sub Btn_Status(ByVal blnEnb As Boolean)
        btnSetDeviceTime.Enabled = blnEnb
        btnSetCompanyName.Enabled = blnEnb
        cmdBackUp.Enabled = blnEnb
        btn_UpdateSNO.Enabled = blnEnb
        btn_ClearLog.Enabled = blnEnb
        btnExit.Enabled = blnEnb
    End Sub
    ''' <summary>
    ''' The database type is stored before InitializeComponent and is never changed afterwards. With
    ''' no argument it is "SQL".
    ''' </summary>
    Public Sub New(Optional ByVal strDbtype As String = "SQL")
        strDatatbaseType = strDbtype
        InitializeComponent()


    End Sub
    Private Sub btn_VideoHelp_Click(sender As System.Object, e As System.EventArgs) Handles btn_VideoHelp.Click
        ' Opens the help video for the key "DEVICE_BACKUP" as a modal dialog that also appears in
        ' the taskbar.
        Dim objVideo As New frmVideo("DEVICE_BACKUP")
        objVideo.ShowInTaskbar = True
        objVideo.ShowDialog()
    End Sub
    Private Sub btn_Clear_Click(sender As System.Object, e As System.EventArgs) Handles btn_Clear.Click
        ' Clearing the text fires TextChanged, which sets an empty RowFilter and shows every
        ' device again.
        txt_Search.Clear()
    End Sub
    ''' <summary>
    ''' Swaps the help button between yellow on black and red on white on each tick, making it blink
    ''' while the timer runs.
    ''' </summary>
    Private Sub Timer_VidoHelp_Tick(sender As System.Object, e As System.EventArgs) Handles Timer_VidoHelp.Tick
        Try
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

    ''' <summary>
    ''' Reads the serial number of each ticked, visible, online device and queues those that differ
    ''' from the stored dev_sno. The queued values are then bulk-inserted into a temp table and
    ''' joined into Device_info and tbl_fkdevice_status.
    ''' </summary>
    Private Sub btn_UpdateSNO_Click(sender As Object, e As EventArgs) Handles btn_UpdateSNO.Click
        Dim RetVal As Integer
        Dim tbl As String

        lblStatus.Text = ""
        lblStatus.Refresh()
        Try
            Btn_Status(False)
            DtBackupFailedDevice.Rows.Clear()
            Ds_Device.Tables(0).AcceptChanges()

            Dim SelectedDevTable As DataTable
            SelectedDevTable = New DataTable
            SelectedDevTable = Ds_Device.Tables(0).DefaultView.ToTable.Copy
            Dim SelectedRows() As DataRow = SelectedDevTable.Select("chk = 1", "")
            If SelectedRows.Length = 0 Then
                MsgBox("Please select at least one device for backup", MsgBoxStyle.OkOnly)
                Btn_Status(True)
                Exit Sub
            End If
            ShowWorking()
            ' CreateTblDevSno gives dbEnrollTble just Device_Id and dev_sno, the columns this
            ' action writes.
            CreateTblDevSno()
            dbEnrollTble.Clear()


            Dim DtDevice = SelectedDevTable.Copy
            Dim i As Integer = 0
            If DtDevice.Rows.Count = 0 Then GoTo tagEnd
            Me.MyProgress.Visible = True
            Me.MyProgress.Maximum = DtDevice.Rows.Count + 1
            Me.MyProgress.Value = 1
            lblStatus.Text = ""
            For i = 0 To DtDevice.Rows.Count - 1

                intCheck = IIf(IsDBNull(DtDevice.Rows(i)("chk")), 0, DtDevice.Rows(i)("chk"))
                If intCheck <> 1 Then
                    GoTo KH

                End If
                strDevCode = Trim(DtDevice.Rows(i)("Dev_Code").ToString)
                strDevLocation = Trim(DtDevice.Rows(i)("Dev_Location").ToString)
                intDevLocation = Trim(DtDevice.Rows(i)("Branch_id").ToString)
                strDevDirection = Trim(DtDevice.Rows(i)("Dev_Direction").ToString)
                strBrand = Trim(DtDevice.Rows(i)("Dev_Type").ToString)
                strProduct = Trim(DtDevice.Rows(i)("Product").ToString)
                strCommunication = Trim(DtDevice.Rows(i)("Dev_ConType").ToString)
                strIpAddress = Trim(DtDevice.Rows(i)("Dev_Ip").ToString)
                intPortNum = CInt(DtDevice.Rows(i)("Dev_PortNum"))
                intPassword = CLng(DtDevice.Rows(i)("Dev_Pwd"))
                intCommPort = CInt(DtDevice.Rows(i)("Dev_ComPort"))
                intbaudRate = CInt(DtDevice.Rows(i)("Dev_BaudRate"))
                strDevStatus = DtDevice.Rows(i)("Dev_WorkingStat").ToString
                strUniqueId = DtDevice.Rows(i)("UniqueId").ToString
                strDevSrGot = DtDevice.Rows(i)("dev_sno").ToString
                ' PelviVel models are passed over. Continue For also skips the progress step at KH.
                If strProduct = "S-BC70" Or strProduct = "S-B8CB" Or strProduct = "S-B251CB" Or strProduct = "S-B20CB" Or strProduct = "S-B25CB" Or strProduct = "F7" Or strProduct = "F30" Then
                    Continue For
                End If
                lblStatus.Text = "Working For Device ID : " & strDevCode & ",  Location : " & strDevLocation & " , with IP Address : " & strIpAddress
                lblStatus.Refresh()
                ' As in the backup, only ONLINE rows are contacted. Other rows keep their colour
                ' and only advance the bar at KH.
                If (strDevStatus.ToUpper = "ONLINE") Then
                    Dim BlnStatus As Boolean
                    Dim DevFd As Integer
                    Dim objFrm As New frmDeviceSdk
                    objFrm.AxSBXPC.DotNET()
                    ' Connect routine by brand. Any brand not listed here leaves BlnStatus False,
                    ' so the row is shown as not connected.
                    If strBrand = "Standard" Or strBrand = "Picture" Or strBrand = "Face and Finger" Then
                        BlnStatus = Connect_SecurEye(objFrm.AxSBXPC, strDevCode, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand)
                    ElseIf strBrand.ToUpper = "Cloud".ToUpper Then
                        BlnStatus = Connect_SecurEye(objFrm.AxSBXPC, strUniqueId, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand)
                    ElseIf strBrand = "Face With Temperature" Then
                        If strProduct = "S-B6CB" And strUniqueId.Length = 0 Then
                            BlnStatus = Connect_SecurEye_Temperature_SB6CB(strDevCode, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand, False)
                            ' DevFd is the handle number passed to SBXPCDLL: Dev_Code converted
                            ' implicitly to Integer for a local S-B6CB, otherwise intDeviceCode.
                            DevFd = strDevCode
                        Else
                            BlnStatus = Connect_SecurEye_Temperature_SB6CB(strUniqueId, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand, True)
                            DevFd = intDeviceCode
                        End If
                    End If
                    ' After a good connection the terminal is disabled, its serial read and
                    ' compared. The block after the If runs for both outcomes and then closes both
                    ' SDK connections.
                    If BlnStatus = True Then
                        If strBrand.ToUpper = "CLOUD" Then
                            vRet = objFrm.AxSBXPC.EnableDevice(intDeviceCode, 0)
                        ElseIf strBrand = "Face With Temperature" Then
                            vRet = SBXPCDLL.EnableDevice(DevFd, 0)
                        Else
                            vRet = objFrm.AxSBXPC.EnableDevice(Integer.Parse(strDevCode), 0)
                        End If

                        If strBrand = "Cloud" Then
                            blnDevSr = objFrm.AxSBXPC.GetSerialNumber(intDeviceCode, strDevSerial)
                        ElseIf strBrand = "Face With Temperature" Then
                            blnDevSr = SBXPCDLL.GetSerialNumber(DevFd, strDevSerial)
                        Else
                            blnDevSr = objFrm.AxSBXPC.GetSerialNumber(strDevCode, strDevSerial)
                        End If
                        If blnDevSr = False Then
                            ' A failed read leaves the serial empty. A device whose stored dev_sno
                            ' is not empty then differs, so an empty serial is queued for it.
                            strDevSerial = ""
                        End If
                        If strDevSrGot <> strDevSerial Then
                            Dim RowFgr = dbEnrollTble.NewRow()
                            ' DataTable column lookup ignores case, so "device_id" reaches the
                            ' Device_Id column built by CreateTblDevSno.
                            RowFgr("device_id") = strDevCode
                            RowFgr("dev_sno") = strDevSerial
                            dbEnrollTble.Rows.Add(RowFgr)
                            Me.dbEnrollTble.AcceptChanges()
                        End If
                        dgvDev.Rows(i).DefaultCellStyle.BackColor = Color.Green
                        dgvDev.Refresh()
                    Else
                        lblStatus.Text = "Device ID :" & strDevCode & ", Location : " & strDevLocation & " ,with IP Address :" & strIpAddress & " is not connected"
                        lblStatus.Refresh()
                        dgvDev.Rows(i).DefaultCellStyle.BackColor = Color.Red
                        dgvDev.Refresh()
                    End If
                    If strBrand.ToUpper = "CLOUD" Then
                        vRet = objFrm.AxSBXPC.EnableDevice(intDeviceCode, 0)
                    ElseIf strBrand = "Face With Temperature" Then
                        vRet = SBXPCDLL.EnableDevice(DevFd, 0)
                    Else
                        vRet = objFrm.AxSBXPC.EnableDevice(Integer.Parse(strDevCode), 0)
                    End If
                    ' The frmDeviceSdk connection is closed and the form disposed for every brand.
                    ' For Face With Temperature, the SBXPCDLL connection is also closed by its
                    ' handle.
                    objFrm.AxSBXPC.Disconnect()
                    objFrm.Dispose()
                    If strBrand = "Face With Temperature" Then
                        SBXPCDLL.Disconnect(DevFd)
                    End If
                End If
KH:
                Me.MyProgress.Value += 1
            Next

            ' Nothing is written to the database when no serial changed.
            If dbEnrollTble.Rows.Count > 0 Then
                Using ObjDev As New BCLWeldaRo.BCLDevice(G_ConString, 0, strDatatbaseType)
                    If strDatatbaseType.ToUpper = "SQL" Then
                        tbl = "tmp_devsno"
                        ' For SQL the fixed table tmp_devsno is dropped if present, then recreated
                        ' empty with the dev_code and dev_sno columns of device_info by a SELECT
                        ' INTO whose condition 1=2 copies no rows.
                        ObjDev.DeleteBackup("if exists (select * from sysobjects where name='" + tbl + "') begin drop table " + tbl + " end select dev_code,dev_sno into " + tbl + " from device_info where 1=2", strDatatbaseType)
                    ElseIf strDatatbaseType.ToUpper = "ACCESS" Then
                        ' Access uses a randomly named table, dropped first in case the name
                        ' exists, then created empty the same way.
                        tbl = Create_RandomTableName()
                        Drop_Table(tbl, strDatatbaseType)
                        ObjDev.DeleteBackup("select dev_code,dev_sno into " + tbl + " from device_info where 1=2", strDatatbaseType)
                    End If
                End Using

                Using ObjDev As New BCLWeldaRo.BCLDevice(G_ConString, 0, strDatatbaseType)
                    ' Only a positive inserted count runs the updates. A count of 0 shows the
                    ' failure text and leaves both device tables untouched.
                    RetVal = ObjDev.BulkRecordInsert(dbEnrollTble, tbl, strDatatbaseType)
                    If RetVal > 0 Then
                        Using ObjDev1 As New BCLWeldaRo.BCLDevice(G_ConString, 0, strDatatbaseType)
                            If strDatatbaseType.ToUpper = "SQL" Then
                                Dim qry As String
                                ' Two statements in one call: Device_info and then
                                ' tbl_fkdevice_status take dev_sno from the temp table, joined on
                                ' the device code.
                                qry = "update Device_info set dev_sno=a.dev_sno from " + tbl + " a inner join Device_info b on a.dev_code=b.Dev_Code;update tbl_fkdevice_status set dev_sno=a.dev_sno from tmp_devsno a inner join tbl_fkdevice_status b on a.dev_code=b.device_id"
                                ObjDev1.ExecuteProcedure(qry, strDatatbaseType)
                            ElseIf strDatatbaseType.ToUpper = "ACCESS" Then
                                Dim arySQLQuery As ArrayList
                                arySQLQuery = New ArrayList
                                ' Access gets the same two updates as separate statements in the
                                ' UPDATE ... INNER JOIN ... SET form, run together through
                                ' Insert_Multiple_Tran.
                                arySQLQuery.Add("update Device_info a inner join " + tbl + " b ON a.dev_code=b.Dev_Code set a.dev_sno=b.dev_sno")
                                arySQLQuery.Add("update tbl_fkdevice_status a inner join " + tbl + " b ON a.device_id=b.dev_code set a.dev_sno=b.dev_sno")
                                Insert_Multiple_Tran(G_ConString, arySQLQuery, "ACCESS")
                            End If
                        End Using
                        lblStatus.Text = "Device serial no updated successfully"
                        lblStatus.Refresh()
                    Else
                        lblStatus.Text = "Sorry, Update serial no failed"
                        lblStatus.Refresh()
                    End If
                End Using
            Else
                ' No device was queued, either because every serial matched or because no device
                ' was contacted.
                lblStatus.Text = "No valid device found to update serial number"
                lblStatus.Refresh()
            End If
tagEnd:
            HideWorking()
            Me.MyProgress.Visible = False
            Btn_Status(True)
        Catch ex As Exception
            HideWorking()
            ShowErrorMessage(ex)
            Btn_Status(True)
        End Try
    End Sub

    ''' <summary>
    ''' Two-column buffer for the serial-number update: the device code and the serial read from the
    ''' terminal.
    ''' </summary>
    Private Sub CreateTblDevSno()
        Try
            Me.dbEnrollTble = New DataTable

            With dbEnrollTble
                .Columns.Add("Device_Id", GetType(String))
                .Columns.Add("dev_sno", GetType(String))
            End With
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Empties the attendance log of each checked, visible, online device. Each non-PelviVel device
    ''' with records gets one audit row in devlog_deleted.
    ''' </summary>
    Private Sub btn_ClearLog_Click(sender As Object, e As EventArgs) Handles btn_ClearLog.Click
        ' Asks for confirmation first, then works through ticked, visible, online rows like the
        ' backup. H-series, PelviVel and SDK-based terminals each use their own clearing call.
        Dim RetVal As Integer
        Dim flgsts As Boolean = True
        Dim blnConStatus As Boolean
        Dim intChk As Integer

        ' Answering No ends the handler before any button is disabled or any field is touched.
        If MessageBox.Show("Are you sure you want to Clear All Attendance Log..?", "Confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        lblStatus.Text = ""
        lblStatus.Refresh()
        Try
            Btn_Status(False)
            DtBackupFailedDevice.Rows.Clear()
            Ds_Device.Tables(0).AcceptChanges()

            Dim SelectedDevTable As DataTable
            SelectedDevTable = New DataTable
            SelectedDevTable = Ds_Device.Tables(0).DefaultView.ToTable.Copy
            Dim SelectedRows() As DataRow = SelectedDevTable.Select("chk = 1", "")
            If SelectedRows.Length = 0 Then
                MsgBox("Please select at least one device for backup", MsgBoxStyle.OkOnly)
                Btn_Status(True)
                Exit Sub
            End If
            ShowWorking()
            ' Grid_DataTable gives dbEnrollTble the devlog_deleted audit columns before any row is
            ' added.
            Grid_DataTable()
            dbEnrollTble.Clear()


            Dim DtDevice = SelectedDevTable.Copy
            Dim i As Integer
            If DtDevice.Rows.Count = 0 Then GoTo tagEnd
            Me.MyProgress.Visible = True
            Me.MyProgress.Maximum = DtDevice.Rows.Count + 1
            Me.MyProgress.Value = 1
            lblStatus.Text = ""
            For i = 0 To DtDevice.Rows.Count - 1

                intChk = IIf(IsDBNull(DtDevice.Rows(i)("chk")), 0, DtDevice.Rows(i)("chk"))
                ' Only rows whose chk is exactly 1 are processed. Other rows fall through to KH
                ' and still advance the bar.
                If intChk = 1 Then
                    ' Dev_Id is converted implicitly from trimmed text to Integer, so an empty
                    ' value throws and the Catch ends the run.
                    intDevId = Trim(DtDevice.Rows(i)("Dev_Id").ToString)
                    strDevCode = Trim(DtDevice.Rows(i)("Dev_Code").ToString)
                    strDevLocation = Trim(DtDevice.Rows(i)("Dev_Location").ToString)
                    intDevLocation = Trim(DtDevice.Rows(i)("Branch_id").ToString)
                    strDevDirection = Trim(DtDevice.Rows(i)("Dev_Direction").ToString)
                    strBrand = Trim(DtDevice.Rows(i)("Dev_Type").ToString)
                    strProduct = Trim(DtDevice.Rows(i)("Product").ToString)
                    strCommunication = Trim(DtDevice.Rows(i)("Dev_ConType").ToString)
                    strIpAddress = Trim(DtDevice.Rows(i)("Dev_Ip").ToString)
                    intPortNum = CInt(DtDevice.Rows(i)("Dev_PortNum"))
                    intPassword = CLng(DtDevice.Rows(i)("Dev_Pwd"))
                    intCommPort = CInt(DtDevice.Rows(i)("Dev_ComPort"))
                    intbaudRate = CInt(DtDevice.Rows(i)("Dev_BaudRate"))
                    strDevStatus = DtDevice.Rows(i)("Dev_WorkingStat").ToString
                    strUniqueId = DtDevice.Rows(i)("UniqueId").ToString
                    lblStatus.Text = "Working For Device ID : " & strDevCode & ",  Location : " & strDevLocation & " , with IP Address : " & strIpAddress
                    lblStatus.Refresh()
                    If (strDevStatus.ToUpper = "ONLINE") Then

                        If strProduct = "S-B7C" Or strProduct.ToUpper = "S-B10CB" Then
                            If intPassword = 0 Then intPassword = 4294967295
                            ' EmptyLog_Hseries connects, clears the log and returns a record
                            ' count. The count decides whether an audit row is written and whether
                            ' the row is shown as cleared.
                            intAttCount = EmptyLog_Hseries(Convert.ToDouble(strDevCode), strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand, strProduct)
                            If intAttCount > 0 Then
                                Dim newrow = dbEnrollTble.NewRow()
                                newrow("dev_id") = intDevId
                                newrow("dev_code") = strDevCode
                                ' For H-series rows dev_sno receives intDevId, since no serial
                                ' number is read on this path.
                                newrow("dev_sno") = intDevId
                                newrow("rec_count") = intAttCount
                                newrow("del_by") = intGlobalUserID
                                ' del_time is filled only for Access. For SQL it stays empty in
                                ' the DataTable.
                                If strDatatbaseType.ToUpper = "ACCESS" Then newrow("del_time") = Date.Now
                                dbEnrollTble.Rows.Add(newrow)
                                dgvDev.Rows(i).DefaultCellStyle.BackColor = Color.Green
                                dgvDev.Refresh()
                            Else
                                lblStatus.Text = "Device ID :" & strDevCode & ", Location : " & strDevLocation & " ,with IP Address :" & strIpAddress & " is not connected"
                                lblStatus.Refresh()
                                dgvDev.Rows(i).DefaultCellStyle.BackColor = Color.Red
                                dgvDev.Refresh()
                            End If
                        ElseIf strProduct = "S-BC70" Or strProduct = "S-B8CB" Or strProduct = "S-B251CB" Or strProduct = "S-B20CB" Or strProduct = "S-B25CB" Or strProduct = "F7" Or strProduct = "F30" Then
                            blnConStatus = Connect_PelvivelLocalAndRemote(ServerClient.TcpList, Convert.ToInt64(strDevCode), strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand, lngLicNo, False)
                            If blnConStatus = False Then
                                lblStatus.Text = "Device ID :" & strDevCode & ", Location : " & strDevLocation & " ,with IP Address :" & strIpAddress & " is not connected"
                                lblStatus.Refresh()
                                dgvDev.Rows(i).DefaultCellStyle.BackColor = Color.Red
                                dgvDev.Refresh()
                                Dim RowF_Failed As DataRow = DtBackupFailedDevice.NewRow()
                                RowF_Failed.ItemArray = DtDevice.Rows(i).ItemArray
                                DtBackupFailedDevice.Rows.Add(RowF_Failed)
                                Me.MyProgress.Value += 1
                                Continue For
                            ElseIf blnConStatus = flgsts Then
                                ' PelviVel terminals are cleared without an audit row.
                                Dim result As Boolean = ModDev.EmptyAttLog_PelviVel(1)
                                If result = False Then
                                    lblStatus.Text = "Device ID :" & strDevCode & ", Location : " & strDevLocation & " ,with IP Address :" & strIpAddress & " is not connected"
                                    lblStatus.Refresh()
                                    dgvDev.Rows(i).DefaultCellStyle.BackColor = Color.Red
                                    dgvDev.Refresh()
                                    Dim RowF_Failed As DataRow = DtBackupFailedDevice.NewRow()
                                    RowF_Failed.ItemArray = DtDevice.Rows(i).ItemArray
                                    DtBackupFailedDevice.Rows.Add(RowF_Failed)
                                    Me.MyProgress.Value += 1
                                    lblStatus.Text = "Sorry, attendance log deletion failed"
                                ElseIf result = flgsts Then
                                    dgvDev.Rows(i).DefaultCellStyle.BackColor = Color.Green
                                    dgvDev.Refresh()
                                    If strProduct = "S-BC70" Then
                                        FK_DisConnect(strDevCode)
                                    Else
                                        FK_DisConnect(1)
                                    End If
                                    ' The status text is overwritten per device and may be
                                    ' overwritten again by the summary after the loop.
                                    lblStatus.Text = "Device attendance log deleted successfully"
                                Else
                                    GoTo KH
                                End If
                            Else
                                GoTo KH
                            End If
                        Else
                            Dim BlnStatus As Boolean
                            Dim DevFd As Integer
                            Dim objFrm As New frmDeviceSdk
                            objFrm.AxSBXPC.DotNET()
                            ' DevFd is the number the SDK calls below use. For these brands it is
                            ' Dev_Code when UniqueId is empty and intDeviceCode otherwise.
                            If strBrand = "Standard" Or strBrand = "Picture" Or strBrand = "Face and Finger" Then
                                BlnStatus = Connect_SecurEye(objFrm.AxSBXPC, strDevCode, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand)
                                If strUniqueId.Length = 0 Then
                                    DevFd = strDevCode
                                Else
                                    DevFd = intDeviceCode
                                End If
                            ElseIf strBrand = "Face With Temperature" Then
                                ' Only the S-B6CB model is connected for Face With Temperature.
                                ' Another model of that brand is never connected here.
                                If strProduct = "S-B6CB" Then
                                    If strUniqueId.Length = 0 Then
                                        BlnStatus = Connect_SecurEye_Temperature_SB6CB(strDevCode, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand, False)
                                        DevFd = strDevCode
                                    Else
                                        BlnStatus = Connect_SecurEye_Temperature_SB6CB(strUniqueId, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand, True)
                                        DevFd = intDeviceCode
                                    End If

                                End If

                            ElseIf strBrand.ToUpper = "Cloud".ToUpper Then
                                BlnStatus = Connect_SecurEye(objFrm.AxSBXPC, strUniqueId, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand)
                            End If
                            ' Steps in a fixed order: disable the terminal, read its serial, read
                            ' the record count, empty the log, queue the audit row. Any False
                            ' result jumps to NotConnected, and both routes finish at ReEnable.
                            If BlnStatus = True Then
                                If strBrand.ToUpper = "CLOUD" Then
                                    vRet = objFrm.AxSBXPC.EnableDevice(intDeviceCode, 0)
                                ElseIf strBrand = "Face With Temperature" Then
                                    vRet = SBXPCDLL.EnableDevice(DevFd, 0)
                                Else
                                    vRet = objFrm.AxSBXPC.EnableDevice(DevFd, 0)
                                End If
                                If vRet = False Then GoTo NotConnected
                                If strBrand = "Cloud" Then
                                    blnDevSr = objFrm.AxSBXPC.GetSerialNumber(DevFd, strDevSerial)
                                ElseIf strBrand = "Face With Temperature" Then
                                    If strProduct = "S-B6CB" And strUniqueId.Length = 0 Then
                                        blnDevSr = SBXPCDLL.GetSerialNumber(DevFd, strDevSerial)
                                    Else
                                        blnDevSr = SBXPCDLL.GetSerialNumber(DevFd, strDevSerial)
                                    End If
                                Else
                                    blnDevSr = objFrm.AxSBXPC.GetSerialNumber(DevFd, strDevSerial)
                                End If
                                If blnDevSr = False Then
                                    GoTo NotConnected
                                End If

                                If strBrand.ToUpper = "CLOUD" Then
                                    ' GetDeviceStatus with selector 6 fills intAttCount. That
                                    ' value becomes rec_count in the audit row, read before the
                                    ' log is emptied.
                                    vRet = objFrm.AxSBXPC.GetDeviceStatus(intDeviceCode, 6, intAttCount)
                                ElseIf strBrand = "Face With Temperature" Then
                                    vRet = SBXPCDLL.GetDeviceStatus(DevFd, 6, intAttCount)
                                Else
                                    vRet = objFrm.AxSBXPC.GetDeviceStatus(DevFd, 6, intAttCount)
                                End If

                                If vRet = False Then GoTo NotConnected

                                If strBrand.ToUpper = "CLOUD" Then
                                    ' The log is emptied only after the serial and the count were
                                    ' read, so the audit row describes the records that were
                                    ' there.
                                    vRet = objFrm.AxSBXPC.EmptyGeneralLogData(intDeviceCode)
                                ElseIf strBrand = "Face With Temperature" Then
                                    vRet = SBXPCDLL.EmptyGeneralLogData(DevFd)
                                Else
                                    vRet = objFrm.AxSBXPC.EmptyGeneralLogData(DevFd)
                                End If
                                If vRet = False Then GoTo NotConnected

                                ' A device whose log was already empty is cleared and coloured
                                ' green but gets no audit row.
                                If intAttCount > 0 Then
                                    Dim newrow = dbEnrollTble.NewRow()
                                    newrow("dev_id") = intDevId
                                    newrow("dev_code") = strDevCode
                                    newrow("dev_sno") = strDevSerial
                                    newrow("rec_count") = intAttCount
                                    newrow("del_by") = intGlobalUserID
                                    If strDatatbaseType.ToUpper = "ACCESS" Then newrow("del_time") = Date.Now
                                    dbEnrollTble.Rows.Add(newrow)
                                End If
                                dgvDev.Rows(i).DefaultCellStyle.BackColor = Color.Green
                                dgvDev.Refresh()
                                objFrm.AxSBXPC.Disconnect()
                                SBXPCDLL.Disconnect(DevFd)
                                ' Success skips the red marking and goes straight to the re-enable
                                ' block.
                                GoTo ReEnable
                            End If
' Reached when the connect, disable, serial read, count read or empty step fails: the row turns
' red but is not added to the failed-device list.
NotConnected:
                            lblStatus.Text = "Device ID :" & strDevCode & ", Location : " & strDevLocation & " ,with IP Address :" & strIpAddress & " is not connected"
                            lblStatus.Refresh()
                            dgvDev.Rows(i).DefaultCellStyle.BackColor = Color.Red
                            dgvDev.Refresh()
' Runs after both success and failure. Cloud and generic terminals are re-enabled with -1, and the
' Face With Temperature call sends 0. Both connections are then closed and the SDK form disposed.
ReEnable:
                            If strBrand.ToUpper = "CLOUD" Then
                                vRet = objFrm.AxSBXPC.EnableDevice(intDeviceCode, -1)
                            ElseIf strBrand = "Face With Temperature" Then
                                vRet = SBXPCDLL.EnableDevice(DevFd, 0)
                            Else
                                vRet = objFrm.AxSBXPC.EnableDevice(Integer.Parse(strDevCode), -1)
                            End If
                            objFrm.AxSBXPC.Disconnect()
                            objFrm.Dispose()
                            SBXPCDLL.Disconnect(DevFd)
                        End If
                    End If
                End If
KH:
                Me.MyProgress.Value += 1
            Next

            ' strProduct still holds the product of the last row read in the loop. When that row
            ' is a PelviVel model, the audit insert and the summary text are skipped for the whole
            ' run.
            If strProduct = "S-BC70" Or strProduct = "S-B8CB" Or strProduct = "S-B251CB" Or strProduct = "S-B20CB" Or strProduct = "S-B25CB" Or strProduct = "F7" Or strProduct = "F30" Then
                GoTo tagEnd
            End If

            ' Audit rows queued by the H-series and SDK paths are inserted into devlog_deleted in
            ' one bulk call, and its count decides the final message.
            If dbEnrollTble.Rows.Count > 0 Then
                Using objDev As New BCLWeldaRo.BCLDevice(G_ConString, 0, strDatatbaseType)
                    RetVal = objDev.BulkRecordInsert(dbEnrollTble, "devlog_deleted", strDatatbaseType)
                    If RetVal > 0 Then
                        lblStatus.Text = "Device attendance log deleted successfully"
                    Else
                        lblStatus.Text = "Sorry, attendance log deletion failed"
                    End If
                End Using
            Else
                lblStatus.Text = "No valid device found to clear attendance log"
            End If

tagEnd:
            HideWorking()
            Me.MyProgress.Visible = False
            Btn_Status(True)
        Catch ex As Exception
            HideWorking()
            ShowErrorMessage(ex)
            Btn_Status(True)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds dbEnrollTble with the devlog_deleted audit columns. sno is never filled in this
    ''' form, and del_time only for Access.
    ''' </summary>
    Private Sub Grid_DataTable()
        Try
            Me.dbEnrollTble = New DataTable

            With dbEnrollTble
                .Columns.Add("sno", GetType(Int32))
                .Columns.Add("dev_id", GetType(Int32))
                .Columns.Add("dev_code", GetType(String))
                .Columns.Add("dev_sno", GetType(String))
                .Columns.Add("rec_count", GetType(Int64))
                .Columns.Add("del_by", GetType(Int32))
                .Columns.Add("del_time", GetType(DateTime))

            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try

    End Sub

    Private Sub dgvDev_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDev.CellContentClick

    End Sub
#End Region

End Class
