' Copies enrollment records from attendance terminals into a caller-supplied DataTable, and writes
' such records back to one terminal type. The FK_ and AxFP_CLOCK backups disable the terminal,
' have it load its user list, walk that list one record at a time and re-enable it at the end,
' while the H_Bio backup asks for a user count and ID list and reads each user directly. Every row
' gets Device_Id, Enroll_No, Finger_No, Privilige, FP_Data or Password, and Backup_Date. Employee
' names are looked up in the DataSet from GetDeviceEmployee by filtering CardNo on the enroll
' number. Templates with backup numbers 0 to 9 pass through ConvFpDataToSaveInDbForCompatibility
' on backup, and Restore_PelviVel passes them through ConvFpDataAfterReadFromDbForCompatibility
' before putting them.
Imports System.Runtime.InteropServices

Partial Module ModDev

#Region "PelviVel"

    ''' <summary>
    ''' Reads every enrollment record from an FK_ terminal into dbEnrollTble and returns that table.
    ''' It returns Nothing when the terminal cannot be disabled, when its user list cannot be read,
    ''' or after an exception is shown. FK_EnableDevice with 0 must succeed before FK_ReadAllUserID.
    ''' Both the read failure and the normal end call FK_EnableDevice with 1. intDevStat addresses
    ''' the terminal, and intDevId only fills Device_Id.
    ''' </summary>
    Public Function Backup_PelviVel_Cloud(ByVal dbEnrollTble As DataTable, ByVal intDevId As Integer, ByVal intDevStat As Integer, ByVal strUniqueId As Long, Optional ByVal strDbType As String = "SQL") As DataTable
        Try
            Dim drErow As DataRow
            ' Shared receive buffer, sized for the largest record, the 20080-byte one with backup
            ' number 12. Each record copies only its own fixed length out of the start of it.
            Dim abytData(20080 - 1) As Byte
            Dim intTemp As Integer
            'Gloabal FP data Variables
            Dim intAllUsrEnrollNo As Integer    'EnrollNo To Be Read, Iterate Through
            Dim intIterate As Integer           'Iterated Value Of User ID
            Dim strTaskString As String = ""
            Dim intFingerNo As Integer
            Dim lngBufSize As Long
            Dim intAllPrivilege As Integer

            Dim blnFlag As Boolean
            Dim DsTemp As DataSet

            Dim strEmployeeName As String
            Dim abytDest(), bytFpData() As Byte
            Application.DoEvents()

            intTemp = FK_EnableDevice(intDevStat, 0)
            If intTemp <> 1 Then
                Exit Function
            End If
            intTemp = FK_ReadAllUserID(intDevStat)
            If intTemp <> 1 Then
                FK_EnableDevice(intDevStat, 1)
                Exit Function
            End If
            DsTemp = New DataSet

            ' The employee list is fetched once and filtered again for each record below.
            Using QryClass As New BCLWeldaRo.BCLDevice(G_ConString, 0, strDbType)
                DsTemp = QryClass.GetDeviceEmployee(strDbType)
            End Using


            Cursor.Current = Cursors.WaitCursor
            blnFlag = True

' Loop head. Each pass asks for the next user ID and backup number. A result of 1 means a record
' came back, and -7 or any other value ends the loop.
GET_ALL_USER_ID:
            intTemp = FK_GetAllUserID(intDevStat, intAllUsrEnrollNo, intIterate, intAllPrivilege, intFingerNo)
            If intTemp = 1 Then
                'Fetch Current User Index
GET_ENROLL_DATA:
                ' On -6 the same enroll number is retried with the next backup number, for example
                ' 3 becomes 4. Any other failure drops this record and goes back for the next user
                ' ID.
                intTemp = FK_GetEnrollData(intDevStat, intAllUsrEnrollNo, intIterate, intAllPrivilege, abytData, lngBufSize)
                If intTemp <> 1 Then
                    If intTemp = -6 Then
                        intIterate += 1
                        GoTo GET_ENROLL_DATA
                    End If
                    GoTo GET_ALL_USER_ID
                End If
                ' for enrollnumber - fill temp enrollnumber field
                DsTemp.Tables(0).DefaultView.RowFilter = "CardNo='" & intAllUsrEnrollNo & "'"
                ' strEmployeeName falls back to "NA" when no employee row has a CardNo equal to
                ' the enroll number.
                If DsTemp.Tables(0).DefaultView.ToTable.Rows.Count > 0 Then
                    strEmployeeName = DsTemp.Tables(0).DefaultView.ToTable.Rows(0)("Employee Name").ToString()
                Else
                    strEmployeeName = "NA"
                End If
                drErow = dbEnrollTble.NewRow
                drErow("Device_Id") = intDevId
                drErow("Enroll_No") = intAllUsrEnrollNo
                drErow("Finger_No") = intIterate
                drErow("Privilige") = intAllPrivilege
                ' FP_Data length depends on the backup number. 10 and 11 keep 40 bytes, 0 to 9
                ' keep 1680 bytes converted to the five-byte form, 12 keeps 20080 and 20 keeps
                ' 3080. Any other number leaves FP_Data unset.
                If intIterate = 10 Or intIterate = 11 Then
                    ReDim bytFpData(39)
                    Array.Copy(abytData, bytFpData, 40)
                    drErow("FP_Data") = bytFpData
                ElseIf intIterate >= 0 And intIterate <= 9 Then
                    ReDim bytFpData(1679)
                    ReDim abytDest(1679)
                    Array.Copy(abytData, bytFpData, 1680)
                    ' 1680 bytes are 420 four-byte integers stored as five bytes each, so abytDest
                    ' becomes a 2101-element array (2100 bytes plus the extra element ReDim adds).
                    Call ConvFpDataToSaveInDbForCompatibility(bytFpData, abytDest)
                    drErow("FP_Data") = abytDest
                ElseIf intIterate = 12 Then
                    ReDim bytFpData(20079)
                    Array.Copy(abytData, bytFpData, 20080)
                    drErow("FP_Data") = bytFpData
                ElseIf intIterate = 20 Then
                    ReDim bytFpData(3079)
                    Array.Copy(abytData, bytFpData, 3080)
                    drErow("FP_Data") = bytFpData
                End If

                ' Date part of today, equal to DateTime.Today, so all rows from one day carry the
                ' same Backup_Date.
                drErow("Backup_Date") = New DateTime(DateTime.Today.Year, DateTime.Today.Month, DateTime.Today.Day)
                dbEnrollTble.Rows.Add(drErow)

                ' AcceptChanges after each add leaves the rows in the Unchanged state rather than
                ' Added.
                dbEnrollTble.AcceptChanges()
                ' DoEvents between records keeps the window responsive during the long terminal
                ' read.
                Application.DoEvents()
                GoTo GET_ALL_USER_ID
            ElseIf intTemp = -7 Then
                intTemp = 1
            End If
            Cursor.Current = Cursors.Default
            Application.DoEvents()
            ' Re-enabled only on this path and on the ReadAllUserID failure above.
            FK_EnableDevice(intDevStat, 1)
            Return dbEnrollTble
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Function

    ''' <summary>
    ''' Reads all users through H_Bio into one row for each slot that holds a template (one row
    ''' with Finger_No 0 for a user without templates). Separate rows are added for the card
    ''' (Finger_No 11) and the password (Finger_No 10). Returns Nothing after an exception.
    ''' </summary>
    Public Function Backup_Sylvia(ByVal dbEnrollTble As DataTable, ByVal intDevId As Integer, ByVal intDevStat As Integer, Optional ByVal strDbType As String = "SQL") As DataTable
        Try
            Dim abytData(20080 - 1) As Byte
            Dim drErow As DataRow
            Dim fpData As H_Bio.SyFingerTemplate = New H_Bio.SyFingerTemplate()
            Dim fpDataEx As H_Bio.SyFingerTemplateEx = New H_Bio.SyFingerTemplateEx()
            Dim strFpData, strTaskString As String
            Dim objEnrollNo, objPrivilige, objPassword As Object
            Dim blnFlag As Boolean = True
            Dim DsTemp As DataSet
            Dim strEmployeeName As String

            Application.DoEvents()
            DsTemp = New DataSet

            Using QryClass As New BCLWeldaRo.BCLDevice(G_ConString, 0, strDbType)
                DsTemp = QryClass.GetDeviceEmployee(strDbType)
            End Using
            Cursor.Current = Cursors.WaitCursor

            blnFlag = True
            Dim u16UsersCount As UInt16 = 0
            Dim intRet As Integer = 0
            Dim nAllIDs() As UInt16
            ' The H_Bio calls are treated as successful when they return 0. A failed count skips
            ' the whole read, and the table comes back as it was passed in.
            intRet = H_Bio.CmdGetCount(u16UsersCount)
            If intRet = 0 Then
                ' ReDim with the count gives count + 1 elements, all cleared. The loop runs over
                ' every one of them, and a zero ID ends it at the Exit For below, so the extra
                ' element stops the walk when it is left zero.
                ReDim nAllIDs(u16UsersCount)
                Array.Clear(nAllIDs, 0, nAllIDs.Length)
                intRet = H_Bio.CmdGetAllValidUserID(nAllIDs(0), u16UsersCount)
                Dim syUinfo As H_Bio.SyUserInfoExt = New H_Bio.SyUserInfoExt()
                Dim i As Integer = 1
                Dim u16ID As UInt16 = 0
                Dim fingerIndex As String = ""
                For j As Integer = 0 To u16UsersCount
                    If nAllIDs(j) >= 0 Then
                        u16ID = nAllIDs(j)
                    End If
                    If nAllIDs(j) < 0 Then
                        u16ID = 65536 + nAllIDs(j)

                    End If
                    ' Only IDs 1 to 65534 are read. 0 and 65535 are passed over, and 0 also ends
                    ' the loop.
                    If u16ID < 65535 And u16ID > 0 Then
                        intRet = H_Bio.CmdGetUserInfo(syUinfo, u16ID)
                        If intRet = 0 Then
                            fingerIndex = ""

                            ' fingerIndex lists the template slots as text. For example, slots 0
                            ' and 2 give "0,2", and a user with no template gets "0". Finger_No
                            ' starts at the first of them; each slot gets a row of its own below.
                            For k As Integer = 0 To 4
                                If syUinfo.sUserInfo.MbIndex(k) > 0 Then
                                    fingerIndex += "," & k.ToString
                                End If


                            Next
                            If fingerIndex.Length > 0 Then
                                fingerIndex = fingerIndex.TrimStart(",", " ")
                            Else
                                fingerIndex = "0"
                            End If
                            objEnrollNo = u16ID
                            objPrivilige = syUinfo.sUserInfo.sUserType
                            ' objPassword is the first listed slot as text, such as "0". It goes
                            ' into Finger_No, not into Password.
                            objPassword = fingerIndex.Split(","c)(0)

                            DsTemp.Tables(0).DefaultView.RowFilter = "CardNo='" & objEnrollNo & "'"
                            If DsTemp.Tables(0).DefaultView.ToTable.Rows.Count > 0 Then
                                strEmployeeName = DsTemp.Tables(0).DefaultView.ToTable.Rows(0)("Employee Name").ToString()
                            Else
                                strEmployeeName = "NA"
                            End If
                            drErow = dbEnrollTble.NewRow
                            drErow("Device_Id") = intDevId
                            drErow("Enroll_No") = objEnrollNo
                            drErow("Finger_No") = objPassword
                            drErow("Privilige") = objPrivilige
                            drErow("Emp_Name") = strEmployeeName

                            strTaskString = ""
                            ' Slots 0 to 4 become Finger_No 0 to 4, but H_Bio numbers them from 1,
                            ' hence i + 1 in both fingerprint calls.
                            For i = 0 To 4
                                If syUinfo.sUserInfo.MbIndex(i) <> 0 Then
                                    ' The row of the slot before is added as it stands, and the row
                                    ' then takes this slot.
                                    If Not IsDBNull(drErow("FP_Data")) Then
                                        drErow("Backup_Date") = New DateTime(DateTime.Today.Year, DateTime.Today.Month, DateTime.Today.Day)
                                        ' Rows.Add with an ItemArray adds a new row holding the
                                        ' current values, so drErow stays detached and can take
                                        ' the next slot.
                                        dbEnrollTble.Rows.Add(drErow.ItemArray)
                                    End If
                                    drErow("Finger_No") = i
                                    ' A template size of 768 selects the SyFingerTemplateEx
                                    ' structure, and any other size uses SyFingerTemplate.
                                    If H_Bio.iFingerSize = 768 Then
                                        intRet = H_Bio.CmdGetUserFingerPrintEx(fpDataEx, CType(objEnrollNo, UInt16), i + 1)
                                        drErow("FP_Data") = fpDataEx.data
                                        For index As Integer = 0 To UBound(fpDataEx.data)
                                            strTaskString = strTaskString & H_Bio.HexByte2Char(fpDataEx.data(index))
                                        Next
                                    Else
                                        intRet = H_Bio.CmdGetUserFingerPrint(fpData, CType(objEnrollNo, UInt16), i + 1)
                                        drErow("FP_Data") = fpData.data
                                        For index As Integer = 0 To UBound(fpData.data)
                                            strTaskString = strTaskString & H_Bio.HexByte2Char(fpData.data(index))
                                        Next
                                    End If
                                End If
                            Next


                            drErow("Backup_Date") = New DateTime(DateTime.Today.Year, DateTime.Today.Month, DateTime.Today.Day)
                            ' The last slot's row, or the only row of a user without templates
                            ' (Finger_No "0", FP_Data DBNull), is added here. For slots 0 and 2
                            ' the table gains a copy with Finger_No 0 and then this row with
                            ' Finger_No 2.
                            dbEnrollTble.Rows.Add(drErow)
                            ' The card row is added only when no employee has a CardNo equal to
                            ' the enroll number. In that case its Emp_Name is always "NA", set by
                            ' the same filter earlier. The card ID is stored in Password with
                            ' Finger_No 11.
                            If syUinfo.dwCardID <> 0 Then
                                DsTemp.Tables(0).DefaultView.RowFilter = "CardNo='" & objEnrollNo & "'"
                                If DsTemp.Tables(0).DefaultView.ToTable.Rows.Count = 0 Then
                                    drErow = dbEnrollTble.NewRow
                                    drErow("Device_Id") = intDevId
                                    drErow("Enroll_No") = objEnrollNo
                                    drErow("Finger_No") = 11
                                    drErow("Privilige") = objPrivilige
                                    drErow("Password") = syUinfo.dwCardID
                                    drErow("Emp_Name") = strEmployeeName
                                    drErow("Backup_Date") = New DateTime(DateTime.Today.Year, DateTime.Today.Month, DateTime.Today.Day)
                                    dbEnrollTble.Rows.Add(drErow)
                                End If
                            End If
                            ' Same rule for the password row, stored with Finger_No 10 and dwPws
                            ' in Password.
                            If syUinfo.dwPws <> 0 Then
                                DsTemp.Tables(0).DefaultView.RowFilter = "CardNo='" & objEnrollNo & "'"
                                If DsTemp.Tables(0).DefaultView.ToTable.Rows.Count = 0 Then
                                    drErow = dbEnrollTble.NewRow
                                    drErow("Device_Id") = intDevId
                                    drErow("Enroll_No") = objEnrollNo
                                    drErow("Finger_No") = 10
                                    drErow("Privilige") = objPrivilige
                                    drErow("Password") = syUinfo.dwPws
                                    drErow("Emp_Name") = strEmployeeName
                                    drErow("Backup_Date") = New DateTime(DateTime.Today.Year, DateTime.Today.Month, DateTime.Today.Day)
                                    dbEnrollTble.Rows.Add(drErow)
                                End If
                            End If

                            dbEnrollTble.AcceptChanges()
                            Application.DoEvents()
                            i = i + 1
                        End If
                    End If
                    If u16ID = 0 Then
                        Exit For
                    End If
                Next

            End If


            Cursor.Current = Cursors.Default
            Application.DoEvents()
            Return dbEnrollTble
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Function
    ''' <summary>
    ''' Reads every record from the terminal driven by TimeMain.AxFP_CLOCK into dbEnrollTble, skips
    ''' any record already present, and returns the table. With blnCloud set, rows carry strCloudId
    ''' as Device_Id and duplicates are matched on it. Otherwise the machine number the terminal
    ''' reports is used.
    ''' </summary>
    Public Function Backup_TimmyEmployee(ByVal dbEnrollTble As DataTable, ByVal intDevId As Integer, Optional ByVal strCloudId As String = "", Optional ByVal blnCloud As Boolean = False, Optional ByVal strDbType As String = "SQL") As DataTable

        ' On Error Resume Next makes any runtime error continue at the next statement, so the loop
        ' and the cleanup at the end still run after a failing conversion or copy.
        On Error Resume Next
        Dim drErow As DataRow
        Dim DSCloud As DataSet
        'Delare variables
        Dim ikvn As Integer

        Dim iLastError As Integer

        Dim iMachineNumber As Integer
        Dim idwEnrollNumber As Integer
        Dim iFingerNumber As Integer
        Dim iPrivilege As Integer
        Dim idwVerifyMode As Integer
        Dim idwPassword As Integer

        Dim strTaskString As String = ""
        Dim blnFlag As Boolean = False
        Dim lngBufSize1 As Long
        Dim blnRes As Boolean
        Dim lpTaskOp As IntPtr

        Dim intiFlag As Integer

        Application.DoEvents()
        ' EnableDevice with 0 disables the terminal before ReadAllUserID. If that fails, the table
        ' is returned unchanged. Re-enabling in this method uses -1.
        blnRes = TimeMain.AxFP_CLOCK.EnableDevice(intDevId, 0)
        If Not (blnRes) Then Return dbEnrollTble
        blnRes = TimeMain.AxFP_CLOCK.ReadAllUserID(intDevId)

        If Not (blnRes) Then
            TimeMain.AxFP_CLOCK.GetLastError(iLastError)
            TimeMain.AxFP_CLOCK.EnableDevice(intDevId, -1)
            TimeMain.AxFP_CLOCK.CloseCommPort()
            Return dbEnrollTble
        End If
        DSCloud = New DataSet
        Using QryClass As New BCLWeldaRo.BCLDevice(G_ConString, 0, strDbType)
            DSCloud = QryClass.GetDeviceEmployee("SQL")

        End Using

        Cursor.Current = Cursors.WaitCursor
        blnFlag = False

        Application.DoEvents()
        intiFlag = True
        'comm with fpclock
        Do
            ' New buffers are created on each pass: 355 and 472 integers for templates, and
            ' iBuffer2, whose length sizes the photo block.
            Dim iBuffer() As Integer = New Integer(354) {}
            Dim iBuffer1() As Integer = New Integer(471) {}
            Dim iBuffer2() As Integer = New Integer(400799) {}
            Dim iBufWrap As Object

            ' VariantWrapper makes the COM call receive iBuffer1 as a by-reference VARIANT.
            iBufWrap = New System.Runtime.InteropServices.VariantWrapper(iBuffer1)

            ' Each pass fetches the next record, and a false result ends the loop.
            blnRes = TimeMain.AxFP_CLOCK.GetAllUserID(intDevId, idwEnrollNumber, iMachineNumber, iFingerNumber, iPrivilege, idwVerifyMode)
            If Not (blnRes) Then Exit Do
            blnFlag = True
            ' Backup number 50 is read as a photo into unmanaged memory, and every other number
            ' goes through GetEnrollData. If either read fails, the whole loop ends, not only this
            ' record.
            If iFingerNumber = 50 Then
                ' AllocHGlobal takes a byte count, so the block is 400800 bytes. It is freed at
                ' EMPLOYE_EXISTING or after the loop.
                lpTaskOp = Marshal.AllocHGlobal(iBuffer2.Length)
                blnRes = TimeMain.AxFP_CLOCK.GetEnrollPhotoCS(intDevId, idwEnrollNumber, lngBufSize1, lpTaskOp)
                If Not (blnRes) Then
                    blnFlag = False
                    strTaskString = "GetEnrollData"
                    TimeMain.AxFP_CLOCK.GetLastError(iLastError)
                    Exit Do
                End If
            Else
                blnRes = TimeMain.AxFP_CLOCK.GetEnrollData(intDevId, idwEnrollNumber, iMachineNumber, iFingerNumber, iPrivilege, iBufWrap, idwPassword)
                If Not (blnRes) Then
                    blnFlag = False
                    strTaskString = "GetEnrollData"
                    TimeMain.AxFP_CLOCK.GetLastError(iLastError)
                    Exit Do
                End If

            End If
            ' A row with the same Enroll_No, Finger_No and Device_Id (strCloudId in cloud mode,
            ' iMachineNumber otherwise) sends control straight to EMPLOYE_EXISTING, so nothing is
            ' added for the record.
            For Each drErow In dbEnrollTble.Rows
                If blnCloud Then
                    If drErow("Enroll_No") = idwEnrollNumber And drErow("Device_Id") = strCloudId And drErow("Finger_No") = iFingerNumber Then
                        GoTo EMPLOYE_EXISTING
                    Else
                        Continue For
                    End If
                Else
                    If drErow("Enroll_No") = idwEnrollNumber And drErow("Device_Id") = iMachineNumber And drErow("Finger_No") = iFingerNumber Then
                        Dim strEmpId As String = drErow("Enroll_No").ToString
                        GoTo EMPLOYE_EXISTING
                    End If
                End If

            Next
            DSCloud.Tables(0).DefaultView.RowFilter = "CardNo='" & idwEnrollNumber & "'"
            Dim strEmployeeName As String
            If DSCloud.Tables(0).DefaultView.ToTable.Rows.Count > 0 Then
                strEmployeeName = DSCloud.Tables(0).DefaultView.ToTable.Rows(0)("Employee Name").ToString()
            Else
                strEmployeeName = "NA"
            End If

            drErow = dbEnrollTble.NewRow
            If blnCloud Then
                drErow("Device_Id") = strCloudId
            Else
                drErow("Device_Id") = iMachineNumber
            End If
            drErow("Enroll_No") = idwEnrollNumber
            drErow("Finger_No") = iFingerNumber
            drErow("Privilige") = iPrivilege

            ' Backup numbers 10 and 11 store only idwPassword, and FP_Data stays unset for them.
            If iFingerNumber = 10 Then
                drErow("Password") = idwPassword
            ElseIf iFingerNumber = 11 Then
                drErow("Password") = idwPassword
            Else
                If iFingerNumber = 50 Then
                    drErow("Password") = 0
                    ' lngBufSize1 is the photo length GetEnrollPhotoCS reported, and exactly that
                    ' many bytes are copied out of the unmanaged block.
                    Dim abytImageData(lngBufSize1 - 1) As Byte
                    Marshal.Copy(lpTaskOp, abytImageData, 0, lngBufSize1)
                    drErow("FP_Data") = abytImageData
                    drErow("Backup_Date") = New DateTime(DateTime.Today.Year, DateTime.Today.Month, DateTime.Today.Day)
                Else
                    ' Numbers from 20 up (other than 50) keep 1888 bytes from 472 integers, and
                    ' numbers below 20 keep 1420 bytes from 355 integers. Each byte array has one
                    ' element more than is copied, so its last byte stays 0.
                    If iFingerNumber >= 20 Then
                        Dim iBuffer3() As Integer = New Integer(354) {}
                        iBuffer3 = iBufWrap
                        Dim byte3() As Byte = New Byte(1420) {}
                        Dim intPtr3 As IntPtr
                        intPtr3 = Marshal.AllocHGlobal(byte3.Length)
                        ' The round trip through unmanaged memory turns the integers into bytes in
                        ' memory order: 355 × 4 = 1420 bytes.
                        Marshal.Copy(iBuffer3, 0, intPtr3, 355)
                        Marshal.Copy(intPtr3, byte3, 0, 1420)
                        Marshal.FreeHGlobal(intPtr3)

                        Dim iBuffer4() As Integer = New Integer(471) {}
                        iBuffer4 = iBufWrap
                        Dim byte4() As Byte = New Byte(1888) {}
                        Dim intPtr4 As IntPtr
                        intPtr4 = Marshal.AllocHGlobal(byte4.Length)
                        Marshal.Copy(iBuffer4, 0, intPtr4, 472)
                        Marshal.Copy(intPtr4, byte4, 0, 1888)
                        Marshal.FreeHGlobal(intPtr4)

                        drErow("Password") = 0

                        drErow("FP_Data") = byte4
                        drErow("Backup_Date") = New DateTime(DateTime.Today.Year, DateTime.Today.Month, DateTime.Today.Day)
                    Else
                        Dim iBuffer3() As Integer = New Integer(354) {}
                        iBuffer3 = iBufWrap
                        Dim byte3() As Byte = New Byte(1420) {}
                        Dim intPtr3 As IntPtr
                        intPtr3 = Marshal.AllocHGlobal(byte3.Length)
                        Marshal.Copy(iBuffer3, 0, intPtr3, 355)
                        Marshal.Copy(intPtr3, byte3, 0, 1420)
                        Marshal.FreeHGlobal(intPtr3)

                        Dim iBuffer4() As Integer = New Integer(471) {}
                        iBuffer4 = iBufWrap
                        Dim byte4() As Byte = New Byte(1888) {}
                        Dim intPtr4 As IntPtr
                        intPtr4 = Marshal.AllocHGlobal(byte4.Length)
                        Marshal.Copy(iBuffer4, 0, intPtr4, 472)
                        Marshal.Copy(intPtr4, byte4, 0, 1888)
                        Marshal.FreeHGlobal(intPtr4)

                        drErow("Password") = 0
                        drErow("FP_Data") = byte3
                        drErow("Backup_Date") = New DateTime(DateTime.Today.Year, DateTime.Today.Month, DateTime.Today.Day)
                    End If
                End If
            End If

            dbEnrollTble.Rows.Add(drErow)
            dbEnrollTble.AcceptChanges()
EMPLOYE_EXISTING:
            ' This runs for added and duplicate records alike, so each photo block is released
            ' before the next pass allocates another.
            If lpTaskOp <> IntPtr.Zero Then
                Marshal.FreeHGlobal(lpTaskOp)
                lpTaskOp = IntPtr.Zero
            End If
            Application.DoEvents()
        Loop
        intiFlag = False
        ' Covers the loop exit after a failed photo read, which jumps past EMPLOYE_EXISTING with
        ' the block still allocated.
        If lpTaskOp <> IntPtr.Zero Then
            Marshal.FreeHGlobal(lpTaskOp)
            lpTaskOp = IntPtr.Zero
        End If

        Cursor.Current = Cursors.Default
        Application.DoEvents()
        ' The terminal is re-enabled and the port closed on every path that got past
        ' ReadAllUserID.
        TimeMain.AxFP_CLOCK.EnableDevice(intDevId, -1)
        TimeMain.AxFP_CLOCK.CloseCommPort()

        Return dbEnrollTble
    End Function

    ''' <summary>
    ''' Turns a template of four-byte integers into five bytes per integer: a flag byte (1 for zero
    ''' or positive, 0 for negative) and then the absolute value, highest byte first. Int32.MinValue
    ''' has no positive counterpart, so it gets flag 2 and is stored as Int32.MaxValue. For example,
    ''' 258, whose bytes on a little-endian machine are 02 01 00 00, becomes 01 00 00 01 02, and -1
    ''' becomes 00 00 00 00 01. On an exception the message is shown and abytDest keeps what the
    ''' caller passed.
    ''' </summary>
    Private Sub ConvFpDataToSaveInDbForCompatibility(ByVal abytSrc() As Byte, ByRef abytDest() As Byte)
        Try
            Dim abytData() As Byte
            Dim abytTempData() As Byte
            Dim intFpNewCodeByte As Integer
            Dim lngTotalIntegers As Long
            Dim lngTotalByteArraySize As Long
            Dim intFpOldData As Integer

            ' / is floating division, exact for 1680 bytes: 420 integers and 2100 output bytes,
            ' plus the extra element ReDim adds.
            lngTotalIntegers = abytSrc.Length / 4
            lngTotalByteArraySize = lngTotalIntegers * 5
            ReDim abytTempData(lngTotalByteArraySize)

            For intFpNewCodeByte = 0 To lngTotalIntegers - 1
                ReDim abytData(3)
                abytData(0) = abytSrc(intFpNewCodeByte * 4)
                abytData(1) = abytSrc((intFpNewCodeByte * 4) + 1)
                abytData(2) = abytSrc((intFpNewCodeByte * 4) + 2)
                abytData(3) = abytSrc((intFpNewCodeByte * 4) + 3)
                intFpOldData = BitConverter.ToInt32(abytData, 0)
                abytTempData(intFpNewCodeByte * 5) = 1
                If intFpOldData < 0 Then
                    ' &H80000000 is Int32.MinValue as a VB Integer literal. Negating it would
                    ' overflow, hence the separate case.
                    If intFpOldData = &H80000000 Then
                        abytTempData(intFpNewCodeByte * 5) = 2
                        intFpOldData = 2147483647
                    Else
                        abytTempData(intFpNewCodeByte * 5) = 0
                        intFpOldData = 0 - intFpOldData
                    End If
                End If
                ' BitConverter follows the platform's byte order and the writes below reverse it,
                ' so on a little-endian machine the value is stored most significant byte first.
                abytData = BitConverter.GetBytes(intFpOldData)
                abytTempData(intFpNewCodeByte * 5 + 1) = abytData(3)
                abytTempData(intFpNewCodeByte * 5 + 2) = abytData(2)
                abytTempData(intFpNewCodeByte * 5 + 3) = abytData(1)
                abytTempData(intFpNewCodeByte * 5 + 4) = abytData(0)
            Next
            abytDest = abytTempData

        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Writes each row of dbEnrollTble to an FK_ terminal and returns Dt_Emp_Failed, which collects
    ''' copies of rows the terminal refused or that could not be prepared. It returns Nothing when
    ''' the terminal cannot be disabled or when an exception reaches the outer catch. Dt_Emp_Failed
    ''' must share dbEnrollTble's column order, because rows are copied by ItemArray.
    ''' </summary>
    Public Function Restore_PelviVel(ByVal intDevStat As Integer, ByVal dbEnrollTble As DataTable, ByVal Dt_Emp_Failed As DataTable) As DataTable
        Try
            Dim drErow As DataRow
            Dim blnFlag As Boolean
            ' Shared send buffer sized for the 20080-byte record. Each row overwrites only its own
            ' length at the start.
            Dim abytData(20080 - 1) As Byte

            'Set up the variables
            Dim abtData() As Byte
            Dim abytFpData() As Byte
            Dim abytTempFpData() As Byte
            Dim intAllUsrEnrollNo As Integer
            Dim intFingerNo As Integer
            Dim intAllPrivilege As Integer
            Dim intPasswordInfo As Integer
            Dim intCntForDeleteData As Integer = 0
            Dim intCnt As Integer = 0
            Dim lstPut As New List(Of DataRow)
            'End set up the varialbles
            Application.DoEvents()
            intCnt = FK_EnableDevice(intDevStat, 0)
            If intCnt <> 1 Then
                blnFlag = False
                GoTo fngr_ext
            Else
                blnFlag = True
            End If
            Cursor.Current = Cursors.WaitCursor

            intCntForDeleteData = 0
            If dbEnrollTble.Rows.Count <> 0 Then
                For Each drErow In dbEnrollTble.Rows
                    intAllUsrEnrollNo = drErow("Enroll_No")
                    intFingerNo = drErow("Finger_No")
                    intAllPrivilege = drErow("Privilige")
                    ' A DBNull Password is sent as 0.
                    If Not IsDBNull(drErow("Password")) Then
                        intPasswordInfo = drErow("Password")
                    Else
                        intPasswordInfo = 0
                    End If
                    ' regarding fp data
                    Try
                    ' Lengths mirror the backup: 40 bytes for 10 and 11, 1680 for 0 to 9 after
                    ' converting back from the stored form, 20080 for 12 and 3080 for 20. A DBNull
                    ' FP_Data or a stored array shorter than its length throws, and the inner
                    ' catch marks the row failed.
                    If intFingerNo = 10 Or intFingerNo = 11 Then        'Fp as password
                        abtData = DirectCast(drErow("FP_Data"), Byte())
                        Array.Copy(abtData, abytData, 40)
                    ElseIf intFingerNo >= 0 And intFingerNo <= 9 Then       'Fp stored with code details
                        abytFpData = DirectCast(drErow("FP_Data"), Byte())
                        ReDim abytTempFpData(1679)
                        Call ConvFpDataAfterReadFromDbForCompatibility(abytFpData, abytTempFpData)
                        Array.Copy(abytTempFpData, abytData, 1680)
                    ElseIf intFingerNo = 12 Then
                        abtData = DirectCast(drErow("FP_Data"), Byte())
                        Array.Copy(abtData, abytData, 20080)
                    ElseIf intFingerNo = 20 Then        'PhotoData
                        abtData = DirectCast(drErow("FP_Data"), Byte())
                        Array.Copy(abtData, abytData, 3080)
                    End If
                    intCntForDeleteData += 1

                    ' A result of 1 means the terminal accepted the record, and the row is then
                    ' kept in lstPut for the check after the save.
                    intCnt = FK_PutEnrollData(intDevStat, intAllUsrEnrollNo, intFingerNo, intAllPrivilege, abytData, intPasswordInfo)
                    Catch exRow As Exception
                        intCnt = 0
                    End Try
                    ' Any other result, including the 0 the inner catch sets, copies the row into
                    ' Dt_Emp_Failed.
                    If intCnt <> 1 Then
                        Dim objk = drErow.ItemArray
                        Dim drr As DataRow = Dt_Emp_Failed.NewRow
                        drr.ItemArray = objk
                        Dt_Emp_Failed.Rows.Add(drr)
                        Dt_Emp_Failed.AcceptChanges()
                        GoTo Save
                    Else
                        lstPut.Add(drErow)
                    End If
Save:
                    Application.DoEvents()
                Next
            End If

            Cursor.Current = Cursors.Default
            blnFlag = False
            Application.DoEvents()
            ' Saved once after all rows are put, then the terminal is enabled again. A failed save
            ' commits nothing, so the rows the terminal accepted are listed as failed too.
            intCnt = FK_SaveEnrollData(intDevStat)
            If intCnt <> 1 Then
                For Each drErow In lstPut
                    Dt_Emp_Failed.Rows.Add(drErow.ItemArray)
                Next
                Dt_Emp_Failed.AcceptChanges()
            End If
            ' The terminal is enabled again only after the save has run.
            intCnt = FK_EnableDevice(intDevStat, 1)
            ' Dt_Emp_Failed is returned even when it is empty. The jump to fngr_ext skips this
            ' Return, so the function then returns Nothing.
            If Not IsNothing(Dt_Emp_Failed) Then
                Return Dt_Emp_Failed
            End If
fngr_ext:
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Function

#End Region

End Module
