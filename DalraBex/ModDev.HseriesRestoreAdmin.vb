' Uploads employee enrollments to an H-series terminal, renames or re-types users already stored
' on it, and reads its user list back into a permission table. Each public routine calls
' Connect_HSeries, loops over table rows issuing Cmd* calls, then calls CloseCom. The Cmd* calls
' take no connection argument, so they act on whatever session Connect_HSeries opened, and one
' routine's session must close before the next opens. Rows the terminal rejects are copied whole
' into the caller's failure table, which is returned. Application.DoEvents runs inside each loop
' so the window keeps repainting while the device calls block.
Imports System.Data.OleDb
Imports System.Convert
Imports System.Math
Imports System.Threading
Imports System.Data.SqlClient
Imports BCLWeldaRo
Imports System.Net.Dns
' ===============================================================================
'   Class           : MODDev
'   Comments        : Here it is used for Administrator Deletion,Update Employee Names


Partial Module ModDev

#Region "H Series"

    ''' <summary>
    ''' Rebuilds users on the device from enrollment rows sorted so that all rows of one Enroll_No
    ''' are adjacent. Rows of a group are collected first, then flushed as one device user.
    ''' Finger_No 10 carries a password, 11 a card number in the Password column, and 0 to 4 a
    ''' fingerprint template. Returns Dt_Emp_Failed with the last row of each user the device
    ''' refused.
    ''' </summary>
    Public Function Restore_Hseries(ByVal lngDeviceCode As Int64, ByVal strIpAddress As String, ByVal strCommunicationType As String, ByVal intPortNum As Integer, ByVal intPassword As UInteger, ByVal intCommPort As Integer, ByVal intbaudRate As Integer, ByVal strBrandNm As String, ByVal strProduct As String, dbEnrollTble As DataTable, Dt_Emp_Failed As DataTable) As DataTable
        Try
            Dim IsSucess As Int32
            Dim iResult As Int32
            Dim in_Count As Int32 = 0
            Dim DwordData As Int32 = 0
            Dim i, j, k As Integer
            Dim In_Index As Int32 = 0
            Dim strFPData As String
            Dim dtrEnrollSingle As DataRow
            Dim FPTemplateM As New SyFingerTemplate
            dtrEnrollSingle = Nothing
            Dim IsFP As Boolean = False
            Dim In_Finger As Integer
            Dim strUsrNm As String
            Dim p_strTime As String = "15:30:45"
            Dim in_Emp_ID_PRO As Integer = 0
            Dim UserInfoM As New SyUserInfoExt
            Dim Flag As Integer = 0
            ' Enroll number of the group being collected; when a row's Enroll_No differs, the
            ' collected group is flushed.
            Dim in_User_ID_PRO As UInt16
            in_Emp_ID_PRO = 0
            Dim pwd_In As Int32 = 0
            Dim Card_in As Int32 = 0
            Dim pwd_out As Int32 = 0
            Dim Card_out As Int32 = 0
            Dim Enroll_No As UInteger = 0
            Dim In_FingerM As Integer = 0
            ' Templates of the current group held as hex text, converted back to 512-byte buffers
            ' only when the group is flushed.
            Dim Fingers As New List(Of String)
            Dim FPS As Integer = 0
            Dim Time As String
            '--------------------------------------------------------
            Cursor.Current = Cursors.WaitCursor : Application.DoEvents()

            ' On a failed connect the loop is skipped and Dt_Emp_Failed is returned unchanged.
            If Connect_HSeries(lngDeviceCode, strIpAddress, strCommunicationType, intPortNum, intPassword, intCommPort, intbaudRate, strBrandNm, strProduct) = True Then
                ' Seeding with the first row's number makes row 0 join the first group; an empty
                ' table throws here and the catch below runs instead. ToUInt16 also throws for
                ' numbers outside 0 to 65535.
                in_User_ID_PRO = ToUInt16(dbEnrollTble.Rows(0)("Enroll_No"))
                ' Runs one step past the last row. At i = Rows.Count no new row is read, the
                ' previous row stays in dtrEnrollSingle, and the test below fails so the final
                ' group is flushed.
                While i <= dbEnrollTble.Rows.Count
                    If i <> dbEnrollTble.Rows.Count Then
                        dtrEnrollSingle = dbEnrollTble.Rows(i)
                    End If
                    Dim device_iID As Integer = dtrEnrollSingle("Device_Id")
                    Dim In_Emp_ID As Integer = dtrEnrollSingle("Enroll_No")
                    Dim In_Card_No As Integer = dtrEnrollSingle("Finger_No")
                    Dim in_F_User_level As Integer = dtrEnrollSingle("Privilige")
                    ' A null password is treated as 0, which the later "> 0" checks read as no
                    ' password.
                    If IsDBNull(dtrEnrollSingle("Password")) = False Then
                        pwd_In = dtrEnrollSingle("Password")
                    Else
                        pwd_In = 0
                    End If
                    ' Tables from different callers name the column either Emp_Name or Name; a
                    ' missing column throws, which selects the other name.
                    Try
                        strUsrNm = dtrEnrollSingle("Emp_Name")
                    Catch ex As Exception
                        strUsrNm = dtrEnrollSingle("Name")
                    End Try
                    If strUsrNm.Length = 0 Then
                        strUsrNm = "NA"
                    End If
                    ' Same enroll number and not past the end means this row belongs to the open
                    ' group; otherwise the group is flushed without advancing i, so the same row
                    ' is read again and starts the next group.
                    If in_User_ID_PRO = ToUInt16(In_Emp_ID) And i <> dbEnrollTble.Rows.Count Then
                        If In_Card_No = 10 Then
                            ' A zero password on a Finger_No 10 row leaves pwd_out at whatever an
                            ' earlier row of this group set, or 0.
                            If pwd_In <> 0 Then
                                pwd_out = pwd_In
                            End If
                        End If
                        If In_Card_No = 11 Then
                            If dtrEnrollSingle("Password") <> 0 Then
                                ' The card number comes from the Password column read above, not
                                ' from a separate card field.
                                Card_out = pwd_In
                            End If

                        End If
                        Dim sFingerData = ""
                        ' Only Finger_No 0 to 4 count as fingerprints; 10 and 11 rows add nothing
                        ' to Fingers.
                        If dtrEnrollSingle("Finger_No") < 5 Then
                            If IsDBNull(dtrEnrollSingle("FP_Data")) = False Then
                                FPTemplateM.data = dtrEnrollSingle("FP_Data")
                                ' Each template byte becomes text via HexByte2Char. The decode at
                                ' flush reads two hex characters per byte, so the two must stay
                                ' consistent.
                                For In_FingerM = 0 To FPTemplateM.data.Length - 1
                                    sFingerData = sFingerData & HexByte2Char(FPTemplateM.data(In_FingerM))
                                Next
                                Fingers.Add(sFingerData)
                            End If
                        End If

                        ' i advances only on rows that were collected, never on a flush, except at
                        ' the end below.
                        i = i + 1
                    Else
                        ' Flush: builds the device record for the group just finished. Row i - 1
                        ' is its last row, whose name and privilege are used.
                        UserInfoM.dwCardID = 0
                        UserInfoM.dwPws = 0
                        Try
                            UserInfoM.sUserInfo.strName = dbEnrollTble.Rows(i - 1)("emp_name")
                        Catch ex As Exception
                            UserInfoM.sUserInfo.strName = dbEnrollTble.Rows(i - 1)("name")
                        End Try
                        ' New Byte(2) and New UShort(4) give 3 and 5 elements, fresh for each user
                        ' because UserInfoM is reused across groups.
                        UserInfoM.sUserInfo.cValidTime = New Byte(2) {}
                        UserInfoM.sUserInfo.MbIndex = New UShort(4) {}
                        UserInfoM.sUserInfo.wUserID = in_User_ID_PRO
                        ' The same Privilige value is written as both user type and verify type.
                        UserInfoM.sUserInfo.sUserType = dbEnrollTble.Rows(i - 1)("Privilige")
                        UserInfoM.sUserInfo.cVerifyType = dbEnrollTble.Rows(i - 1)("Privilige")
                        Try
                            UserInfoM.dwCardID = Card_out
                        Catch ex As Exception
                        End Try
                        Try
                            UserInfoM.dwPws = pwd_out
                        Catch ex As Exception
                        End Try
                        If Fingers.Count > 0 Then
                            ' The device is told how many templates to expect before any is sent.
                            ' A nonzero reply skips every template upload and is later reported as
                            ' a failure.
                            In_Index = CmdSetCountOfUserFingerPrint(UserInfoM.sUserInfo.wUserID, Fingers.Count)
                            If In_Index = 0 Then
                                Dim msg As String = ""
                                For k = 0 To Fingers.Count - 1
                                    msg = Fingers(k).ToString
                                    ' Each template is rebuilt into a zero-filled 512-byte buffer.
                                    ' For example, text "0A1F" yields bytes 0x0A and 0x1F followed
                                    ' by 510 zeros; text longer than 1024 characters is cut at 512
                                    ' bytes.
                                    FPTemplateM.data = New Byte(511) {}
                                    For x = 0 To 511
                                        If msg.Length >= (x + 1) * 2 Then
                                            FPTemplateM.data(x) = Convert.ToByte(msg.Substring(x * 2, 2), 16)
                                        Else
                                            FPTemplateM.data(x) = 0
                                        End If
                                    Next
                                    ' Templates go to slots 1, 2, 3… in the order the rows were
                                    ' read; any rejection marks the whole user as failed through
                                    ' In_Index.
                                    If CmdSetUserFingerPrint(FPTemplateM, UserInfoM.sUserInfo.wUserID, k + 1) <> 0 Then In_Index = 1
                                Next
                            End If
                        End If
                        Dim in_FingerCnt As Byte = Fingers.Count 'Fingerprint count
                        Dim in_Enroll_passwd As Byte = 0
                        Dim in_Enroll_Card As Byte = 0
                        Dim in_verfication As Byte = 0
                        Dim in_Templatetype As Byte = 0
                        Dim In_FingerSize As Byte = 0
                        ' Template type 2 means a password only and 3 means a card. A card
                        ' overrides a password, and 0 means neither.
                        If UserInfoM.dwPws > 0 Then
                            in_Enroll_passwd = 1
                            in_Templatetype = 2
                        End If
                        If UserInfoM.dwCardID > 0 Then
                            in_Enroll_Card = 1
                            in_Templatetype = 3
                        End If
                        in_verfication = 3
                        ' CmdReg runs only for users with no fingerprint templates. The 50 ms
                        ' pause separates it from the CmdSetUserInfo call that follows.
                        If Fingers.Count < 1 Then
                            iResult = CmdReg(UserInfoM, in_Templatetype)
                            Thread.Sleep(50)
                        End If
                        ' Packs the enrollment flags into one byte: finger count in the low bits,
                        ' 16 for a password, 32 for a card, 64 times the verification mode. Two
                        ' fingers plus a password give 2 + 16 + 0 + 192 = 210; adding a card gives
                        ' 242.
                        UserInfoM.sUserInfo.sEnrollStatus = in_FingerCnt + in_Enroll_passwd * 16 + in_Enroll_Card * 32 + in_verfication * 64
                        iResult = CmdSetUserInfo(UserInfoM, UserInfoM.sUserInfo.wUserID)
                        ' A user whose finger count or any of whose templates the terminal
                        ' rejected is listed as failed too.
                        If iResult <> 0 Or (Fingers.Count > 0 And In_Index <> 0) Then
                            Dim dtrFailed As DataRow = Dt_Emp_Failed.NewRow
                            ' The failed entry copies row i - 1, so the failure table needs the
                            ' same columns as dbEnrollTble.
                            dtrFailed.ItemArray = dbEnrollTble.Rows(i - 1).ItemArray
                            Dt_Emp_Failed.Rows.Add(dtrFailed)
                        End If
                        ' FPS counts flushed users; nothing in this method reads it.
                        FPS = FPS + 1
                        ' Resetting these stops one user's templates, password or card from
                        ' carrying into the next group.
                        Fingers.Clear()
                        pwd_out = 0
                        Card_out = 0
                        ' Adopting the current row's number makes the re-read of row i on the next
                        ' pass join the new group.
                        in_User_ID_PRO = In_Emp_ID
                        ' At the sentinel pass, stepping past Rows.Count ends the loop after the
                        ' last flush.
                        If i = dbEnrollTble.Rows.Count Then
                            i = i + 1
                        End If
                    End If
                    Application.DoEvents()
                End While
            End If
            Cursor.Current = Cursors.Default
            Return Dt_Emp_Failed
        Catch Ex As Exception
            ' After this message the function returns Nothing, not the failure table, so callers
            ' receive no partial result.
            MsgBox(Ex.Message.ToString)
        Finally
            ' Runs on every path, including a failed connect, so the port is always released.
            CloseCom()
        End Try
    End Function



    'add 04-9-2012 card_no taken from employees 
    Public Function SetEmpName_Hseries(ByVal lngDeviceCode As Int64, ByVal strIpAddress As String, ByVal strCommunicationType As String, ByVal intPortNum As Integer, ByVal intPassword As UInteger, ByVal intCommPort As Integer, ByVal intbaudRate As Integer, ByVal strBrandNm As String, dbEnrollTble As DataTable, Dt_Emp_Failed As DataTable) As DataTable
        ' Renames users already on the device. Each row's card_No is the device user ID; the
        ' current record is read, only its name is replaced, and it is written back so other
        ' fields on the device are kept. Any failed read, missing column or failed write copies
        ' the row into Dt_Emp_Failed.
        Try
            Dim lngErrorCode As Integer = 0
            Dim in_Count As Integer = 0
            Dim dtrEnrollSingle As DataRow
            Dim in_index As Integer
            dtrEnrollSingle = Nothing
            Dim In_Emp_ID_PRO As Integer = 0
            Dim Device_Type As String
            Dim User As New SyUserInfoExt
            'Connect Device
            Cursor.Current = Cursors.WaitCursor : Application.DoEvents()
            ' This overload passes no product value to Connect_HSeries.
            If Connect_HSeries(lngDeviceCode, strIpAddress, strCommunicationType, intPortNum, intPassword, intCommPort, intbaudRate, strBrandNm) = True Then
                '----Employee-----
                While in_index < dbEnrollTble.Rows.Count
                    dtrEnrollSingle = dbEnrollTble.Rows(in_index)
                    Dim In_Emp_ID As Integer = lngDeviceCode
                    ' A null or non-numeric card_No throws outside the inner Try and ends the
                    ' whole run through the outer catch.
                    Dim in_Emp_code As Integer = dtrEnrollSingle("card_No")
                    Try
                        ' Placed inside the Try so a user ID above 65535 or a missing name column
                        ' marks only this row as failed.
                        User.sUserInfo.wUserID = in_Emp_code
                        lngErrorCode = CmdGetUserInfo(User, User.sUserInfo.wUserID)
                        User.sUserInfo.strName = dtrEnrollSingle("name")
                    Catch ex As Exception
                        lngErrorCode = 1
                    End Try
                    ' The write is attempted only when the read succeeded, so a user missing from
                    ' the device is never created here.
                    If lngErrorCode = 0 Then lngErrorCode = CmdSetUserInfo(User, User.sUserInfo.wUserID)
                    If lngErrorCode <> 0 Then
                        Dim dtrEnrollFp As DataRow
                        dtrEnrollFp = Dt_Emp_Failed.NewRow
                        dtrEnrollFp.ItemArray = dbEnrollTble.Rows(in_index).ItemArray
                        Dt_Emp_Failed.Rows.Add(dtrEnrollFp)
                    End If
                    in_index = in_index + 1
                    Application.DoEvents()
                End While
            End If
            Cursor.Current = Cursors.Default
            Return Dt_Emp_Failed
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        Finally
            CloseCom()
        End Try

    End Function

    ''' <summary>
    ''' Same rename loop as the overload above; only the product value passed to Connect_HSeries
    ''' differs.
    ''' </summary>
    Public Function SetEmpName_Hseries(ByVal lngDeviceCode As Int64, ByVal strIpAddress As String, ByVal strCommunicationType As String, ByVal intPortNum As Integer, ByVal intPassword As UInteger, ByVal intCommPort As Integer, ByVal intbaudRate As Integer, ByVal strBrandNm As String, ByVal strProduct As String, dbEnrollTble As DataTable, Dt_Emp_Failed As DataTable) As DataTable
        Try
            Dim lngErrorCode As Integer = 0
            Dim in_Count As Integer = 0
            Dim dtrEnrollSingle As DataRow
            Dim in_index As Integer
            dtrEnrollSingle = Nothing
            Dim In_Emp_ID_PRO As Integer = 0
            Dim Device_Type As String
            Dim User As New SyUserInfoExt
            'Connect Device
            Cursor.Current = Cursors.WaitCursor : Application.DoEvents()
            ' A failed connect skips the loop, and the unchanged failure table is still returned.
            If Connect_HSeries(lngDeviceCode, strIpAddress, strCommunicationType, intPortNum, intPassword, intCommPort, intbaudRate, strBrandNm, strProduct) = True Then
                '----Employee-----
                While in_index < dbEnrollTble.Rows.Count
                    dtrEnrollSingle = dbEnrollTble.Rows(in_index)
                    Dim In_Emp_ID As Integer = lngDeviceCode
                    ' card_No is used as the device user ID, as in the other overload.
                    Dim in_Emp_code As Integer = dtrEnrollSingle("card_No")
                    Try
                        User.sUserInfo.wUserID = in_Emp_code
                        lngErrorCode = CmdGetUserInfo(User, User.sUserInfo.wUserID)
                        User.sUserInfo.strName = dtrEnrollSingle("name")
                    Catch ex As Exception
                        lngErrorCode = 1
                    End Try
                    ' The write is attempted only after a successful read of the same user ID.
                    If lngErrorCode = 0 Then lngErrorCode = CmdSetUserInfo(User, User.sUserInfo.wUserID)
                    If lngErrorCode <> 0 Then
                        Dim dtrEnrollFp As DataRow
                        dtrEnrollFp = Dt_Emp_Failed.NewRow
                        dtrEnrollFp.ItemArray = dbEnrollTble.Rows(in_index).ItemArray
                        Dt_Emp_Failed.Rows.Add(dtrEnrollFp)
                    End If
                    in_index = in_index + 1
                    Application.DoEvents()
                End While
            End If
            Cursor.Current = Cursors.Default
            Return Dt_Emp_Failed
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        Finally
            CloseCom()
        End Try

    End Function

    ''' <summary>
    ''' Sets every listed user's type on the device to vPermission, then records the new role in the
    ''' employees table for each device that accepted it. Rows that fail the device read or write go
    ''' to Dt_Emp_Failed. Nothing is written to the database for a rejected user. If the connect
    ''' fails, the failure table comes back unchanged and CloseCom is not called.
    ''' </summary>
    Public Function SetAdmin_Hseries(ByVal lngDeviceCode As Int64, ByVal strIpAddress As String, ByVal strCommunicationType As String,
                                    ByVal intPortNum As Integer, ByVal intPassword As UInteger, ByVal intCommPort As Integer,
                                    ByVal intbaudRate As Integer, ByVal strBrandNm As String, ByVal Ds_Permission As DataSet, Dt_Emp_Failed As DataTable, vPermission As Int32, strDatabaseType As String) As DataTable
        Dim dtrEnrollSingle As DataRow
        Dim Fail As DataRow
        Dim in_Count As Integer = 0
        Dim i As Integer
        Dim UserInfo As New SyUserInfoExt
        Dim cardno As Int32
        Dim iResult As Int32
        If Connect_HSeries(lngDeviceCode, strIpAddress, strCommunicationType, intPortNum, intPassword, intCommPort, intbaudRate, strBrandNm) = True Then
            in_Count = 0
            Try
            For i = 0 To Ds_Permission.Tables(0).Rows.Count - 1
                cardno = Ds_Permission.Tables(0).Rows(i)("card_no")
                in_Count = 0
                iResult = 1
                Application.DoEvents()
                'get and change
                UserInfo = New SyUserInfoExt
                UserInfo.dwCardID = 0
                UserInfo.dwPws = 0
                ' Name and array sizes are preset so the record is fully formed before
                ' CmdGetUserInfo fills it.
                UserInfo.sUserInfo.strName = "        "
                UserInfo.sUserInfo.cValidTime = New Byte(2) {}
                UserInfo.sUserInfo.MbIndex = New UShort(4) {}

                ' The read must succeed before the write, so only sUserType changes and the
                ' device's other fields are kept.
                iResult = CmdGetUserInfo(UserInfo, cardno)
                If iResult = 0 Then

                    UserInfo.sUserInfo.sUserType = vPermission
                    iResult = 1
                    iResult = CmdSetUserInfo(UserInfo, cardno)
                    If iResult = 0 Then
                        ' vPermission 1 is stored as ADMIN; any other value is stored as USER,
                        ' even though the raw number was sent to the device.
                        Using objDevice As New BCLDevice(G_ConString, 0, strDatabaseType)  'Commit the changes
                            If vPermission = 1 Then
                                ' DeleteBackup is handed the UPDATE statement; the card number is
                                ' concatenated into the quoted CARD_NO value.
                                objDevice.DeleteBackup("Update employees set dev_admin='ADMIN' where CARD_NO='" & cardno & "' ", strDatabaseType)
                            Else
                                objDevice.DeleteBackup("Update employees set dev_admin='USER' where CARD_NO='" & cardno & "' ", strDatabaseType)
                            End If
                        End Using
                    Else
                        ' Write rejected by the device: the source row is copied to the failure
                        ' table and the database is left unchanged.
                        Fail = Dt_Emp_Failed.NewRow
                        dtrEnrollSingle = Ds_Permission.Tables(0).Rows(i)
                        Fail.ItemArray = dtrEnrollSingle.ItemArray
                        Dt_Emp_Failed.Rows.Add(Fail)
                    End If
                Else
                    ' Read failed, usually because the device has no such user; the row is
                    ' reported as failed.
                    Fail = Dt_Emp_Failed.NewRow
                    dtrEnrollSingle = Ds_Permission.Tables(0).Rows(i)
                    Fail.ItemArray = dtrEnrollSingle.ItemArray
                    Dt_Emp_Failed.Rows.Add(Fail)
                End If
            Next
            Finally
                ' The Finally closes the port even if a row throws, though the exception still
                ' leaves the method.
                CloseCom()
            End Try
        End If
        Return Dt_Emp_Failed
    End Function
    ''' <summary>
    ''' Same role change as the overload above, with the product value passed to Connect_HSeries.
    ''' </summary>
    Public Function SetAdmin_Hseries(ByVal lngDeviceCode As Int64, ByVal strIpAddress As String, ByVal strCommunicationType As String, ByVal intPortNum As Integer, ByVal intPassword As UInteger, ByVal intCommPort As Integer, ByVal intbaudRate As Integer, ByVal strBrandNm As String, ByVal strProduct As String, ByVal Ds_Permission As DataSet, Dt_Emp_Failed As DataTable, vPermission As Int32, strDatabaseType As String) As DataTable
        Dim dtrEnrollSingle As DataRow
        Dim Fail As DataRow
        Dim in_Count As Integer = 0
        Dim i As Integer
        Dim UserInfo As New SyUserInfoExt
        Dim cardno As Int32
        Dim iResult As Int32
        If Connect_HSeries(lngDeviceCode, strIpAddress, strCommunicationType, intPortNum, intPassword, intCommPort, intbaudRate, strBrandNm, strProduct) = True Then
            in_Count = 0
            Try
            For i = 0 To Ds_Permission.Tables(0).Rows.Count - 1
                ' card_no must convert to Int32; a null throws and stops the run after CloseCom.
                cardno = Ds_Permission.Tables(0).Rows(i)("card_no")
                in_Count = 0
                iResult = 1
                Application.DoEvents()
                'get and change
                UserInfo = New SyUserInfoExt
                UserInfo.dwCardID = 0
                UserInfo.dwPws = 0
                UserInfo.sUserInfo.strName = "        "
                UserInfo.sUserInfo.cValidTime = New Byte(2) {}
                UserInfo.sUserInfo.MbIndex = New UShort(4) {}

                iResult = CmdGetUserInfo(UserInfo, cardno)
                If iResult = 0 Then

                    ' Only the user type changes; other fields come from the read just above.
                    UserInfo.sUserInfo.sUserType = vPermission
                    iResult = 1
                    iResult = CmdSetUserInfo(UserInfo, cardno)
                    If iResult = 0 Then
                        ' Database rows are updated only after the device accepted the write,
                        ' keeping the two in step per user.
                        Using objDevice As New BCLDevice(G_ConString, 0, strDatabaseType)  'Commit the changes
                            If vPermission = 1 Then
                                objDevice.DeleteBackup("Update employees set dev_admin='ADMIN' where CARD_NO='" & cardno & "' ", strDatabaseType)
                            Else
                                objDevice.DeleteBackup("Update employees set dev_admin='USER' where CARD_NO='" & cardno & "' ", strDatabaseType)
                            End If
                        End Using
                    Else
                        Fail = Dt_Emp_Failed.NewRow
                        dtrEnrollSingle = Ds_Permission.Tables(0).Rows(i)
                        Fail.ItemArray = dtrEnrollSingle.ItemArray
                        Dt_Emp_Failed.Rows.Add(Fail)
                    End If
                Else
                    Fail = Dt_Emp_Failed.NewRow
                    dtrEnrollSingle = Ds_Permission.Tables(0).Rows(i)
                    Fail.ItemArray = dtrEnrollSingle.ItemArray
                    Dt_Emp_Failed.Rows.Add(Fail)
                End If
            Next
            Finally
                CloseCom()
            End Try
        End If
        Return Dt_Emp_Failed
    End Function
    ''' <summary>
    ''' Reads every user ID from the device and adds rows to Ds_Permission for the caller's grid:
    ''' one per card, one per password, and one per used fingerprint slot. A user with a card, a
    ''' password and two fingers yields four rows. Names and codes come from dsEnrolls by matching
    ''' CardNo to the device ID. dev_admin reflects the device's user type. Nothing is deleted here.
    ''' </summary>
    Public Function DelAdmin_Hseries(ByVal dgvDisp As CustomGridView.CustomGridView.CustomGridView, ByVal lngDeviceCode As Int64, _
                ByVal strIpAddress As String, ByVal strCommunicationType As String, ByVal intPortNum As Integer, _
                ByVal intPassword As UInteger, ByVal intCommPort As Integer, ByVal intbaudRate As Integer, _
                ByVal strBrandNm As String, ByVal dsEnrolls As DataSet, ByVal Ds_Permission As DataSet, strDbType As String) As DataSet
        Dim iResult As Int32 = 0
        Dim dbRow As DataRow
        Dim FPTemplateM As New SyFingerTemplate
        Dim dblCountrecord As Double

        Dim result As Int32 = 0
        Dim enrollcount As UShort = 0

        Dim arEnroll() As DataRow = Nothing 'array of datarow

        Cursor.Current = Cursors.WaitCursor : Application.DoEvents()
        If Connect_HSeries(lngDeviceCode, strIpAddress, strCommunicationType, intPortNum, intPassword, intCommPort, intbaudRate, strBrandNm) = True Then
            '-------------------------------------------------------------
            Dim strCardID, strEmpCode, strname, strAdmin, strLocn As String

            Dim iEmpID As Int32
            ' enrollcount is the number of users the device reports. When it is zero or the call
            ' fails, Ds_Permission is returned unchanged.
            iResult = CmdGetCount(enrollcount)
            '-------------------------------------------------------------
            If enrollcount > 0 And iResult = 0 Then
                Dim iDwEnrollNumberTmp() As UShort
                ' ReDim with upper bound enrollcount gives enrollcount + 1 elements. After
                ' clearing, the extra last element stays 0 and acts as the end marker for the loop
                ' below.
                ReDim iDwEnrollNumberTmp(enrollcount)
                Array.Clear(iDwEnrollNumberTmp, 0, iDwEnrollNumberTmp.Length)
                ' The first element is passed by reference as the start of the buffer the device
                ' fills with IDs.
                iResult = CmdGetAllValidUserID(iDwEnrollNumberTmp(0), enrollcount)
                Dim UserInfoM As New SyUserInfoExt
                Dim In_count As Integer = 1

                ' Runs up to and including enrollcount so the zeroed extra element is reached and
                ' stops the loop.
                For i = 0 To enrollcount
                    Dim iDwEnrollNumber As UShort
                    ' The array holds UShort values, so every ID is copied here unchanged.
                    If iDwEnrollNumberTmp(i) >= 0 Then
                        iDwEnrollNumber = iDwEnrollNumberTmp(i)
                    End If
                    If iDwEnrollNumberTmp(i) < 0 Then
                        iDwEnrollNumber = 65536 + iDwEnrollNumberTmp(i)
                    End If 'eof if 

                    ' IDs 0 and 65535 are skipped. A 0 also ends the scan below, so a zero in the
                    ' middle of the list hides every later user.
                    If iDwEnrollNumber < 65535 And iDwEnrollNumber > 0 Then
                        iResult = CmdGetUserInfo(UserInfoM, iDwEnrollNumber)
                        If iResult = 0 Then

                            ' A card on the device produces a row even if the employee is unknown
                            ' locally.
                            If UserInfoM.dwCardID <> 0 Then

                                With dsEnrolls.Tables(0).DefaultView
                                    ' The RowFilter stays set on dsEnrolls' DefaultView after this
                                    ' method returns, so the caller's view shows only the last
                                    ' device ID.
                                    .RowFilter = "CardNo='" & iDwEnrollNumber & "'"
                                    If dsEnrolls.Tables(0).DefaultView.ToTable.Rows.Count > 0 Then
                                        iEmpID = dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0)("employee_id")
                                        strEmpCode = dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0)("Employee Code").ToString
                                        strCardID = dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0)("CardNo").ToString
                                        strname = dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0)("Employee Name").ToString
                                        strAdmin = dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0)("dev_admin").ToString
                                        strLocn = dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0)("Branch").ToString
                                    Else
                                        iEmpID = 0
                                        strEmpCode = "0"
                                        strCardID = iDwEnrollNumber.ToString
                                        strname = "NA"
                                        strLocn = ""

                                    End If

                                End With

                                ' chk starts at 0 so no row is pre-selected in the grid.
                                dbRow = Ds_Permission.Tables(0).NewRow
                                dbRow("chk") = 0
                                dbRow("Employee_Code") = strEmpCode
                                dbRow("Name") = strname
                                dbRow("card_no") = strCardID
                                dbRow("Location") = strLocn
                                ' Any user type above 0 is shown as ADMIN, so types other than 1
                                ' also display as ADMIN.
                                If Convert.ToInt16(UserInfoM.sUserInfo.sUserType) > 0 Then
                                    dbRow("dev_admin") = "ADMIN"
                                Else
                                    dbRow("dev_admin") = "USER"
                                End If
                                Ds_Permission.Tables(0).Rows.Add(dbRow)
                                dgvDisp.Refresh()

                            End If
                            '-----------------------------------------------------------------------
                            ' Get Password from the Device
                            If UserInfoM.dwPws <> 0 Then
                                ' A password user gets its own row, repeating the same lookup, so
                                ' a user with both card and password appears twice.
                                With dsEnrolls.Tables(0).DefaultView
                                    .RowFilter = "CardNo='" & iDwEnrollNumber & "'"
                                    If dsEnrolls.Tables(0).DefaultView.ToTable.Rows.Count > 0 Then
                                        iEmpID = dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0)("employee_id")
                                        strEmpCode = dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0)("Employee Code").ToString
                                        strCardID = dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0)("CardNo").ToString
                                        strname = dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0)("Employee Name").ToString
                                        strAdmin = dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0)("dev_admin").ToString
                                        strLocn = dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0)("Branch").ToString
                                    Else
                                        iEmpID = 0
                                        strEmpCode = "0"
                                        strCardID = iDwEnrollNumber.ToString
                                        strname = "NA"
                                        strLocn = ""
                                    End If

                                End With

                                dbRow = Ds_Permission.Tables(0).NewRow
                                dbRow("chk") = 0
                                dbRow("Employee_Code") = strEmpCode
                                dbRow("Name") = strname
                                dbRow("card_no") = strCardID
                                dbRow("Location") = strLocn
                                If Convert.ToInt16(UserInfoM.sUserInfo.sUserType) > 0 Then
                                    dbRow("dev_admin") = "ADMIN"
                                Else
                                    dbRow("dev_admin") = "USER"

                                End If

                                Ds_Permission.Tables(0).Rows.Add(dbRow)
                                dgvDisp.Refresh()
                            End If

                            ' MbIndex has 5 slots; each nonzero slot marks an enrolled fingerprint
                            ' and adds one more row.
                            For j As Integer = 0 To 4
                                If UserInfoM.sUserInfo.MbIndex(j) > 0 Then

                                    With dsEnrolls.Tables(0).DefaultView
                                        .RowFilter = "CardNo='" & iDwEnrollNumber & "'"
                                        If dsEnrolls.Tables(0).DefaultView.ToTable.Rows.Count > 0 Then
                                            iEmpID = dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0)("employee_id")
                                            strEmpCode = dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0)("Employee Code").ToString
                                            strCardID = dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0)("CardNo").ToString
                                            strname = dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0)("Employee Name").ToString
                                            strAdmin = dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0)("dev_admin").ToString
                                            strLocn = dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0)("Branch").ToString
                                        Else
                                            iEmpID = 0
                                            strEmpCode = "0"
                                            strCardID = iDwEnrollNumber.ToString
                                            strname = "NA"
                                            strLocn = ""
                                        End If

                                    End With

                                    dbRow = Ds_Permission.Tables(0).NewRow
                                    dbRow("chk") = 0
                                    dbRow("Employee_Code") = strEmpCode
                                    dbRow("Name") = strname
                                    dbRow("card_no") = strCardID
                                    dbRow("Location") = strLocn
                                    If Convert.ToInt16(UserInfoM.sUserInfo.sUserType) > 0 Then
                                        dbRow("dev_admin") = "ADMIN"
                                    Else
                                        dbRow("dev_admin") = "USER"
                                    End If

                                    Ds_Permission.Tables(0).Rows.Add(dbRow)
                                    dgvDisp.Refresh()

                                End If
                            Next 'eof for j

                            In_count = In_count + 1

                        Else
                            ' A failed read skips this user and moves on without reaching the
                            ' end-marker check.
                            Continue For
                        End If
                    End If

                    ' Reaching a zero ID, normally the extra cleared element, ends the scan.
                    If iDwEnrollNumber = 0 Then ' Exit for if no more users
                        Exit For
                    Else
                        Application.DoEvents()

                    End If
                Next 'eof for i
            End If
        End If
        Cursor.Current = Cursors.Default
        ' CloseCom runs even when the connect failed. An exception inside the loop skips it,
        ' because there is no Finally here.
        CloseCom()
        Return Ds_Permission
    End Function


#End Region

End Module
