' Downloads attendance log records from a device through SBXPCDLL and turns each record into a
' pair of rows in the Emp_Punch and Tbl_Punch tables of Ds_GridRec. The method first connects by
' USB, serial port, TCP/IP or P2P, chosen from the form's brand, communication and unique-id
' fields. It then disables the device and checks its serial number. Next it starts either a
' new-records or an all-records read and fetches records one at a time until the device reports no
' more. Each record's fields come back in form-level members and are decoded, matched to an
' employee in Ds_Emp by card number, and shown through the progress bar and total label.
Imports System.Runtime.InteropServices
Partial Public Class frmPunchDownload
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Returns True once the log has been read to its end, and False when connecting, enabling, the
    ''' serial check or starting the read fails, or when an exception is caught. Rows already added
    ''' to Ds_GridRec stay there in every case.
    ''' </summary>
    Private Function Download_SecurEyeTemperatueSeriesSB6CB() As Boolean
        Dim strMonth As String
        Dim strSGn As String = String.Empty
        Dim strYear As String = String.Empty
        Dim strCmd As String
        vMaxLogCnt = 30000

        lblMessage.Visible = True
        LabelTotal.Visible = True

        SBXPCDLL.DotNET()
        SBXPCDLL._DisableTranseiveCallback()

        Try
            ' blnNewRec decides two things later on: which read call starts the download, and
            ' whether the date-range filter is applied to each record.
            If cbxNew.Checked = True Then
                blnNewRec = True
            Else
                blnNewRec = False
            End If

            lblMessage.Text = "Waiting..."
            LabelTotal.Text = "Total : "
            ' Lets the form repaint the label text before the blocking device calls that follow.
            Application.DoEvents()

            ' For Cloud devices the machine number is not the device code; it is the value that
            ' ConnectP2p returns.
            If strBrand <> "Cloud" Then
                m_IntMachineNumber = Convert.ToInt32(strDevCode)
            End If
            ' The connection is only opened when the device status is ONLINE. Otherwise the code
            ' goes straight on to EnableDevice with the current m_IntMachineNumber.
            If strDevStatus.ToUpper = "ONLINE" Then
                ' A Face With Temperature device without a unique id is reached directly by its
                ' communication type. Any other brand with NETWORK communication is reached by P2P
                ' through its unique id.
                If strBrand = "Face With Temperature" And strUniqueId.Length = 0 Then
                    If strCommunication = "USB" Then
                        ' USB uses the serial connect call with port and baud rate both set to
                        ' zero.
                        If SBXPCDLL.ConnectSerial(Me.m_IntMachineNumber, 0L, 0L) Then
                            Me.m_BlnMachineOpenStat = True
                            btnDownload.Enabled = False
                            btnExit.Text = "&Cancel"
                            lblMessage.Visible = True
                            LabelTotal.Visible = True
                        Else
                            lblMessage.Visible = False
                            LabelTotal.Visible = False
                            Return False
                        End If
                    ElseIf strCommunication = "NETWORK" Then
                        If SBXPCDLL.ConnectTcpip(Me.m_IntMachineNumber, strIpAddress, intPortNum, intPassword) Then
                            Me.m_BlnMachineOpenStat = True
                            btnDownload.Enabled = False
                            btnExit.Text = "&Cancel"
                            lblMessage.Visible = True
                            LabelTotal.Visible = True
                        Else
                            lblMessage.Visible = False
                            LabelTotal.Visible = False
                            Return False
                        End If
                    ElseIf strCommunication = "COMM PORT" Then
                        If SBXPCDLL.ConnectSerial(Me.m_IntMachineNumber, intCommPort, intbaudRate) Then
                            Me.m_BlnMachineOpenStat = True
                            btnDownload.Enabled = False
                            btnExit.Text = "&Cancel"
                            lblMessage.Visible = True
                            LabelTotal.Visible = True
                        Else
                            lblMessage.Visible = False
                            LabelTotal.Visible = False
                            Return False
                        End If
                    End If
                ElseIf strCommunication = "NETWORK" Then
                    ' ConnectP2p returns the machine number that every later SBXPCDLL call on this
                    ' device uses, and it reports errors through m_intErrorCode.
                    m_IntMachineNumber = SBXPCDLL.ConnectP2p(strUniqueId, strIpAddress, intPortNum, intPassword, m_intErrorCode)
                    ' Only a returned value above 5 counts as a successful connection; any other
                    ' value hides the labels and gives up.
                    If m_IntMachineNumber > 5 Then
                        Me.m_BlnMachineOpenStat = True
                        btnDownload.Enabled = False
                        btnExit.Text = "&Cancel"
                        lblMessage.Visible = True
                        LabelTotal.Visible = True
                    Else
                        lblMessage.Visible = False
                        LabelTotal.Visible = False
                        Return False
                    End If
                End If
            End If

            Me.Cursor = Cursors.WaitCursor
            ' Passing 0 here pairs with passing 255 on each later exit, including the exception
            ' handler. When this call itself fails, the code only disconnects.
            Me.m_blnRet = SBXPCDLL.EnableDevice(m_IntMachineNumber, 0)

            If Me.m_blnRet = False Then
                lblMessage.Text = m_Variable.gstrNoDevice
                Me.Cursor = Cursors.Default
                SBXPCDLL.Disconnect(m_IntMachineNumber)
                Return False
            Else
                If strBrand = "Cloud" Then
                    ' Cloud devices are queried by machine number and other devices by their
                    ' device code.
                    blnDevSr = SBXPCDLL.GetSerialNumber(m_IntMachineNumber, strDevSerial)
                Else
                    blnDevSr = SBXPCDLL.GetSerialNumber(strDevCode, strDevSerial)
                End If
                ' When the serial number cannot be read, the download continues and rows record
                ' "NA". When it is read but differs from strDevSrGot, the download is refused.
                If blnDevSr = False Then
                    strDevSerial = "NA"
                Else
                    If strDevSrGot <> strDevSerial Then
                        MessageBox.Show("Incorrect device serial no for device code : " & strDevCode & " ", "Validation", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        SBXPCDLL.EnableDevice(m_IntMachineNumber, 255)
                        SBXPCDLL.Disconnect(m_IntMachineNumber)
                        Return False
                    End If
                End If
            End If

            ' ReadGeneralLogData_Ext starts a read of new records only; ReadAllGLogData_Ext starts
            ' a read of the whole log. Each must succeed before the matching Get call in the loop.
            If blnNewRec = True Then
                Me.m_blnRet = SBXPCDLL.ReadGeneralLogData_Ext(Me.m_IntMachineNumber, Me.blnNewRec)
            Else
                Me.m_blnRet = SBXPCDLL.ReadAllGLogData_Ext(Me.m_IntMachineNumber)
            End If
            If Me.m_blnRet = False Then
                lblMessage.Text = ErrorPrint(m_intErrorCode)
                SBXPCDLL.EnableDevice(m_IntMachineNumber, 255)
                SBXPCDLL.Disconnect(m_IntMachineNumber)
                Return False
            End If

            ' Only the date parts of the pickers are used, so the range below is inclusive of
            ' whole days at both ends.
            Dim dFromDate As Date = dtpFrom.Value.Date
            Dim dToDate As Date = dtpTo.Value.Date

            If Me.m_blnRet = True Then
                Me.Cursor = Cursors.WaitCursor
                lblMessage.Text = "Getting ..."
                Application.DoEvents()
                pbDisp.Maximum = 100
                pbDisp.Value = 0
                ' Each Get call fills the form's record fields (enroll number, verify mode, date
                ' parts, vGlogExt and m_intTMachineNumber) for one record. A False return ends the
                ' loop, and that is the only way the loop ends.
                Do While True
                    If blnNewRec = True Then
                        Me.m_blnRet = SBXPCDLL.GetGeneralLogData_Ext(Me.m_IntMachineNumber, Me.m_intTMachineNumber, Me.m_IntSEnrollNumber, Me.m_IntSMachineNumber, Me.m_IntVerifyMode, Me.m_intYear, Me.m_IntMonth, Me.m_IntDay, Me.m_IntHour, Me.m_IntMinute, Me.m_IntSecond, Me.vGlogExt)
                    Else
                        Me.m_blnRet = SBXPCDLL.GetAllGLogData_Ext(Me.m_IntMachineNumber, Me.m_intTMachineNumber, Me.m_IntSEnrollNumber, Me.m_IntSMachineNumber, Me.m_IntVerifyMode, Me.m_intYear, Me.m_IntMonth, Me.m_IntDay, Me.m_IntHour, Me.m_IntMinute, Me.m_IntSecond, Me.vGlogExt)
                    End If

                    If Me.m_blnRet = False Then Exit Do

                    Dim tmp_temp As Double = 0.0
                    ' The temperature comes from the low byte of vGlogExt. A zero byte leaves the
                    ' temperature at 0.0.
                    Dim t_status As Integer = vGlogExt And 255

                    If t_status > 0 Then
                        Dim tmp1 As Integer
                        tmp1 = t_status
                        ' Scales the byte to tenths above 30 degrees. For example, 66 gives 3660;
                        ' Int(3660/100) is 36 and Int(60/10) is 6, so the text "36.6" converts to
                        ' 36.6.
                        tmp1 = tmp1 * 10 + 3000
                        tmp_temp = Convert.ToDouble(Int(tmp1 / 100) & "." & Int((tmp1 Mod 100) / 10))
                    End If
                    ' A fresh zero-filled buffer of gCompressPhotoSize bytes per record. It is
                    ' what Punch_Img stores whenever no photo data is parsed into it.
                    Dim pPhotoData(gCompressPhotoSize - 1) As Byte

                    If strBrand = "Picture" Or (strBrand = "Cloud") Or strBrand = "Face With Temperature" Then
                        If strBrand = "Cloud" Then
                            If (strProduct = "S-B500") Or (strProduct = "Picture") Or (strProduct = "S-B6CB") Then
                                ' m_intTMachineNumber from the log record is sent as PhotoPos. A
                                ' photo is only requested when it is zero or more.
                                If m_intTMachineNumber >= 0 Then
                                    ' The Cloud path builds the request header through ModDev,
                                    ' while the direct path below writes the REQUEST, MSGTYPE and
                                    ' MachineID fields itself.
                                    strCmd = ModDev.MakeXMLCommandHeader("GetGLogPhotoData", m_IntMachineNumber)
                                    SBXPCDLL.XML_AddLong(strCmd, "PhotoPos", m_intTMachineNumber)
                                    bRet = SBXPCDLL.GeneralOperationXML(m_IntMachineNumber, strCmd)
                                    If bRet = False Then
                                        lblMessage.Text = ErrorPrint(m_intErrorCode)
                                        ' On the Cloud path too, a failed photo request keeps the
                                        ' record with its blank buffer.
                                    End If
                                    Dim h As GCHandle
                                    Dim pData As IntPtr
                                    ' The array is pinned so that its address stays fixed while
                                    ' XML_ParseBinaryLong writes into it. The handle is freed
                                    ' right after the parse.
                                    h = GCHandle.Alloc(pPhotoData, GCHandleType.Pinned) ' Create a pinned Block of Memory
                                    pData = h.AddrOfPinnedObject    ' Get the address of the Memory Block
                                    ' The binary data is only parsed out of strCmd when the
                                    ' request succeeded, and it is parsed into the full-size
                                    ' buffer.
                                    If bRet Then bRet = SBXPCDLL.XML_ParseBinaryLong(strCmd, "PhotoData", pData.ToInt64, gCompressPhotoSize)
                                    h.Free()
                                End If
                            End If
                        Else
                            If (strProduct = "S-B500") Or (strProduct = "Picture" Or (strProduct = "S-B6CB")) Then
                                If m_intTMachineNumber >= 0 Then
                                    strCmd = ""

                                    SBXPCDLL.XML_AddString(strCmd, "REQUEST", "GetGLogPhotoData")
                                    SBXPCDLL.XML_AddString(strCmd, "MSGTYPE", "request")
                                    SBXPCDLL.XML_AddLong(strCmd, "MachineID", m_IntMachineNumber)
                                    SBXPCDLL.XML_AddInt(strCmd, "PhotoPos", m_intTMachineNumber)
                                    ' On this path a failed request leaves the blank full-size
                                    ' buffer in place and the record is still kept.
                                    If SBXPCDLL.GeneralOperationXML(Me.m_IntMachineNumber, strCmd) Then
                                        lblMessage.Text = "GetGlogPhotoData OK"
                                        Dim lPhotoLen As Integer
                                        lPhotoLen = gCompressPhotoSize
                                        ' A reply without a readable PhotoSize keeps the full
                                        ' buffer length as the default.
                                        Try
                                            lPhotoLen = SBXPCDLL.XML_ParseInt(strCmd, "PhotoSize")
                                        Catch ex As Exception
                                        End Try
                                        ' A negative size, or a size larger than the buffer, falls
                                        ' back to gCompressPhotoSize, so the parse can never write
                                        ' past the pinned array.
                                        If lPhotoLen < 0 OrElse lPhotoLen > gCompressPhotoSize Then
                                            lPhotoLen = gCompressPhotoSize
                                        End If
                                        ' ReDim without Preserve replaces the buffer with a new
                                        ' zeroed array of exactly lPhotoLen bytes. The stored
                                        ' image length therefore follows the reported size.
                                        ReDim pPhotoData(lPhotoLen - 1)
                                        Dim h As GCHandle
                                        Dim pData As IntPtr
                                        h = GCHandle.Alloc(pPhotoData, GCHandleType.Pinned)
                                        pData = h.AddrOfPinnedObject
                                        bRet = SBXPCDLL.XML_ParseBinaryLong(strCmd, "PhotoData", pData.ToInt64, lPhotoLen)
                                        h.Free()
                                    End If
                                End If
                            End If
                        End If
                    End If
                    ' strMonth holds the punch time to the minute, with seconds dropped. strSGn
                    ' always uses day 1 and becomes Punch_month. strYear is the date alone and is
                    ' used for the range check. All three are later read back with CDate.
                    strMonth = m_intYear & "/" & String.Format(m_IntMonth, "0#") & "/" & String.Format(m_IntDay, "0#") & " " & String.Format(m_IntHour, "0#") & ":" & String.Format(m_IntMinute, "0#")
                    strSGn = m_intYear & "/" & String.Format(m_IntMonth, "0#") & "/" & String.Format(1, "0#")
                    strYear = m_intYear & "/" & String.Format(m_IntMonth, "0#") & "/" & String.Format(m_IntDay, "0#")
                    ' The total number of records is not known in advance, so the bar counts 1 to
                    ' 100 and then wraps back to 0.
                    If pbDisp.Value = 100 Then pbDisp.Value = 0
                    pbDisp.Value = pbDisp.Value + 1
                    ' Only an all-records download is filtered by dtpFrom/dtpTo; in new-records
                    ' mode every record is kept. A skipped record jumps past the row adds and the
                    ' counter, so it is not counted.
                    If Not blnNewRec Then
                        If dFromDate <= CDate(strYear) And CDate(strYear) <= dToDate Then
                        Else
                            GoTo skip
                        End If
                    End If

                    ' The rows stay detached until both are added together at the end of the
                    ' iteration. This keeps the two tables growing in step, one row each per kept
                    ' record.
                    Dim DemoRowEmp As DataRow = Ds_GridRec.Tables("Emp_Punch").NewRow
                    Dim DemoRowTbl As DataRow = Ds_GridRec.Tables("Tbl_Punch").NewRow

                    ' These are reset per record, so no earlier record's status or anti-passback
                    ' text carries over.
                    intAttStatus = 0
                    intAntipass = 0
                    stAttStatus = ""
                    stAntipass = ""

                    ' The raw verify value packs three fields. The quotient by intDiv is the
                    ' anti-passback code, and the remainder splits into 256-wide status and mode
                    ' parts. A remainder of 542 gives status 2 (Overtime On) and mode 30 (Face).
                    intAntipass = m_IntVerifyMode \ intDiv
                    m_IntVerifyMode = m_IntVerifyMode Mod intDiv
                    intAttStatus = m_IntVerifyMode \ 256
                    m_IntVerifyMode = m_IntVerifyMode Mod 256

                    ' Any mode not listed, including a value that was only a status or
                    ' anti-passback code, is shown as "--".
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
                    Else
                        strDevVerifyMod = "--"
                    End If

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
                    Else
                        stAttStatus = ""
                    End If

                    ' Only codes 1 and 3 produce anti-passback text; every other code leaves it
                    ' empty.
                    If intAntipass = 1 Then
                        stAntipass = "(AP_In)"
                    ElseIf intAntipass = 3 Then
                        stAntipass = "(AP_Out)"
                    Else
                        stAntipass = ""
                    End If

                    ' The filter changes the shared default view of EmpMst. Only the first row of
                    ' the filtered copy supplies the employee data, so if two employees share a
                    ' card number, only one of them is used.
                    Ds_Emp.Tables("EmpMst").DefaultView.RowFilter = "CardNo='" & m_IntSEnrollNumber & "'"
                    If Ds_Emp.Tables("EmpMst").DefaultView.ToTable.Rows.Count > 0 Then

                        ' These reads assume employee_id, comp_id, start_day and shift_id hold
                        ' values that convert to Integer; a DBNull would throw and end the
                        ' download through the catch block.
                        Dim intEmployeeId As Integer = Ds_Emp.Tables("EmpMst").DefaultView.ToTable.Rows(0).Item("employee_id")
                        strEmpCode = Ds_Emp.Tables("EmpMst").DefaultView.ToTable.Rows(0).Item("Employee Code").ToString
                        strEmpCard = Ds_Emp.Tables("EmpMst").DefaultView.ToTable.Rows(0).Item("CardNo").ToString
                        strEmpName = Ds_Emp.Tables("EmpMst").DefaultView.ToTable.Rows(0).Item("Employee Name").ToString
                        strEmpBranch = Ds_Emp.Tables("EmpMst").DefaultView.ToTable.Rows(0).Item("Branch").ToString
                        strEmpDept = Ds_Emp.Tables("EmpMst").DefaultView.ToTable.Rows(0).Item("Department").ToString
                        strEmpDesig = Ds_Emp.Tables("EmpMst").DefaultView.ToTable.Rows(0).Item("Designation").ToString
                        IntCompId = Ds_Emp.Tables("EmpMst").DefaultView.ToTable.Rows(0).Item("comp_id")
                        intStartDay = Ds_Emp.Tables("EmpMst").DefaultView.ToTable.Rows(0).Item("start_day")
                        intShiftID = Ds_Emp.Tables("EmpMst").DefaultView.ToTable.Rows(0).Item("shift_id")

                        DemoRowEmp("Employee_Code") = strEmpCode
                        DemoRowEmp("Card_No") = strEmpCard
                        DemoRowEmp("Employee_Name") = strEmpName
                        DemoRowEmp("Branch") = strEmpBranch
                        DemoRowEmp("Department") = strEmpDept
                        DemoRowEmp("Designation") = strEmpDesig
                        DemoRowEmp("Punch_Time") = CDate(strMonth)
                        DemoRowEmp("Company_Nm") = strCompNm
                        DemoRowEmp("employee_id") = intEmployeeId

                        ' Pay periods start on the employee's start_day. A punch on day 10 with
                        ' start_day 21 falls in the period from day 21 of the previous month to
                        ' day 20 of this month. A start_day past the previous month's last day is
                        ' taken as that month's last day.
                        If CDate(strMonth).Day < intStartDay Then
                            Dim xDate As Date = New Date(CDate(strMonth).Year, (CDate(strMonth).Month), 1).AddMonths(-1)
                            ' Example: a punch on 10 March with start_day 30 in a non-leap year
                            ' gives xDate of 1 February. Min(30, 28) is 28, so dt_start is 28
                            ' February.
                            dt_start = xDate.AddDays(Math.Min(intStartDay, Date.DaysInMonth(xDate.Year, xDate.Month)) - 1)
                        Else
                            ' Reached only when the punch day is at least start_day, so start_day
                            ' is a valid day of the punch month.
                            Dim xDate As Date = New Date(CDate(strMonth).Year, (CDate(strMonth).Month), intStartDay)
                            dt_start = xDate
                        End If

                        ' The period ends the day before the same day of the next month; for
                        ' example, dt_start 21 February gives dt_end 20 March. AddMonths clamps to
                        ' the end of a shorter month, so dt_start 31 January gives dt_end 27 or 28
                        ' February.
                        dt_end = dt_start.AddMonths(1).AddDays(-1)
                        DemoRowEmp("dt_start") = dt_start
                        DemoRowEmp("dt_end") = dt_end

                        DemoRowTbl("Punch_month") = strSGn
                        DemoRowTbl("Emp_id") = intEmployeeId
                        DemoRowTbl("Card_Number") = strEmpCard
                        ' The download time comes from GetISODateTime, while Att_PunchRecDate and
                        ' Punch_RawDate both hold the device's punch time.
                        DemoRowTbl("Att_PunchDownDate") = GetISODateTime()
                        DemoRowTbl("Att_PunchRecDate") = CDate(strMonth)
                        DemoRowTbl("Dev_Id") = strDevCode
                        DemoRowTbl("Dev_Location") = intDevLocation
                        DemoRowTbl("Dev_Direction") = strDevDirection
                        DemoRowTbl("Punch_RawDate") = CDate(strMonth)
                        DemoRowTbl("Dev_Verify") = strDevVerifyMod
                        DemoRowTbl("Punch_Tag") = "Device"
                        DemoRowTbl("Aprved_Tag") = "D"
                        DemoRowTbl("Apl_userid") = 0
                        DemoRowTbl("comp_id") = IntCompId
                        ' The byte array itself is stored, whether it holds parsed photo data or
                        ' is still the blank buffer.
                        DemoRowTbl("Punch_Img") = pPhotoData
                        DemoRowTbl("remarks") = ""
                        DemoRowTbl("tran_id") = 0
                        DemoRowTbl("shift_id") = intShiftID
                        DemoRowTbl("dev_sno") = strDevSerial
                        DemoRowTbl("att_status") = stAttStatus
                        DemoRowTbl("antipass") = stAntipass
                        DemoRowTbl("temperature") = tmp_temp
                    Else
                        ' An unmatched card still produces a row pair. It carries "Not Found",
                        ' zero ids and the raw enroll number, and no dt_start or dt_end values are
                        ' set for it.
                        DemoRowEmp("Employee_Code") = "Not Found"
                        DemoRowEmp("Card_No") = Convert.ToString(m_IntSEnrollNumber)
                        DemoRowEmp("Employee_Name") = "NA"
                        DemoRowEmp("Branch") = "NA"
                        DemoRowEmp("Department") = "NA"
                        DemoRowEmp("Designation") = "NA"
                        DemoRowEmp("Punch_Time") = CDate(strMonth)
                        DemoRowEmp("Company_Nm") = strCompNm

                        DemoRowTbl("Punch_month") = strSGn
                        DemoRowTbl("Emp_id") = 0
                        DemoRowTbl("Card_Number") = Convert.ToString(m_IntSEnrollNumber)
                        DemoRowTbl("Att_PunchDownDate") = GetISODateTime()
                        DemoRowTbl("Att_PunchRecDate") = CDate(strMonth)
                        DemoRowTbl("Dev_Id") = strDevCode
                        DemoRowTbl("Dev_Location") = intDevLocation
                        DemoRowTbl("Dev_Direction") = strDevDirection
                        DemoRowTbl("Punch_RawDate") = CDate(strMonth)
                        DemoRowTbl("Dev_Verify") = strDevVerifyMod
                        DemoRowTbl("Punch_Tag") = "Device"
                        DemoRowTbl("Aprved_Tag") = "D"
                        DemoRowTbl("Apl_userid") = 0
                        DemoRowTbl("comp_id") = 0
                        DemoRowTbl("Punch_Img") = pPhotoData
                        DemoRowTbl("remarks") = ""
                        DemoRowTbl("tran_id") = 0
                        DemoRowTbl("shift_id") = 0
                        DemoRowTbl("dev_sno") = strDevSerial
                        DemoRowTbl("att_status") = stAttStatus
                        DemoRowTbl("antipass") = stAntipass
                        DemoRowTbl("temperature") = tmp_temp
                    End If
                    ' The label shows the counter before it is incremented. DoEvents keeps the
                    ' form responsive between device calls.
                    LabelTotal.Text = "Total : " & i
                    LabelTotal.Refresh()
                    Application.DoEvents()
                    i = i + 1

                    Ds_GridRec.Tables("Emp_Punch").Rows.Add(DemoRowEmp)
                    Ds_GridRec.Tables("Tbl_Punch").Rows.Add(DemoRowTbl)
                    dgvData.Refresh()
skip:
                Loop
            End If
            ' Marks every row in Ds_GridRec as Unchanged, including rows added in earlier runs.
            Ds_GridRec.AcceptChanges()
            ' Re-enables and releases the device after the last record has been read.
            SBXPCDLL.EnableDevice(m_IntMachineNumber, 255)
            SBXPCDLL.Disconnect(m_IntMachineNumber)
            Me.Cursor = Cursors.Default
            Application.DoEvents()
            ' Fills the cycling bar so that it ends at full.
            If pbDisp.Value < 100 Then pbDisp.Value = 100
            Return True
        Catch ex As Exception
            ' Any exception, including a failed CDate or employee field conversion, restores and
            ' releases the device before the error is shown. Rows added before the exception are
            ' kept.
            SBXPCDLL.EnableDevice(m_IntMachineNumber, 255)
            SBXPCDLL.Disconnect(m_IntMachineNumber)
            ShowErrorMessage(ex)
            Return False
        End Try
    End Function

End Class
