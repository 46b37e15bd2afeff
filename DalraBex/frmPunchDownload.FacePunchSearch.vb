' Downloads attendance punches from terminals into the Emp_Punch and Tbl_Punch tables of
' Ds_GridRec, and runs the form's search, selection and window handlers. Download_Punch connects
' through a frmDeviceSdk control or axCZKEM1 and disables the terminal. It reads the log record by
' record, looks each enrollment number up in Ds_Emp's EmpMst, and adds one row to each table.
' Download_ZkeeperPunch and Download_HanvonPunch fill the same tables by face-terminal paths. They
' pass state through form fields such as strConnType, blnNewRec, the m_ fields and the running
' total i. Typing in dgvDev or dgvData feeds txt_Search or txt_Search1, which filter on
' strFieldNm.
Imports System.Runtime.InteropServices
Partial Public Class frmPunchDownload
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True once the log has been read and the terminal released, and False when
    ''' connecting, disabling or starting the read fails or an exception is caught. The order is
    ''' fixed: connect, EnableDevice off, ReadGeneralLogData or ReadAllGLogData, then repeated Get
    ''' calls until one returns False, then release. strBrand, strCommunication and strProduct
    ''' choose how to connect. strConnType chooses between axCZKEM1 and AxSBXPC for reading and
    ''' releasing, so the caller must set all of them to agree.
    ''' </summary>
    Private Function Download_Punch() As Boolean
        Dim strPunchDate As String = String.Empty
        Dim strPunchMonth As String = String.Empty
        Dim Total_cnt As Integer
        vMaxLogCnt = 30000
        lblMessage.Visible = True
        LabelTotal.Visible = True
        ' frmDevice is created to host the AxSBXPC control, and the success path, the Catch and
        ' the AxSBXPC failure paths dispose it before returning.
        Dim frmDevice As New frmDeviceSdk
        frmDevice.AxSBXPC.DotNET()
        Try

            ' blnNewRec decides two things below: which read command starts the download, and
            ' whether the dtpFrom to dtpTo date test applies, which it does only when all records
            ' are read.
            If cbxNew.Checked = True Then
                blnNewRec = True
            Else
                blnNewRec = False
            End If
            lblMessage.Text = "Waiting..."
            LabelTotal.Text = "Total : "
            ' DoEvents lets the labels repaint before the blocking connect calls start.
            Application.DoEvents()
            ' Non-Cloud terminals are addressed by strDevCode read as a number, so a non-numeric
            ' code makes Convert.ToInt32 throw into the Catch. For Cloud the number comes from
            ' ConnectP2p instead.
            If strBrand <> "Cloud" Then
                m_IntMachineNumber = Convert.ToInt32(strDevCode)
            End If
            ' A connect call runs only for terminals marked ONLINE. Otherwise the method goes
            ' straight on to EnableDevice, whose result decides whether it continues.
            If strDevStatus.ToUpper = "ONLINE" Then
                Dim frmDevice_2 As New frmDeviceSdk
                frmDevice_2.AxSBXPC.DotNET()
                frmDevice_2.AxSBXPC.Disconnect()

                ' A successful connect sets m_BlnMachineOpenStat, disables btnDownload and renames
                ' btnExit to Cancel, which btnExit_Click checks. A failed connect hides the labels
                ' and returns False before anything is read.
                If strBrand = "Standard" Or strBrand = "Picture" Then

                    ' USB goes through ConnectSerial with port and baud rate both 0. The COMM PORT
                    ' branch passes intCommPort and intbaudRate instead.
                    If strCommunication = "USB" Then
                        If frmDevice.AxSBXPC.ConnectSerial(m_IntMachineNumber, 0, 0) Then
                            m_BlnMachineOpenStat = True
                            btnDownload.Enabled = False
                            btnExit.Text = "&Cancel"
                            lblMessage.Visible = True
                            LabelTotal.Visible = True
                        Else
                            lblMessage.Visible = False
                            LabelTotal.Visible = False
                            frmDevice.Dispose()
                            Return False
                        End If

                    ElseIf strCommunication = "NETWORK" Then
                        If frmDevice.AxSBXPC.ConnectTcpip(m_IntMachineNumber, strIpAddress, intPortNum, intPassword) Then
                            m_BlnMachineOpenStat = True
                            btnDownload.Enabled = False
                            btnExit.Text = "&Cancel"
                            lblMessage.Visible = True
                            LabelTotal.Visible = True
                        Else
                            lblMessage.Visible = False
                            LabelTotal.Visible = False
                            frmDevice.Dispose()
                            Return False
                        End If

                    ElseIf strCommunication = "COMM PORT" Then
                        If frmDevice.AxSBXPC.ConnectSerial(m_IntMachineNumber, intCommPort, intbaudRate) Then
                            m_BlnMachineOpenStat = True
                            btnDownload.Enabled = False
                            btnExit.Text = "&Cancel"
                            lblMessage.Visible = True
                            LabelTotal.Visible = True
                        Else
                            lblMessage.Visible = False
                            LabelTotal.Visible = False
                            frmDevice.Dispose()
                            Return False
                        End If
                    End If
                ElseIf strBrand = "Cloud" Then
                    If strProduct = "Standard" Or strProduct = "Picture" Then
                        If strCommunication = "NETWORK" Then
                            ' ConnectP2p returns the machine number that every later call uses,
                            ' replacing any number taken from strDevCode. A result of 5 or less is
                            ' treated as failure, and the error code is written to m_intErrorCode.
                            m_IntMachineNumber = frmDevice.AxSBXPC.ConnectP2p(strDevCode, strIpAddress, intPortNum, intPassword, m_intErrorCode)
                            If m_IntMachineNumber > 5 Then
                                m_BlnMachineOpenStat = True
                                btnDownload.Enabled = False
                                btnExit.Text = "&Cancel"
                                lblMessage.Visible = True
                                LabelTotal.Visible = True
                            Else
                                lblMessage.Visible = False
                                LabelTotal.Visible = False
                                frmDevice.Dispose()
                                Return False
                            End If
                        End If
                    End If
                ElseIf strBrand = "Face" And strCommunication = "NETWORK" Then
                    ' Only the S-FB5K branch connects here, through axCZKEM1 with the address and
                    ' port.
                    If strProduct = "S-FB5K" Then
                        If axCZKEM1.Connect_Net(strIpAddress, intPortNum) Then
                            m_BlnMachineOpenStat = True
                            btnDownload.Enabled = False
                            btnExit.Text = "&Cancel"
                            lblMessage.Visible = True
                            LabelTotal.Visible = True
                        Else
                            lblMessage.Visible = False
                            LabelTotal.Visible = False
                            Return False
                        End If
                    ElseIf strProduct = "S-F1k" Then
                    ElseIf strProduct = "S-F2k" Then
                    End If
                End If
            End If

            Me.Cursor = Cursors.WaitCursor
            ' The terminal is disabled while its log is read: axCZKEM1 takes False and AxSBXPC
            ' takes 0. AxSBXPC gets -1 again before its later disconnects. A False result shows
            ' gstrNoDevice and returns before any read.
            If strBrand = "Face" And strCommunication = "NETWORK" Then
                If strProduct = "S-FB5K" Then
                    m_blnRet = axCZKEM1.EnableDevice(m_IntMachineNumber, False)
                End If
            Else
                m_blnRet = frmDevice.AxSBXPC.EnableDevice(m_IntMachineNumber, 0)
            End If
            If m_blnRet = False Then
                lblMessage.Text = m_Variable.gstrNoDevice
                Me.Cursor = Cursors.Default
                frmDevice.AxSBXPC.Disconnect()
                frmDevice.Dispose()
                Return False
            End If

            ' With blnNewRec the general-log read is started, otherwise the all-log read. The Get
            ' calls in the loop then fetch records from whichever read was started.
            If strConnType = "FACE" Then
                If blnNewRec Then
                    m_blnRet = axCZKEM1.ReadGeneralLogData(m_IntMachineNumber)
                Else
                    m_blnRet = axCZKEM1.ReadAllGLogData(m_IntMachineNumber)
                End If
            Else
                If blnNewRec Then
                    m_blnRet = frmDevice.AxSBXPC.ReadGeneralLogData(m_IntMachineNumber)
                Else
                    m_blnRet = frmDevice.AxSBXPC.ReadAllGLogData(m_IntMachineNumber)
                End If
            End If

            ' If the read cannot be started, the terminal's last error is shown through
            ' ErrorPrint, the terminal is released and the method returns False.
            If m_blnRet = False Then
                If strConnType = "FACE" Then
                    axCZKEM1.GetLastError(m_intErrorCode)
                    lblMessage.Text = ErrorPrint(m_intErrorCode)
                Else
                    frmDevice.AxSBXPC.GetLastError(m_intErrorCode)
                    lblMessage.Text = ErrorPrint(m_intErrorCode)
                End If
                If strConnType = "FACE" Then
                    axCZKEM1.Disconnect()
                Else
                    frmDevice.AxSBXPC.EnableDevice(m_IntMachineNumber, -1)
                    frmDevice.AxSBXPC.Disconnect()
                End If
                frmDevice.Dispose()
                Return False
            End If
            ' Only the date parts of the pickers are kept, so both ends of the range are whole
            ' days.
            Dim dodStart As Date = dtpFrom.Value.Date
            Dim dodEnd As Date = dtpTo.Value.Date
            If m_blnRet = True Then
                Me.Cursor = Cursors.WaitCursor
                lblMessage.Text = "Getting ..."
                Application.DoEvents()
                ' pbDisp works as a cycling counter, not a percentage. It steps by one per record
                ' and wraps to 0 after reaching 100, so the 101st record shows 1.
                pbDisp.Maximum = 100
                pbDisp.Value = 0
                ' Each pass fetches one record into the m_ fields. A fetch that returns False is
                ' the only way out and ends the download normally.
                While (True)
                    ' The face path fetches with SSR_GetGeneralLogData in both modes; which
                    ' records it walks was settled by the read command above.
                    If strConnType = "FACE" Then
                        m_blnRet = axCZKEM1.SSR_GetGeneralLogData(m_IntMachineNumber, m_IntSEnrollNumber, m_IntVerifyMode, idwInOutMode, m_intYear, m_IntMonth, m_IntDay, m_IntHour, m_IntMinute, m_IntSecond, idwWorkcode)
                    Else
                        If blnNewRec Then
                            m_blnRet = frmDevice.AxSBXPC.GetGeneralLogData(m_IntMachineNumber, m_intTMachineNumber, m_IntSEnrollNumber, m_IntSMachineNumber, m_IntVerifyMode, m_intYear, m_IntMonth, m_IntDay, m_IntHour, m_IntMinute, m_IntSecond)
                        Else
                            m_blnRet = frmDevice.AxSBXPC.GetAllGLogData(m_IntMachineNumber, m_intTMachineNumber, m_IntSEnrollNumber, m_IntSMachineNumber, m_IntVerifyMode, m_intYear, m_IntMonth, m_IntDay, m_IntHour, m_IntMinute, m_IntSecond)
                        End If
                    End If

                    If m_blnRet = False Then
                        Exit While
                    End If

                    ' A new buffer of gCompressPhotoSize bytes is made for every record and stored
                    ' in Punch_Img, whether or not a photo is read into it.
                    Dim PunchImage(gCompressPhotoSize - 1) As Byte
                    Dim xmlcommand As String
                    ' Photos are fetched only for PICTURE and CLOUD CAMERA connections, and only
                    ' when the record's m_intTMachineNumber is 0 or more. That value is sent as
                    ' PhotoPos in a GetGLogPhotoData XML command. If the command fails, the error
                    ' goes to the label and a message box, the parse is skipped, and the record is
                    ' still kept.
                    If strConnType = "PICTURE" Or strConnType = "CLOUD CAMERA" Then
                        If m_intTMachineNumber >= 0 Then
                            xmlcommand = MakeXMLCommandHeader("GetGLogPhotoData", m_IntMachineNumber)
                            frmDevice.AxSBXPC.XML_AddLong(xmlcommand, "PhotoPos", m_intTMachineNumber)
                            bRet = frmDevice.AxSBXPC.GeneralOperationXML(xmlcommand)
                            If bRet = False Then
                                frmDevice.AxSBXPC.GetLastError(m_intErrorCode)
                                lblMessage.Text = ErrorPrint(m_intErrorCode)
                                MsgBox(ErrorPrint(m_intErrorCode))
                            End If
                            Dim phdata As GCHandle
                            Dim rawData As System.IntPtr
                            ' The buffer is pinned so the garbage collector cannot move it while
                            ' XML_ParseBinaryLong writes to its address, which is passed as a
                            ' 64-bit integer. Free unpins it straight after.
                            phdata = GCHandle.Alloc(PunchImage, GCHandleType.Pinned)
                            rawData = phdata.AddrOfPinnedObject()
                            If bRet Then bRet = frmDevice.AxSBXPC.XML_ParseBinaryLong(xmlcommand, "PhotoData", rawData.ToInt64, gCompressPhotoSize)
                            phdata.Free()

                        End If
                    End If

                    ' Seconds are dropped. strPunchDate runs from the year to the minute,
                    ' strPunchMonth names day 1 of the punch's month, and strPunchCompare keeps
                    ' only the date for the range test. The parts are joined as text and read back
                    ' with CDate, so parsing follows the current culture.
                    strPunchDate = m_intYear & "/" & String.Format(m_IntMonth, "0#") & "/" & String.Format(m_IntDay, "0#") & " " & String.Format(m_IntHour, "0#") & ":" & String.Format(m_IntMinute, "0#")
                    strPunchMonth = m_intYear & "/" & String.Format(m_IntMonth, "0#") & "/" & String.Format(1, "0#")
                    Dim strPunchCompare As String = m_intYear & "/" & String.Format(m_IntMonth, "0#") & "/" & String.Format(m_IntDay, "0#")
                    If pbDisp.Value = 100 Then
                        pbDisp.Value = 0
                    End If

                    pbDisp.Value = pbDisp.Value + 1

                    ' The range test applies only when all records are read. A skipped record
                    ' still advances pbDisp but is neither counted nor added. With a range from
                    ' the 1st to the 10th, a punch at 23:59 on the 10th is kept, since only its
                    ' date is compared.
                    If blnNewRec = False Then
                        If Not (dodStart <= CDate(strPunchCompare) And CDate(strPunchCompare) <= dodEnd) Then
                            Continue While
                        End If
                    End If

                    ' Each kept record yields one Emp_Punch row and one Tbl_Punch row, filled side
                    ' by side and added together, so both tables grow by the same count.
                    Dim Rw_PunchEmp As DataRow = Ds_GridRec.Tables("Emp_Punch").NewRow
                    Dim Rw_PunchTbl As DataRow = Ds_GridRec.Tables("Tbl_Punch").NewRow

                    ' Only the low byte of the verify mode is mapped: 257 Mod 256 gives 1, which
                    ' is shown as "Fp". Codes not listed, 0 included, become "--".
                    m_IntVerifyMode = m_IntVerifyMode Mod 256
                    If m_IntVerifyMode = 1 Then
                        strDevVerifyMod = "Fp"
                    ElseIf m_IntVerifyMode = 2 Then
                        strDevVerifyMod = "Password"
                    ElseIf m_IntVerifyMode = 3 Then
                        strDevVerifyMod = "Card"
                    ElseIf m_IntVerifyMode = 10 Then
                        strDevVerifyMod = "Hand Lock"
                    ElseIf m_IntVerifyMode = 11 Then
                        strDevVerifyMod = "Prog Lock"
                    ElseIf m_IntVerifyMode = 12 Then
                        strDevVerifyMod = "Prog Open"
                    ElseIf m_IntVerifyMode = 13 Then
                        strDevVerifyMod = "Prog Close"
                    ElseIf m_IntVerifyMode = 14 Then
                        strDevVerifyMod = "Auto Recover"
                    ElseIf m_IntVerifyMode = 20 Then
                        strDevVerifyMod = "Lock Over"
                    ElseIf m_IntVerifyMode = 21 Then
                        strDevVerifyMod = "Illegal Open"
                    ElseIf m_IntVerifyMode = 51 Then
                        strDevVerifyMod = "Fp_IN"
                    ElseIf m_IntVerifyMode = 52 Then
                        strDevVerifyMod = "Password_IN"
                    ElseIf m_IntVerifyMode = 53 Then
                        strDevVerifyMod = "Card_IN"
                    ElseIf m_IntVerifyMode = 101 Then
                        strDevVerifyMod = "Fp_OUT"
                    ElseIf m_IntVerifyMode = 102 Then
                        strDevVerifyMod = "Password_OUT"
                    ElseIf m_IntVerifyMode = 103 Then
                        strDevVerifyMod = "Card_OUT"
                    ElseIf m_IntVerifyMode = 151 Then
                        strDevVerifyMod = "Fp_OT"
                    ElseIf m_IntVerifyMode = 152 Then
                        strDevVerifyMod = "Password_OT"
                    ElseIf m_IntVerifyMode = 153 Then
                        strDevVerifyMod = "Card_OT"
                    Else
                        strDevVerifyMod = "--"
                    End If

                    ' The enrollment number is compared with CardNo as a quoted string. If several
                    ' employees match, the first row of the filtered view is used. The filter
                    ' stays on EmpMst's default view after this record.
                    Ds_Emp.Tables("EmpMst").DefaultView.RowFilter = "CardNo='" & m_IntSEnrollNumber & "'"
                    If Ds_Emp.Tables("EmpMst").DefaultView.ToTable.Rows.Count > 0 Then
                        Dim empId As Integer = Ds_Emp.Tables("EmpMst").DefaultView.ToTable.Rows(0).Item("employee_id")
                        strEmpCode = Ds_Emp.Tables("EmpMst").DefaultView.ToTable.Rows(0).Item("Employee Code").ToString
                        strEmpCard = Ds_Emp.Tables("EmpMst").DefaultView.ToTable.Rows(0).Item("CardNo").ToString
                        strEmpName = Ds_Emp.Tables("EmpMst").DefaultView.ToTable.Rows(0).Item("Employee Name").ToString
                        strEmpBranch = Ds_Emp.Tables("EmpMst").DefaultView.ToTable.Rows(0).Item("Branch").ToString
                        strEmpDept = Ds_Emp.Tables("EmpMst").DefaultView.ToTable.Rows(0).Item("Department").ToString
                        strEmpDesig = Ds_Emp.Tables("EmpMst").DefaultView.ToTable.Rows(0).Item("Designation").ToString
                        IntCompId = Ds_Emp.Tables("EmpMst").DefaultView.ToTable.Rows(0).Item("comp_id")
                        intStartDay = Ds_Emp.Tables("EmpMst").DefaultView.ToTable.Rows(0).Item("start_day")
                        Rw_PunchEmp.Item("Employee_Code") = strEmpCode
                        Rw_PunchEmp.Item("Card_No") = strEmpCard
                        Rw_PunchEmp.Item("Employee_Name") = strEmpName
                        Rw_PunchEmp.Item("Branch") = strEmpBranch
                        Rw_PunchEmp.Item("Department") = strEmpDept
                        Rw_PunchEmp.Item("Designation") = strEmpDesig
                        Rw_PunchEmp.Item("Punch_Time") = CDate(strPunchDate)
                        Rw_PunchEmp.Item("Company_Nm") = strCompNm
                        Rw_PunchEmp.Item("employee_id") = empId

                        ' This finds the pay period that holds the punch, starting on the
                        ' employee's start_day. With start_day 21, a punch on the 5th falls in the
                        ' period from the 21st of the month before. A punch on the 25th falls in
                        ' the period from the 21st of its own month. A start_day past the previous
                        ' month's last day is taken as that month's last day.
                        If CDate(strPunchDate).Day < intStartDay Then
                            Dim dd As Date = New DateTime(CDate(strPunchDate).Year, CDate(strPunchDate).Month, 1).AddMonths(-1)
                            dt_start = dd.AddDays(Math.Min(intStartDay, Date.DaysInMonth(dd.Year, dd.Month)) - 1)
                        Else
                            Dim dd As Date = New DateTime(CDate(strPunchDate).Year, CDate(strPunchDate).Month, intStartDay)
                            dt_start = dd
                        End If
                        ' The period ends the day before the same day one month later: a period
                        ' starting on the 21st runs to the 20th of the next month.
                        dt_end = dt_start.AddMonths(1).AddDays(-1)
                        Rw_PunchEmp.Item("dt_start") = dt_start
                        Rw_PunchEmp.Item("dt_end") = dt_end
                        Rw_PunchTbl.Item("Punch_month") = strPunchMonth
                        Rw_PunchTbl.Item("Emp_id") = empId
                        Rw_PunchTbl.Item("Card_Number") = strEmpCard
                        Rw_PunchTbl.Item("Att_PunchDownDate") = GetISODateTime()
                        Rw_PunchTbl.Item("Att_PunchRecDate") = CDate(strPunchDate)
                        Rw_PunchTbl.Item("Dev_Id") = strDevCode
                        Rw_PunchTbl.Item("Dev_Location") = intDevLocation
                        Rw_PunchTbl.Item("Dev_Direction") = strDevDirection
                        Rw_PunchTbl.Item("Punch_RawDate") = CDate(strPunchDate)
                        Rw_PunchTbl.Item("Dev_Verify") = strDevVerifyMod
                        Rw_PunchTbl.Item("Punch_Tag") = "Device"
                        Rw_PunchTbl.Item("Aprved_Tag") = "D"
                        Rw_PunchTbl.Item("Apl_userid") = 0
                        Rw_PunchTbl.Item("comp_id") = IntCompId
                        Rw_PunchTbl.Item("Punch_Img") = PunchImage
                    Else
                        ' An unmatched enrollment number is still kept, with "Not Found" and "NA"
                        ' details and Emp_id and comp_id set to 0. No employee_id, dt_start or
                        ' dt_end is written for it.
                        Rw_PunchEmp.Item("Employee_Code") = "Not Found"
                        Rw_PunchEmp.Item("Card_No") = Convert.ToString(m_IntSEnrollNumber)
                        Rw_PunchEmp.Item("Employee_Name") = "NA"
                        Rw_PunchEmp.Item("Branch") = "NA"
                        Rw_PunchEmp.Item("Department") = "NA"
                        Rw_PunchEmp.Item("Designation") = "NA"
                        Rw_PunchEmp.Item("Punch_Time") = CDate(strPunchDate)
                        Rw_PunchEmp.Item("Company_Nm") = strCompNm
                        Rw_PunchTbl.Item("Punch_month") = strPunchMonth
                        Rw_PunchTbl.Item("Emp_id") = 0
                        Rw_PunchTbl.Item("Card_Number") = Convert.ToString(m_IntSEnrollNumber)
                        Rw_PunchTbl.Item("Att_PunchDownDate") = GetISODateTime()
                        Rw_PunchTbl.Item("Att_PunchRecDate") = CDate(strPunchDate)
                        Rw_PunchTbl.Item("Dev_Id") = strDevCode
                        Rw_PunchTbl.Item("Dev_Location") = intDevLocation
                        Rw_PunchTbl.Item("Dev_Direction") = strDevDirection
                        Rw_PunchTbl.Item("Punch_RawDate") = CDate(strPunchDate)
                        Rw_PunchTbl.Item("Dev_Verify") = strDevVerifyMod
                        Rw_PunchTbl.Item("Punch_Tag") = "Device"
                        Rw_PunchTbl.Item("Aprved_Tag") = "D"
                        Rw_PunchTbl.Item("Apl_userid") = 0
                        Rw_PunchTbl.Item("comp_id") = 0
                        Rw_PunchTbl.Item("Punch_Img") = PunchImage
                    End If
                    ' The label is set before Total_cnt grows, so it shows the records added
                    ' before this one; it reads "Total : 0" while the first is handled. DoEvents
                    ' keeps the form responsive during the loop.
                    LabelTotal.Text = "Total : " & Total_cnt
                    LabelTotal.Refresh()
                    Application.DoEvents()
                    Total_cnt += 1
                    Ds_GridRec.Tables("Emp_Punch").Rows.Add(Rw_PunchEmp)
                    Ds_GridRec.Tables("Tbl_Punch").Rows.Add(Rw_PunchTbl)
                    Me.dgvData.Refresh()
                End While
            End If
            ' AcceptChanges marks every row in the whole DataSet as Unchanged, including rows from
            ' earlier downloads.
            Ds_GridRec.AcceptChanges()
            ' The success path releases the terminal as the failure paths do, and AxSBXPC is
            ' re-enabled with -1 before it disconnects.
            If strConnType = "FACE" Then
                axCZKEM1.Disconnect()
            Else
                frmDevice.AxSBXPC.EnableDevice(m_IntMachineNumber, -1)
                frmDevice.AxSBXPC.Disconnect()
            End If
            Me.Cursor = Cursors.Default
            Application.DoEvents()
            ' On success pbDisp is left full, whatever value the cycling count stopped at.
            If pbDisp.Value < 100 Then
                pbDisp.Value = 100
            End If
            frmDevice.Dispose()
            Return True
        Catch ex As Exception
            ' Both paths re-enable and disconnect the terminal here and dispose frmDevice.
            If strConnType = "FACE" Then
                axCZKEM1.EnableDevice(m_IntMachineNumber, True)
                axCZKEM1.Disconnect()
                frmDevice.Dispose()
            Else
                frmDevice.AxSBXPC.EnableDevice(m_IntMachineNumber, -1)
                frmDevice.AxSBXPC.Disconnect()
                frmDevice.Dispose()
            End If
            ShowErrorMessage(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Downloads the log of an S-FB5K face terminal: Download_Punch, reading through axCZKEM1.
    ''' </summary>
    Private Function Download_ZkeeperPunch() As Boolean
        Dim intRows As Integer = Ds_GridRec.Tables("Emp_Punch").Rows.Count
        ' strConnType stays "FACE" after this returns, so a later Download_Punch call also reads
        ' through axCZKEM1 unless the caller sets it again.
        strConnType = "FACE"
        Download_ZkeeperPunch = Download_Punch()
        ' Download_Punch counts on its own; the download's total (i) counts the rows it added.
        i += Ds_GridRec.Tables("Emp_Punch").Rows.Count - intRows
    End Function

    ''' <summary>
    ''' Downloads the log of an S-F1K or S-F2K face terminal: its new records with "New Punch" ticked,
    ''' else the records of the picked days, asked for with Download_hanvonLog's GetRecord command,
    ''' each added as one Emp_Punch and one Tbl_Punch row as Download_Punch adds them. Returns False
    ''' when the terminal does not answer.
    ''' </summary>
    Private Function Download_HanvonPunch(ByVal strIpAddress As String, ByVal intPortNum As Integer, ByVal intPassword As String) As Boolean
        Dim retStr As String = ""
        Dim retLen As UInt32 = 0
        Dim Total_cnt As Integer = 0
        ' GetDeviceInfo builds the connection text from the address, port and password.
        ' HwDev_Execute takes that text, the command and both lengths in one call, and no separate
        ' connect or disconnect is made.
        Dim devInfo As String = mHanFace.GetDeviceInfo(strIpAddress, intPortNum, intPassword)
        ' Without New Punch, the range runs from 00:00:00 on dtpFrom's day to 23:59:59 on dtpTo's
        ' day. AddDays(1).AddSeconds(-1) on the picked date gives one second before the next
        ' midnight. Both ends use the yyyy-MM-dd HH:mm:ss format.
        Dim cmdStr As String = If(blnNewRec, "GetRecord()", "GetRecord(start_time= """ & dtpFrom.Value.Date.ToString("yyyy-MM-dd HH:mm:ss") & """end_time=""" & dtpTo.Value.Date.AddDays(1).AddSeconds(-1).ToString("yyyy-MM-dd HH:mm:ss") & """)")
        Try
            lblMessage.Visible = True
            LabelTotal.Visible = True
            lblMessage.Text = "Waiting..."
            Application.DoEvents()
            ' A non-zero return, or a reply that isCmdExecSuccess rejects, counts as no device.
            ' The method returns False before any rows are added or the Cancel state is set.
            If mHanFace.HwDev_Execute(devInfo, devInfo.Length, cmdStr, cmdStr.Length, retStr, retLen, Nothing) <> 0 OrElse Not CommonFun.isCmdExecSuccess(retStr) Then
                lblMessage.Text = m_Variable.gstrNoDevice
                Return False
            End If
            m_BlnMachineOpenStat = True
            btnDownload.Enabled = False
            btnExit.Text = "&Cancel"
            lblMessage.Text = "Getting ..."
            ' The pattern's three groups take the id, the time and the verify code from each
            ' record= entry. Text that does not match is passed over, so a reply with no entries
            ' adds nothing and still returns True.
            For Each rec As System.Text.RegularExpressions.Match In System.Text.RegularExpressions.Regex.Matches(retStr, "record=\(id=""(\d+)"" time=""([^""]+)"" verify=""(\d+)""")
                m_IntSEnrollNumber = rec.Groups(1).Value
                ' ParseExact with the invariant culture needs exactly this format. Any other time
                ' text throws into the Catch, and rows already added stay in the tables.
                Dim dtPunch As Date = Date.ParseExact(rec.Groups(2).Value, "yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
                Select Case rec.Groups(3).Value
                    Case "1" : strDevVerifyMod = "Fp"
                    Case "2" : strDevVerifyMod = "Password"
                    Case "3" : strDevVerifyMod = "Card"
                    Case "30" : strDevVerifyMod = "Face"
                    Case Else : strDevVerifyMod = "--"
                End Select
                ' Kept to the minute, with Punch_month on day 1 of the punch's month, as in the other downloads.
                Dim strPunchDate As String = dtPunch.ToString("yyyy/MM/dd HH:mm")
                Dim strPunchMonth As String = dtPunch.ToString("yyyy/MM") & "/01"
                ' No photo is read on this path, so Punch_Img gets an unfilled buffer of
                ' gCompressPhotoSize bytes.
                Dim PunchImage(gCompressPhotoSize - 1) As Byte
                Dim Rw_PunchEmp As DataRow = Ds_GridRec.Tables("Emp_Punch").NewRow
                Dim Rw_PunchTbl As DataRow = Ds_GridRec.Tables("Tbl_Punch").NewRow
                Ds_Emp.Tables("EmpMst").DefaultView.RowFilter = "CardNo='" & m_IntSEnrollNumber & "'"
                If Ds_Emp.Tables("EmpMst").DefaultView.ToTable.Rows.Count > 0 Then
                    Dim rowEmp As DataRow = Ds_Emp.Tables("EmpMst").DefaultView.ToTable.Rows(0)
                    Dim empId As Integer = rowEmp.Item("employee_id")
                    strEmpCard = rowEmp.Item("CardNo").ToString
                    IntCompId = rowEmp.Item("comp_id")
                    intStartDay = rowEmp.Item("start_day")
                    Rw_PunchEmp.Item("Employee_Code") = rowEmp.Item("Employee Code").ToString
                    Rw_PunchEmp.Item("Card_No") = strEmpCard
                    Rw_PunchEmp.Item("Employee_Name") = rowEmp.Item("Employee Name").ToString
                    Rw_PunchEmp.Item("Branch") = rowEmp.Item("Branch").ToString
                    Rw_PunchEmp.Item("Department") = rowEmp.Item("Department").ToString
                    Rw_PunchEmp.Item("Designation") = rowEmp.Item("Designation").ToString
                    Rw_PunchEmp.Item("employee_id") = empId
                    ' The pay period that holds the punch starts on the employee's start_day.
                    dt_start = New DateTime(CDate(strPunchDate).Year, CDate(strPunchDate).Month, 1)
                    If CDate(strPunchDate).Day < intStartDay Then dt_start = dt_start.AddMonths(-1)
                    ' Take start_day 31 and a punch on the 5th of a month that follows a 28-day
                    ' month. Day 5 is before 31, so dt_start moves back to the 1st of the 28-day
                    ' month, and Min then places it on that month's 28th. dt_end becomes one month
                    ' later less a day, the 27th.
                    dt_start = dt_start.AddDays(Math.Min(intStartDay, Date.DaysInMonth(dt_start.Year, dt_start.Month)) - 1)
                    dt_end = dt_start.AddMonths(1).AddDays(-1)
                    Rw_PunchEmp.Item("dt_start") = dt_start
                    Rw_PunchEmp.Item("dt_end") = dt_end
                    Rw_PunchTbl.Item("Emp_id") = empId
                    Rw_PunchTbl.Item("Card_Number") = strEmpCard
                    Rw_PunchTbl.Item("comp_id") = IntCompId
                Else
                    ' An unmatched enrollment number is kept with "Not Found" and "NA" details,
                    ' Emp_id and comp_id 0, and no period dates.
                    Rw_PunchEmp.Item("Employee_Code") = "Not Found"
                    Rw_PunchEmp.Item("Card_No") = Convert.ToString(m_IntSEnrollNumber)
                    Rw_PunchEmp.Item("Employee_Name") = "NA"
                    Rw_PunchEmp.Item("Branch") = "NA"
                    Rw_PunchEmp.Item("Department") = "NA"
                    Rw_PunchEmp.Item("Designation") = "NA"
                    Rw_PunchTbl.Item("Emp_id") = 0
                    Rw_PunchTbl.Item("Card_Number") = Convert.ToString(m_IntSEnrollNumber)
                    Rw_PunchTbl.Item("comp_id") = 0
                End If
                Rw_PunchEmp.Item("Punch_Time") = CDate(strPunchDate)
                Rw_PunchEmp.Item("Company_Nm") = strCompNm
                Rw_PunchTbl.Item("Punch_month") = strPunchMonth
                Rw_PunchTbl.Item("Att_PunchDownDate") = GetISODateTime()
                Rw_PunchTbl.Item("Att_PunchRecDate") = CDate(strPunchDate)
                Rw_PunchTbl.Item("Dev_Id") = strDevCode
                Rw_PunchTbl.Item("Dev_Location") = intDevLocation
                Rw_PunchTbl.Item("Dev_Direction") = strDevDirection
                Rw_PunchTbl.Item("Punch_RawDate") = CDate(strPunchDate)
                Rw_PunchTbl.Item("Dev_Verify") = strDevVerifyMod
                Rw_PunchTbl.Item("Punch_Tag") = "Device"
                Rw_PunchTbl.Item("Aprved_Tag") = "D"
                Rw_PunchTbl.Item("Apl_userid") = 0
                Rw_PunchTbl.Item("Punch_Img") = PunchImage
                Total_cnt += 1
                ' i grows by one for each added record, which matches the row difference that
                ' Download_ZkeeperPunch adds to it.
                i += 1
                LabelTotal.Text = "Total : " & Total_cnt
                Application.DoEvents()
                Ds_GridRec.Tables("Emp_Punch").Rows.Add(Rw_PunchEmp)
                Ds_GridRec.Tables("Tbl_Punch").Rows.Add(Rw_PunchTbl)
            Next
            ' Rows are committed and pbDisp is filled once, after the loop ends.
            Ds_GridRec.AcceptChanges()
            pbDisp.Value = 100
            Return True
        Catch ex As Exception
            ShowErrorMessage(ex)
            Return False
        End Try
    End Function

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Try
            ' Only a download that has connected sets the Cancel caption. Cancel unbinds dgvData,
            ' disables btnSave and returns the buttons and labels to their ready state without
            ' closing the form.
            If btnExit.Text = "&Cancel" Then
                btnDownload.Enabled = True
                btnSave.Enabled = False
                Me.dgvData.DataSource = Nothing
                Me.dgvData.Refresh()
                btnExit.Text = "E&xit"
                lblMessage.Text = ""
                LabelTotal.Text = ""
                lblMessage.Visible = False
                LabelTotal.Visible = False
                Exit Sub
            Else
                ' Exit sets blnDownload before closing and disposing the form.
                blnDownload = True
                Close() : Dispose()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Draws a one-pixel blue frame around the form when the painted control is the form itself,
    ''' matched by name. Width - 1 and Height - 1 keep the right and bottom edges inside the
    ''' surface, because DrawRectangle covers one pixel more than the size it is given.
    ''' </summary>
    Private Sub BorderPaint(ByVal sender As Object, ByVal e As PaintEventArgs)
        Dim pnl As Control = DirectCast(sender, Control)
        If pnl.Name = Me.Name Then
            Dim p As System.Drawing.Pen = New System.Drawing.Pen(Color.Blue) 'Border color
            Dim graphic As Graphics = e.Graphics 'Create New Graphic
            Dim rec As Rectangle = New Rectangle(0, 0, Me.Width - 1, Me.Height - 1) 'Create New Rectangle
            graphic.DrawRectangle(p, rec) 'Draw Border
        End If
        GC.Collect()
    End Sub

    Private Sub Invalidate(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The event-handler signature lets this be attached to events; it asks the base form to
        ' repaint all of itself.
        MyBase.Invalidate()
    End Sub

    Private Sub lbl_Header_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnl_Header.MouseDown, lbl_Header.MouseDown
        ' Dragging the header moves the form. The mouse capture is released, then the window is
        ' told the left button went down on its caption, so Windows runs its usual move loop.
        ReleaseCapture()
        SendMessage(Me.Handle, WM_NCLBUTTONDOWN, HT_CAPTION, 0)
    End Sub

    Private Sub chkAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Dim i, j As Integer
        Try
            If chkAll.Checked = True Then
                ' Column 0 of each row the grid holds is set to 1 or 0, so under a search filter
                ' only the devices shown change. AcceptChanges then commits the edits in
                ' Dt_Device.
                For i = 0 To Me.dgvDev.Rows.Count - 1
                    Me.dgvDev.Item(0, i).Value = 1
                Next
            Else
                For j = 0 To Me.dgvDev.Rows.Count - 1
                    Me.dgvDev.Item(0, j).Value = 0
                Next
            End If
            Dt_Device.AcceptChanges()

        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub dgvDev_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDev.CellEnter
        ' strFieldNm is shared with dgvData_CellEnter, so either search box filters on the column
        ' entered last in either grid.
        strFieldNm = Me.dgvDev.Columns.Item(e.ColumnIndex).Name
    End Sub

    Private Sub dgvDev_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dgvDev.KeyPress
        Dim iLen As Integer = txt_Search.Text.Length
        Try
            ' Tab and Escape are left to the grid and add nothing to the search text.
            If e.KeyChar = Chr(Keys.Tab) Or e.KeyChar = Chr(Keys.Escape) Then
                Exit Sub
            End If
            If e.KeyChar = Chr(Keys.Enter) Then
                'this is just to avoid the sound when the data is inside the Grid  
                Exit Sub
            End If
            ' Backspace trims one character from the search text and any other key is appended.
            ' Each change runs txt_Search_TextChanged, which applies the filter.
            If e.KeyChar = Chr(8) Then

                'to delete the last character  
                If iLen > 0 Then
                    txt_Search.Text = txt_Search.Text.Substring(0, iLen - 1)
                End If
            Else
                txt_Search.Text = txt_Search.Text & e.KeyChar
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub txt_Search_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_Search.KeyDown
        Try
            ' Only the arrow keys are handed to GridCol_TextSerch with dgvDev; other keys are left
            ' to the text box.
            If e.KeyCode <> Keys.Right And e.KeyCode <> Keys.Left And e.KeyCode <> Keys.Up And e.KeyCode <> Keys.Down Then
                Exit Sub
            End If
            GridCol_TextSerch(sender, dgvDev, e)
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub txt_Search_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Search.TextChanged
        Try
            ' vCurCelId remembers the current column so the cursor can return to it after
            ' filtering. With an empty grid the old value is kept.
            If Me.dgvDev.RowCount - 1 < 0 Then
                vCurCelId = vCurCelId
            ElseIf Me.dgvDev.RowCount - 1 = 0 Then
                vCurCelId = Me.dgvDev.CurrentCell.ColumnIndex
            Else
                vCurCelId = Me.dgvDev.CurrentCell.ColumnIndex
            End If
            If txt_Search.Text.Trim.Length > 0 Then
                ' The filter is a prefix LIKE on the column's text form. Single quotes become
                ' spaces so the typed text cannot close the quoted literal: typing O'Ne filters on
                ' 'O Ne%'.
                Dt_Device.DefaultView.RowFilter = " Convert([" & strFieldNm & "],'System.String') Like '" & Replace(Me.txt_Search.Text.Trim, "'", " ") & "%'  "
            Else
                Dt_Device.DefaultView.RowFilter = ""
            End If
            ' With no rows left after filtering, the cursor and the device count label are left as
            ' they were.
            If Me.dgvDev.RowCount - 1 < 0 Then
                Exit Sub
            End If
            ' The first row at the remembered column becomes current, and the label shows how many
            ' devices pass the filter.
            Me.dgvDev.CurrentCell = Me.dgvDev.Item(vCurCelId, 0)
            Me.lbl_TotalRecord.Text = "Total Dev : " & Me.dgvDev.RowCount
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub dgvData_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvData.CellEnter
        ' Writes the same strFieldNm that dgvDev_CellEnter writes.
        strFieldNm = Me.dgvData.Columns.Item(e.ColumnIndex).Name
    End Sub

    ''' <summary>
    ''' Typing in the punch grid goes on to its search box, as dgvDev does with txt_Search.
    ''' </summary>
    Private Sub dgvData_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dgvData.KeyPress
        Dim iLen As Integer = txt_Search1.Text.Length
        Try
            ' Tab, Escape and Enter add nothing. Backspace trims the last character and any other
            ' key is appended, which runs txt_Search1_TextChanged.
            If e.KeyChar = Chr(Keys.Tab) Or e.KeyChar = Chr(Keys.Escape) Or e.KeyChar = Chr(Keys.Enter) Then
                Exit Sub
            End If
            If e.KeyChar = Chr(8) Then
                If iLen > 0 Then
                    txt_Search1.Text = txt_Search1.Text.Substring(0, iLen - 1)
                End If
            Else
                txt_Search1.Text = txt_Search1.Text & e.KeyChar
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub txt_Search1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_Search1.KeyDown
        Try
            ' Only the arrow keys are handed to GridCol_TextSerch with dgvData.
            If e.KeyCode <> Keys.Right And e.KeyCode <> Keys.Left And e.KeyCode <> Keys.Up And e.KeyCode <> Keys.Down Then
                Exit Sub
            End If
            GridCol_TextSerch(sender, dgvData, e)
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Filters the downloaded punches (Emp_Punch) on the column last entered in dgvData.
    ''' </summary>
    Private Sub txt_Search1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Search1.TextChanged
        Try
            ' Ds_GridRec may be Nothing before any download, and the handler then does nothing.
            If Ds_GridRec Is Nothing Then Exit Sub
            If Me.dgvData.RowCount - 1 >= 0 Then
                vCurCelId = Me.dgvData.CurrentCell.ColumnIndex
            End If
            If txt_Search1.Text.Trim.Length > 0 Then
                ' Same prefix filter as the device search: with Card_No entered last, typing 12
                ' keeps punches whose card number starts with 12.
                Ds_GridRec.Tables("Emp_Punch").DefaultView.RowFilter = " Convert([" & strFieldNm & "],'System.String') Like '" & Replace(Me.txt_Search1.Text.Trim, "'", " ") & "%'  "
            Else
                Ds_GridRec.Tables("Emp_Punch").DefaultView.RowFilter = ""
            End If
            ' LabelTotal now shows the filtered count instead of the download total.
            LabelTotal.Text = "Total : " & Ds_GridRec.Tables("Emp_Punch").DefaultView.Count
            If Me.dgvData.RowCount - 1 < 0 Then
                Exit Sub
            End If
            Me.dgvData.CurrentCell = Me.dgvData.Item(vCurCelId, 0)
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub btn_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Clear.Click
        ' Clearing the box runs txt_Search1_TextChanged with empty text, which removes the
        ' Emp_Punch filter.
        txt_Search1.Clear()
    End Sub

End Class
