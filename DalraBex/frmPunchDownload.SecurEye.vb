' Downloads attendance punches from one device through the AxSBXPC control hosted on a
' frmDeviceSdk instance, and turns each log record into a grid row in Emp_Punch and a matching
' record in Tbl_Punch of Ds_GridRec. Control runs one way: connect by brand and communication
' type, lock the device with EnableDevice, check its serial number, load the log buffer, walk the
' records one at a time, then unlock and disconnect. Device settings come from form fields such as
' strBrand, strDevCode, strCommunication and strDevSerial, and many shared m_ fields carry each
' record's values between SDK calls. The function returns True after a full pass and False on any
' connection, device or runtime failure.
#Region "Imports"
Imports DalraBex.DataLayer
Imports DalraBex.BussLogic
Imports System.Data
#End Region

Partial Public Class frmPunchDownload
    Inherits System.Windows.Forms.Form

#Region "VariableDeclaration"

    'For Security Eye
#End Region

    Private Function Download_SecurEyePunch() As Boolean

        Dim vDate, strDate As String
        vDate = String.Empty
        strDate = String.Empty
        ' vMaxLogCnt is only assigned here; nothing in this function reads it.
        vMaxLogCnt = 30000

        lblMessage.Visible = True
        LabelTotal.Visible = True

        ' Every return path below, including the Catch, disposes this form, so the control's
        ' lifetime ends with this call.
        Dim ObjFrmSDK As New frmDeviceSdk
        ObjFrmSDK.AxSBXPC.DotNET()
        Try

            ' The checkbox picks between reading only new records with no date filter and reading
            ' all records, which are then filtered to the dtpFrom..dtpTo range.
            If cbxNew.Checked = True Then
                blnNewRec = True
            Else
                blnNewRec = False
            End If

            lblMessage.Text = "Waiting..."
            LabelTotal.Text = "Total : "

            ' Lets the form repaint the "Waiting..." text before the connect call blocks the UI
            ' thread.
            System.Windows.Forms.Application.DoEvents()

            ' Cloud devices get their machine number from ConnectP2p instead. A non-numeric
            ' strDevCode makes Convert.ToInt32 throw, which ends up in the Catch block.
            If strBrand <> "Cloud" Then
                m_IntMachineNumber = Convert.ToInt32(strDevCode)
            End If


            ' If the status is not ONLINE, or no brand and communication branch matches, no
            ' connect call is made. EnableDevice below is still called, and its failure ends the
            ' download.
            If strDevStatus.ToUpper = "ONLINE" Then
                If strBrand = "Standard" Or strBrand = "Picture" Or strBrand = "Face and Finger" Then
                    If strCommunication = "USB" Then
                        ' USB uses the serial connect with port and baud both 0, while "COMM PORT"
                        ' passes the configured intCommPort and intbaudRate.
                        If ObjFrmSDK.AxSBXPC.ConnectSerial(m_IntMachineNumber, 0, 0) = True Then
                            m_BlnMachineOpenStat = True
                            btnDownload.Enabled = False
                            btnExit.Text = "&Cancel"
                            lblMessage.Visible = True
                            LabelTotal.Visible = True
                        Else
                            lblMessage.Visible = False
                            LabelTotal.Visible = False
                            ObjFrmSDK.Dispose()
                            Return False
                        End If
                    ElseIf strCommunication = "NETWORK" Then
                        If ObjFrmSDK.AxSBXPC.ConnectTcpip(m_IntMachineNumber, strIpAddress, intPortNum, intPassword) = True Then
                            m_BlnMachineOpenStat = True
                            btnDownload.Enabled = False
                            btnExit.Text = "&Cancel"
                            lblMessage.Visible = True
                            LabelTotal.Visible = True
                        Else
                            lblMessage.Visible = False
                            LabelTotal.Visible = False
                            ObjFrmSDK.Dispose()
                            Return False
                        End If
                    ElseIf strCommunication = "COMM PORT" Then
                        If ObjFrmSDK.AxSBXPC.ConnectSerial(m_IntMachineNumber, intCommPort, intbaudRate) = True Then
                            m_BlnMachineOpenStat = True
                            btnDownload.Enabled = False
                            btnExit.Text = "&Cancel"
                            lblMessage.Visible = True
                            LabelTotal.Visible = True
                        Else
                            lblMessage.Visible = False
                            LabelTotal.Visible = False
                            ObjFrmSDK.Dispose()
                            Return False
                        End If
                    End If
                ElseIf strBrand = "Cloud" Then
                    If strProduct = "Standard" Or strProduct = "Picture" Or strProduct = "SC-FB4K" Then
                        If strCommunication = "NETWORK" Then
                            ' ConnectP2p returns the machine number used by every later SDK call.
                            ' Only a result above 5 is treated as a successful connection.
                            m_IntMachineNumber = ObjFrmSDK.AxSBXPC.ConnectP2p(strUniqueId, strIpAddress, intPortNum, intPassword, m_intErrorCode)
                            If m_IntMachineNumber > 5 Then
                                m_BlnMachineOpenStat = True
                                btnDownload.Enabled = False
                                btnExit.Text = "&Cancel"
                                lblMessage.Visible = True
                                LabelTotal.Visible = True
                            Else
                                lblMessage.Visible = False
                                LabelTotal.Visible = False
                                ObjFrmSDK.Dispose()
                                Return False
                            End If
                        End If
                    End If
                End If
            End If


            Cursor = Cursors.WaitCursor

            ' Passing 0 locks the device for the read. Each exit after this succeeds calls
            ' EnableDevice with -1 and Disconnect: the serial mismatch, the read failure, the
            ' normal end and the Catch.
            m_blnRet = ObjFrmSDK.AxSBXPC.EnableDevice(m_IntMachineNumber, 0)
            If m_blnRet = False Then
                lblMessage.Text = gstrNoDevice
                Cursor = Cursors.Default
                ObjFrmSDK.AxSBXPC.Disconnect()
                ObjFrmSDK.Dispose()
                Return False
            End If

            ' Cloud devices are addressed by the number ConnectP2p returned, other brands by
            ' strDevCode.
            If strBrand = "Cloud" Then
                blnDevSr = ObjFrmSDK.AxSBXPC.GetSerialNumber(m_IntMachineNumber, strDevSerial)
            Else
                blnDevSr = ObjFrmSDK.AxSBXPC.GetSerialNumber(strDevCode, strDevSerial)
            End If

            ' When the serial number cannot be read, it is stored as "NA" and the comparison with
            ' strDevSrGot is skipped. A readable serial that differs ends the download.
            If blnDevSr = False Then
                strDevSerial = "NA"
            Else
                If strDevSrGot <> Trim(strDevSerial) Then
                    MessageBox.Show("Incorrect device serial no for device code : " & strDevCode & " ", "Validation", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ObjFrmSDK.AxSBXPC.EnableDevice(m_IntMachineNumber, -1)
                    ObjFrmSDK.AxSBXPC.Disconnect()
                    ObjFrmSDK.Dispose()
                    Return False
                End If
            End If

            ' The Get call inside the loop must pair with the Read call chosen here. Both branch
            ' on blnNewRec, so changing one branch means changing the other.
            If blnNewRec Then
                m_blnRet = ObjFrmSDK.AxSBXPC.ReadGeneralLogData(m_IntMachineNumber)
            Else
                m_blnRet = ObjFrmSDK.AxSBXPC.ReadAllGLogData(m_IntMachineNumber)
            End If

            If m_blnRet = False Then
                ObjFrmSDK.AxSBXPC.GetLastError(m_intErrorCode)
                lblMessage.Text = ErrorPrint(m_intErrorCode)
                ObjFrmSDK.AxSBXPC.EnableDevice(m_IntMachineNumber, -1)
                ObjFrmSDK.AxSBXPC.Disconnect()
                ObjFrmSDK.Dispose()
                Return False
            End If
            ' Both bounds are cut to midnight and compared with the punch's date-only value, so
            ' both ends are inclusive. For a range of 1 Mar to 5 Mar, a punch at 18:30 on 5 Mar is
            ' kept.
            Dim dt_from As DateTime = dtpFrom.Value.Date
            Dim dt_to As DateTime = dtpTo.Value.Date
            Dim strEmployeeCode As String

            ' m_blnRet is always True here, because a False read returned above.
            If m_blnRet Then
                Cursor = Cursors.WaitCursor
                Dim vRet As String

                lblMessage.Text = "Getting ..."
                System.Windows.Forms.Application.DoEvents()
                pbDisp.Maximum = 100
                pbDisp.Value = 0
                ' The loop only ends when the Get call returns False, meaning no more records are
                ' left in the loaded buffer.
                Do While True

                    If blnNewRec Then
                        m_blnRet = ObjFrmSDK.AxSBXPC.GetGeneralLogData(m_IntMachineNumber, m_intTMachineNumber, m_IntSEnrollNumber, m_IntSMachineNumber, m_IntVerifyMode, m_intYear, m_IntMonth, m_IntDay, m_IntHour, m_IntMinute, m_IntSecond)
                    Else
                        m_blnRet = ObjFrmSDK.AxSBXPC.GetAllGLogData(m_IntMachineNumber, m_intTMachineNumber, m_IntSEnrollNumber, m_IntSMachineNumber, m_IntVerifyMode, m_intYear, m_IntMonth, m_IntDay, m_IntHour, m_IntMinute, m_IntSecond)
                    End If


                    If m_blnRet = False Then
                        Exit Do
                    End If
                    ' A new zeroed array is made for each record, so each Tbl_Punch row holds its
                    ' own photo bytes. It stays all zero unless a photo is fetched and parsed.
                    Dim buffer(gCompressPhotoSize - 1) As Byte
                    If strBrand = "Picture" Or strBrand = "Cloud" Then
                        If strProduct = "S-B500" Or strProduct = "Picture" Then
                            ' m_intTMachineNumber is passed as PhotoPos; a negative value skips
                            ' the photo fetch for this record.
                            If (m_intTMachineNumber >= 0) Then
                                vRet = MakeXMLCommandHeader("GetGLogPhotoData", m_IntMachineNumber)
                                ObjFrmSDK.AxSBXPC.XML_AddLong(vRet, "PhotoPos", m_intTMachineNumber)
                                bRet = ObjFrmSDK.AxSBXPC.GeneralOperationXML(vRet)
                                ' A failed photo fetch shows a message box for each failure; the
                                ' punch is kept with the empty photo buffer.
                                If bRet = False Then
                                    ObjFrmSDK.AxSBXPC.GetLastError(m_intErrorCode)
                                    lblMessage.Text = ErrorPrint(m_intErrorCode)
                                    MsgBox(ErrorPrint(m_intErrorCode))
                                End If
                                Dim ph2 As Runtime.InteropServices.GCHandle
                                ' The buffer is pinned so its address stays fixed while the native
                                ' parser writes up to gCompressPhotoSize bytes into it. The handle
                                ' is freed right after, whether or not the parse ran.
                                ph2 = Runtime.InteropServices.GCHandle.Alloc(buffer, Runtime.InteropServices.GCHandleType.Pinned)
                                Dim p2 As IntPtr = ph2.AddrOfPinnedObject()
                                If bRet Then bRet = ObjFrmSDK.AxSBXPC.XML_ParseBinaryLong(vRet, "PhotoData", p2.ToInt64, gCompressPhotoSize)
                                ph2.Free()
                            End If
                        End If
                    End If


                    ' vDate keeps the punch down to the minute and drops the seconds. strDate is
                    ' the first day of the punch's month and goes into Punch_month.
                    ' strEmployeeCode is the date without time and is used only for the range
                    ' filter.
                    vDate = m_intYear & "/" & String.Format(m_IntMonth, "0#") & "/" & String.Format(m_IntDay, "0#") & " " & String.Format(m_IntHour, "0#") & ":" & String.Format(m_IntMinute, "0#")
                    strDate = m_intYear & "/" & String.Format(m_IntMonth, "0#") & "/" & String.Format(1, "0#")
                    strEmployeeCode = m_intYear & "/" & String.Format(m_IntMonth, "0#") & "/" & String.Format(m_IntDay, "0#")

                    ' The progress bar wraps from 100 back to 0, so it shows activity rather than
                    ' a fraction of the log.
                    If pbDisp.Value = 100 Then
                        pbDisp.Value = 0
                    End If


                    ' The bar moves before the date filter, so records that are skipped still
                    ' advance it.
                    pbDisp.Value = pbDisp.Value + 1

                    If blnNewRec = False Then
                        ' Records outside the range go back to the Get call before any DataRow is
                        ' created, so they leave nothing in Ds_GridRec.
                        If (dt_from <= CDate(strEmployeeCode) And CDate(strEmployeeCode) <= dt_to) Then
                        Else
                            Continue Do
                        End If
                    End If

                    ' Both rows stay detached until the Rows.Add calls at the end of the
                    ' iteration, after all their columns are filled.
                    Dim row As DataRow = Ds_GridRec.Tables("Emp_Punch").NewRow()
                    Dim rowPunch As DataRow = Ds_GridRec.Tables("Tbl_Punch").NewRow()

                    ' These are shared fields, so they are reset for each record and no value
                    ' carries over from the previous punch.
                    intAttStatus = 0
                    intAntipass = 0
                    stAttStatus = ""
                    stAntipass = ""

                    ' The raw mode packs three values. The part at or above intDiv is the
                    ' anti-passback code. Of the remainder, the part at or above 256 is the
                    ' attendance status and the rest is the verify method. For example, a
                    ' remainder of 513 gives status 2 ("Overtime On") and method 1 ("Fp").
                    intAntipass = m_IntVerifyMode \ intDiv

                    m_IntVerifyMode = m_IntVerifyMode Mod intDiv

                    intAttStatus = m_IntVerifyMode \ 256
                    m_IntVerifyMode = m_IntVerifyMode Mod 256

                    ' Any code not listed here is shown as "--".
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
                    ElseIf m_IntVerifyMode = 30 Then
                        strDevVerifyMod = "Face"
                    Else : strDevVerifyMod = "--"
                    End If

                    ' Statuses above 5 leave stAttStatus empty.
                    If intAttStatus = 0 Then
                        stAttStatus = "Duty On"
                    ElseIf intAttStatus = 1 Then
                        stAttStatus = "Duty Off"
                    ElseIf intAttStatus = 2 Then
                        stAttStatus = "Overtime On"
                    ElseIf intAttStatus = 3 Then
                        stAttStatus = "Overtime Off"
                    ElseIf intAttStatus = 4 Then
                        stAttStatus = "In"
                    ElseIf intAttStatus = 5 Then
                        stAttStatus = "Out"
                    Else : stAttStatus = ""
                    End If


                    ' Only codes 1 and 3 produce a label; any other anti-passback value gives an
                    ' empty string.
                    If intAntipass = 1 Then
                        stAntipass = "(AP_In)"
                    ElseIf intAntipass = 3 Then
                        stAntipass = "(AP_Out)"
                    Else : stAntipass = ""
                    End If

                    ' The enroll number read from the device is matched against the CardNo column.
                    ' When several employees match, values are taken from the first row of the
                    ' filtered view.
                    Ds_Emp.Tables("EmpMst").DefaultView.RowFilter = "CardNo='" & m_IntSEnrollNumber & "'"
                    If Ds_Emp.Tables("EmpMst").DefaultView.ToTable.Rows.Count > 0 Then
                        Dim IntEmpId As Integer
                        IntEmpId = Ds_Emp.Tables("EmpMst").DefaultView.ToTable.Rows(0)("employee_id")
                        strEmpCode = Ds_Emp.Tables("EmpMst").DefaultView.ToTable.Rows(0)("Employee Code").ToString
                        strEmpCard = Ds_Emp.Tables("EmpMst").DefaultView.ToTable.Rows(0)("CardNo").ToString
                        strEmpName = Ds_Emp.Tables("EmpMst").DefaultView.ToTable.Rows(0)("Employee Name").ToString
                        strEmpBranch = Ds_Emp.Tables("EmpMst").DefaultView.ToTable.Rows(0)("Branch").ToString
                        strEmpDept = Ds_Emp.Tables("EmpMst").DefaultView.ToTable.Rows(0)("Department").ToString
                        strEmpDesig = Ds_Emp.Tables("EmpMst").DefaultView.ToTable.Rows(0)("Designation").ToString
                        ' comp_id, start_day and shift_id are read without a ToString, so a DBNull
                        ' in those columns makes the assignment throw and the Catch block ends the
                        ' download.
                        IntCompId = Ds_Emp.Tables("EmpMst").DefaultView.ToTable.Rows(0)("comp_id")
                        intStartDay = Ds_Emp.Tables("EmpMst").DefaultView.ToTable.Rows(0)("start_day")
                        intShiftID = Ds_Emp.Tables("EmpMst").DefaultView.ToTable.Rows(0)("shift_id")

                        row("Employee_Code") = strEmpCode
                        row("Card_No") = strEmpCard
                        row("Employee_Name") = strEmpName
                        row("Branch") = strEmpBranch
                        row("Department") = strEmpDept
                        row("Designation") = strEmpDesig
                        row("Punch_Time") = CDate(vDate)
                        row("Company_Nm") = strCompNm
                        row("employee_id") = IntEmpId

                        ' Works out the pay period from the employee's start_day. With start_day
                        ' 21, a punch on 7 March gives 21 Feb to 20 Mar, and a punch on 25 March
                        ' gives 21 Mar to 20 Apr. A start_day past the previous month's last day,
                        ' for example 31 before April, is taken as that month's last day.
                        If (CDate(vDate).Day < intStartDay) Then
                            ' Starts at the first day of the previous month, then moves forward to
                            ' the start day clamped to that month's length.
                            dt_start = New Date(CDate(vDate).Year, CDate(vDate).Month, 1).AddMonths(-1)
                            dt_start = dt_start.AddDays(Math.Min(intStartDay, Date.DaysInMonth(dt_start.Year, dt_start.Month)) - 1)
                        Else
                            ' This branch runs only when the punch day is at least start_day, so
                            ' that day always exists in the punch's month.
                            dt_start = New Date(CDate(vDate).Year, CDate(vDate).Month, intStartDay)
                        End If

                        ' The period ends the day before the same start day one month later.
                        dt_end = dt_start.AddMonths(1).AddDays(-1)

                        row("dt_start") = dt_start
                        row("dt_end") = dt_end

                        rowPunch("Punch_month") = strDate
                        rowPunch("Emp_id") = IntEmpId
                        rowPunch("Card_Number") = strEmpCard
                        ' Att_PunchDownDate holds the time of the download, while Att_PunchRecDate
                        ' and Punch_RawDate hold the device's punch time.
                        rowPunch("Att_PunchDownDate") = GetISODateTime()
                        rowPunch("Att_PunchRecDate") = CDate(vDate)
                        rowPunch("Dev_Id") = strDevCode
                        rowPunch("Dev_Location") = intDevLocation
                        rowPunch("Dev_Direction") = strDevDirection
                        rowPunch("Punch_RawDate") = CDate(vDate)
                        rowPunch("Dev_Verify") = strDevVerifyMod
                        rowPunch("Punch_Tag") = "Device"
                        rowPunch("Aprved_Tag") = "D"
                        rowPunch("Apl_userid") = 0
                        rowPunch("comp_id") = IntCompId
                        rowPunch("Punch_Img") = buffer
                        rowPunch("remarks") = ""
                        rowPunch("tran_id") = 0
                        rowPunch("shift_id") = intShiftID
                        rowPunch("dev_sno") = strDevSerial
                        rowPunch("att_status") = stAttStatus
                        rowPunch("antipass") = stAntipass

                    Else
                        row("Employee_Code") = "Not Found"
                        row("Card_No") = Convert.ToString(m_IntSEnrollNumber)
                        row("Employee_Name") = "NA"
                        row("Branch") = "NA"
                        row("Department") = "NA"
                        row("Designation") = "NA"
                        row("Punch_Time") = CDate(vDate)
                        row("Company_Nm") = strCompNm


                        rowPunch("Punch_month") = strDate
                        rowPunch("Emp_id") = 0
                        rowPunch("Card_Number") = Convert.ToString(m_IntSEnrollNumber)
                        rowPunch("Att_PunchDownDate") = GetISODateTime()
                        rowPunch("Att_PunchRecDate") = CDate(vDate)
                        rowPunch("Dev_Id") = strDevCode
                        rowPunch("Dev_Location") = intDevLocation
                        rowPunch("Dev_Direction") = strDevDirection
                        rowPunch("Punch_RawDate") = CDate(vDate)
                        rowPunch("Dev_Verify") = strDevVerifyMod
                        rowPunch("Punch_Tag") = "Device"
                        rowPunch("Aprved_Tag") = "D"
                        rowPunch("Apl_userid") = 0
                        rowPunch("comp_id") = 0
                        rowPunch("Punch_Img") = buffer
                        rowPunch("remarks") = ""
                        rowPunch("tran_id") = 0
                        rowPunch("shift_id") = 0
                        rowPunch("dev_sno") = strDevSerial
                        rowPunch("att_status") = stAttStatus
                        rowPunch("antipass") = stAntipass

                    End If

                    ' The label shows the shared counter i before it is incremented. DoEvents
                    ' keeps the form responsive during a long download.
                    LabelTotal.Text = "Total : " & i
                    LabelTotal.Refresh()
                    System.Windows.Forms.Application.DoEvents()
                    i = i + 1

                    ' Rows are added to Emp_Punch and Tbl_Punch in the same order, one pair per
                    ' kept record.
                    Ds_GridRec.Tables("Emp_Punch").Rows.Add(row)
                    Ds_GridRec.Tables("Tbl_Punch").Rows.Add(rowPunch)
                    dgvData.Refresh()
                Loop

            End If

            ' Marks all rows in Ds_GridRec as Unchanged, so the rows added above no longer have
            ' the Added state.
            Ds_GridRec.AcceptChanges()


            ' Unlocks the device that EnableDevice with 0 locked before the read, then closes the
            ' connection.
            ObjFrmSDK.AxSBXPC.EnableDevice(m_IntMachineNumber, -1)
            ObjFrmSDK.AxSBXPC.Disconnect()

            Cursor = Cursors.Default
            System.Windows.Forms.Application.DoEvents()
            ' Sets the bar to full at the end, whatever point the wrapping counter had reached.
            If pbDisp.Value < 100 Then
                pbDisp.Value = 100
            End If
            ObjFrmSDK.Dispose()
            Return True

        Catch ex As Exception
            ' Any exception, such as a failed CDate or a failed column assignment, unlocks,
            ' disconnects and disposes the same way as the normal path. Rows added before the
            ' error stay in Ds_GridRec without AcceptChanges.
            ObjFrmSDK.AxSBXPC.EnableDevice(m_IntMachineNumber, -1)
            ObjFrmSDK.AxSBXPC.Disconnect()
            ObjFrmSDK.Dispose()
            ShowErrorMessage(ex)
            Return False
        End Try

    End Function

End Class
