' Two download routines read attendance punches from a biometric device and append them to the
' Emp_Punch and Tbl_Punch tables of Ds_GridRec, which feed the dgvData grid. Each routine opens
' the device, reads records in a loop, decodes the verify mode and timestamp, and skips records
' outside the dtpFrom–dtpTo range unless blnNewRec is set. The card number is matched against
' Ds_Emp's EmpMst table to fill employee and pay-period fields, or "Not Found"/"NA" placeholders
' when no match exists. Both routines share form members for the current record
' (m_IntSEnrollNumber, strEmp*, IntCompId, intStartDay, intShiftID, dt_start, dt_end) and the
' running counter i. Each routine ends by calling AcceptChanges, setting pbDisp to 100 and
' releasing the device.
Imports System.Math
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class frmPunchDownload
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Opens the device by USB, network or serial port, locks it, reads the daily entry log in
    ''' chunks of up to 64, and adds a paired Emp_Punch/Tbl_Punch row for each accepted record.
    ''' Returns False when opening fails or an exception is caught, and True otherwise, including
    ''' when the record count cannot be read.
    ''' </summary>
    Private Function Download_HseriesPunch(ByVal strProduct As String) As Boolean
        Dim SyLogRecords() As H_Bio.SyLogRecord
        Dim dwYear As UShort
        Dim dwMonth As Byte
        Dim dwDay As Byte
        Dim dwHour As Byte
        Dim dwMinute As Byte
        Dim dwSecond As Byte

        Dim bytVerifyType As Byte
        Dim bytEntryAttr1 As Byte
        Dim bytEntryAttr2 As Byte
        Dim bytEntryAttr3 As Byte
        Dim bytEntryAttr4 As Byte

        Dim vLogRecCnt As Integer
        Dim vLogsPerCmd As Byte

        Dim RetStr As String
        Dim RetStr2 As String = String.Empty
        Dim RetStr3 As String = String.Empty
        Dim StartDate As Date
        Dim LblDate As DataTable
        Dim EndDate As Date
        Dim vRetCode As Integer
        Dim intRecIndex As Integer
        Dim j As Integer
        Dim strDevVerify_Mode As String
        vMaxLogCnt = 30000
        ' Every byte of this buffer is zero, and nothing in this method fills it. It is written to
        ' the Punch_Img column of each row.
        Dim PICBuffer(gCompressPhotoSize - 1) As Byte
        vRetCode = 66
        Dim lngDevCount As Integer = 0
        Dim vRecordsNo As Integer = 0
        vLogRecCnt = 0
        vLogsPerCmd = 0
        bytVerifyType = 0
        bytEntryAttr1 = 0
        bytEntryAttr2 = 0
        bytEntryAttr3 = 0
        bytEntryAttr4 = 0
        dwYear = 0
        strDevVerify_Mode = ""

        'using that to make memory allocation more reliable 

        LblDate = New DataTable()
        lblMessage.Visible = True
        LabelTotal.Visible = True

        ' This conversion runs before the Try, so a non-numeric device code raises to the caller
        ' instead of reaching the Catch below.
        m_IntMachineNumber = Convert.ToDecimal(strDevCode)
        Try
            ' A communication string that matches none of these cases opens nothing, yet execution
            ' still goes on to lock and read the device.
            Select Case strCommunication.ToUpper
                Case "USB"
                    Dim msg As String = "Finger Module USB Device"


                    Dim cmdOpenDevi As Integer = H_Bio.CmdOpenDeviceByUsb(msg, m_IntMachineNumber, intPassword, 1)

                    ' Only RUN_FAIL stops the download. Success and every other return code go on
                    ' to the lock and read steps.
                    Select Case cmdOpenDevi
                        Case H_Bio.ReturnEnum.RUN_SUCCESS
                            'recover from lock
                        Case H_Bio.ReturnEnum.RUN_FAIL

                            Return False
                        Case Else
                            'recover from lock
                    End Select

                Case "NETWORK"
                    ' structSize is not used again. The same size is computed once more for
                    ' AllocHGlobal below.
                    Dim structSize As Integer = Runtime.InteropServices.Marshal.SizeOf(H_Bio.devInfoArray)

                    Dim ptr As IntPtr


                    Try
                        If intPassword = 0 Then intPassword = &HFFFFFFFFL 'UInt32.MaxValue   ''As WorkAround

                        H_Bio.devInfoArray.IsTCP = 1
                        H_Bio.devInfoArray.Port = intPortNum

                        H_Bio.devInfoArray.IpAddr = New Byte(3) {}

                        Dim ErrResult As Integer = H_Bio.pubIPAddrToByteArray(strIpAddress, H_Bio.devInfoArray.IpAddr)

                        Dim m_ProID As String = strIpAddress

                        ' The device info structure is marshalled into unmanaged memory because
                        ' CmdOpenDevice takes a pointer. The Finally frees this block on every
                        ' path out of the Try, including the early Returns.
                        ptr = System.Runtime.InteropServices.Marshal.AllocHGlobal(Runtime.InteropServices.Marshal.SizeOf(H_Bio.devInfoArray))
                        System.Runtime.InteropServices.Marshal.StructureToPtr(H_Bio.devInfoArray, ptr, False)
                        ' Only the S-B10CB product opens with plain TCPIP. Every other product
                        ' uses RF_PORT_TCPIP.
                        If strProduct = "S-B10CB" Then
                            vRetCode = H_Bio.CmdOpenDevice(H_Bio.COMM_CHOICE.TCPIP, ptr, m_IntMachineNumber, intPassword, 0)
                        Else
                            vRetCode = H_Bio.CmdOpenDevice(H_Bio.COMM_CHOICE.RF_PORT_TCPIP, ptr, m_IntMachineNumber, intPassword, 0)
                        End If


                        If vRetCode = H_Bio.ReturnEnum.RUN_SUCCESS Then
                            ' Opening can succeed without a live link, so the connection is tested
                            ' before any UI state changes. On failure the port is closed here
                            ' because the outer Catch is not reached by a normal Return.
                            vRetCode = H_Bio.CmdTestConn2Device()
                            If vRetCode = H_Bio.ReturnEnum.RUN_SUCCESS Then

                                m_BlnMachineOpenStat = True
                                ' Download is disabled and Exit is relabelled Cancel while the
                                ' read runs. The DoEvents calls in the loop let the form handle
                                ' input during that time.
                                btnDownload.Enabled = False
                                btnExit.Text = "&Cancel"
                                lblMessage.Visible = True
                                LabelTotal.Visible = True

                            Else

                                lblMessage.Visible = False
                                LabelTotal.Visible = False
                                H_Bio.CloseCom()
                                Return False
                            End If
                        Else

                            Return False
                        End If
                    Finally
                        System.Runtime.InteropServices.Marshal.FreeHGlobal(ptr)
                    End Try

                Case "COMM PORT"

                    Dim strpin As String = intCommPort
                    Dim blnOpenFail As Boolean = H_Bio.OpenCom(strpin, m_IntMachineNumber, intbaudRate)

                    ' OpenCom returning False means the port did not open, so the method returns
                    ' before any lock is taken.
                    If blnOpenFail = False Then
                        Return False
                    ElseIf blnOpenFail = True Then
                        m_BlnMachineOpenStat = True
                    End If

            End Select

            ' The device stays locked from here until CmdUnLockDevice on the success path or in
            ' the Catch. Early Returns above happen before this lock, so they need no unlock.
            H_Bio.CmdLockDevice()

            ' The call fills lngDevCount with the number of stored records. vRecordsNo is then
            ' forced to 0, so reading always starts at index 0 and covers the whole log.
            vRetCode = H_Bio.CmdGetCountOfValidDailyEntryRecord(lngDevCount, vRecordsNo)
            vRecordsNo = 0
            StartDate = dtpFrom.Value.Date
            EndDate = dtpTo.Value.Date
            Dim intcntr As Integer = 0
            ' When the count call fails, no records are read, but the method still reaches
            ' AcceptChanges and returns True.
            If vRetCode = H_Bio.ReturnEnum.RUN_SUCCESS Then
                intRecIndex = vRecordsNo
                vLogRecCnt = lngDevCount - vRecordsNo
                ' The log is read in chunks of up to 64. For example, 150 records give reads of 64
                ' at index 0, 64 at index 64 and 22 at index 128, and the loop ends when
                ' intRecIndex reaches 150.
                Do While intRecIndex < lngDevCount
                    If vLogRecCnt > 64 Then
                        vLogsPerCmd = 64
                    Else
                        vLogsPerCmd = vLogRecCnt
                    End If


                    ' The array is resized for each chunk so that its length equals the number of
                    ' records requested.
                    ReDim SyLogRecords(vLogsPerCmd - 1)


                    'use RTEL
                    vRetCode = H_Bio.CmdGetValidDailyEntryRecord(SyLogRecords(0), intRecIndex, vLogsPerCmd)

                    ' When a chunk read fails, its records are skipped, but the index still
                    ' advances below, so the loop cannot repeat forever.
                    If vRetCode = H_Bio.ReturnEnum.RUN_SUCCESS Then
                        For j = 0 To vLogsPerCmd - 1
                            ' User ID 0 and IDs above 65534 are skipped before any decoding. Such
                            ' records leave no row and do not advance intcntr.
                            If SyLogRecords(j).wUserID = 0 Or SyLogRecords(j).wUserID > 65534 Then Continue For

                            m_IntSEnrollNumber = SyLogRecords(j).wUserID
                            H_Bio.DecodeSyDailyEntryType(SyLogRecords(j).cLogType, bytVerifyType, bytEntryAttr1, bytEntryAttr2, bytEntryAttr3, bytEntryAttr4)
                            H_Bio.DecodeSyDailyEntryTime(SyLogRecords(j).sRecordTime, dwSecond, dwMinute, dwHour, dwDay, dwMonth, dwYear)

                            ' Only the remainder modulo 8 selects the mode name. For example, 13
                            ' Mod 8 = 5 gives "Fingerprint + Card", and a remainder of 0 gives an
                            ' empty string.
                            Dim [cType] As Integer = bytVerifyType Mod 8

                            Select Case [cType]
                                Case 1
                                    strDevVerify_Mode = "Fingerprint"
                                Case 4
                                    strDevVerify_Mode = "Fingerprint + Password"
                                Case 5
                                    strDevVerify_Mode = "Fingerprint + Card"
                                Case 6
                                    strDevVerify_Mode = "Password + Card"
                                Case 7
                                    strDevVerify_Mode = "Fingerprint + Card + Password"
                                Case 2
                                    strDevVerify_Mode = "Password"
                                Case 3
                                    strDevVerify_Mode = "Card"
                                Case Else
                                    strDevVerify_Mode = ""
                            End Select

                            ' RetStr3 always uses day 01, so all punches in a month share one
                            ' Punch_month value, such as "yyyy/MM/01".
                            RetStr3 = System.Convert.ToString(dwYear) & "/" & String.Format("{0:00}", dwMonth) & "/" & String.Format("{0:00}", 1)
                            ' RetStr2 keeps the time only to the minute, so the decoded seconds
                            ' never reach the stored punch time.
                            RetStr2 = System.Convert.ToString(dwYear) & "/" & String.Format("{0:00}", dwMonth) & "/" & String.Format("{0:00}", dwDay) & " " & String.Format("{0:00}", dwHour) & ":" & String.Format("{0:00}", dwMinute)

                            ' RetStr is date-only, so the range check below compares whole days. A
                            ' punch at 18:00 on the EndDate day still passes, because EndDate
                            ' holds no time of day.
                            RetStr = System.Convert.ToString(dwYear) & "/" & String.Format("{0:00}", dwMonth) & "/" & String.Format("{0:00}", dwDay)

                            ' The progress bar counts from 0 to 100 and starts again at 0, so
                            ' during the read it shows activity, not a true percentage.
                            If pbDisp.Value = 100 Then pbDisp.Value = 0

                            pbDisp.Value = pbDisp.Value + 1
                            ' When blnNewRec is True, every record is kept whatever its date.
                            If blnNewRec = True OrElse (StartDate <= CDate(RetStr) And CDate(RetStr) <= EndDate) Then
                                'For Kloc  tempre storing

                                Dim RowEmp As DataRow = Ds_GridRec.Tables("Emp_Punch").NewRow
                                Dim RowPunch As DataRow = Ds_GridRec.Tables("Tbl_Punch").NewRow
                                strDevVerifyMod = strDevVerify_Mode

                                ' The card number is matched as a string against CardNo. This
                                ' filter stays set on the shared default view after the method
                                ' returns.
                                Ds_Emp.Tables("EmpMst").DefaultView.RowFilter = "CardNo='" & m_IntSEnrollNumber & "'"
                                If Ds_Emp.Tables("EmpMst").DefaultView.ToTable().Rows.Count > 0 Then
                                    Dim EmpId As Integer = Ds_Emp.Tables("EmpMst").DefaultView.ToTable().Rows(0).Item("employee_id")


                                    strEmpCode = Ds_Emp.Tables("EmpMst").DefaultView.ToTable().Rows(0).Item("Employee Code").ToString()
                                    strEmpCard = Ds_Emp.Tables("EmpMst").DefaultView.ToTable().Rows(0).Item("CardNo").ToString()
                                    strEmpName = Ds_Emp.Tables("EmpMst").DefaultView.ToTable().Rows(0).Item("Employee Name").ToString()
                                    strEmpBranch = Ds_Emp.Tables("EmpMst").DefaultView.ToTable().Rows(0).Item("Branch").ToString()
                                    strEmpDept = Ds_Emp.Tables("EmpMst").DefaultView.ToTable().Rows(0).Item("Department").ToString()
                                    strEmpDesig = Ds_Emp.Tables("EmpMst").DefaultView.ToTable().Rows(0).Item("Designation").ToString()
                                    ' These member fields keep the last matched employee's
                                    ' company, start day and shift, which the pay-period step
                                    ' below reads.
                                    IntCompId = Ds_Emp.Tables("EmpMst").DefaultView.ToTable().Rows(0).Item("comp_id")
                                    intStartDay = Ds_Emp.Tables("EmpMst").DefaultView.ToTable().Rows(0).Item("start_day")
                                    intShiftID = Ds_Emp.Tables("EmpMst").DefaultView.ToTable().Rows(0).Item("shift_id")
                                    RowEmp("Employee_Code") = strEmpCode
                                    RowEmp("Card_No") = strEmpCard
                                    RowEmp("Employee_Name") = strEmpName
                                    RowEmp("Branch") = strEmpBranch
                                    RowEmp("Department") = strEmpDept
                                    RowEmp("Designation") = strEmpDesig
                                    RowEmp("Punch_Time") = CDate(RetStr2)
                                    RowEmp("Company_Nm") = strCompNm
                                    RowEmp("employee_id") = EmpId

                                    If CDate(RetStr2).Day < intStartDay Then
                                        ' A start_day beyond the length of the previous month is
                                        ' taken as that month's last day.
                                        Dim dtMonst1 As New Date(CDate(RetStr2).Year, CDate(RetStr2).Month, 1)
                                        dtMonst1 = dtMonst1.AddMonths(-1)
                                        ' For example, with start_day 25, a punch on 10 March
                                        ' falls before the 25th, so the period starts on 25
                                        ' February. With start_day 31 and a 28-day February, Min
                                        ' caps the start at 28 February.
                                        dt_start = dtMonst1.AddDays(Math.Min(intStartDay, Date.DaysInMonth(dtMonst1.Year, dtMonst1.Month)) - 1)
                                    Else
                                        ' When the punch day is on or after start_day, the period
                                        ' opens in the punch's own month. That day always exists,
                                        ' because the punch day is at least start_day.
                                        Dim dtMonst2 As New Date(CDate(RetStr2).Year, CDate(RetStr2).Month, intStartDay)
                                        dt_start = dtMonst2
                                    End If

                                    ' The period ends the day before the same date one month
                                    ' later. For example, a start on 25 March gives an end on 24
                                    ' April.
                                    dt_end = dt_start.AddMonths(1).AddDays(-1)

                                    RowEmp("dt_start") = dt_start
                                    RowEmp("dt_end") = dt_end
                                    ' Tbl_Punch gets the month key, the device identity and the
                                    ' decoded verify mode together with the punch time.
                                    RowPunch("Punch_month") = RetStr3
                                    RowPunch("Emp_id") = EmpId
                                    RowPunch("Card_Number") = strEmpCard
                                    RowPunch("Att_PunchDownDate") = ModGeneral.GetISODateTime()
                                    RowPunch("Att_PunchRecDate") = CDate(RetStr2)
                                    RowPunch("Dev_Id") = strDevCode
                                    RowPunch("Dev_Location") = intDevLocation
                                    RowPunch("Dev_Direction") = strDevDirection
                                    RowPunch("Punch_RawDate") = CDate(RetStr2)
                                    RowPunch("Dev_Verify") = strDevVerifyMod

                                    RowPunch("Punch_Tag") = "Device"
                                    RowPunch("Aprved_Tag") = "D"
                                    RowPunch("Apl_userid") = 0
                                    RowPunch("comp_id") = IntCompId
                                    RowPunch("Punch_Img") = PICBuffer
                                    RowPunch("remarks") = ""

                                    RowPunch("tran_id") = 0
                                    RowPunch("shift_id") = intShiftID
                                    RowPunch("dev_sno") = "NA"
                                    RowPunch("att_status") = "NA"
                                    RowPunch("antipass") = "NA"
                                Else
                                    'For Kloc  tempre storing

                                    RowEmp("Employee_Code") = "Not Found"
                                    RowEmp("Card_No") = Convert.ToString(m_IntSEnrollNumber)
                                    RowEmp("Employee_Name") = "NA"
                                    RowEmp("Branch") = "NA"
                                    RowEmp("Department") = "NA"
                                    RowEmp("Designation") = "NA"
                                    RowEmp("Punch_Time") = CDate(RetStr2)
                                    RowEmp("Company_Nm") = strCompNm

                                    RowPunch("Punch_month") = RetStr3
                                    RowPunch("Emp_id") = 0
                                    RowPunch("Card_Number") = Convert.ToString(m_IntSEnrollNumber)
                                    RowPunch("Att_PunchDownDate") = ModGeneral.GetISODateTime()
                                    RowPunch("Att_PunchRecDate") = CDate(RetStr2)
                                    RowPunch("Dev_Id") = strDevCode
                                    RowPunch("Dev_Location") = intDevLocation
                                    RowPunch("Dev_Direction") = strDevDirection
                                    RowPunch("Punch_RawDate") = CDate(RetStr2)
                                    RowPunch("Dev_Verify") = strDevVerifyMod

                                    RowPunch("Punch_Tag") = "Device"
                                    RowPunch("Aprved_Tag") = "D"
                                    RowPunch("Apl_userid") = 0
                                    RowPunch("comp_id") = 0
                                    RowPunch("Punch_Img") = PICBuffer
                                    RowPunch("remarks") = ""

                                    RowPunch("tran_id") = 0
                                    RowPunch("shift_id") = 0
                                    RowPunch("dev_sno") = "NA"
                                    RowPunch("att_status") = "NA"
                                    RowPunch("antipass") = "NA"
                                End If

                                ' The label shows i before it is incremented. i is a form member
                                ' that is not reset here, so the total runs on from its value at
                                ' entry.
                                LabelTotal.Text = "Total : " & i
                                LabelTotal.Refresh()
                                ' DoEvents lets the label and grid repaint and lets queued form
                                ' events run between records.
                                System.Windows.Forms.Application.DoEvents()
                                i = i + 1

                                ' Both rows are added only after all their columns are filled, so
                                ' every accepted punch adds exactly one row to each table.
                                Ds_GridRec.Tables("Emp_Punch").Rows.Add(RowEmp)
                                Ds_GridRec.Tables("Tbl_Punch").Rows.Add(RowPunch)

                                dgvData.Refresh()
                            End If

                            intcntr = intcntr + 1
                        Next
                    End If

                    ' The index and the remaining count move by the chunk size whether or not the
                    ' chunk read succeeded.
                    intRecIndex = intRecIndex + vLogsPerCmd
                    vLogRecCnt = vLogRecCnt - vLogsPerCmd
                Loop
            End If


            ' AcceptChanges marks every row added during this download as Unchanged.
            Ds_GridRec.AcceptChanges()

            If pbDisp.Value < 100 Then
                pbDisp.Value = 100
            End If

            ' The device is unlocked before the port is closed, in this path and in the Catch
            ' alike.
            H_Bio.CmdUnLockDevice()
            H_Bio.CloseCom()
            Return True
        Catch ex As Exception
            ' Any exception after opening unlocks and closes the device, shows the error and
            ' returns False. Rows added before the failure stay in Ds_GridRec, without
            ' AcceptChanges.
            H_Bio.CmdUnLockDevice()
            H_Bio.CloseCom()
            ShowErrorMessage(ex)
            Return False
        End Try


    End Function


    ''' <summary>
    ''' Reads punches one record at a time from a device reached through
    ''' ModDev.Connect_PelvivelLocalAndRemote and adds rows to Emp_Punch and Tbl_Punch. Returns False
    ''' only when the connection fails or an exception is raised.
    ''' </summary>
    Private Function Download_PelvivelPunch() As Boolean

        Dim LblDate As DataTable
        Dim EndDate As Date
        Dim dwYear As UShort

        Dim dwMonth As Byte
        Dim dwDay As Byte
        Dim dwHour As Byte
        Dim dwMinute As Byte
        Dim dwSecond As Byte
        Dim StartDate As Date
        Dim RetStr As String
        Dim RetStr2 As String = String.Empty
        Dim RetStr3 As String = String.Empty
        Dim strDevVerify_Mode As String
        Dim vLogRecCnt As Integer
        Dim vLogsPerCmd As Byte
        vMaxLogCnt = 30000
        ' This buffer is all zero bytes, is never filled here, and is stored in Punch_Img for each
        ' row.
        Dim PICBuffer(gCompressPhotoSize - 1) As Byte
        Dim vConnOpen As Integer
        vConnOpen = 66 ''unlocked.true for connected
        Dim vRecordsNo As Integer = 0
        Dim vTotalRecord As Integer = 0
        vLogRecCnt = 0
        vLogsPerCmd = 0
        dwSecond = 0
        dwMinute = 0
        dwHour = 0
        dwDay = 0
        dwMonth = 0
        dwYear = 0
        strDevVerify_Mode = ""

        'using that to make memory allocation more reliable 

        LblDate = New DataTable()
        lblMessage.Visible = True
        LabelTotal.Visible = True

        Dim dwInOutMode As Integer
        Dim dtLogTime As Date
        Dim dwTranceNo As Integer

        Try
            Me.Cursor = Cursors.WaitCursor
            System.Windows.Forms.Application.DoEvents()

            ' Connection goes through ModDev with the form's address, port, password, serial and
            ' brand settings. A False result hides the progress labels and returns False.
            If ModDev.Connect_PelvivelLocalAndRemote(MdlGeneral.ServerClient.TcpList, Convert.ToInt64(strDevCode), strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand, mdlPublic.lngLicNo, False) = True Then
                ' Passing 0 to FK_EnableDevice is expected to return 1 before reading goes on. Any
                ' other result re-enables the device, disconnects it and returns True, so the
                ' caller sees success with no rows added.
                vConnOpen = mdlPublic.FK_EnableDevice(1, 0)
                If vConnOpen <> 1 Then
                    lblMessage.Visible = False
                    LabelTotal.Visible = False

                    mdlPublic.FK_EnableDevice(1, 1)
                    ' S-BC70 devices are disconnected by the device code string, and every other
                    ' product by the number 1.
                    If strProduct = "S-BC70" Then mdlPublic.FK_DisConnect(strDevCode) Else mdlPublic.FK_DisConnect(1)
                    Return True
                Else
                    m_BlnMachineOpenStat = True
                    btnDownload.Enabled = False
                    btnExit.Text = "&Cancel"
                    lblMessage.Visible = True
                    LabelTotal.Visible = True


                End If
            Else
                lblMessage.Visible = False
                LabelTotal.Visible = False
                Return False
            End If

            Dim LastLogCond As Integer

            If cbxNew.Checked = True Then
                LastLogCond = 1 'DF_NEW_LOG_DATA
            Else
                LastLogCond = 0 ' DF_ALL_LOG_DATA
            End If


            ' The log is loaded with either the new-only or the all-records condition chosen from
            ' cbxNew. A result other than 1 ends the download the same way as the enable failure
            ' above: re-enable, disconnect and return True.
            vConnOpen = mdlPublic.FK_LoadGeneralLogData(1, LastLogCond)
            If vConnOpen <> 1 Then
                lblMessage.Visible = False
                LabelTotal.Visible = False
                mdlPublic.FK_EnableDevice(1, 1)


                If strProduct = "S-BC70" Then mdlPublic.FK_DisConnect(strDevCode) Else mdlPublic.FK_DisConnect(1)
                Return True
            End If

            StartDate = dtpFrom.Value.Date
            EndDate = dtpTo.Value.Date

            System.Windows.Forms.Application.DoEvents()

            Dim retValue As Integer
            Dim msgStGeneralLogData As Integer = 1
            Const MANIPULATION_TYPE_DURESS_PSW As Integer = 48
            Const DURESS_PSW As Integer = 32

            ' Each pass fetches one record. Result 1 processes it, -7 ends the loop normally, and
            ' any other result also ends it. In every case the code goes on to re-enable the
            ' device and return True.
            Do While True

                ' The call fills the member fields m_IntSEnrollNumber and vVerifyMode, and the
                ' locals dwInOutMode and dtLogTime, for the current record.
                retValue = mdlPublic.FK_GetGeneralLogData(1, m_IntSEnrollNumber, vVerifyMode, dwInOutMode, dtLogTime)


                If (retValue = 1) Then


                    Dim v3 As Double
                    Dim v4 As Double

                    v4 = vVerifyMode
                    v3 = dwTranceNo

                    ' The value stored in the temperature column comes from vVerifyMode. For 0 <
                    ' value < 256 it becomes ((356 + value) / 10 / 10) × 1.8 + 32; for example, 4
                    ' gives 3.6 × 1.8 + 32 ≈ 38.48. Values outside that range are stored
                    ' unchanged.
                    If (v4 < 256) And (v4 > 0) Then
                        v4 = (356 + v4) / 10
                        v4 = v4 / 10
                        v4 = v4 * 1.8F + 32
                    End If

                    ' The mode name comes from the remainder modulo 32. For example, 33 Mod 32 = 1
                    ' gives "Fp", and remainders 0 and 18 to 31 give "--".
                    Select Case vVerifyMode Mod 32
                        Case 1
                            strDevVerify_Mode = "Fp"
                        Case 2
                            strDevVerify_Mode = "Password"
                        Case 3
                            strDevVerify_Mode = "Card"
                        Case 4
                            strDevVerify_Mode = "Fp+Password"
                        Case 5
                            strDevVerify_Mode = "Fp+Card"
                        Case 6
                            strDevVerify_Mode = "Password+Fp"
                        Case 7
                            strDevVerify_Mode = "Card+Fp"
                        Case 8
                            strDevVerify_Mode = "Job No"
                        Case 9
                            strDevVerify_Mode = "Card+Pass"
                        Case 10
                            strDevVerify_Mode = "Close Door"
                        Case 11
                            strDevVerify_Mode = "Hand Open"
                        Case 12
                            strDevVerify_Mode = "Prog Open"
                        Case 13
                            strDevVerify_Mode = "PC Close"
                        Case 14
                            strDevVerify_Mode = "Iregal Open"
                        Case 15
                            strDevVerify_Mode = "Iregal Close"
                        Case 16
                            strDevVerify_Mode = "Cover Open"
                        Case 17
                            strDevVerify_Mode = "Cover Close"
                        Case Else
                            strDevVerify_Mode = "--"
                    End Select

                    ' Integer division tests for ranges. Values 48 to 95 add " & Open Door as
                    ' Threat", values 32 to 47 add " & Open Door", and all other values keep the
                    ' plain name. For example, 33 gives "Fp & Open Door", and 50 gives "-- & Open
                    ' Door as Threat".
                    If (vVerifyMode \ MANIPULATION_TYPE_DURESS_PSW) = 1 Then
                        strDevVerify_Mode = strDevVerify_Mode + " & Open Door as Threat"
                    ElseIf (vVerifyMode \ DURESS_PSW) = 1 Then
                        strDevVerify_Mode = strDevVerify_Mode + " & Open Door"
                    Else
                        strDevVerify_Mode = strDevVerify_Mode
                    End If


                    ' The month key, the minute-precision time and the date-only string are built
                    ' as in the H-series routine. dtLogTime's seconds are therefore dropped from
                    ' the stored time.
                    RetStr3 = System.Convert.ToString(dtLogTime.Year) & "/" & String.Format("{0:00}", dtLogTime.Month) & "/" & String.Format("{0:00}", 1)
                    RetStr2 = System.Convert.ToString(dtLogTime.Year) & "/" & String.Format("{0:00}", dtLogTime.Month) & "/" & String.Format("{0:00}", dtLogTime.Day) & " " & String.Format("{0:00}", dtLogTime.Hour) & ":" & String.Format("{0:00}", dtLogTime.Minute)

                    RetStr = System.Convert.ToString(dtLogTime.Year) & "/" & String.Format("{0:00}", dtLogTime.Month) & "/" & String.Format("{0:00}", dtLogTime.Day)

                    If pbDisp.Value = 100 Then pbDisp.Value = 0

                    pbDisp.Value = pbDisp.Value + 1
                    ' The same filter applies as in the H-series routine: new-record mode bypasses
                    ' the range, and a date-only comparison includes the whole EndDate day.
                    If blnNewRec = True OrElse (StartDate <= CDate(RetStr) And CDate(RetStr) <= EndDate) Then


                        Dim RowEmp As DataRow = Ds_GridRec.Tables("Emp_Punch").NewRow
                        Dim RowPunch As DataRow = Ds_GridRec.Tables("Tbl_Punch").NewRow
                        strDevVerifyMod = strDevVerify_Mode

                        ' The card lookup filters the shared EmpMst default view on the enrolment
                        ' number, and the filter stays set after the method returns.
                        Ds_Emp.Tables("EmpMst").DefaultView.RowFilter = "CardNo='" & m_IntSEnrollNumber & "'"
                        If Ds_Emp.Tables("EmpMst").DefaultView.ToTable().Rows.Count > 0 Then
                            Dim EmpId As Integer = Ds_Emp.Tables("EmpMst").DefaultView.ToTable().Rows(0).Item("employee_id")


                            strEmpCode = Ds_Emp.Tables("EmpMst").DefaultView.ToTable().Rows(0).Item("Employee Code").ToString()
                            strEmpCard = Ds_Emp.Tables("EmpMst").DefaultView.ToTable().Rows(0).Item("CardNo").ToString()
                            strEmpName = Ds_Emp.Tables("EmpMst").DefaultView.ToTable().Rows(0).Item("Employee Name").ToString()
                            strEmpBranch = Ds_Emp.Tables("EmpMst").DefaultView.ToTable().Rows(0).Item("Branch").ToString()
                            strEmpDept = Ds_Emp.Tables("EmpMst").DefaultView.ToTable().Rows(0).Item("Department").ToString()
                            strEmpDesig = Ds_Emp.Tables("EmpMst").DefaultView.ToTable().Rows(0).Item("Designation").ToString()
                            IntCompId = Ds_Emp.Tables("EmpMst").DefaultView.ToTable().Rows(0).Item("comp_id")
                            intStartDay = Ds_Emp.Tables("EmpMst").DefaultView.ToTable().Rows(0).Item("start_day")
                            intShiftID = Ds_Emp.Tables("EmpMst").DefaultView.ToTable().Rows(0).Item("shift_id")


                            RowEmp("Employee_Code") = strEmpCode
                            RowEmp("Card_No") = strEmpCard
                            RowEmp("Employee_Name") = strEmpName
                            RowEmp("Branch") = strEmpBranch
                            RowEmp("Department") = strEmpDept
                            RowEmp("Designation") = strEmpDesig
                            RowEmp("Punch_Time") = CDate(RetStr2)
                            RowEmp("Company_Nm") = strCompNm
                            RowEmp("employee_id") = EmpId



                            ' Same pay-period rule as the H-series download. A day before
                            ' start_day means the period opened in the previous month. A start_day
                            ' beyond the length of the previous month is taken as that month's
                            ' last day.
                            If CDate(RetStr2).Day < intStartDay Then
                                Dim dtMonst1 As New Date(CDate(RetStr2).Year, CDate(RetStr2).Month, 1)
                                dtMonst1 = dtMonst1.AddMonths(-1)
                                dt_start = dtMonst1.AddDays(Math.Min(intStartDay, Date.DaysInMonth(dtMonst1.Year, dtMonst1.Month)) - 1)
                            Else
                                Dim dtMonst2 As New Date(CDate(RetStr2).Year, CDate(RetStr2).Month, intStartDay)
                                dt_start = dtMonst2
                            End If

                            dt_end = dt_start.AddMonths(1).AddDays(-1)


                            RowEmp("dt_start") = dt_start
                            RowEmp("dt_end") = dt_end
                            RowPunch("Punch_month") = RetStr3
                            RowPunch("Emp_id") = EmpId
                            RowPunch("Card_Number") = strEmpCard
                            RowPunch("Att_PunchDownDate") = ModGeneral.GetISODateTime()
                            RowPunch("Att_PunchRecDate") = CDate(RetStr2)
                            RowPunch("Dev_Id") = strDevCode
                            RowPunch("Dev_Location") = intDevLocation
                            RowPunch("Dev_Direction") = strDevDirection
                            RowPunch("Punch_RawDate") = CDate(RetStr2)
                            RowPunch("Dev_Verify") = strDevVerifyMod

                            RowPunch("Punch_Tag") = "Device"
                            RowPunch("Aprved_Tag") = "D"
                            RowPunch("Apl_userid") = 0
                            RowPunch("comp_id") = IntCompId
                            RowPunch("Punch_Img") = PICBuffer
                            RowPunch("remarks") = ""

                            RowPunch("tran_id") = 0
                            RowPunch("shift_id") = intShiftID
                            RowPunch("dev_sno") = "NA"
                            RowPunch("att_status") = "NA"
                            RowPunch("antipass") = "NA"
                            ' Only this routine writes the temperature column, in both the matched
                            ' and the unmatched branch.
                            RowPunch("temperature") = v4
                        Else
                            ' An unknown card still yields a paired row, with "Not Found", zero
                            ' IDs and the enrolment number as the card.
                            RowEmp("Employee_Code") = "Not Found"
                            RowEmp("Card_No") = Convert.ToString(m_IntSEnrollNumber)
                            RowEmp("Employee_Name") = "NA"
                            RowEmp("Branch") = "NA"
                            RowEmp("Department") = "NA"
                            RowEmp("Designation") = "NA"
                            RowEmp("Punch_Time") = CDate(RetStr2)
                            RowEmp("Company_Nm") = strCompNm

                            RowPunch("Punch_month") = RetStr3
                            RowPunch("Emp_id") = 0
                            RowPunch("Card_Number") = Convert.ToString(m_IntSEnrollNumber)
                            RowPunch("Att_PunchDownDate") = ModGeneral.GetISODateTime()
                            RowPunch("Att_PunchRecDate") = CDate(RetStr2)
                            RowPunch("Dev_Id") = strDevCode
                            RowPunch("Dev_Location") = intDevLocation
                            RowPunch("Dev_Direction") = strDevDirection
                            RowPunch("Punch_RawDate") = CDate(RetStr2)
                            RowPunch("Dev_Verify") = strDevVerifyMod

                            RowPunch("Punch_Tag") = "Device"
                            RowPunch("Aprved_Tag") = "D"
                            RowPunch("Apl_userid") = 0
                            RowPunch("comp_id") = 0
                            RowPunch("Punch_Img") = PICBuffer
                            RowPunch("remarks") = ""

                            RowPunch("tran_id") = 0
                            RowPunch("shift_id") = 0
                            RowPunch("dev_sno") = "NA"
                            RowPunch("att_status") = "NA"
                            RowPunch("antipass") = "NA"
                            RowPunch("temperature") = v4
                        End If

                        ' Shows the running total from the shared counter i before incrementing
                        ' it, then pumps messages so the UI updates per record.
                        LabelTotal.Text = "Total : " & i
                        LabelTotal.Refresh()
                        System.Windows.Forms.Application.DoEvents()
                        i = i + 1

                        Ds_GridRec.Tables("Emp_Punch").Rows.Add(RowEmp)
                        Ds_GridRec.Tables("Tbl_Punch").Rows.Add(RowPunch)

                        dgvData.Refresh()
                    End If



                ElseIf (retValue = -7) Then
                    ' The -7 result is treated as the normal end of the log. retValue is reset to
                    ' 1 before the loop exits.
                    retValue = 1
                    Exit Do
                Else
                    Exit Do
                End If
                If retValue = 0 Then
                    Exit Do
                End If

                msgStGeneralLogData = msgStGeneralLogData + 1

            Loop

            ' The device is re-enabled after reading. Unlike the early-exit and Catch paths, this
            ' success path does not call FK_DisConnect.
            mdlPublic.FK_EnableDevice(1, 1)


            ' All rows added in this run are marked Unchanged before the progress bar is set to
            ' 100.
            Ds_GridRec.AcceptChanges()
            If pbDisp.Value < 100 Then
                pbDisp.Value = 100
            End If

            Return True
        Catch ex As Exception
            ' On any exception the device is re-enabled and disconnected with the same product
            ' rule as above, the error is shown, and False is returned.
            mdlPublic.FK_EnableDevice(1, 1)
            If strProduct = "S-BC70" Then mdlPublic.FK_DisConnect(strDevCode) Else mdlPublic.FK_DisConnect(1)
            ShowErrorMessage(ex)
            Return False
        End Try


    End Function
End Class
