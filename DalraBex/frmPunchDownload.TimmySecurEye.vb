Imports System.Data
Imports CustomGridView
Imports System.Management
Imports System
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.IO.Ports
Imports System.Management.ManagementClass
Imports System.Management.ManagementBaseObject
Imports Microsoft.Office.Interop

Partial Public Class frmPunchDownload
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

    ''' <summary>
    ''' Returns True when the log read finishes. Returns False when opening the port, disabling the
    ''' clock, the serial check or the log read fails, or when an exception is caught. Rows already
    ''' added stay in Ds_GridRec in every case.
    ''' </summary>
    Private Function Download_TimmySecurEyePunch() As Boolean
        Dim dtFrom, dtTo As DateTime
        Dim strPunchDt As String
        Dim strDtTime As String = String.Empty
        Dim strPunchMonth As String = String.Empty

        vMaxLogCnt = 30000
        lblMessage.Visible = True
        LabelTotal.Visible = True

        Try
            ' Checked means only logs the clock has not yet handed over are read, and no date
            ' filter is applied. Unchecked reads the whole log and keeps only punches between the
            ' two date pickers.
            If cbxNew.Checked Then
                blnNewRec = True
            Else
                blnNewRec = False
            End If

            lblMessage.Text = "Waiting..."
            LabelTotal.Text = "Total : "
            Application.DoEvents()

            ' For the Cloud brand m_IntMachineNumber keeps the value it already had. Otherwise a
            ' non-numeric strDevCode makes Convert.ToInt32 throw, and the Catch ends the download.
            If strBrand <> "Cloud" Then
                m_IntMachineNumber = Convert.ToInt32(strDevCode)
            End If

            ' A port is opened here only for an online device of the Standard, Picture or Face and
            ' Finger brands. In every other case, and when strCommunication matches none of the
            ' three exact strings, the code goes straight to EnableDevice below.
            If strDevStatus.ToUpper = "ONLINE" Then
                If (strBrand = "Standard") Or (strBrand = "Picture") Or (strBrand = "Face and Finger") Then
                    If strCommunication = "USB" Then
                        TimeMain.AxFP_CLOCK.IsUSB = True
                        ' On success the Download button is disabled and Exit is relabelled Cancel
                        ' for the length of the download. On failure the method returns before
                        ' touching the clock any further.
                        If TimeMain.AxFP_CLOCK.OpenCommPort(m_IntMachineNumber) Then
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
                    ElseIf strCommunication = "NETWORK" Then
                        ' The network address, port and password are set before OpenCommPort is
                        ' called for the same machine number.
                        If TimeMain.AxFP_CLOCK.SetIPAddress(strIpAddress, intPortNum, CInt(intPassword)) Then
                            TimeMain.AxFP_CLOCK.OpenCommPort(m_IntMachineNumber)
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
                    ElseIf strCommunication = "COMM PORT" Then
                        ' Baud rate and COM port are assigned before OpenCommPort so that the open
                        ' call uses them.
                        TimeMain.AxFP_CLOCK.Baudrate = intbaudRate
                        TimeMain.AxFP_CLOCK.CommPort = intCommPort
                        If TimeMain.AxFP_CLOCK.OpenCommPort(m_IntMachineNumber) Then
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
                    End If
                End If
            End If

            Me.Cursor = Cursors.WaitCursor
            ' Argument 0 is passed before reading, and -1 is passed on each later exit path. So
            ' every return after this point re-enables the clock before the port is closed. If
            ' this call fails, only the port is closed.
            m_blnRet = TimeMain.AxFP_CLOCK.EnableDevice(m_IntMachineNumber, 0)
            If m_blnRet = False Then
                lblMessage.Text = gstrNoDevice
                Me.Cursor = Cursors.Default
                TimeMain.AxFP_CLOCK.CloseCommPort()
                Return False
            End If

            'Get Serial No
            If strBrand = "Cloud" Then
                ' For non-Cloud devices both branches pass the same number, since
                ' m_IntMachineNumber was converted from strDevCode above.
                blnDevSr = TimeMain.AxFP_CLOCK.GetSerialNumber(m_IntMachineNumber, strDevSerial)
            Else
                blnDevSr = TimeMain.AxFP_CLOCK.GetSerialNumber(CInt(strDevCode), strDevSerial)
            End If

            ' A clock that cannot report its serial is recorded as NA and the download continues.
            ' A clock that reports a serial different from strDevSrGot is rejected outright.
            If blnDevSr = False Then
                'msg invalid dev sr no.
                strDevSerial = "NA"
            Else
                'device sr no. given in device list sr no.
                If strDevSrGot <> strDevSerial Then
                    MessageBox.Show("Incorrect device serial no for device code : " & strDevCode & " ", "Validation", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    TimeMain.AxFP_CLOCK.EnableDevice(m_IntMachineNumber, -1)
                    TimeMain.AxFP_CLOCK.CloseCommPort()
                    Return False
                End If
            End If

            ' The read call chosen here must match the getter used in the loop below, which tests
            ' blnNewRec the same way.
            If blnNewRec = True Then
                m_blnRet = TimeMain.AxFP_CLOCK.ReadGeneralLogData(m_IntMachineNumber)
            Else
                m_blnRet = TimeMain.AxFP_CLOCK.ReadAllGLogData(m_IntMachineNumber)
            End If

            If m_blnRet = False Then
                lblMessage.Text = CStr(TimeMain.AxFP_CLOCK.GetLastError(m_intErrorCode))
                TimeMain.AxFP_CLOCK.EnableDevice(m_IntMachineNumber, -1)
                TimeMain.AxFP_CLOCK.CloseCommPort()
                Return False
            End If

            ' Only the date part is kept, so the range below takes whole days at both ends. For
            ' example, a range of 5 March to 7 March accepts a punch at 23:59 on 7 March.
            dtFrom = Me.dtpFrom.Value.Date
            dtTo = Me.dtpTo.Value.Date

            If m_blnRet Then
                Me.Cursor = Cursors.WaitCursor
                lblMessage.Text = "Getting ..."
                Application.DoEvents()
                ' The bar counts records modulo 100 and wraps back to 0, so it shows activity
                ' rather than a share of the total. It is set to 100 at the end.
                pbDisp.Maximum = 100
                pbDisp.Value = 0

                Do
                    If blnNewRec Then
                        ' Each call returns the next record into the form fields, and returns
                        ' False when none remain, which ends the loop. The same variable fills
                        ' several output slots. Below, only m_IntSEnrollNumber, m_IntVerifyMode
                        ' and the date and time parts are read.
                        m_blnRet = TimeMain.AxFP_CLOCK.GetGeneralLogDataWithSecond(m_IntMachineNumber, m_intTMachineNumber, m_IntSEnrollNumber, m_intTMachineNumber, m_IntVerifyMode, m_IntVerifyMode, m_IntVerifyMode, m_intYear, m_IntMonth, m_IntDay, m_IntHour, m_IntMinute, m_IntSecond)
                    Else
                        m_blnRet = TimeMain.AxFP_CLOCK.GetAllGLogDataWithSecond(m_IntMachineNumber, m_intTMachineNumber, m_IntSEnrollNumber, m_intTMachineNumber, m_IntVerifyMode, m_IntVerifyMode, m_IntVerifyMode, m_intYear, m_IntMonth, m_IntDay, m_IntHour, m_IntMinute, m_IntSecond)
                    End If
                    If m_blnRet = False Then
                        Exit Do
                    End If
                    ' Each part is padded to two digits. For example 2024, 3, 5, 9, 7 gives
                    ' "2024/03/05 09:07". Seconds are read but left out, as in the other
                    ' downloads, so every punch time below has minute precision and is parsed by
                    ' CDate under the current culture.
                    strDtTime = CStr(m_intYear) & "/" & m_IntMonth.ToString("00") & "/" & m_IntDay.ToString("00") & " " & m_IntHour.ToString("00") & ":" & m_IntMinute.ToString("00")
                    ' Gives the first day of the punch's month, e.g. year 2024 and month 3 give
                    ' "2024/03/01". It is stored as Punch_month.
                    strPunchMonth = CStr(m_intYear) & "/" & m_IntMonth.ToString("00") & "/" & "01"
                    strPunchDt = CStr(m_intYear) & "/" & m_IntMonth.ToString("00") & "/" & m_IntDay.ToString("00")

                    If pbDisp.Value = 100 Then
                        pbDisp.Value = 0
                    End If

                    pbDisp.Value = pbDisp.Value + 1

                    ' Skipped records still advance the progress bar, but they add no rows and
                    ' leave the counter i unchanged.
                    If (blnNewRec = False) Then
                        If (dtFrom <= CDate(strPunchDt)) And (CDate(strPunchDt) <= dtTo) Then
                        Else
                            Continue Do
                        End If
                    End If

                    ' Fresh rows are built for every record that passes the filter, and they are
                    ' added to their tables only at the end of the iteration.
                    Dim drEmp, drTrn As DataRow
                    drEmp = Ds_GridRec.Tables("Emp_Punch").NewRow
                    drTrn = Ds_GridRec.Tables("Tbl_Punch").NewRow
                    Dim intEmpId As Integer
                    intAttStatus = 0
                    intAntipass = 0
                    stAttStatus = ""
                    stAntipass = ""

                    ' The raw value is packed. The part above intDiv is the anti-passback flag,
                    ' the part from 256 up is the attendance status, and the low 8 bits are the
                    ' verify mode. The division is integer division and truncates: 259/256
                    ' gives status 1 with mode 3 (Card), and 400/256 gives status 1 with
                    ' remainder 144. intDiv must be nonzero, or the division throws and the
                    ' Catch ends the download.
                    intAntipass = m_IntVerifyMode \ intDiv
                    m_IntVerifyMode = m_IntVerifyMode Mod intDiv
                    intAttStatus = m_IntVerifyMode \ 256                'for attendence status
                    m_IntVerifyMode = m_IntVerifyMode Mod 256
                    ' Any mode not listed here, including 0, is stored as "--".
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

                    ' Only status values 0 to 5 get a name; any other value leaves att_status
                    ' empty.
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

                    ' Only flags 1 and 3 are named. 0, 2 and all other values store an empty
                    ' string.
                    If intAntipass = 1 Then
                        stAntipass = "(AP_In)"
                    ElseIf intAntipass = 3 Then
                        stAntipass = "(AP_Out)"
                    Else
                        stAntipass = ""
                    End If

                    ' The filter compares CardNo as text with the enroll number written without
                    ' padding, so enroll 42 matches "42" but not "0042". The filter stays set on
                    ' EmpMst's default view after the method returns. With several matches, the
                    ' first row of the filtered copy is used.
                    Ds_Emp.Tables("EmpMst").DefaultView.RowFilter = "CardNo='" & m_IntSEnrollNumber & "'"
                    If Ds_Emp.Tables("EmpMst").DefaultView.ToTable.Rows.Count > 0 Then
                        ' employee_id, comp_id, start_day and shift_id are assigned straight to
                        ' numeric fields. A DBNull in any of them throws, and the Catch ends the
                        ' download.
                        intEmpId = Ds_Emp.Tables("EmpMst").DefaultView.ToTable.Rows(0)("employee_id")
                        strEmpCode = Ds_Emp.Tables("EmpMst").DefaultView.ToTable.Rows(0)("Employee Code").ToString
                        strEmpCard = Ds_Emp.Tables("EmpMst").DefaultView.ToTable.Rows(0)("CardNo").ToString
                        strEmpName = Ds_Emp.Tables("EmpMst").DefaultView.ToTable.Rows(0)("Employee Name").ToString
                        strEmpBranch = Ds_Emp.Tables("EmpMst").DefaultView.ToTable.Rows(0)("Branch").ToString
                        strEmpDept = Ds_Emp.Tables("EmpMst").DefaultView.ToTable.Rows(0)("Department").ToString
                        strEmpDesig = Ds_Emp.Tables("EmpMst").DefaultView.ToTable.Rows(0)("Designation").ToString
                        IntCompId = Ds_Emp.Tables("EmpMst").DefaultView.ToTable.Rows(0)("comp_id")
                        intStartDay = Ds_Emp.Tables("EmpMst").DefaultView.ToTable.Rows(0)("start_day")
                        intShiftID = Ds_Emp.Tables("EmpMst").DefaultView.ToTable.Rows(0)("shift_id")

                        drEmp("Employee_Code") = strEmpCode
                        drEmp("Card_No") = strEmpCard
                        drEmp("Employee_Name") = strEmpName
                        drEmp("Branch") = strEmpBranch
                        drEmp("Department") = strEmpDept
                        drEmp("Designation") = strEmpDesig
                        drEmp("Punch_Time") = CDate(strDtTime)
                        drEmp("Company_Nm") = strCompNm
                        drEmp("employee_id") = intEmpId


                        'get start n end date of current processing punch date
                        If CDate(strDtTime).Day < intStartDay Then
                            ' Pay period runs from start_day to the day before start_day of the
                            ' next month. With start_day 21, a punch on 10 March gives 21 Feb to
                            ' 20 Mar, and a punch on 25 March gives 21 Mar to 20 Apr. A start_day
                            ' beyond the length of the previous month uses its last day. A
                            ' start_day of 0 throws and ends the whole download in the Catch.
                            Dim dt As New DateTime(CDate(strDtTime).Year, CDate(strDtTime).Month, 1)
                            dt = dt.AddMonths(-1)
                            dt_start = dt.AddDays(Math.Min(intStartDay, DateTime.DaysInMonth(dt.Year, dt.Month)) - 1)
                        Else
                            ' This branch is reached only when the punch day is at least
                            ' start_day, so that day always exists in the punch's month.
                            Dim dt As New DateTime(CDate(strDtTime).Year, CDate(strDtTime).Month, intStartDay)
                            dt_start = dt
                        End If
                        ' With start_day 1 the punch day is never below it, so the period is the
                        ' calendar month, e.g. 1 Feb 2024 gives 1 Feb to 29 Feb 2024.
                        dt_end = dt_start.AddMonths(1).AddDays(-1)
                        drEmp("dt_start") = dt_start
                        drEmp("dt_end") = dt_end

                        ' The matched branch fills Tbl_Punch with the employee's id, company and
                        ' shift. Punch_RawDate and Att_PunchRecDate both hold the clock's
                        ' minute-precision time.
                        drTrn("Punch_month") = strPunchMonth
                        drTrn("Emp_id") = intEmpId
                        drTrn("Card_Number") = strEmpCard
                        drTrn("Att_PunchDownDate") = GetISODateTime()
                        drTrn("Att_PunchRecDate") = CDate(strDtTime)
                        drTrn("Dev_Id") = strDevCode
                        drTrn("Dev_Location") = intDevLocation
                        drTrn("Dev_Direction") = strDevDirection
                        drTrn("Punch_RawDate") = CDate(strDtTime)
                        drTrn("Dev_Verify") = strDevVerifyMod
                        ' Every downloaded row, matched or not, carries tag Device, approval D,
                        ' user 0 and tran_id 0.
                        drTrn("Punch_Tag") = "Device"
                        drTrn("Aprved_Tag") = "D"
                        drTrn("Apl_userid") = 0
                        drTrn("comp_id") = IntCompId
                        drTrn("remarks") = ""
                        drTrn("tran_id") = 0
                        drTrn("shift_id") = intShiftID
                        drTrn("dev_sno") = strDevSerial
                        drTrn("att_status") = stAttStatus
                        drTrn("antipass") = stAntipass
                    Else
                        ' An unknown card still produces a row in both tables. It gets NA text,
                        ' the raw enroll number as the card and zero ids. employee_id, dt_start
                        ' and dt_end are left unset on the Emp_Punch row.
                        drEmp("Employee_Code") = "Not Found"
                        drEmp("Card_No") = Convert.ToString(m_IntSEnrollNumber)
                        drEmp("Employee_Name") = "NA"
                        drEmp("Branch") = "NA"
                        drEmp("Department") = "NA"
                        drEmp("Designation") = "NA"
                        drEmp("Punch_Time") = CDate(strDtTime)
                        drEmp("Company_Nm") = strCompNm

                        drTrn("Punch_month") = strPunchMonth
                        drTrn("Emp_id") = 0
                        drTrn("Card_Number") = Convert.ToString(m_IntSEnrollNumber)
                        drTrn("Att_PunchDownDate") = GetISODateTime()
                        drTrn("Att_PunchRecDate") = CDate(strDtTime)
                        drTrn("Dev_Id") = strDevCode
                        drTrn("Dev_Location") = intDevLocation
                        drTrn("Dev_Direction") = strDevDirection
                        drTrn("Punch_RawDate") = CDate(strDtTime)
                        drTrn("Dev_Verify") = strDevVerifyMod
                        drTrn("Punch_Tag") = "Device"
                        drTrn("Aprved_Tag") = "D"
                        drTrn("Apl_userid") = 0
                        drTrn("comp_id") = 0
                        drTrn("remarks") = ""
                        drTrn("tran_id") = 0
                        drTrn("shift_id") = 0
                        drTrn("dev_sno") = strDevSerial
                        drTrn("att_status") = stAttStatus
                        drTrn("antipass") = stAntipass
                    End If
                    ' i is a form-level counter that this method never resets. The label shows its
                    ' value before this record's increment.
                    LabelTotal.Text = "Total : " & i
                    LabelTotal.Refresh()
                    ' Lets the form repaint and handle input between records, since the loop runs
                    ' on the UI thread.
                    Application.DoEvents()

                    i = i + 1

                    ' Each accepted record adds exactly one row to each of the two tables.
                    Ds_GridRec.Tables("Emp_Punch").Rows.Add(drEmp)
                    Ds_GridRec.Tables("Tbl_Punch").Rows.Add(drTrn)
                    dgvData.Refresh()
                Loop
            End If

            ' AcceptChanges marks every row in the dataset Unchanged, including rows from earlier
            ' downloads. Code that saves these tables therefore cannot pick out new rows by
            ' RowState Added.
            Ds_GridRec.AcceptChanges()

            ' Re-enables the clock before closing the port, matching the disable call made before
            ' reading.
            m_blnRet = TimeMain.AxFP_CLOCK.EnableDevice(m_IntMachineNumber, -1)
            TimeMain.AxFP_CLOCK.CloseCommPort()
            Me.Cursor = Cursors.Default
            Application.DoEvents()
            ' Fills the bar so the end of the download shows whatever the record count was.
            If pbDisp.Value < 100 Then
                pbDisp.Value = 100
            End If
            Return True

        Catch ex As Exception
            ' Rows added before the error stay in the tables, and AcceptChanges has not been
            ' called on them.
            m_blnRet = TimeMain.AxFP_CLOCK.EnableDevice(m_IntMachineNumber, -1)
            ShowErrorMessage(ex)
            TimeMain.AxFP_CLOCK.CloseCommPort()
            Return False
        End Try
    End Function
End Class
