' Drives an H-series biometric terminal through the H_Bio SDK: it sets the terminal's clock,
' counts and clears attendance logs, copies users into a DataTable and writes them back. A
' separate restore pushes rows through the AxFP_CLOCK control on the main form. Each H_Bio routine
' except LogCount_Hseries opens its own connection with Connect_HSeries and closes it with
' CloseCom on its normal path; LogCount_Hseries reads over a connection its caller already opened.
' Backup and restore share one row layout keyed by Device_Id and Enroll_No: Finger_No 11 carries a
' card number in Password, 10 a password, and 0 to 4 a fingerprint template in FP_Data. Long
' device operations keep the form responsive with Application.DoEvents and a wait cursor.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.PowerPacks.Printing
Imports System.Management
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Threading
Imports CrystalDecisions.Windows.Forms
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.Data.OleDb
Imports Renci.SshNet
Imports System.IO.File
Imports System.IO.Directory
Imports System.Net.Dns
Partial Module ModDev

#Region "Hseries"

#Region "Sylvia"

    ''' <summary>
    ''' Pushes the PC's local clock to the device: it connects, sends the date parts and closes. It
    ''' reports True only when both the connection and the set-time command succeed.
    ''' </summary>
    Public Function SetTime_Hseries(lngDeviceCode As Long, strIpAddress As String, strCommunicationType As String,
                                    intPortNum As Integer, intPassword As UInteger, intCommPort As Integer, intbaudRate As Integer,
                                    strBrandNm As String, strProduct As String) As Boolean
        Dim intYear As Integer
        Dim cMonth, cDay, cHour, cMinute, cSecond, cWeek As Byte
        Dim dtmDeviceDate As Date
        ' The time is read once here, before connecting, so the device receives the moment this
        ' function started rather than the moment the command goes out.
        dtmDeviceDate = Now
        Dim iResult As Integer
        Application.DoEvents()
        'Execute SDK function
        If Connect_HSeries(lngDeviceCode, strIpAddress, strCommunicationType, intPortNum, intPassword, intCommPort, intbaudRate, strBrandNm, strProduct) Then
            intYear = dtmDeviceDate.Year
            cMonth = dtmDeviceDate.Month
            cDay = dtmDeviceDate.Day
            cHour = dtmDeviceDate.Hour
            cMinute = dtmDeviceDate.Minute
            cSecond = dtmDeviceDate.Second
            ' DayOfWeek converts to 0 for Sunday through 6 for Saturday and is passed as the week
            ' byte.
            cWeek = dtmDeviceDate.DayOfWeek

            iResult = H_Bio.CmdSetDeviceTime(intYear, cMonth, cDay, cWeek, cHour, cMinute, cSecond)
            H_Bio.CloseCom()
            ' The return value reflects both the connection and the CmdSetDeviceTime result.
            iResult = (iResult = 0)
        Else
            iResult = False
        End If

        Application.DoEvents()
        ' iResult is -1 when the command returned 0, because True converts to -1 in an Integer,
        ' and 0 otherwise. Assigning it to the Boolean return maps -1 to True and 0 to False.
        SetTime_Hseries = iResult


    End Function

    ''' <summary>
    ''' Returns how many attendance logs existed just before they were cleared, so the caller can
    ''' report what was erased. It returns 0 when the connection fails or the clear command returns
    ''' non-zero. This overload connects without strProduct; the next one passes it through.
    ''' </summary>
    Public Function EmptyLog_Hseries(lngDeviceCode As Long, strIpAddress As String, strCommunicationType As String,
                                    intPortNum As Integer, intPassword As UInteger,
                                    intCommPort As Integer, intbaudRate As Integer, strBrandNm As String) As Double
        Dim intRet As Int32
        Application.DoEvents()
        Dim AttLogCount As Double
        If Connect_HSeries(lngDeviceCode, strIpAddress, strCommunicationType, intPortNum, intPassword, intCommPort, intbaudRate, strBrandNm) Then
            ' Must run while the connection opened above is still open, since LogCount_Hseries
            ' does not connect on its own.
            AttLogCount = LogCount_Hseries()
            intRet = H_Bio.CmdClearAllDailyEntry()   'Empty Attendance logs
            ' A failed clear reports 0 rather than the count, so a non-zero result means the logs
            ' were both counted and erased.
            If intRet <> 0 Then AttLogCount = 0
            H_Bio.CloseCom()
        End If
        Application.DoEvents()
        EmptyLog_Hseries = AttLogCount
    End Function
    ''' <summary>
    ''' Same sequence as the overload above, differing only in passing strProduct to
    ''' Connect_HSeries.
    ''' </summary>
    Public Function EmptyLog_Hseries(lngDeviceCode As Long, strIpAddress As String, strCommunicationType As String,
                                    intPortNum As Integer, intPassword As UInteger,
                                    intCommPort As Integer, intbaudRate As Integer, strBrandNm As String, strProduct As String) As Double
        Dim intRet As Int32
        Application.DoEvents()
        Dim AttLogCount As Double
        If Connect_HSeries(lngDeviceCode, strIpAddress, strCommunicationType, intPortNum, intPassword, intCommPort, intbaudRate, strBrandNm, strProduct) Then
            AttLogCount = LogCount_Hseries()
            intRet = H_Bio.CmdClearAllDailyEntry()   'Empty Attendance logs
            If intRet <> 0 Then AttLogCount = 0
            H_Bio.CloseCom()
        End If
        Application.DoEvents()
        EmptyLog_Hseries = AttLogCount
    End Function

    ''' <summary>
    ''' Reads the attendance log count from the device's system info over a connection the caller
    ''' has already opened; it neither connects nor closes. It returns 0 when the system-info
    ''' command returns non-zero.
    ''' </summary>
    Public Function LogCount_Hseries() As Double
        Dim sysInfo As H_Bio.SySystemInfo
        ' The struct's array fields get their buffers before the call. New Byte(12) gives 13
        ' elements, as VB array bounds are inclusive.
        sysInfo.cSerialNum = New Byte(12) {}
        sysInfo.cManuName = New Byte(15) {}
        sysInfo.cDevName = New Byte(7) {}
        sysInfo.cAlgVer = New Byte(15) {}
        sysInfo.cFirmwareVer = New Byte(23) {}
        Dim coding As System.Text.Encoding
        Dim lngLogCount As Long
        Dim iret As Double
        Application.DoEvents()
        iret = &H42
        coding = System.Text.Encoding.GetEncoding(20936)

        'Try to call SDK function
        Try
            ' There is no Catch, so an exception from the SDK call leaves this function and
            ' reaches the caller, which in EmptyLog_Hseries then skips the clear.
            iret = H_Bio.CmdGetSystemInfo(sysInfo)
        Finally
            'Nothing
        End Try
        'If success, read the attendance log count
        If iret = 0 Then
            ' The count is padded to six characters and parsed back, so 42 becomes "    42" and
            ' then 42 again; the value is unchanged by the round trip.
            lngLogCount = Convert.ToDouble(String.Format("{0, 6:D}", sysInfo.wAttLogCnt))
        Else
            lngLogCount = 0
        End If
        LogCount_Hseries = lngLogCount
    End Function

    ''' <summary>
    ''' Backs up every user on the device into dbEnrollTble, appending one row per credential:
    ''' Finger_No 11 for a card, 10 for a password, and the slot index 0 to 4 for each stored
    ''' fingerprint. The table is returned in every case, holding whatever rows were added before
    ''' any exception.
    ''' </summary>
    Public Function Backup_Hseries(dbEnrollTble As DataTable, lngDeviceCode As Long, strIpAddress As String, strCommunicationType As String, intPortNum As Integer, intPassword As UInteger,
                                intCommPort As Integer, intbaudRate As Integer, strBrandNm As String, Optional strDbType As String = "SQL") As DataTable
        Dim dr As DataRow
        Dim blnConnected As Boolean = False
        Dim EnrolldataH As H_Bio.SyFingerTemplate
        Dim iResult As Integer = 0
        Dim MachineNumber As UShort = 0
        EnrolldataH = New H_Bio.SyFingerTemplate
        Dim EnrollNoArr() As UShort
        Dim dr_Temp As DataRow() = Nothing
        Dim ds_EmployeeNames As DataSet

        Try
            Cursor.Current = Cursors.WaitCursor
            Application.DoEvents()
            ds_EmployeeNames = New DataSet

            ' The employee list is loaded from the database before the device connection opens. A
            ' database failure therefore lands in the Catch with blnConnected still False, and
            ' CloseCom is not called.
            Using objdevice As New BCLWeldaRo.BCLDevice(G_ConString, 0, strDbType)
                ds_EmployeeNames = objdevice.GetDeviceEmployee(strDbType)
            End Using
            If Connect_HSeries(lngDeviceCode, strIpAddress, strCommunicationType, intPortNum, intPassword, intCommPort, intbaudRate, strBrandNm) Then
                blnConnected = True
                ' The value left in MachineNumber after this call is used as the user count. Zero
                ' users or a non-zero result skip the whole read.
                iResult = H_Bio.CmdGetCount(MachineNumber)
                If MachineNumber > 0 And iResult = 0 Then
                    ' ReDim with bound MachineNumber yields count + 1 elements. The cleared extra
                    ' slot stays 0 and acts as the end marker checked at the bottom of the loop.
                    ReDim EnrollNoArr(MachineNumber)
                    Array.Clear(EnrollNoArr, 0, EnrollNoArr.Length)
                    ' Passing the first element hands the SDK the start of the array to fill with
                    ' user IDs.
                    iResult = H_Bio.CmdGetAllValidUserID(EnrollNoArr(0), MachineNumber)
                    Dim udi As H_Bio.SyUserInfoExt
                    udi = New H_Bio.SyUserInfoExt
                    Dim intCounter As Integer = 1
                    ' The upper bound is evaluated once when the loop starts, so reassigning
                    ' MachineNumber in the body does not change the number of passes; from here on
                    ' it holds the current user ID. Example: 3 users give passes 0 to 3, and the
                    ' zero in slot 3 ends the loop.
                    For intLoopCount As Integer = 0 To MachineNumber
                        If (EnrollNoArr(intLoopCount) >= 0) Then
                            MachineNumber = EnrollNoArr(intLoopCount)
                        End If

                        If (EnrollNoArr(intLoopCount) < 0) Then
                            MachineNumber = 65536 + EnrollNoArr(intLoopCount)
                        End If
                        ' IDs 0 and 65535 are skipped without a device call.
                        If (MachineNumber < 65535 And MachineNumber > 0) Then
                            iResult = H_Bio.CmdGetUserInfo(udi, MachineNumber)
                            If (iResult <> 0) Then
                                ' A user whose info cannot be read gets no rows. The loop moves to
                                ' the next ID without reaching the end-marker check.
                                Continue For
                            End If
                            Dim strPWord As String
                            If ((udi.dwCardID <> 0)) Then
                                ' RowFilter persists on the shared DefaultView, so each lookup
                                ' replaces the previous user's filter.
                                ds_EmployeeNames.Tables(0).DefaultView.RowFilter = "CardNo='" & MachineNumber & "'"
                                If (ds_EmployeeNames.Tables(0).DefaultView.ToTable().Rows.Count > 0) Then
                                    strPWord = ds_EmployeeNames.Tables(0).DefaultView.ToTable().Rows(0).Item("Employee Name").ToString()
                                Else
                                    strPWord = "NA"
                                End If
                                dr = dbEnrollTble.NewRow
                                dr.Item("Device_Id") = lngDeviceCode
                                dr.Item("Enroll_No") = MachineNumber
                                ' 11 marks the card row; Restore_Hseries reads the card number
                                ' back from the Password of the row with this Finger_No.
                                dr.Item("Finger_No") = 11
                                dr.Item("Privilige") = udi.sUserInfo.sUserType
                                dr.Item("Password") = udi.dwCardID
                                dr.Item("FP_Data") = EnrolldataH.data
                                ' Date only, at midnight, so all rows of one run share the same
                                ' Backup_Date.
                                dr.Item("Backup_Date") = New DateTime(Date.Today.Year, Date.Today.Month, Date.Today.Day)
                                dbEnrollTble.Rows.Add(dr)
                                ' AcceptChanges after each add leaves every backed-up row in the
                                ' Unchanged state rather than Added.
                                dbEnrollTble.AcceptChanges()
                            End If
                            If ((udi.dwPws <> 0)) Then

                                ds_EmployeeNames.Tables(0).DefaultView.RowFilter() = "CardNo='" + CType(MachineNumber, String) + "'"
                                If (ds_EmployeeNames.Tables(0).DefaultView.ToTable().Rows.Count > 0) Then
                                    strPWord = ds_EmployeeNames.Tables(0).DefaultView.ToTable().Rows(0).Item("Employee Name").ToString()
                                Else
                                    strPWord = "NA"
                                End If
                                dr = dbEnrollTble.NewRow
                                dr.Item("Device_Id") = lngDeviceCode
                                dr.Item("Enroll_No") = MachineNumber
                                ' 10 marks the password row, which Restore_Hseries reads back as
                                ' the user's password.
                                dr.Item("Finger_No") = 10
                                dr.Item("Privilige") = udi.sUserInfo.sUserType
                                dr.Item("Password") = udi.dwPws
                                dr.Item("FP_Data") = EnrolldataH.data
                                dr.Item("Backup_Date") = New DateTime(Date.Today.Year, Date.Today.Month, Date.Today.Day)
                                dbEnrollTble.Rows.Add(dr)
                                dbEnrollTble.AcceptChanges()
                            End If
                            ' There are five fingerprint slots, and a slot is read only when its
                            ' MbIndex entry is positive. The device is asked for slot intJ + 1
                            ' while the row stores intJ, so device slot 1 is saved as Finger_No 0.
                            For intJ As Integer = 0 To 4
                                If udi.sUserInfo.MbIndex(intJ) > 0 Then
                                    iResult = H_Bio.CmdGetUserFingerPrint(EnrolldataH, MachineNumber, intJ + 1)
                                    ' A failed template read drops just that slot; the other slots
                                    ' are still tried.
                                    If (iResult <> 0) Then Continue For
                                    Dim strUserName As String
                                    ds_EmployeeNames.Tables(0).DefaultView.RowFilter() = "CardNo='" + CType(MachineNumber, String) + "'"
                                    If (ds_EmployeeNames.Tables(0).DefaultView.ToTable().Rows.Count > 0) Then
                                        strUserName = ds_EmployeeNames.Tables(0).DefaultView.ToTable().Rows(0).Item("Employee Name").ToString()
                                    Else
                                        strUserName = "NA"
                                    End If
                                    dr = dbEnrollTble.NewRow
                                    dr.Item("Device_Id") = lngDeviceCode
                                    dr.Item("Enroll_No") = MachineNumber
                                    dr.Item("Finger_No") = intJ
                                    dr.Item("Privilige") = udi.sUserInfo.sUserType
                                    ' Fingerprint rows carry Password 0, so restore takes the card
                                    ' and password only from rows 11 and 10.
                                    dr.Item("Password") = 0
                                    dr.Item("FP_Data") = EnrolldataH.data
                                    dr.Item("Backup_Date") = New DateTime(Date.Today.Year, Date.Today.Month, Date.Today.Day)
                                    dbEnrollTble.Rows.Add(dr)
                                    dbEnrollTble.AcceptChanges()
                                End If
                            Next
                            intCounter = intCounter + 1
                        End If
                        ' The zero left in the spare array slot stops the loop here once the real
                        ' IDs are used up.
                        If MachineNumber = 0 Then Exit For
                        Application.DoEvents()
                    Next

                End If
            End If
            Cursor.Current = Cursors.Default
            ' Reached on the normal path whether or not the connection succeeded.
            H_Bio.CloseCom()
            Return dbEnrollTble
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            ' Partial results are returned, so the return value alone does not tell a failed
            ' backup from a complete one.
            If blnConnected Then H_Bio.CloseCom()
            Return dbEnrollTble
        End Try

    End Function
    ''' <summary>
    ''' Same backup as Backup_Hseries, row for row, except that strProduct is passed to
    ''' Connect_HSeries. Changes to the row layout must be made in both functions.
    ''' </summary>
    Public Function Backup_HseriesSylvia(dbEnrollTble As DataTable, lngDeviceCode As Long, strIpAddress As String, strCommunicationType As String, intPortNum As Integer, intPassword As UInteger,
                                intCommPort As Integer, intbaudRate As Integer, strBrandNm As String, strProduct As String, Optional strDbType As String = "SQL") As DataTable
        Dim dr As DataRow
        Dim blnConnected As Boolean = False
        Dim EnrolldataH As H_Bio.SyFingerTemplate
        Dim iResult As Integer = 0
        Dim MachineNumber As UShort = 0
        EnrolldataH = New H_Bio.SyFingerTemplate
        Dim EnrollNoArr() As UShort
        Dim dr_Temp As DataRow() = Nothing
        Dim ds_EmployeeNames As DataSet

        Try
            Cursor.Current = Cursors.WaitCursor
            Application.DoEvents()
            ds_EmployeeNames = New DataSet

            Using objdevice As New BCLWeldaRo.BCLDevice(G_ConString, 0, strDbType)
                ds_EmployeeNames = objdevice.GetDeviceEmployee(strDbType)
            End Using
            If Connect_HSeries(lngDeviceCode, strIpAddress, strCommunicationType, intPortNum, intPassword, intCommPort, intbaudRate, strBrandNm, strProduct) Then
                blnConnected = True
                ' As in Backup_Hseries, the value left in MachineNumber is the user count, and the
                ' array gets one spare zeroed slot as an end marker.
                iResult = H_Bio.CmdGetCount(MachineNumber)
                If MachineNumber > 0 And iResult = 0 Then
                    ReDim EnrollNoArr(MachineNumber)
                    Array.Clear(EnrollNoArr, 0, EnrollNoArr.Length)
                    iResult = H_Bio.CmdGetAllValidUserID(EnrollNoArr(0), MachineNumber)
                    Dim udi As H_Bio.SyUserInfoExt
                    udi = New H_Bio.SyUserInfoExt
                    Dim intCounter As Integer = 1
                    ' The bound is fixed at loop start, and the zero in the spare slot ends the
                    ' walk through the IDs.
                    For intLoopCount As Integer = 0 To MachineNumber
                        If (EnrollNoArr(intLoopCount) >= 0) Then
                            MachineNumber = EnrollNoArr(intLoopCount)
                        End If

                        If (EnrollNoArr(intLoopCount) < 0) Then
                            MachineNumber = 65536 + EnrollNoArr(intLoopCount)
                        End If
                        If (MachineNumber < 65535 And MachineNumber > 0) Then
                            iResult = H_Bio.CmdGetUserInfo(udi, MachineNumber)
                            If (iResult <> 0) Then
                                Continue For
                            End If
                            Dim strPWord As String
                            If ((udi.dwCardID <> 0)) Then
                                ds_EmployeeNames.Tables(0).DefaultView.RowFilter = "CardNo='" & MachineNumber & "'"
                                If (ds_EmployeeNames.Tables(0).DefaultView.ToTable().Rows.Count > 0) Then
                                    strPWord = ds_EmployeeNames.Tables(0).DefaultView.ToTable().Rows(0).Item("Employee Name").ToString()
                                Else
                                    strPWord = "NA"
                                End If
                                dr = dbEnrollTble.NewRow
                                dr.Item("Device_Id") = lngDeviceCode
                                dr.Item("Enroll_No") = MachineNumber
                                ' Same Finger_No codes as Backup_Hseries: 11 for card, 10 for
                                ' password, 0 to 4 for device slots 1 to 5.
                                dr.Item("Finger_No") = 11
                                dr.Item("Privilige") = udi.sUserInfo.sUserType
                                dr.Item("Password") = udi.dwCardID
                                dr.Item("FP_Data") = EnrolldataH.data
                                dr.Item("Backup_Date") = New DateTime(Date.Today.Year, Date.Today.Month, Date.Today.Day)
                                dbEnrollTble.Rows.Add(dr)
                                dbEnrollTble.AcceptChanges()
                            End If
                            If ((udi.dwPws <> 0)) Then

                                ds_EmployeeNames.Tables(0).DefaultView.RowFilter() = "CardNo='" + CType(MachineNumber, String) + "'"
                                If (ds_EmployeeNames.Tables(0).DefaultView.ToTable().Rows.Count > 0) Then
                                    strPWord = ds_EmployeeNames.Tables(0).DefaultView.ToTable().Rows(0).Item("Employee Name").ToString()
                                Else
                                    strPWord = "NA"
                                End If
                                dr = dbEnrollTble.NewRow
                                dr.Item("Device_Id") = lngDeviceCode
                                dr.Item("Enroll_No") = MachineNumber
                                dr.Item("Finger_No") = 10
                                dr.Item("Privilige") = udi.sUserInfo.sUserType
                                dr.Item("Password") = udi.dwPws
                                dr.Item("FP_Data") = EnrolldataH.data
                                dr.Item("Backup_Date") = New DateTime(Date.Today.Year, Date.Today.Month, Date.Today.Day)
                                dbEnrollTble.Rows.Add(dr)
                                dbEnrollTble.AcceptChanges()
                            End If
                            For intJ As Integer = 0 To 4
                                If udi.sUserInfo.MbIndex(intJ) > 0 Then
                                    iResult = H_Bio.CmdGetUserFingerPrint(EnrolldataH, MachineNumber, intJ + 1)
                                    If (iResult <> 0) Then Continue For
                                    Dim strUserName As String
                                    ds_EmployeeNames.Tables(0).DefaultView.RowFilter() = "CardNo='" + CType(MachineNumber, String) + "'"
                                    If (ds_EmployeeNames.Tables(0).DefaultView.ToTable().Rows.Count > 0) Then
                                        strUserName = ds_EmployeeNames.Tables(0).DefaultView.ToTable().Rows(0).Item("Employee Name").ToString()
                                    Else
                                        strUserName = "NA"
                                    End If
                                    dr = dbEnrollTble.NewRow
                                    dr.Item("Device_Id") = lngDeviceCode
                                    dr.Item("Enroll_No") = MachineNumber
                                    dr.Item("Finger_No") = intJ
                                    dr.Item("Privilige") = udi.sUserInfo.sUserType
                                    dr.Item("Password") = 0
                                    dr.Item("FP_Data") = EnrolldataH.data
                                    dr.Item("Backup_Date") = New DateTime(Date.Today.Year, Date.Today.Month, Date.Today.Day)
                                    dbEnrollTble.Rows.Add(dr)
                                    dbEnrollTble.AcceptChanges()
                                End If
                            Next
                            intCounter = intCounter + 1
                        End If
                        If MachineNumber = 0 Then Exit For
                        Application.DoEvents()
                    Next

                End If
            End If
            Cursor.Current = Cursors.Default
            H_Bio.CloseCom()
            Return dbEnrollTble
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            If blnConnected Then H_Bio.CloseCom()
            Return dbEnrollTble
        End Try

    End Function

    ''' <summary>
    ''' Writes users from dbEnrollTble back to the device, grouping consecutive rows that share
    ''' Enroll_No into one user. Every row of a rejected user is copied into Dt_Emp_Failed. Rows of
    ''' one user must be adjacent, since each run of equal numbers is written as a separate user.
    ''' Returns Dt_Emp_Failed only when connected; otherwise, and after any exception, it returns
    ''' Nothing.
    ''' </summary>
    Public Function Restore_Hseries(lngDeviceCode As Long, strIpAddress As String, strCommunicationType As String, intPortNum As Integer, intPassword As UInteger,
                       intCommPort As Integer, intbaudRate As Integer, strBrandNm As String, dbEnrollTble As DataTable, Dt_Emp_Failed As DataTable) As DataTable
        Dim dr As DataRow = Nothing
        Dim EnrolldataH As H_Bio.SyFingerTemplate
        Dim ret As Integer = 0
        Dim k As Integer
        Dim iRow As Integer = 0
        Dim intPassWrd, intCard_PassWrd As Integer
        Dim bytPasswd As Byte = 0
        Dim bytCardPasswd As Byte = 0
        Dim bytPrivilege As Byte = 0
        Dim strBioData As Byte = 0
        Dim lstBioData As New List(Of String)
        Dim strLagBioPwrd As String = "15:30:45"
        Dim intLivenessCheck As Byte = 0
        Dim intRecCount As Integer = 0
        Dim blnConnected As Boolean = False
        EnrolldataH = New H_Bio.SyFingerTemplate

        Try
            Dim udi As H_Bio.SyUserInfoExt
            udi = New H_Bio.SyUserInfoExt
            Cursor.Current = Cursors.WaitCursor
            Application.DoEvents()
            If Connect_HSeries(lngDeviceCode, strIpAddress, strCommunicationType, intPortNum, intPassword, intCommPort, intbaudRate, strBrandNm) Then
                blnConnected = True

                ' An empty table throws here, which reaches the Catch and shows the message.
                Dim newMachineNumber As UShort = Convert.ToUInt16(dbEnrollTble.Rows(0).Item("Enroll_No"))
                ' The loop runs one extra pass with iRow equal to Rows.Count. On that pass dr
                ' still holds the last row, and the pass flushes the final user.
                While (iRow <= dbEnrollTble.Rows.Count)

                    If (Not (iRow = dbEnrollTble.Rows.Count)) Then
                        dr = dbEnrollTble.Rows(iRow)
                    End If
                    Dim intEnl_Device_Id As Integer = dr("Device_Id")
                    Dim intEnl_Enroll_No As Integer = dr("Enroll_No")
                    Dim intEnl_Finger_Id As Integer = dr("Finger_No")
                    Dim intEnl_Privilege As Integer = dr("Privilige")
                    Dim intEnl_Password As Integer = dr("Password")
                    ' A DBNull in any of these columns makes the conversion throw and ends the
                    ' whole restore through the Catch.
                    Dim strEnl_Name As String = dr("Name")

                    ' Example with Enroll_No 5, 5, 7: rows 0 and 1 collect user 5. Row 2 differs,
                    ' so user 5 is written, newMachineNumber becomes 7, and iRow stays 2 so row 2
                    ' is read again as user 7's first row. On the pass with iRow 3, user 7 is
                    ' written and iRow becomes 4, ending the loop.
                    If (newMachineNumber = Convert.ToUInt16(intEnl_Enroll_No) And Not (iRow = dbEnrollTble.Rows.Count)) Then

                        ' Password and card number come from the rows tagged 10 and 11, as
                        ' Backup_Hseries writes them. A zero value leaves the earlier value, which
                        ' is reset to 0 after each user.
                        If (intEnl_Finger_Id = 10 AndAlso intEnl_Password <> 0) Then
                            intPassWrd = intEnl_Password
                        End If
                        If (intEnl_Finger_Id = 11 AndAlso dr("Password") <> 0) Then
                            intCard_PassWrd = intEnl_Password
                        End If
                        Dim FpTemplates As String = ""
                        ' Only slots 0 to 4 hold fingerprint templates. Each is kept as a
                        ' character string, which the write step below parses back as two hex
                        ' characters per byte.
                        If dr("Finger_No") < 5 Then
                            EnrolldataH.data = dr("FP_Data")
                            For k = 0 To EnrolldataH.data.Length - 1

                                FpTemplates &= H_Bio.HexByte2Char(EnrolldataH.data(k))
                            Next
                            lstBioData.Add(FpTemplates)
                        End If
                        iRow += 1

                    Else

                        udi.dwCardID = 0
                        udi.dwPws = 0
                        ' Name and privilege come from row iRow - 1, which is the finished group's
                        ' last row both when the number changes and on the final flush.
                        udi.sUserInfo.strName = dbEnrollTble.Rows(iRow - 1).Item("name")
                        udi.sUserInfo.cValidTime = New Byte(3 - 1) {}
                        udi.sUserInfo.MbIndex = New UShort(5 - 1) {}
                        udi.sUserInfo.wUserID = newMachineNumber
                        udi.sUserInfo.sUserType = dbEnrollTble.Rows(iRow - 1).Item("Privilige")
                        udi.sUserInfo.cVerifyType = dbEnrollTble.Rows(iRow - 1).Item("Privilige")
                        ' A conversion error here is swallowed, leaving the 0 set above.
                        Try
                            udi.dwCardID = intCard_PassWrd
                        Catch ex As Exception
                        End Try
                        Try
                            udi.dwPws = intPassWrd
                        Catch ex As Exception
                        End Try


                        Dim intFpRet As Integer = 0
                        If lstBioData.Count > 0 Then
                            ' The finger count is sent before any template. If the device refuses
                            ' it, no templates are written and intFpRet keeps that non-zero
                            ' result.
                            intFpRet = H_Bio.CmdSetCountOfUserFingerPrint(udi.sUserInfo.wUserID, lstBioData.Count)
                            If (intFpRet = 0) Then
                                'Write the fingerprint number from user information
                                'Write the fingerprint from FP_Data
                                Dim fpString As String = ""
                                For n As Integer = 0 To lstBioData.Count - 1

                                    fpString = lstBioData.Item(n).ToString()
                                    ' Every template is sent as exactly 512 bytes. A 300-byte
                                    ' template, 600 characters, fills bytes 0 to 299 and the rest
                                    ' stay 0, while anything past 512 bytes is dropped.
                                    EnrolldataH.data = New Byte(511) {}
                                    For j As Integer = 0 To 512 - 1
                                        If fpString.Length >= (j + 1) * 2 Then
                                            EnrolldataH.data(j) = Convert.ToByte(fpString.Substring(j * 2, 2), 16)
                                        Else
                                            EnrolldataH.data(j) = 0
                                        End If
                                    Next
                                    ' Templates go to device slots 1, 2 and so on in the order the
                                    ' rows were read, not by their stored Finger_No. One rejected
                                    ' template marks the user failed, but the rest are still sent.
                                    If H_Bio.CmdSetUserFingerPrint(EnrolldataH, udi.sUserInfo.wUserID, n + 1) <> 0 Then intFpRet = 1
                                Next
                            End If
                        End If
                        ' The template count forms the low part of the enroll status computed
                        ' below.
                        bytPrivilege = lstBioData.Count
                        bytPasswd = 0
                        strBioData = 0
                        ' strBioData ends as 0 with neither credential, 2 with a password, and 3
                        ' whenever a card is present, the card taking precedence.
                        If (udi.dwPws > 0) Then
                            bytPasswd = 1
                            strBioData = 2
                        End If
                        bytCardPasswd = 0
                        If (udi.dwCardID > 0) Then
                            bytCardPasswd = 1
                            strBioData = 3
                        End If

                        intLivenessCheck = 3
                        ' CmdReg is called only for users without fingerprints; users with
                        ' templates skip it.
                        If (lstBioData.Count < 1) Then
                            ret = H_Bio.CmdReg(udi, strBioData)
                            Thread.Sleep(50)
                        End If
                        ' Example: 2 templates and a password without a card give 2 + 16 + 0 + 3 *
                        ' 64 = 210.
                        udi.sUserInfo.sEnrollStatus = bytPrivilege + bytPasswd * 16 + bytCardPasswd * 32 + intLivenessCheck * 64
                        ret = H_Bio.CmdSetUserInfo(udi, udi.sUserInfo.wUserID)
                        ' A user whose finger count or any of whose templates the device rejected
                        ' is listed as failed too.
                        If (ret <> 0 Or intFpRet <> 0) Then
                            ' All rows of the user, not just the last one, are copied into
                            ' Dt_Emp_Failed, so its columns must accept ImportRow of dbEnrollTble
                            ' rows.
                            For Each drFailed As DataRow In dbEnrollTble.Rows
                                If Convert.ToUInt16(drFailed("Enroll_No")) = newMachineNumber Then Dt_Emp_Failed.ImportRow(drFailed)
                            Next
                        End If

                        intRecCount = intRecCount + 1
                        lstBioData.Clear()

                        intPassWrd = 0
                        intCard_PassWrd = 0
                        ' Starts the next group. iRow is not advanced, so the current row is read
                        ' again as that group's first row.
                        newMachineNumber = intEnl_Enroll_No
                        ' Pushes iRow past Rows.Count after the final flush so the While condition
                        ' ends the loop.
                        If (iRow = dbEnrollTble.Rows.Count) Then iRow += 1

                    End If

                    Application.DoEvents()

                End While
            End If
            Cursor.Current = Cursors.Default
            ' Runs whether or not the connection succeeded; without a connection the function then
            ' falls through and returns Nothing.
            H_Bio.CloseCom()
            If blnConnected Then Return Dt_Emp_Failed
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            If blnConnected Then H_Bio.CloseCom()
            ' The error is shown to the user and the function returns Nothing, so callers receive
            ' no failed-table in this case.
            MsgBox(ex.Message.ToString())
        End Try

    End Function
    ''' <summary>
    ''' Pushes each row to the device behind AxFP_CLOCK while it is disabled, and copies every row
    ''' the device rejects, or that cannot be sent, into Dt_Emp_Failed.
    ''' </summary>
    Public Function Restore_TimmyEmployee(ByVal intDevId As Integer, ByVal dbEnrollTble As DataTable, ByVal Dt_Emp_Failed As DataTable,
                                          Optional ByVal blnCloud As Boolean = False) As DataTable
        ' Declared outside the Try so the Finally can free it on every exit, including the early
        ' Exit Function. If allocation never happened it is still IntPtr.Zero, which FreeHGlobal
        ' ignores.
        Dim ptr As IntPtr = IntPtr.Zero
        Try
            Dim dr As DataRow
            Dim templateData(354), templateData2(471) As Integer
            Dim retData As String
            Dim tmp As Object = 0
            Dim setFlag As Boolean
            Dim buffer(400799) As Integer
            ' buffer.Length is an element count, so this reserves 400800 bytes of unmanaged
            ' memory, used as the copy target for photo rows.
            ptr = Runtime.InteropServices.Marshal.AllocHGlobal(buffer.Length)
            Dim iDevNumber As Integer = intDevId
            Application.DoEvents()
            Dim iMachineNumber As Integer
            ' Passing 0 disables the device while the rows are written. A 0 result ends the
            ' function before anything is sent, returning Nothing.
            Dim bResult As Integer = CInt(My.Forms.TimeMain.AxFP_CLOCK.EnableDevice(iDevNumber, 0))
            If bResult = 0 Then
                Exit Function
            End If
            Dim bIsTimeDisplayed As Boolean = False
            Dim vPhoto() As Byte
            setFlag = True
            Cursor.Current = Cursors.WaitCursor
            Dim rowCount As Integer = 0
            If dbEnrollTble.Rows.Count <> 0 Then
                For Each dr In dbEnrollTble.Rows
                    If blnCloud = True Then
                        iMachineNumber = intDevId
                    Else
                        iMachineNumber = dr("Device_Id")
                    End If
                    Dim dwEnrollNumber As Integer = dr("Enroll_No")
                    Dim dwFingerIndex As Integer = dr("Finger_No")
                    Dim vUserInfo As Integer = dr("Privilige")
                    Dim dwPassword As Integer = dr("Password")
                    rowCount = rowCount + 1
                    ' Chooses the template argument by Finger_No: below 10 and above 19 the row's
                    ' FP_Data is sent, 10 to 19 send the zero-filled templateData array, and 50
                    ' takes the photo path below. Example: Finger_No 12 sends 355 zeros, while 25
                    ' sends the row's data.
                    If dwFingerIndex < 10 Then
                        ' VariantWrapper makes the value marshal as a VARIANT for the COM
                        ' control's template parameter.
                        tmp = New Runtime.InteropServices.VariantWrapper(dr("FP_Data"))
                    ElseIf dwFingerIndex = 50 Then
                        tmp = New Runtime.InteropServices.VariantWrapper(templateData)
                    Else
                        If dwFingerIndex > 19 Then
                            tmp = New Runtime.InteropServices.VariantWrapper(dr("FP_Data"))
                        Else
                            tmp = New Runtime.InteropServices.VariantWrapper(templateData)
                        End If
                    End If
                    Dim blnSetResult As Boolean
                    ' A row that throws, such as a photo row with null FP_Data, is listed as failed
                    ' and the rows after it are still sent.
                    Try
                    If dwFingerIndex = 50 Then
                        vPhoto = dr("FP_Data")
                        ' The photo bytes are copied into the unmanaged block, and the control is
                        ' given ptr together with the byte count.
                        Runtime.InteropServices.Marshal.Copy(vPhoto, 0, ptr, vPhoto.Length)
                        blnSetResult = My.Forms.TimeMain.AxFP_CLOCK.SetEnrollPhotoCS(iDevNumber, dwEnrollNumber, vPhoto.Length, ptr)
                    Else
                        blnSetResult = My.Forms.TimeMain.AxFP_CLOCK.SetEnrollData(iDevNumber, dwEnrollNumber, iDevNumber, dwFingerIndex, vUserInfo, tmp, dwPassword)
                    End If
                    Catch exRow As Exception
                        blnSetResult = False
                    End Try
                    If blnSetResult = False Then
                        bIsTimeDisplayed = False
                        retData = "SetEnrollData"
                        ' Copying ItemArray requires Dt_Emp_Failed to have the same column count
                        ' and order as dbEnrollTble.
                        Dim rowValues = dr.ItemArray
                        Dim row = Dt_Emp_Failed.NewRow()
                        row.ItemArray = rowValues
                        Dt_Emp_Failed.Rows.Add(row)
                        Dt_Emp_Failed.AcceptChanges()
                    End If

                    Application.DoEvents()
                Next
            End If
            Cursor.Current = Cursors.Default
            setFlag = False

            Application.DoEvents()
            ' Re-enables the device after all rows, whatever the individual rows returned.
            My.Forms.TimeMain.AxFP_CLOCK.EnableDevice(iDevNumber, True)
            Return Dt_Emp_Failed
        Catch ex As Exception
            ShowErrorMessage(ex)
            Cursor.Current = Cursors.Default
            ' The device is re-enabled on the error path too, so a failure outside the row loop
            ' does not leave it disabled.
            My.Forms.TimeMain.AxFP_CLOCK.EnableDevice(intDevId, True)
            Return Dt_Emp_Failed
        Finally
            Runtime.InteropServices.Marshal.FreeHGlobal(ptr)
        End Try
    End Function

#End Region

#End Region

End Module
