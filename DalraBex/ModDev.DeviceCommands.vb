' Sends commands to attendance and fingerprint devices of several families, and for bulk jobs
' reports each employee row the device rejects. The PelviVel functions go through FK_ calls on the
' handle intDevStat. Most of them run their device work between FK_EnableDevice with 0 and
' FK_EnableDevice with 1. The Sylvia and HSeries functions call H_Bio, where a result of 0 means
' success, and they never pass intDevStat to it. The Timmy routine drives the AxFP_CLOCK control
' on TimeMain. Bulk functions copy rejected rows into the caller's Dt_Emp_Failed table and return
' that table. Functions with a Try block show caught exceptions through ShowErrorMessage and then
' return their type's default (Nothing or False) rather than throwing.
Imports System.Data
Imports System.Text
Imports CustomGridView
Imports BCLWeldaRo
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports FingerModels.FingerModels
Imports System.Management


Partial Module ModDev
#Region "Start Here Pelvivel Code"

    ''' <summary>
    ''' Writes each row's Enroll_No, Finger_No, Privilige, Password and FP_Data to the device, then
    ''' commits everything with one FK_SaveEnrollData. Rejected rows are copied into Dt_Emp_Failed
    ''' through ItemArray, so that table needs the enroll table's columns in the same order. The
    ''' function returns Nothing if the device cannot be disabled at the start or an exception
    ''' reaches the outer Catch.
    ''' </summary>
    Public Function Restore_PelviVel_SFB14K(ByVal intDevStat As Integer, _
                                    ByVal dbEnrollTble As DataTable, _
                                    ByVal Dt_Emp_Failed As DataTable) As DataTable
        Dim lngRetVal As Integer
        Dim dbEnrollRow As DataRow
        Dim intOK As Boolean
        Dim intPassWord As Integer
        Dim intSuccess As Integer = 0
        Dim lstPut As New List(Of DataRow)
        ' All rows share this buffer, and each row overwrites only the bytes its length covers.
        ' Bytes past that length keep what an earlier row left. New Byte(602370) holds 602,371
        ' bytes, so a longer photo throws in Array.Copy and only its row fails.
        Dim abytEmpPicture() As Byte = New Byte(602370) {} 'expected maximum - employee picture
        Dim abytTemp1() As Byte
        Dim abytTemp2() As Byte
        ' Only rows with Finger_No 50 or more set this value; it keeps the last photo's length
        ' between them.
        Dim intBytLen As Integer = 0 'length of the required data
        Dim intUserId As Integer
        Dim intFingNo As Integer   'finger index
        Dim intPrivilege As Integer  'user identity
        Try
            Application.DoEvents()


            ' If this first call does not return 1, no row is touched and Nothing is returned.
            lngRetVal = FK_EnableDevice(intDevStat, 0)
            If lngRetVal <> 1 Then
                intOK = False
                Return Nothing
            End If
            ' intOK stays True until the row loop ends, so the outer Catch re-enables the device
            ' only for exceptions thrown while rows are being sent.
            intOK = True

            Cursor.Current = Cursors.WaitCursor

            Dim count As Integer = 0
            If dbEnrollTble.Rows.Count <> 0 Then
                For Each dbEnrollRow In dbEnrollTble.Rows
                    lngRetVal = 0
                    ' These reads sit outside the per-row Try. A DBNull Enroll_No, Finger_No or
                    ' Privilige therefore ends the whole restore through the outer Catch, and no
                    ' save is made.
                    intUserId = dbEnrollRow("Enroll_No")
                    intFingNo = dbEnrollRow("Finger_No")
                    intPrivilege = dbEnrollRow("Privilige")
                    If Not IsDBNull(dbEnrollRow("Password")) Then
                        intPassWord = dbEnrollRow("Password")
                    Else
                        intPassWord = 0
                    End If
                    ' Lengths per finger number: 10 and 11 copy 40 bytes, 0 to 9 copy 1680
                    ' converted bytes, 12 copies 20080, 20 copies 3080, 30 copies 40080, and 50 or
                    ' more copy the whole stored photo. A stored value that is null or shorter
                    ' than its length throws; that row is listed as failed and the rows after it
                    ' are still sent and saved.
                    Try
                    ' A Finger_No that matches no branch, such as 13, leaves the buffer unchanged
                    ' and sends whatever the previous row left in it.
                    If intFingNo = 10 Or intFingNo = 11 Then
                        abytTemp2 = dbEnrollRow("FP_Data")
                        Array.Copy(abytTemp2, abytEmpPicture, 40)
                    ElseIf intFingNo >= 0 And intFingNo <= 9 Then
                        abytTemp1 = dbEnrollRow("FP_Data")
                        abytTemp2 = New Byte(1680 - 1) {}
                        ' The converter replaces abytTemp2 with its own buffer of at least 1681
                        ' bytes. If the converter fails, it shows the error and leaves this
                        ' zero-filled 1680-byte array in place, so zeros are copied and sent.
                        ConvFpDataAfterReadFromDbForCompatibility(abytTemp1, abytTemp2)
                        Array.Copy(abytTemp2, abytEmpPicture, 1680)
                    ElseIf intFingNo = 12 Then
                        abytTemp2 = dbEnrollRow("FP_Data")
                        Array.Copy(abytTemp2, abytEmpPicture, 20080)
                    ElseIf intFingNo = 20 Then
                        abytTemp2 = dbEnrollRow("FP_Data")
                        Array.Copy(abytTemp2, abytEmpPicture, 3080)
                    ElseIf intFingNo = 20 Then
                        abytTemp2 = dbEnrollRow("FP_Data")
                        Array.Copy(abytTemp2, abytEmpPicture, 3080)
                    ElseIf intFingNo = 30 Then
                        abytTemp2 = dbEnrollRow("FP_Data")
                        Array.Copy(abytTemp2, abytEmpPicture, 40080)
                    ElseIf intFingNo >= 50 Then
                        abytTemp2 = dbEnrollRow("FP_Data")
                        ' intBytLen tells FK_SetEnrollPhoto how many leading buffer bytes belong
                        ' to this photo.
                        Array.Copy(abytTemp2, abytEmpPicture, abytTemp2.Length)
                        intBytLen = abytTemp2.Length
                    End If
                    count = count + 1
                    ' Photo rows call FK_SetEnrollPhoto until one call returns -6. After that,
                    ' intSuccess stays 2 and later photo rows skip the call, leaving lngRetVal at
                    ' 0.
                    If intFingNo >= 50 Then
                        If intSuccess <> 2 Then
                            lngRetVal = FK_SetEnrollPhoto(intDevStat, intUserId, abytEmpPicture, intBytLen)
                            intSuccess = 1
                            If lngRetVal = -6 Then
                                intSuccess = 2
                            End If
                        End If
                    End If
                    ' Finger_No 50 is sent only as a photo, so its row succeeds only when
                    ' FK_SetEnrollPhoto returns 1. Numbers 51 and up also go to FK_PutEnrollData
                    ' unless the photo call just returned -6, and that put's result decides the
                    ' row.
                    If intFingNo <> 50 And lngRetVal <> -6 Then
                        lngRetVal = FK_PutEnrollData(intDevStat, intUserId, intFingNo, intPrivilege, abytEmpPicture, intPassWord)
                    End If
                    Catch exRow As Exception
                        lngRetVal = 0
                    End Try
                    ' Accepted rows are kept in lstPut so they can be reported as failed if the
                    ' final save is refused.
                    If lngRetVal <> 1 Then
                        Dim rowNewRowEnrl As Object = dbEnrollRow.ItemArray
                        Dim drownew As DataRow = Dt_Emp_Failed.NewRow
                        drownew.ItemArray = rowNewRowEnrl
                        Dt_Emp_Failed.Rows.Add(drownew)
                        Dt_Emp_Failed.AcceptChanges()
                    Else
                        lstPut.Add(dbEnrollRow)
                    End If
                    Application.DoEvents()
                Next
            End If

            Cursor.Current = Cursors.Default
            intOK = False

            Application.DoEvents()
            ' A failed save commits nothing, so the rows the device accepted are listed as failed
            ' too.
            lngRetVal = FK_SaveEnrollData(intDevStat)
            If lngRetVal <> 1 Then
                For Each dbEnrollRow In lstPut
                    Dt_Emp_Failed.Rows.Add(dbEnrollRow.ItemArray)
                Next
                Dt_Emp_Failed.AcceptChanges()
            End If

            lngRetVal = FK_EnableDevice(intDevStat, 1)
            ' The returned table is the caller's own table with failures appended. A caller that
            ' passes Nothing gets Nothing back, and only when no row failed; any failure would
            ' throw on NewRow first.
            If Not IsNothing(Dt_Emp_Failed) Then
                Return Dt_Emp_Failed
            End If
        Catch ex As Exception
            If intOK Then FK_EnableDevice(intDevStat, 1)
            ShowErrorMessage(ex)
        End Try
    End Function
    ''' <summary>
    ''' Turns FP_Data stored as 5-byte records into 4-byte signed integers. Each record is a flag
    ''' byte followed by a big-endian magnitude. Flag 0 negates the value, flag 2 replaces it with
    ''' Int32.MinValue, and any other flag keeps it positive. Example: 00 00 00 01 2C becomes -300,
    ''' written as D4 FE FF FF; with flag 1 it becomes 300, written as 2C 01 00 00.
    ''' </summary>
    Private Sub ConvFpDataAfterReadFromDbForCompatibility(ByRef abytSrc() As Byte, ByRef abytDest() As Byte)
        Dim abytTempBuf() As Byte
        Dim abytTempBuf4 As Byte()
        Dim i As Long
        Dim lngTemplateCnt As Long
        Dim lngNewCnt As Long
        Dim lngTempVal As Long

        Try
            ' Example: 420 source bytes give 84 records and 336 output bytes, which is raised to
            ' the 1680 minimum. ReDim takes an upper bound, so the buffer holds 1681 bytes and the
            ' caller copies the first 1680. 2500 bytes give 500 records and a 2001-byte buffer, of
            ' which only 1680 bytes are sent.
            lngTemplateCnt = CLng(abytSrc.Length / 5) 'total templates count stored
            lngNewCnt = lngTemplateCnt * 4
            If lngNewCnt < (16 * 105) Then lngNewCnt = (16 * 105) 'minimum length of new bytes
            ReDim abytTempBuf(lngNewCnt) 'initial small length
            'loop to handle each template
            For i = 0 To lngTemplateCnt - 1
                'four bytes from original
                ReDim abytTempBuf4(3)
                abytTempBuf4(0) = abytSrc(i * 5 + 4) 'low
                abytTempBuf4(1) = abytSrc(i * 5 + 3)
                abytTempBuf4(2) = abytSrc(i * 5 + 2)
                abytTempBuf4(3) = abytSrc(i * 5 + 1) 'high
                'get the original value, type cast it to long
                lngTempVal = BitConverter.ToInt32(abytTempBuf4, 0)
                'negate the original based on first byte
                If abytSrc(i * 5) = 0 Then
                    ' lngTempVal is a Long, so negating a magnitude of 2147483648 gives 2147483648
                    ' without overflow, and its low four bytes are again 00 00 00 80.
                    lngTempVal = -lngTempVal
                ElseIf abytSrc(i * 5) = 2 Then
                    lngTempVal = Int32.MinValue
                End If
                '4 bytes for the buffer - get bytes
                abytTempBuf4 = BitConverter.GetBytes(lngTempVal)
                'copy the reverse order bytes
                abytTempBuf(i * 4 + 3) = abytTempBuf4(3) 'low
                abytTempBuf(i * 4 + 2) = abytTempBuf4(2)
                abytTempBuf(i * 4 + 1) = abytTempBuf4(1)
                abytTempBuf(i * 4 + 0) = abytTempBuf4(0) 'high
            Next i
            'set the return 
            abytDest = abytTempBuf
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Writes the PC's clock to the device and returns the device's verdict. It returns False when
    ''' the device cannot be disabled or an exception is caught.
    ''' </summary>
    Public Function SetTime_PelviVel(ByVal intDevStat As Integer) As Boolean
        Dim lngRetVal As Integer
        Dim dtCurr As DateTime
        Try
            Application.DoEvents()


            lngRetVal = FK_EnableDevice(intDevStat, 0)
            If lngRetVal <> 1 Then
                Exit Function
            End If

            ' Now is local time; no time zone conversion is made before sending.
            dtCurr = Now
            lngRetVal = FK_SetDeviceTime(intDevStat, dtCurr)

            FK_EnableDevice(intDevStat, 1)

            Application.DoEvents()
            ' Only a result of 1 counts as success; negative codes return False.
            ' The same applies to the other PelviVel functions that return a device result.
            Return lngRetVal = 1   'only 1 means OK
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Function
    ''' <summary>
    ''' Returns the device clock as text. It returns "NONE" when the read fails, and Nothing when
    ''' the device cannot be disabled or an exception is caught.
    ''' </summary>
    Public Function GetTime_PelviVel(ByVal intDevStat As Integer) As String
        Dim strTmp As String
        Dim lngRetVal As Integer
        Dim dtCurr As DateTime
        Try
            Application.DoEvents()


            lngRetVal = FK_EnableDevice(intDevStat, 0)
            If lngRetVal <> 1 Then
                Exit Function
            End If

            dtCurr = Now
            ' dtCurr is seeded with the PC time and is used only if the device returns 1.
            lngRetVal = FK_GetDeviceTime(intDevStat, dtCurr)
            If lngRetVal = 1 Then
                ' In a custom format string, "/" and ":" become the current culture's date and
                ' time separators, so the text may not contain slashes on every system.
                strTmp = dtCurr.ToString("dd/MM/yyyy HH:mm:ss")
            Else
                strTmp = "NONE"
            End If

            FK_EnableDevice(intDevStat, 1)
            Application.DoEvents()
            Return strTmp
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Function

#End Region
#Region "Start Here Silvia Code"
    ''' <summary>
    ''' Reads the clock through H_Bio as separate year-to-second fields. Any non-zero H_Bio result
    ''' returns Nothing.
    ''' </summary>
    Public Function GetTime_Sylvia(ByVal intDevStat As Integer) As String
        Dim yyyy As Integer
        Dim MM As Byte
        Dim dd As Byte
        Dim Nr As Integer
        Dim hh As Byte
        Dim mi As Byte
        Dim ss As Byte
        Dim strTmp As String
        Dim dtDateTime As DateTime
        Try
            Application.DoEvents()
            yyyy = 0
            MM = 0
            dd = 0
            hh = 0
            mi = 0
            ss = 0
            Nr = H_Bio.CmdGetTime(yyyy, MM, dd, hh, mi, ss)
            If Nr = 0 Then
                ' The DateTime constructor throws for impossible fields, such as month 0. The
                ' Catch then shows the error and Nothing is returned.
                dtDateTime = New DateTime(yyyy, MM, dd, hh, mi, ss)
            Else
                Exit Function
            End If
            If Nr = 0 Then
                strTmp = dtDateTime.ToString("dd/MM/yyyy HH:mm:ss")
            Else
                strTmp = "NONE"
            End If
            Application.DoEvents()
            Return strTmp
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Function
    ''' <summary>
    ''' Sends the PC's local time through H_Bio field by field and returns True only when the result
    ''' is 0.
    ''' </summary>
    Public Function SetTime_Sylvia(ByVal intDevStat As Integer) As Boolean
        Dim Month As Byte
        Dim Date1 As Byte
        Dim DayOfWeek As Byte
        Dim Hour As Byte
        Dim Minute As Byte
        Dim Second As Byte
        Dim Nr As Integer
        Dim bln_Get As Boolean = False
        Try
            Application.DoEvents()
            Dim dtTime As DateTime = Now()
            Dim Year1 As Integer = dtTime.Year
            Month = dtTime.Month
            Date1 = dtTime.Day
            Hour = dtTime.Hour
            Minute = dtTime.Minute
            Second = dtTime.Second
            ' The DayOfWeek enum counts from Sunday as 0, so a Wednesday is sent as 3.
            DayOfWeek = dtTime.DayOfWeek
            Nr = H_Bio.CmdSetDeviceTime(CUShort(Year1), Month, Date1, DayOfWeek, Hour, Minute, Second)
            If Nr = 0 Then
                bln_Get = True
            Else
                bln_Get = False
            End If
            Application.DoEvents()
            Return bln_Get
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Function

#End Region
#Region "Empty GLogData"
    ''' <summary>
    ''' Clears the device's general log with FK_EmptyGeneralLogData, within the usual disable and
    ''' enable calls.
    ''' </summary>
    Public Function EmptyAttLog_PelviVel(ByVal intDevStat As Integer) As Boolean
        Dim lngRetVal As Integer

        Try
            Application.DoEvents()

            lngRetVal = FK_EnableDevice(intDevStat, 0)
            If lngRetVal <> 1 Then
                Exit Function
            End If

            lngRetVal = FK_EmptyGeneralLogData(intDevStat)

            FK_EnableDevice(intDevStat, 1)

            Application.DoEvents()
            Return lngRetVal = 1   'only 1 means OK
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Function

    ''' <summary>
    ''' Clears all daily entries through H_Bio and returns True only for a result of 0, or False
    ''' after an exception.
    ''' </summary>
    Public Function EmptyAttLog_HSeries(ByVal intDevStat As Integer) As Boolean
        Dim strTemp As String
        Dim lngRetVal As Integer
        Dim IsSuccess As Boolean = False

        Try
            Application.DoEvents()
            lngRetVal = H_Bio.CmdClearAllDailyEntry()
            If lngRetVal = 0 Then
                strTemp = "Empty GLogData OK!"
                IsSuccess = True
            Else
                strTemp = "Empty GLogData Fail!"
                IsSuccess = False
            End If
            Application.DoEvents()
            Return IsSuccess
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Function

#End Region
#Region "Set Company Name"
    ''' <summary>
    ''' Sends the company name as message 0 through FK_SetNewsMessage.
    ''' </summary>
    Public Function SetCompany_PelviVel(ByVal intDevStat As Integer, ByVal strCompNm As String) As Boolean
        Dim lngRetVal As Integer

        Try
            Application.DoEvents()

            lngRetVal = FK_EnableDevice(intDevStat, 0)
            If lngRetVal <> 1 Then
                Exit Function
            End If

            ' The Visual Basic Trim strips spaces at both ends and turns Nothing into an empty
            ' string.
            lngRetVal = FK_SetNewsMessage(intDevStat, 0, Trim(strCompNm))

            FK_EnableDevice(intDevStat, 1)

            Application.DoEvents()
            Return lngRetVal = 1   'only 1 means OK
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Function
    Public Function SetCompany_HSeries(ByVal intDevStat As Integer, ByVal strCompNm As String) As Boolean
        Dim strTemp As String
        Dim lngRetVal As Integer

        Try
            Application.DoEvents()
            lngRetVal = 0

            If lngRetVal = 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Function

#End Region
#Region "Start Here Witkey Code"

    ''' <summary>
    ''' Sets the device name for each row's card_no, disabling the device before each row and
    ''' re-enabling it after. Failed rows are copied into Dt_Emp_Failed.
    ''' </summary>
    Public Function SetName_PelviVel(ByVal intDevStat As Integer, _
                                    ByVal dsEnrolls As DataTable, _
                                    ByVal Dt_Emp_Failed As DataTable) As DataTable
        Dim intCardNo As Integer
        Dim strName As String
        Dim dbEnrollRow As DataRow
        Dim lngRetVal As Integer
        Try
            Application.DoEvents()
            For Each dbEnrollRow In dsEnrolls.Rows
                intCardNo = dbEnrollRow("card_no")
                strName = dbEnrollRow("name")

                lngRetVal = FK_EnableDevice(intDevStat, 0)
                ' A refused disable on any row returns Nothing. Names already written to the
                ' device stay written, and the failures gathered so far are not returned.
                If lngRetVal <> 1 Then
                    Exit Function
                End If

                lngRetVal = FK_SetUserName(intDevStat, intCardNo, strName)
                If lngRetVal <> 1 Then

                    Dim rowNewRowEnrl As Object = dbEnrollRow.ItemArray()
                    Dim drownew As DataRow = Dt_Emp_Failed.NewRow
                    drownew.ItemArray = rowNewRowEnrl
                    Dt_Emp_Failed.Rows.Add(drownew)
                    Dt_Emp_Failed.AcceptChanges()
                End If
                FK_EnableDevice(intDevStat, 1)
            Next
            Return Dt_Emp_Failed
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Function

    ''' <summary>
    ''' Writes each row's Employee Name to its CardNo through AxFP_CLOCK. On Error Resume Next
    ''' continues at the next statement after any error, so the loop keeps going past a failing row.
    ''' </summary>
    Public Sub Set_EmployeeName_Timmy(ByVal intDevId As Integer, ByVal dbEnrollTble As DataTable)
        On Error Resume Next
        Dim i As Integer, n As Integer, intRetVal As Integer
        Dim intCardNo As Integer
        Dim strUsername As String
        Dim [variant] As Object
        Dim lngTmp As Integer
        'Enable the device
        If TimeMain.AxFP_CLOCK.EnableDevice(intDevId, 0) = False Then
            ' The port is closed on both exits, so any later AxFP_CLOCK call must open it again.
            TimeMain.AxFP_CLOCK.CloseCommPort()
            Exit Sub
        End If

        For i = 0 To dbEnrollTble.Rows.Count - 1
            intCardNo = dbEnrollTble.Rows(i)("CardNo")
            strUsername = dbEnrollTble.Rows(i)("Employee Name")
            ' VariantWrapper makes COM interop pass the string to the control as a by-reference
            ' VARIANT.
            [variant] = New VariantWrapper(strUsername)
            If TimeMain.AxFP_CLOCK.SetUserName(intRetVal, intDevId, intCardNo, intDevId, [variant]) = True Then
                n = n + 1
            Else
                TimeMain.AxFP_CLOCK.GetLastError(lngTmp)
            End If
        Next

        ' n counts the names the control accepted; nothing is shown when it is 0.
        If n > 0 Then
            MessageBox.Show("Total " & n.ToString() & " name update successfully", GetCaption(Caption.Save), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        'Disable Device
        TimeMain.AxFP_CLOCK.EnableDevice(intDevId, -1)
        'Close the com port.
        TimeMain.AxFP_CLOCK.CloseCommPort()
    End Sub

    ''' <summary>
    ''' Renames users through H_Bio by reading each user's record, changing only the name, and
    ''' writing the record back, so the other fields keep their device values.
    ''' </summary>
    Public Function SetName_HSeries(ByVal intDevStat As Integer, _
                                    ByVal dsEnrolls As DataTable, _
                                    ByVal Dt_Emp_Failed As DataTable) As DataTable
        Dim intCardNo As Integer
        Dim strName As String
        Dim dbEnrollRow As DataRow
        Dim lngRetVal As Integer
        Try
            Application.DoEvents()
            For Each dbEnrollRow In dsEnrolls.Rows
                intCardNo = dbEnrollRow("card_no")
                strName = dbEnrollRow("name")
                ' A fresh struct is made for each row. Its arrays get lengths 3 and 5 and the name
                ' is prefilled before CmdGetUserInfo fills the struct.
                Dim disuinf As New H_Bio.SyUserInfoExt
                disuinf.dwCardID = 0
                disuinf.dwPws = 0
                disuinf.sUserInfo.strName = "        "
                disuinf.sUserInfo.cValidTime = New Byte(2) {}
                disuinf.sUserInfo.MbIndex = New UShort(4) {}
                ' Convert.ToUInt16 throws for card numbers outside 0 to 65535, such as 70000. The
                ' outer Catch then ends the loop and the function returns Nothing.
                lngRetVal = H_Bio.CmdGetUserInfo(disuinf, Convert.ToUInt16(intCardNo))
                If lngRetVal = 0 Then
                    ' An empty name is stored as "NA".
                    If strName.Length > 0 Then
                        disuinf.sUserInfo.strName = strName
                    Else
                        disuinf.sUserInfo.strName = "NA"
                    End If
                    lngRetVal = H_Bio.CmdSetUserInfo(disuinf, Convert.ToUInt16(intCardNo))
                End If
                ' A failure of either the read or the write lists the row as failed.
                If lngRetVal <> 0 Then
                    Dim rowNewRowEnrl As Object = dbEnrollRow.ItemArray()
                    Dim drownew As DataRow = Dt_Emp_Failed.NewRow
                    drownew.ItemArray = rowNewRowEnrl
                    Dt_Emp_Failed.Rows.Add(drownew)
                    Dt_Emp_Failed.AcceptChanges()
                End If
            Next
            Return Dt_Emp_Failed
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Function

#End Region
#Region "Set Admininstrator "
    ''' <summary>
    ''' Changes the device privilege of each card in Ds_Permission.Tables(0). Only after the device
    ''' accepts does it record ADMIN or USER in employees.dev_admin.
    ''' </summary>
    Public Function SetAdmin_PelviVel(ByVal intDevStat As Integer, ByVal intAdmin As Integer, ByVal strDbType As String, _
                                     ByVal Ds_Permission As DataSet, _
                                     ByVal Dt_Emp_Failed As DataTable) As DataTable
        Dim intCardNo As Integer
        Dim intOK As Boolean
        Dim intBatchCnt As Integer = 0
        Dim intAdminPrevilage As Integer
        Dim intNormalPrevilage As Integer
        Try
            ' Only intAdmin = 1 grants admin; any other value, 2 included, sets the user level.
            If intAdmin = 1 Then
                intAdminPrevilage = 1
            Else
                intAdminPrevilage = 0
            End If

            Application.DoEvents()

            For intRowCnt As Integer = 0 To Ds_Permission.Tables(0).Rows.Count - 1
                intCardNo = Ds_Permission.Tables(0).Rows(intRowCnt)("card_no")
                intNormalPrevilage = 0
                ' Only a result of 1 counts as success.
                intOK = (FK_ModifyPrivilege(intDevStat, intCardNo, intNormalPrevilage, intAdminPrevilage) = 1)
                If intOK Then
                    intBatchCnt = intBatchCnt + 1
                    ' A new BCLDevice is made for each accepted card and disposed in Finally. If
                    ' the update throws, the object is disposed first and then the outer Catch
                    ' ends the loop; the device change for that card stays in place.
                    Dim APmgr As New BCLDevice(G_ConString, 0, strDbType)
                    Try
                        If intAdmin = 1 Then
                            APmgr.DeleteBackup("Update employees set dev_admin='ADMIN' where CARD_NO='" & intCardNo & "' ", strDbType)
                        Else
                            APmgr.DeleteBackup("Update employees set dev_admin='USER' where CARD_NO='" & intCardNo & "' ", strDbType)
                        End If
                    Finally
                        If APmgr IsNot Nothing Then APmgr.Dispose()
                    End Try

                Else
                    Dim drownew As DataRow = Dt_Emp_Failed.NewRow
                    Dim rowNewRow As Object = Ds_Permission.Tables(0).Rows(intRowCnt).ItemArray
                    drownew.ItemArray = rowNewRow
                    ' These rows get no AcceptChanges here, so they remain in the Added state.
                    Dt_Emp_Failed.Rows.Add(drownew)

                End If
            Next
            If intBatchCnt > 0 Then

            End If

            FK_EnableDevice(intDevStat, 1)
            If Not IsNothing(Dt_Emp_Failed) Then
                Return Dt_Emp_Failed
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Function
    ''' <summary>
    ''' Sets sUserType to 1 for admin or 0 otherwise by reading and rewriting each user's H_Bio
    ''' record, then records the same change in employees.dev_admin. Card numbers outside the UInt16
    ''' range end the loop through the outer Catch.
    ''' </summary>
    Public Function SetAdmin_Sylvia(ByVal intDevStat As Integer, ByVal intAdmin As Integer, ByVal strDbType As String, _
                                     ByVal Ds_Permission As DataSet, _
                                     ByVal Dt_Emp_Failed As DataTable) As DataTable
        Dim intCardNo As Integer
        Dim nRet As Integer
        Dim intBatchCnt As Integer = 0
        Dim Ret As Integer
        Try
            Application.DoEvents()
            For intRowCnt As Integer = 0 To Ds_Permission.Tables(0).Rows.Count - 1
                intCardNo = Ds_Permission.Tables(0).Rows(intRowCnt)("card_no")
                nRet = 0
                Ret = 0
                Dim disuinf As New H_Bio.SyUserInfoExt
                disuinf.dwCardID = 0
                disuinf.dwPws = 0
                disuinf.sUserInfo.cValidTime = New Byte(2) {}
                disuinf.sUserInfo.MbIndex = New UShort(4) {}
                Ret = H_Bio.CmdGetUserInfo(disuinf, Convert.ToUInt16(intCardNo))
                If Ret = 0 Then
                    If intAdmin = 1 Then
                        disuinf.sUserInfo.sUserType = 1
                    Else
                        disuinf.sUserInfo.sUserType = 0
                    End If
                    Ret = H_Bio.CmdSetUserInfo(disuinf, Convert.ToUInt16(intCardNo))
                End If
                If Ret = 0 Then
                    intBatchCnt = intBatchCnt + 1
                    Dim APmgr As New BCLDevice(G_ConString, 0, strDbType)
                    Try
                        If intAdmin = 1 Then
                            APmgr.DeleteBackup("Update employees set dev_admin='ADMIN' where CARD_NO='" & intCardNo & "' ", strDbType)
                        Else
                            APmgr.DeleteBackup("Update employees set dev_admin='USER' where CARD_NO='" & intCardNo & "' ", strDbType)
                        End If
                    Finally
                        If APmgr IsNot Nothing Then APmgr.Dispose()
                    End Try

                Else
                    Dim drownew As DataRow = Dt_Emp_Failed.NewRow
                    Dim rowNewRow As Object = Ds_Permission.Tables(0).Rows(intRowCnt).ItemArray
                    drownew.ItemArray = rowNewRow
                    Dt_Emp_Failed.Rows.Add(drownew)
                End If
            Next

            If Not IsNothing(Dt_Emp_Failed) Then
                Return Dt_Emp_Failed
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Function
#End Region
#Region "Start Here Get Admin"
    ''' <summary>
    ''' Lists every user stored on the device as a row in Ds_Permission.Tables(0), filling details
    ''' from dsEnrolls.Tables(0) when the card number is found there. It returns Nothing when the
    ''' device cannot be disabled or the user list cannot be read.
    ''' </summary>
    Public Function GetAdmin_PelviVel(ByVal dgvDisp As CustomGridView.CustomGridView.CustomGridView, ByVal dsEnrolls As DataSet, ByVal Ds_Permission As DataSet, ByVal intDevStat As Integer) As DataSet

        Dim lngRetVal As Integer
        Dim strEnroll_No As String
        Dim strEmployee_Code As String
        Dim strdev_admin As String
        Dim strBranch As String
        Dim strname As String
        Dim intTmp As Integer
        Dim intRowCount As Integer
        Dim intEmpID As Integer
        Dim intEmployeeId As Integer
        Dim lng_priv As Integer
        Dim lng_isenbl As Integer
        Try
            Application.DoEvents()

            lngRetVal = FK_EnableDevice(intDevStat, 0)
            If lngRetVal <> 1 Then
                Exit Function
            End If


            ' FK_ReadAllUserID is called once, then FK_GetAllUserID is called repeatedly to step
            ' through the users one at a time.
            lngRetVal = FK_ReadAllUserID(intDevStat)
            If lngRetVal <> 1 Then
                FK_EnableDevice(intDevStat, 1)
                ' On this path the handle is also disconnected, so intDevStat cannot be used again
                ' without reconnecting.
                FK_DisConnect(intDevStat)
                Exit Function
            End If

            intRowCount = 0
            Cursor.Current = Cursors.WaitCursor
            Do
                ' Any result other than 1 ends the scan, -7 included. The rows added so far are
                ' still returned.
                lngRetVal = FK_GetAllUserID(intDevStat, intEmpID, intTmp, lng_priv, lng_isenbl)
                If lngRetVal <> 1 Then
                    If lngRetVal = -7 Then
                        lngRetVal = 1
                        Exit Do
                    Else
                        Exit Do
                    End If
                End If


                Dim strPriviledge As String
                Dim strEmployeeId As String
                Dim strEnabled As String
                If lng_priv = 1 Then
                    strPriviledge = "Man"
                Else
                    strPriviledge = "User"
                End If

                strEmployeeId = intTmp
                If lng_isenbl = 1 Then
                    strEnabled = "E"
                Else
                    strEnabled = "D"
                End If

                Dim row As Data.DataRow = Ds_Permission.Tables(0).NewRow()
                ' The filter compares CardNo as text; card 42 becomes CardNo='42'. The filter
                ' stays set on the caller's view after return, and each ToTable call copies the
                ' filtered rows into a new table.
                dsEnrolls.Tables(0).DefaultView.RowFilter = "CardNo='" & intEmpID & "'"
                If dsEnrolls.Tables(0).DefaultView.ToTable.Rows.Count > 0 Then
                    intEmployeeId = dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0)("employee_id")
                    strEmployee_Code = dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0)("Employee Code").ToString()
                    strEnroll_No = dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0)("CardNo").ToString()
                    strname = dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0)("Employee Name").ToString()
                    strdev_admin = dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0)("dev_admin").ToString()
                    strBranch = dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0)("Branch").ToString()
                    row("chk") = 0
                    row("Employee_Code") = strEmployee_Code
                    row("Name") = strname
                    row("card_no") = strEnroll_No
                    row("Location") = strBranch
                    ' A device privilege of 1 always shows ADMIN. Otherwise the stored dev_admin
                    ' value is kept as it is.
                    If lng_priv = 1 Then
                        row("dev_admin") = "ADMIN"
                    Else
                        row("dev_admin") = strdev_admin
                    End If

                Else
                    ' For a card the enroll table lacks, the card number doubles as Employee_Code,
                    ' and Name and Location become "NA".
                    intEmployeeId = 0
                    strEmployee_Code = "0"
                    strEnroll_No = intEmpID.ToString
                    strname = "NA"
                    row("chk") = 0
                    row("Employee_Code") = strEnroll_No
                    row("Name") = strname
                    row("card_no") = strEnroll_No
                    row("Location") = "NA"
                    If lng_priv = 1 Then
                        row("dev_admin") = "ADMIN"
                    Else
                        row("dev_admin") = "USER"
                    End If
                End If

                ' Rows are appended to whatever the table already holds, so a second call lists
                ' each user again.
                Ds_Permission.Tables(0).Rows.Add(row)
                ' Refresh and DoEvents let the grid repaint as each row arrives, and they also run
                ' any queued UI input inside this loop.
                dgvDisp.Refresh()
                Application.DoEvents()
            Loop
            ' The device is re-enabled and the cursor restored only when the loop ends normally.
            FK_EnableDevice(intDevStat, 1)
            Cursor.Current = Cursors.Default

            Return Ds_Permission

        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Function
#End Region

    ''' <summary>
    ''' Clears all enrollment data on the device with FK_EmptyEnrollData.
    ''' </summary>
    Public Function EmptyFinger_PelviVel(ByVal intDevStat As Integer) As Boolean
        Dim lngRetVal As Integer

        Try
            Application.DoEvents()

            lngRetVal = FK_EnableDevice(intDevStat, 0)
            If lngRetVal <> 1 Then
                Exit Function
            End If

            lngRetVal = FK_EmptyEnrollData(intDevStat)

            FK_EnableDevice(intDevStat, 1)

            Application.DoEvents()

            Return lngRetVal = 1   'only 1 means OK
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Function
    ''' <summary>
    ''' Clears all users through H_Bio and returns True only for a result of 0; it returns False
    ''' after an exception.
    ''' </summary>
    Public Function EmptyFinger_HSeries(ByVal intDevStat As Integer) As Boolean
        Dim lngRetVal As Integer
        Dim strTemp As String
        Dim IsSuccess As Boolean = False
        Try
            Application.DoEvents()

            lngRetVal = H_Bio.CmdClearAllUser()
            If lngRetVal = 0 Then
                strTemp = "EmptyEnrollData OK!"
                IsSuccess = True
                Return IsSuccess
            Else
                strTemp = "EmptyEnrollData Failure!"
                Return IsSuccess
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
            Return IsSuccess
        End Try
    End Function
End Module
