' Reads punch records from an attendance device over USB, network or serial port, and runs
' attendance processing for each pay period found in them. Download_HseriesPunch opens the
' connection, locks the device and reads its log in batches. It matches each user ID to an EmpMst
' row by card number and adds one row to Emp_Punch and one to Tbl_Punch in Ds_GridRec, stamping
' matched rows with their pay period. Attendance_Process_All then groups the Emp_Punch rows by
' period and passes each period's employees to a stored procedure, so it depends on Emp_Punch
' having been filled first. Form-level fields such as dt_start, dt_end, i and the strEmp values
' are shared between these steps.
Imports System.Runtime.InteropServices
Imports BCLWeldaRo

Partial Public Class frmPunchDownload
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works on a copy of Emp_Punch so the grid's own view filter is left alone. Rows with
    ''' Employee_name "NA" are the punches whose card had no employee match, and they carry no
    ''' employee_id or period.
    ''' </summary>
    Private Sub Attendance_Process_All()
        Try
            Dim dt_Dates, dt_emps, new_dt, dt_EmpPunch As New DataTable
            dt_EmpPunch = Ds_GridRec.Tables("Emp_Punch").Copy
            dt_EmpPunch.DefaultView.RowFilter = "Employee_name<>'NA'"
            ' Takes the distinct dt_start/dt_end pairs. Each pair is one pay period; for example,
            ' all matched punches from 2024/02/21 to 2024/03/20 share a single row.
            dt_Dates = dt_EmpPunch.DefaultView.ToTable(True, "dt_start", "dt_end")
            For j As Integer = 0 To dt_Dates.Rows.Count - 1
                dt_start = dt_Dates.Rows(j)("dt_start") : dt_end = dt_Dates.Rows(j)("dt_end")
                ' Assigning a new RowFilter replaces the "NA" filter above, so this view selects
                ' by period start alone.
                dt_EmpPunch.DefaultView.RowFilter = "dt_start='" & dt_start & "'"
                dt_emps = dt_EmpPunch.DefaultView.ToTable(String.Empty, True, "employee_id")
                ' Exit Sub leaves the whole method, so the periods after an empty one are not
                ' processed.
                If dt_emps.Rows.Count = 0 Then Exit Sub
                CraeteStaticBulk_EmpTable(dt_emps, strDatabaseType)
                ' The period's employee set is handed over through strstaticTable, which
                ' CraeteStaticBulk_EmpTable is called with dt_emps to prepare. The procedure gets
                ' that name along with the period bounds.
                Using ClsCmm As New BCLCommonMaster(G_ConString, "ATTENDANCE_PROCESS_ALL", strDatabaseType, 1)
                    new_dt = ClsCmm.Execute_StoredProcedure(strstaticTable, dt_start, dt_end, 0, strDatabaseType).Tables("Attendance_info")
                End Using
            Next
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the help video for this screen as a modal dialog, keyed by "DEVICE_PUNCHDOWN".
    ''' </summary>
    Private Sub btn_VideoHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_VideoHelp.Click
        Dim frm_val As New frmVideo("DEVICE_PUNCHDOWN")
        frm_val.ShowInTaskbar = True
        frm_val.ShowDialog()
    End Sub
    ''' <summary>
    ''' Each tick swaps the button between yellow-on-black text and red-on-white, so the help button
    ''' blinks at the timer's interval.
    ''' </summary>
    Private Sub Timer_VidoHelp_Tick(sender As Object, e As EventArgs) Handles Timer_VidoHelp.Tick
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
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        txt_Search.Clear()
    End Sub
    ''' <summary>
    ''' Returns True when the device log was read and the connection closed without an exception. It
    ''' returns False when any connection step fails or an exception is caught. Rows are appended to
    ''' the existing Ds_GridRec tables, not replacing them.
    ''' </summary>
    Private Function Download_HseriesPunch() As Boolean
        Dim syDataBuf As SyLogRecord()
        Dim BtnStaus As Boolean = True
        Dim dt As DataTable
        Dim j As Integer
        Dim newRow, NewPunchRow As DataRow

        Dim yearr As UInt16
        Dim monthh, day, hour, min, sec As Byte
        Dim tmp As Integer
        Dim eventtype, inoutstatus, verifytype, workcode, work As Byte
        Dim strVerifyMode As String
        Dim strPunchDateTime As String = String.Empty
        Dim strpunchmonth As String = String.Empty
        Dim strRawDate As String
        vMaxLogCnt = 30000
        Dim vPhotoArr(gCompressPhotoSize - 1) As Byte

        Dim varValue As Integer
        Dim iLength As Integer
        Dim dwIndexNumber As Integer
        Dim cbReadLogSizeOnce As Byte
        Dim sABuf As IntPtr

        Const fpTypeFinger = 1
        Const fpTypePass = 2
        Const fpTypeCard = 3
        Const fpTypeFingerAndPass = 4
        Const fpTypeFingerAndCard = 5
        Const fpTypeCardAndPass = 6
        Const fpTypeFingerAndCardAndPass = 7

        varValue = 66
        Dim idwRecordCount As Integer = 0
        Dim idwValidRecordCount As Integer = 0
        iLength = 0
        cbReadLogSizeOnce = 0
        eventtype = 0
        inoutstatus = 0
        verifytype = 0
        workcode = 0
        work = 0
        yearr = 0
        strVerifyMode = ""
        dt = New DataTable
        lblMessage.Visible = True
        LabelTotal.Visible = True
        ' Going through Decimal lets a device code written as "5.0" still give machine number 5.
        m_IntMachineNumber = Convert.ToInt32(Convert.ToDecimal(strDevCode))

        Try
            ' ToUpper makes the match case-insensitive. A value that matches no case opens no
            ' connection, and the code goes straight on to locking the device.
            Select Case strCommunication.ToUpper

                Case "USB"
                    Dim strHid As String = "Finger Module USB Device"
                    ' Only a return of 1 aborts the download; 0 and any other value carry on to
                    ' the read.
                    Select Case CmdOpenDeviceByUsb(strHid, m_IntMachineNumber, CUInt(intPassword), fpTypeFinger)
                        Case 0
                        Case 1
                            Return False
                    End Select

                Case "NETWORK"

                    Dim nsize As Integer = Marshal.SizeOf(devInfoArray)
                    Try
                        If (intPassword = 0) Then
                            ' A zero password is replaced by the all-ones value before it is
                            ' converted to UInteger for the open call.
                            intPassword = &HFFFFFFFFL
                        End If

                        devInfoArray.IsTCP = 1
                        devInfoArray.port = intPortNum
                        devInfoArray.IpAddr = New Byte(3) {}

                        Dim glen As Integer = pubIPAddrToByteArray(strIpAddress, devInfoArray.IpAddr)
                        Dim strIP As String = strIpAddress

                        ' The device info structure is copied into unmanaged memory so its pointer
                        ' can be passed to CmdOpenDevice. The Finally block frees that memory on
                        ' every exit from this case, including the early returns.
                        sABuf = Marshal.AllocHGlobal(Marshal.SizeOf(devInfoArray))
                        Marshal.StructureToPtr(devInfoArray, sABuf, False)

                        varValue = CmdOpenDevice(2, sABuf, CInt(m_IntMachineNumber), CUInt(intPassword), 0)
                        If (varValue = 0) Then
                            ' A successful open is followed by a connection test, and only when
                            ' both succeed is the machine marked open and the download button
                            ' disabled.
                            varValue = CmdTestConn2Device()
                            If (varValue = 0) Then
                                m_BlnMachineOpenStat = True
                                btnDownload.Enabled = False
                                btnExit.Text = "&Cancel"
                                lblMessage.Visible = True
                                LabelTotal.Visible = True
                            Else
                                lblMessage.Visible = False
                                LabelTotal.Visible = False
                                ' The test failed after the open succeeded, so the connection is
                                ' closed before returning.
                                CloseCom()
                                Return False
                            End If
                        Else
                            Return False
                        End If
                    Finally
                        Marshal.FreeHGlobal(sABuf)
                    End Try

                Case "COMM PORT"
                    Dim strComport As String = intCommPort
                    ' OpenCom returning False aborts the download; True matches the BtnStaus case
                    ' and carries on.
                    Select Case OpenCom(strComport, m_IntMachineNumber, intbaudRate)
                        Case False
                            Return False
                        Case BtnStaus
                    End Select
            End Select
            ' Every early return above happens before this lock, so only the paths below need to
            ' unlock. Both the normal end and the Catch call CmdUnLockDevice and CloseCom.
            CmdLockDevice()
            varValue = CmdGetCountOfValidDailyEntryRecord(idwRecordCount, idwValidRecordCount)
            ' The valid count is reset to zero, so reading always starts at index 0 and covers
            ' every record. With 150 records, iLength starts at 150 and the batches are 64, 64 and
            ' 22.
            idwValidRecordCount = 0
            Dim dtpfrmDate As Date = dtpFrom.Value.Date
            Dim dtpToDate As Date = dtpTo.Value.Date
            Dim lngIteratePunch As Integer = 0
            If (varValue = 0) Then
                dwIndexNumber = idwValidRecordCount
                iLength = idwRecordCount - idwValidRecordCount
                Do While dwIndexNumber < idwRecordCount
                    If (iLength > 64) Then
                        cbReadLogSizeOnce = 64
                    Else
                        cbReadLogSizeOnce = iLength
                    End If
                    ' The buffer is resized to the exact batch size each time, so the last,
                    ' shorter batch reads only the records that remain.
                    ReDim syDataBuf(cbReadLogSizeOnce - 1)
                    varValue = CmdGetValidDailyEntryRecord(syDataBuf(0), dwIndexNumber, cbReadLogSizeOnce)
                    If (varValue = 0) Then
                        For j = 0 To cbReadLogSizeOnce - 1
                            ' Records with user ID 0 or above 65534 are skipped and never reach
                            ' the tables or the progress count.
                            If (syDataBuf(j).wUserID = 0) Or (syDataBuf(j).wUserID > 65534) Then
                                Continue For
                            End If
                            m_IntSEnrollNumber = syDataBuf(j).wUserID
                            DecodeSyDailyEntryType(syDataBuf(j).cLogType, eventtype, inoutstatus, verifytype, workcode, work)
                            DecodeSyDailyEntryTime(syDataBuf(j).sRecordTime, sec, min, hour, day, monthh, yearr)
                            ' Mod 8 keeps the low three bits of the event type, giving 0 to 7. For
                            ' example, 12 Mod 8 = 4 maps to "Fingerprint + Password", and 0 or any
                            ' unlisted value gives an empty mode.
                            tmp = eventtype Mod 8
                            Select Case tmp
                                Case fpTypeFinger
                                    strVerifyMode = "Fingerprint"
                                Case fpTypeFingerAndPass
                                    strVerifyMode = "Fingerprint + Password"
                                Case fpTypeFingerAndCard
                                    strVerifyMode = "Fingerprint + Card"
                                Case fpTypeCardAndPass
                                    strVerifyMode = "Password + Card"
                                Case fpTypeFingerAndCardAndPass
                                    strVerifyMode = "Fingerprint + Card + Password"
                                Case fpTypePass
                                    strVerifyMode = "Password"

                                Case fpTypeCard
                                    strVerifyMode = "Card"
                                Case Else
                                    strVerifyMode = ""
                            End Select
                            ' strpunchmonth always uses day 01, so a punch at 2024/03/05 08:07
                            ' gives "2024/03/01". The decoded seconds are not used in any of these
                            ' strings.
                            strpunchmonth = (yearr) & "/" + String.Format("{0:00}", monthh) & "/" & String.Format("{0:00}", 1)
                            strPunchDateTime = (yearr) & "/" + String.Format("{0:00}", monthh) & "/" & String.Format("{0:00}", day) & ((" ") & String.Format("{0:00}", hour) & (":") & String.Format("{0:00}", min))
                            strRawDate = (yearr) & "/" + String.Format("{0:00}", monthh) & "/" & String.Format("{0:00}", day)
                            ' The bar wraps from 100 back to 0 and advances once per decoded
                            ' record, even one outside the date range. It shows activity rather
                            ' than a real percentage.
                            If pbDisp.Value = 100 Then
                                pbDisp.Value = 0
                            End If
                            pbDisp.Value = pbDisp.Value + 1
                            ' When blnNewRec is True, every record is taken. Otherwise only
                            ' records whose date falls between the From and To picker dates, both
                            ' ends included, are taken.
                            If blnNewRec = True OrElse (dtpfrmDate <= strRawDate And strRawDate <= dtpToDate) Then
                                newRow = Ds_GridRec.Tables("Emp_Punch").NewRow
                                NewPunchRow = Ds_GridRec.Tables("Tbl_Punch").NewRow
                                strDevVerifyMod = strVerifyMode

                                ' The device user ID is matched against the employee card number,
                                ' and the first matching row supplies every employee field below.
                                Ds_Emp.Tables("EmpMst").DefaultView.RowFilter = "CardNo='" & m_IntSEnrollNumber & "'"
                                If (Ds_Emp.Tables("EmpMst").DefaultView.ToTable.Rows.Count > 0) Then
                                    ' These values go into form-level fields as well as the new
                                    ' rows, so after the loop they still hold the last matched
                                    ' employee's data.
                                    Dim intEmpid As Integer = Ds_Emp.Tables("EmpMst").DefaultView.ToTable.Rows(0).Item("employee_id")
                                    strEmpCode = Ds_Emp.Tables("EmpMst").DefaultView.ToTable.Rows(0).Item("Employee Code").ToString()
                                    strEmpCard = Ds_Emp.Tables("EmpMst").DefaultView.ToTable.Rows(0).Item("CardNo").ToString()
                                    strEmpName = Ds_Emp.Tables("EmpMst").DefaultView.ToTable.Rows(0).Item("Employee Name").ToString()
                                    strEmpBranch = Ds_Emp.Tables("EmpMst").DefaultView.ToTable.Rows(0).Item("Branch").ToString()
                                    strEmpDept = Ds_Emp.Tables("EmpMst").DefaultView.ToTable.Rows(0).Item("Department").ToString()
                                    strEmpDesig = Ds_Emp.Tables("EmpMst").DefaultView.ToTable.Rows(0).Item("Designation").ToString()
                                    IntCompId = Ds_Emp.Tables("EmpMst").DefaultView.ToTable.Rows(0).Item("comp_id")
                                    intStartDay = Ds_Emp.Tables("EmpMst").DefaultView.ToTable.Rows(0).Item("start_day")
                                    intShiftID = Ds_Emp.Tables("EmpMst").DefaultView.ToTable.Rows(0).Item("shift_id")
                                    newRow.Item("Employee_Code") = strEmpCode
                                    newRow.Item("Card_No") = strEmpCard
                                    newRow.Item("Employee_Name") = strEmpName
                                    newRow.Item("Branch") = strEmpBranch
                                    newRow.Item("Department") = strEmpDept
                                    newRow.Item("Designation") = strEmpDesig
                                    newRow.Item("Punch_Time") = CDate(strPunchDateTime)
                                    newRow.Item("Company_Nm") = strCompNm
                                    newRow.Item("employee_id") = intEmpid


                                    ' The pay period starts on the employee's start_day. A punch
                                    ' before that day belongs to the period that began last month.
                                    ' With start_day 21, a punch on 2024/03/05 gives dt_start
                                    ' 2024/02/21, and one on 2024/03/25 gives 2024/03/21.
                                    ' A start_day past the end of the previous month falls on
                                    ' that month's last day.
                                    If CDate(strPunchDateTime).Day < intStartDay Then
                                        Dim dt_month = New DateTime(CDate(strPunchDateTime).Year, CDate(strPunchDateTime).Month, 1).AddMonths(-1)
                                        dt_start = dt_month.AddDays(Math.Min(intStartDay, DateTime.DaysInMonth(dt_month.Year, dt_month.Month)) - 1)
                                    Else
                                        ' Here the punch day is at least start_day, so start_day
                                        ' cannot exceed this month's length.
                                        Dim dt_month = New DateTime(CDate(strPunchDateTime).Year, CDate(strPunchDateTime).Month, intStartDay)
                                        dt_start = dt_month
                                    End If
                                    ' The period ends the day before the next period starts.
                                    ' 2024/02/21 gives 2024/03/20. AddMonths clamps to a shorter
                                    ' month, so 2024/01/31 gives 2024/02/29 and then 2024/02/28.
                                    dt_end = dt_start.AddMonths(1).AddDays(-1)
                                    newRow.Item("dt_start") = dt_start
                                    newRow.Item("dt_end") = dt_end

                                    NewPunchRow.Item("Punch_month") = strpunchmonth
                                    NewPunchRow.Item("Emp_id") = intEmpid
                                    NewPunchRow.Item("Card_Number") = strEmpCard
                                    NewPunchRow.Item("Att_PunchDownDate") = GetISODateTime()
                                    NewPunchRow.Item("Att_PunchRecDate") = CDate(strPunchDateTime)
                                    NewPunchRow.Item("Dev_Id") = strDevCode
                                    NewPunchRow.Item("Dev_Location") = intDevLocation
                                    NewPunchRow.Item("Dev_Direction") = strDevDirection
                                    NewPunchRow.Item("Punch_RawDate") = CDate(strPunchDateTime)
                                    NewPunchRow.Item("Dev_Verify") = strDevVerifyMod
                                    NewPunchRow.Item("Punch_Tag") = "Device"
                                    NewPunchRow.Item("Aprved_Tag") = "D"
                                    NewPunchRow.Item("Apl_userid") = 0
                                    NewPunchRow.Item("comp_id") = IntCompId
                                    ' vPhotoArr is a freshly allocated array of gCompressPhotoSize
                                    ' bytes that nothing in this method fills, so every row gets
                                    ' all zero bytes.
                                    NewPunchRow.Item("Punch_Img") = vPhotoArr
                                    NewPunchRow.Item("remarks") = ""
                                    NewPunchRow.Item("tran_id") = 0
                                    NewPunchRow.Item("shift_id") = intShiftID
                                    NewPunchRow.Item("dev_sno") = "NA"
                                    NewPunchRow.Item("att_status") = "NA"
                                    NewPunchRow.Item("antipass") = "NA"
                                Else
                                    ' An unmatched card gets "NA" in Employee_Name, which is how
                                    ' Attendance_Process_All leaves it out. Its employee_id,
                                    ' dt_start and dt_end are never set, and Tbl_Punch gets
                                    ' Emp_id, comp_id and shift_id 0.
                                    newRow.Item("Employee_Code") = "Not Found"
                                    newRow.Item("Card_No") = Convert.ToString(m_IntSEnrollNumber)
                                    newRow.Item("Employee_Name") = "NA"
                                    newRow.Item("Branch") = "NA"
                                    newRow.Item("Department") = "NA"
                                    newRow.Item("Designation") = "NA"
                                    newRow.Item("Punch_Time") = CDate(strPunchDateTime)
                                    newRow.Item("Company_Nm") = strCompNm
                                    NewPunchRow.Item("Punch_month") = strpunchmonth
                                    NewPunchRow.Item("Emp_id") = 0
                                    NewPunchRow.Item("Card_Number") = Convert.ToString(m_IntSEnrollNumber)
                                    NewPunchRow.Item("Att_PunchDownDate") = GetISODateTime()
                                    NewPunchRow.Item("Att_PunchRecDate") = CDate(strPunchDateTime)
                                    NewPunchRow.Item("Dev_Id") = strDevCode
                                    NewPunchRow.Item("Dev_Location") = intDevLocation
                                    NewPunchRow.Item("Dev_Direction") = strDevDirection
                                    NewPunchRow.Item("Punch_RawDate") = CDate(strPunchDateTime)
                                    NewPunchRow.Item("Dev_Verify") = strDevVerifyMod
                                    NewPunchRow.Item("Punch_Tag") = "Device"
                                    NewPunchRow.Item("Aprved_Tag") = "D"
                                    NewPunchRow.Item("Apl_userid") = 0
                                    NewPunchRow.Item("comp_id") = 0
                                    NewPunchRow.Item("Punch_Img") = vPhotoArr
                                    NewPunchRow.Item("remarks") = ""
                                    NewPunchRow.Item("tran_id") = 0
                                    NewPunchRow.Item("shift_id") = 0
                                    NewPunchRow.Item("dev_sno") = "NA"
                                    NewPunchRow.Item("att_status") = "NA"
                                    NewPunchRow.Item("antipass") = "NA"
                                End If
                                ' The label shows i before it is incremented. DoEvents lets the
                                ' form repaint and handle clicks while the loop runs.
                                LabelTotal.Text = "Total : " & i
                                LabelTotal.Refresh()
                                Application.DoEvents()
                                i = i + 1
                                Ds_GridRec.Tables("Emp_Punch").Rows.Add(newRow)
                                Ds_GridRec.Tables("Tbl_Punch").Rows.Add(NewPunchRow)
                                dgvData.Refresh()
                            End If
                            lngIteratePunch = lngIteratePunch + 1
                        Next
                    End If

                    ' The index and the remaining count move by the batch size even when the batch
                    ' read failed, so a failed batch is skipped rather than retried.
                    dwIndexNumber = dwIndexNumber + cbReadLogSizeOnce
                    iLength = iLength - cbReadLogSizeOnce
                Loop

            End If
            ' AcceptChanges marks the added rows as unchanged, so anything that later looks for
            ' rows in the Added state will not find these.
            Ds_GridRec.AcceptChanges()
            ' The bar is filled to 100 only if it is below 100, so it ends full whatever point the
            ' wrapping count stopped at.
            If pbDisp.Value < 100 Then
                pbDisp.Value = 100
            End If
            CmdUnLockDevice()
            CloseCom()
            ' The function name serves as the result variable, and both this path and the Catch
            ' set it before the final Return.
            Download_HseriesPunch = True
        Catch ex As Exception
            CmdUnLockDevice()
            CloseCom()
            ShowErrorMessage(ex)
            Download_HseriesPunch = False
        End Try
        Return Download_HseriesPunch
    End Function
End Class
