' Loads the device master list into the dgvDev grid. For each device the user ticks, it downloads
' punches and colours that device's grid row by the outcome. Fill_DeviceInfo runs from the Load
' handler, binding Dt_Device to the grid and defining its columns. DownloadAll_DeviceRecord walks
' a table of device rows and, for each ticked one, copies the row's fields into form-level
' variables such as strDevCode, strIpAddress and intPortNum, which most of the per-product
' download functions read instead of taking arguments. Row i of that table is coloured as dgvDev
' row i, so the table must list devices in the grid's order. Green means the download succeeded,
' red means it failed, and yellow means the device is not ONLINE.
Partial Public Class frmPunchDownload
    Inherits System.Windows.Forms.Form

    Private Sub Fill_DeviceInfo()
        Try
            ' Dt_Device gets a new table rather than being cleared, so if the fetch below throws,
            ' the grid stays bound to the old table and the Catch shows the error.
            Dt_Device = New DataTable

            ' The Using block disposes the master object as soon as the first table from
            ' GetMaster(0, ...) has been taken from it.
            Using oGrpMaster As New BCLWeldaRo.BCLCommonMaster(G_ConString, "FRMBACKUPFINGRE", strDatabaseType, 1)
                Dt_Device = oGrpMaster.GetMaster(0, strDatabaseType).Tables(0)
            End Using

            ' The previous table is detached before the new one is bound and the columns are
            ' defined again.
            dgvDev.DataSource = Nothing


            dgvDev.DataSource = Dt_Device
            dgvDev.GridDateFormat = "dd/MM/yyyy"
            ' The "chk" column name must match the one DownloadAll_DeviceRecord reads to decide
            ' which devices to download.
            dgvDev.CreateCheckBox("chk", "", 30, False, True, False, False)
            dgvDev.CreateTextBox("Dev_Id", "Dev Id", 120, True, False)
            dgvDev.CreateTextBox("Dev_Code", "Dev Code", 100, True, True)
            dgvDev.CreateTextBox("Dev_Name", "Device Name", 150, True, True)
            dgvDev.CreateTextBox("Dev_SortName", "Short Name", 100, True, True)
            dgvDev.CreateTextBox("Dev_Location", "Location", 150, True, True)
            dgvDev.CreateTextBox("Dev_Type", "Category", 100, True, True)
            dgvDev.CreateTextBox("Product", "Product", 100, True, True)
            dgvDev.CreateTextBox("Dev_Direction", "Direction", 80, True, True)
            dgvDev.CreateTextBox("Dev_ConType", "Connection Type", 130, True, True)
            dgvDev.CreateTextBox("Dev_Ip", "IP Address", 110, True, True)
            dgvDev.CreateTextBox("Dev_PortNum", "Port Number", 120, True, True)
            dgvDev.CreateTextBox("Dev_Pwd", "Password", 80, True, False)
            dgvDev.CreateTextBox("Dev_ComPort", "ComPort", 80, True, True)
            dgvDev.CreateTextBox("Dev_BaudRate", "Baud Rate", 100, True, True)
            dgvDev.CreateTextBox("Dev_LastLogDown", "Dev_LastLogDown", 80, True, False)
            dgvDev.CreateTextBox("Dev_WorkingStat", "Status", 80, True, True)


            dgvDev.CreateTextBox("Branch_id", "Branch_id", 80, True, False)
            dgvDev.CreateTextBox("server_ip", "server_ip", 0, True, False)
            dgvDev.CreateTextBox("UniqueId", "Unique Id", 100, True, True)
            dgvDev.CreateTextBox("dev_sno", "dev_sno", 0, True, False)
            ' In a DataGridView, freezing a column also freezes every column to its left, so the
            ' first three columns by index stay in view while the grid scrolls sideways.
            dgvDev.Columns(0).Frozen = True
            dgvDev.Columns(2).Frozen = True
            dgvDev.AllowUserToResizeRows = False
            dgvDev.AlternatingRowsDefaultCellStyle.BackColor = Color.Bisque
            ' The mode is set to EnableResizing so that the height of 22 takes effect even if it
            ' was AutoSize before. DisableResizing then stops users from dragging the header
            ' height.
            dgvDev.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
            dgvDev.ColumnHeadersHeight = 22
            dgvDev.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            ' RowCount is read after binding, so the label shows the number of rows just loaded.
            lbl_TotalRecord.Text = "Total Dev : " & dgvDev.RowCount
        Catch ex As Exception
            Call ShowErrorMessage(ex)
        End Try
    End Sub
    Private Sub frmPunchDownload_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            lblMessage.Visible = False
            LabelTotal.Visible = False
            ' Enable_False runs before the two date pickers are re-enabled, so only they end up
            ' usable. Reversing the order would leave them disabled too.
            Enable_False(Me)
            dtpFrom.Enabled = True
            dtpTo.Enabled = True
            btnSave.Enabled = False
            ' The grid is filled while the form loads, so the device list is shown before the user
            ' can do anything.
            Call Fill_DeviceInfo()
            ' For two specific serial numbers, blnAutoCalculate is switched off. For any other
            ' serial number it keeps whatever value it already had.
            If strSerialNo = "S01443612" Or strSerialNo = "S81352245" Then
                blnAutoCalculate = False
            End If
            ' BorderPaint draws on every paint. Invalidating the form on Resize forces a repaint,
            ' so the border is redrawn at the new size.
            AddHandler Me.Paint, AddressOf BorderPaint
            AddHandler Me.Resize, AddressOf Invalidate
        Catch ex As Exception
            Call ShowErrorMessage(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Any exception stops the rest of the loop and shows only its message. Rows handled before the
    ''' failure keep their colours, and unticked rows are never coloured.
    ''' </summary>
    Private Sub DownloadAll_DeviceRecord(ByVal dtSelectedRec As DataTable)
        Try
            Dim intRowCount As Integer = 0

            For intRowCount = 0 To dtSelectedRec.Rows.Count - 1
                ' A row counts as selected only when its "chk" text is exactly "1". A value whose
                ' text is "True" or "0" is skipped.
                If dtSelectedRec.Rows(intRowCount)("chk").ToString = "1" Then
                    strDevCode = dtSelectedRec.Rows(intRowCount)("Dev_Code").ToString.Trim
                    strDevLocation = dtSelectedRec.Rows(intRowCount)("Dev_Location").ToString.Trim
                    ' Branch_id text is converted to Integer here, and the numeric columns below
                    ' are assigned unconverted, so an empty, non-numeric or null value throws and
                    ' ends the whole loop; a null port number, com port or baud rate is read as 0.
                    intDevLocation = dtSelectedRec.Rows(intRowCount)("Branch_id").ToString.Trim
                    strDevDirection = dtSelectedRec.Rows(intRowCount)("Dev_Direction").ToString.Trim
                    strBrand = dtSelectedRec.Rows(intRowCount)("Dev_Type").ToString.Trim
                    strProduct = dtSelectedRec.Rows(intRowCount)("Product").ToString.Trim
                    strCommunication = dtSelectedRec.Rows(intRowCount)("Dev_ConType").ToString.Trim
                    strIpAddress = dtSelectedRec.Rows(intRowCount)("Dev_Ip").ToString.Trim
                    intPortNum = If(IsDBNull(dtSelectedRec.Rows(intRowCount)("Dev_PortNum")), 0, dtSelectedRec.Rows(intRowCount)("Dev_PortNum"))
                    intPassword = dtSelectedRec.Rows(intRowCount)("Dev_Pwd")
                    intCommPort = If(IsDBNull(dtSelectedRec.Rows(intRowCount)("Dev_ComPort")), 0, dtSelectedRec.Rows(intRowCount)("Dev_ComPort"))
                    intbaudRate = If(IsDBNull(dtSelectedRec.Rows(intRowCount)("Dev_BaudRate")), 0, dtSelectedRec.Rows(intRowCount)("Dev_BaudRate"))
                    strDevStatus = dtSelectedRec.Rows(intRowCount)("Dev_WorkingStat").ToString.Trim
                    strUniqueId = dtSelectedRec.Rows(intRowCount)("UniqueId").ToString.Trim
                    strDevSrGot = dtSelectedRec.Rows(intRowCount)("dev_sno").ToString.Trim

                    ' Because of ToUpper, "Online" and "ONLINE" both pass. Any other status,
                    ' including an empty one, colours the row yellow without contacting the
                    ' device.
                    If strDevStatus.ToUpper = "ONLINE" Then
                        ' The products listed here are all handled by the Download_PelvivelPunch
                        ' branch below, whatever their brand.
                        If strProduct <> "S-BC70" And strProduct <> "S-B8CB" And strProduct <> "S-B251CB" And strProduct <> "S-B20CB" And strProduct <> "S-B25CB" And strProduct <> "F7" And strProduct <> "F30" Then
                            ' These brands are dispatched by product. S-B7C and S-B10CB go to
                            ' Download_HseriesPunch, S-FBD4K and S-B6CB each go to their own
                            ' function, and every other product goes to Download_SecurEyePunch.
                            If strBrand = "Standard" Or strBrand = "Picture" Or strBrand = "Cloud" Or strBrand = "Face and Finger" Or strBrand = "Face With Temperature" Then


                                ' Only this function receives the product as an argument. The
                                ' other download functions in this branch read the form-level
                                ' fields set above.
                                If strProduct = "S-B7C" Or strProduct = "S-B10CB" Then
                                    If Download_HseriesPunch(strProduct) Then
                                        dgvDev.Rows(intRowCount).DefaultCellStyle.BackColor = Color.Green
                                        dgvDev.Rows(intRowCount).DefaultCellStyle.ForeColor = Color.Black
                                        dgvDev.Refresh()
                                    Else
                                        dgvDev.Rows(intRowCount).DefaultCellStyle.BackColor = Color.Red
                                        dgvDev.Rows(intRowCount).DefaultCellStyle.ForeColor = Color.Black
                                        dgvDev.Refresh()
                                    End If
                                ElseIf strProduct = "S-FBD4K" Then
                                    If Download_TimmySecurEyePunch() Then
                                        dgvDev.Rows(intRowCount).DefaultCellStyle.BackColor = Color.Green
                                        dgvDev.Rows(intRowCount).DefaultCellStyle.ForeColor = Color.Black
                                        dgvDev.Refresh()
                                    Else
                                        dgvDev.Rows(intRowCount).DefaultCellStyle.BackColor = Color.Red
                                        dgvDev.Rows(intRowCount).DefaultCellStyle.ForeColor = Color.Black
                                        dgvDev.Refresh()
                                    End If
                                ElseIf strProduct = "S-B6CB" Then
                                    If Download_SecurEyeTemperatueSeriesSB6CB() Then
                                        dgvDev.Rows(intRowCount).DefaultCellStyle.BackColor = Color.Green
                                        dgvDev.Rows(intRowCount).DefaultCellStyle.ForeColor = Color.Black
                                        dgvDev.Refresh()
                                    Else
                                        dgvDev.Rows(intRowCount).DefaultCellStyle.BackColor = Color.Red
                                        dgvDev.Rows(intRowCount).DefaultCellStyle.ForeColor = Color.Black
                                        dgvDev.Refresh()


                                    End If
                                Else
                                    If Download_SecurEyePunch() Then
                                        dgvDev.Rows(intRowCount).DefaultCellStyle.BackColor = Color.Green
                                        dgvDev.Rows(intRowCount).DefaultCellStyle.ForeColor = Color.Black
                                        dgvDev.Refresh()
                                    Else
                                        dgvDev.Rows(intRowCount).DefaultCellStyle.BackColor = Color.Red
                                        dgvDev.Rows(intRowCount).DefaultCellStyle.ForeColor = Color.Black
                                        dgvDev.Refresh()
                                    End If
                                End If
                            ElseIf strBrand = "Face" And strCommunication = "NETWORK" Then
                                If strProduct = "S-FB5K" Then
                                    If Download_ZkeeperPunch() Then
                                        dgvDev.Rows(intRowCount).DefaultCellStyle.BackColor = Color.Green
                                        dgvDev.Rows(intRowCount).DefaultCellStyle.ForeColor = Color.Black
                                        dgvDev.Refresh()
                                    Else
                                        dgvDev.Rows(intRowCount).DefaultCellStyle.BackColor = Color.Red
                                        dgvDev.Rows(intRowCount).DefaultCellStyle.ForeColor = Color.Black
                                        dgvDev.Refresh()
                                    End If
                                ElseIf strProduct = "S-F1K" Or strProduct = "S-F2K" Then
                                    ' This function takes the IP address, port and password as
                                    ' arguments instead of reading them from the form-level
                                    ' fields.
                                    If Download_HanvonPunch(strIpAddress, intPortNum, intPassword) Then
                                        dgvDev.Rows(intRowCount).DefaultCellStyle.BackColor = Color.Green
                                        dgvDev.Rows(intRowCount).DefaultCellStyle.ForeColor = Color.Black
                                        dgvDev.Refresh()
                                    Else
                                        dgvDev.Rows(intRowCount).DefaultCellStyle.BackColor = Color.Red
                                        dgvDev.Rows(intRowCount).DefaultCellStyle.ForeColor = Color.Black
                                        dgvDev.Refresh()
                                    End If
                                End If

                            End If
                        Else
                            ' The disconnect call is made only after a successful download. S-BC70
                            ' passes its device code, and every other product in this branch
                            ' passes 1.
                            If Download_PelvivelPunch() Then
                                If strProduct = "S-BC70" Then
                                    FK_DisConnect(strDevCode)
                                Else
                                    FK_DisConnect(1)
                                End If

                                dgvDev.Rows(intRowCount).DefaultCellStyle.BackColor = Color.Green
                                dgvDev.Rows(intRowCount).DefaultCellStyle.ForeColor = Color.Black
                                dgvDev.Refresh()
                            Else
                                dgvDev.Rows(intRowCount).DefaultCellStyle.BackColor = Color.Red
                                dgvDev.Rows(intRowCount).DefaultCellStyle.ForeColor = Color.Black
                                dgvDev.Refresh()
                            End If
                        End If
                    Else
                        ' Yellow marks a ticked device that was skipped because its status is not
                        ' ONLINE.
                        dgvDev.Rows(intRowCount).DefaultCellStyle.BackColor = Color.Yellow
                        dgvDev.Rows(intRowCount).DefaultCellStyle.ForeColor = Color.Black
                        dgvDev.Refresh()
                    End If
                End If
            Next
        Catch ex As Exception
            ' Errors here are shown with MessageBox, while the other two methods in this file use
            ' ShowErrorMessage.
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub



End Class
