' Writes stored employee fingerprint templates and photos to biometric devices, reads a device's
' user list back into a permission grid, and opens or sets the clock on devices reached through
' H_Bio. The restore routines decode each stored template into a pinned integer buffer and hand
' its address to SetEnrollData1. Any row the device rejects is copied into a caller-supplied
' table, which is returned. The permission routines walk the device's user list and build one grid
' row per enroll number, matching it against employee data. Every SBXPC routine first disables the
' device with EnableDevice and re-enables it before returning normally. The network connect path
' keeps its settings in the shared H_Bio.devInfoArray structure, so each call overwrites what an
' earlier call stored there.
Imports System.Data.OleDb
Imports SBXPCLib
Imports AxSBXPCLib
Imports System.Threading
Imports System.Runtime.InteropServices
Imports System.Data.SqlClient
Imports DalraBex.DataAccessLayer
Imports System.Net.Mail
Imports BCLWeldaRo
Imports Renci.SshNet
Imports System.ServiceProcess
Imports System.Diagnostics.Process
Imports System.Data.Common
Imports Oracle.DataAccess.Client
Imports FP_CLOCKLib
Imports Excel = Microsoft.Office.Interop.Excel

Partial Module ModDev

    ''' <summary>
    ''' Sends every row of dbEnrollTble to device intDevId through the ActiveX control, then pushes
    ''' one stored photo per enroll number. It returns Dt_Emp_Failed with the rejected rows added.
    ''' Because failed rows are copied by ItemArray, Dt_Emp_Failed must have the same column count
    ''' and compatible types as dbEnrollTble.
    ''' </summary>
    Function Restore_Employee(ByVal AxSBXPC As AxSBXPC, ByVal intDevId As Integer, ByVal dbEnrollTble As DataTable, ByVal Dt_Emp_Failed As DataTable, Optional ByVal blnCloud As Boolean = False, Optional ByVal strDatabaseType As String = "SQL") As DataTable
        ' After any error, execution resumes at the next statement. A bad row or a failed photo
        ' lookup therefore does not stop the loop, and the function still reaches the re-enable
        ' call and the return. A row whose template cannot be decoded is listed as failed.
        On Error Resume Next
        Dim drw As DataRow
        Dim dtbEmp_Photo As DataTable
        Dim intret As Integer
        Dim pass_word As Integer
        ' Sized to hold the 6917 decoded values of a finger 17 template. The same array serves
        ' every row and is pinned again before each device call.
        Dim Buffer(6917) As Integer '6916
        Dim Buffer1(34585) As Byte
        Dim lpData As Integer
        Dim strActioned As String
        Dim intDevIDD As Integer
        Dim hPtr As GCHandle
        Dim Success As Boolean

        intDevIDD = intDevId
        Application.DoEvents()

        ' A second argument of 0 disables the device for the length of the restore; it is
        ' re-enabled with -1 at the end.
        intret = AxSBXPC.EnableDevice(intDevIDD, 0)


        ' Exit Function without a Return value hands Nothing to the caller, not Dt_Emp_Failed.
        ' Nothing has been written to the device at this point.
        If intret = 0 Then
            intDevIDD = intDevId
            Exit Function
        End If

        Success = False
        Thread.Sleep(100)
        Application.DoEvents()

        Cursor.Current = Cursors.WaitCursor

        Dim intEmpIndex As Integer = 0

        Dim drw1 As DataRow
        If dbEnrollTble.Rows.Count <> 0 Then
            ' Each row is one template slot. Finger_No selects how FP_Data is decoded. Password
            ' goes through Val, so a blank gives 0 and "123abc" gives 123.
            For Each drw1 In dbEnrollTble.Rows
                Dim intDeviceId1 As Integer = intDevId
                Dim intEnrollNumber As Integer = drw1("Enroll_No")
                Dim intFingerIndex As Integer = drw1("Finger_No")
                Dim intPrivilege As Integer = drw1("Privilige")
                Dim strEnrollName As String
                Dim intEnrollPassword As Integer = CInt(Val(drw1("Password") & ""))
                intEmpIndex = intEmpIndex + 1

                ' Clearing here means the Err.Number check before SetEnrollData1 sees only errors
                ' raised while decoding this row.
                Err.Clear()
                ' Each value takes 5 bytes: a sign flag byte followed by a 4-byte big-endian
                ' magnitude. For example, bytes 1,0,0,1,2 give ((0*256+0)*256+1)*256+2 = 258, and
                ' a first byte of 0 turns that into -258. All 6917 values need 34585 bytes.
                If intFingerIndex = 17 Then 'Visual Finger
                    Dim FP_Data As Byte() = drw1("FP_Data")
                    Dim intCount As Integer = 0
                    For intIndex As Integer = 0 To 6916
                        Buffer(intIndex) = FP_Data((intCount * 5) + 1)
                        Buffer(intIndex) = (Buffer(intIndex) * 256) + FP_Data((intCount * 5) + 2)
                        Buffer(intIndex) = (Buffer(intIndex) * 256) + FP_Data((intCount * 5) + 3)
                        Buffer(intIndex) = (Buffer(intIndex) * 256) + FP_Data((intCount * 5) + 4)
                        If FP_Data((intCount * 5)) = 0 Then Buffer(intIndex) = -Buffer(intIndex)
                        intCount = intCount + 1
                    Next intIndex
                ElseIf (intFingerIndex < 10) OrElse (intFingerIndex > 11 AndAlso intFingerIndex <> 15 AndAlso intFingerIndex < 50) Then
                    Dim FP_Data As Byte() = drw1("FP_Data")
                    Dim intCount As Integer = 0
                    ' Fingers 0 to 9, 12 to 14, 16 and 18 to 49 carry 354 values, so FP_Data needs
                    ' at least 1770 bytes. Only Buffer(0) to Buffer(353) are overwritten; the rest of
                    ' Buffer keeps what an earlier row left in it.
                    For intIndex As Integer = 0 To 353
                        Buffer(intIndex) = FP_Data((intCount * 5) + 1)
                        Buffer(intIndex) = (Buffer(intIndex) * 256) + FP_Data((intCount * 5) + 2)
                        Buffer(intIndex) = (Buffer(intIndex) * 256) + FP_Data((intCount * 5) + 3)
                        Buffer(intIndex) = (Buffer(intIndex) * 256) + FP_Data((intCount * 5) + 4)
                        If FP_Data((intCount * 5)) = 0 Then Buffer(intIndex) = -Buffer(intIndex)
                        intCount = intCount + 1
                    Next intIndex
                End If

                ' The previous row's pin is released before Buffer is pinned again, so at most one
                ' handle exists at a time. Pinning keeps the array from moving while the native
                ' call reads it through the raw address; the last handle is freed after the loop.
                If hPtr.IsAllocated Then hPtr.Free()
                hPtr = GCHandle.Alloc(Buffer, GCHandleType.Pinned)
                Dim BuffLocation As IntPtr = hPtr.AddrOfPinnedObject() 'buffer pointer before sending to machine

                ' SetEnrollData1 returns -1 on success; any other value sends the row to the
                ' failed list. A row whose FP_Data is null or too short is not sent, as Buffer
                ' still holds the previous row's template.
                If Err.Number = 0 Then intret = AxSBXPC.SetEnrollData1(intDeviceId1, intEnrollNumber, intFingerIndex, intPrivilege, BuffLocation.ToInt64, intEnrollPassword) Else intret = 0

                ' SetEnrollData1 reports success with -1, so 0 from a skipped call lands in the
                ' failed branch.
                If intret = -1 Then
                    Success = True
                Else
                    Success = False
                    strActioned = "SetEnrollData"

                    ' The whole row is copied by value into a new row of Dt_Emp_Failed.
                    ' AcceptChanges leaves that row in the Unchanged state. Under On Error Resume
                    ' Next, a column mismatch here skips the add without any notice.
                    Dim obj As Object
                    obj = drw1.ItemArray
                    Dim Rowsource As DataRow
                    Rowsource = Dt_Emp_Failed.NewRow
                    Rowsource.ItemArray = obj
                    Dt_Emp_Failed.Rows.Add(Rowsource)
                    Dt_Emp_Failed.AcceptChanges()
                End If

                ' Lets the window process messages between device calls, so other UI events can
                ' run while the restore is still in progress.
                Application.DoEvents()
            Next

            ' One photo push per distinct Enroll_No and Device_Id pair rather than per template.
            ' For example, enroll 1005 with three finger rows gets one push. A number listed under
            ' two Device_Id values is pushed twice, both times to intDevId.
            Dim dtDistinctEnroll As DataTable = dbEnrollTble.DefaultView.ToTable(True, "Enroll_No", "Device_Id")
            If dtDistinctEnroll.Rows.Count > 0 Then
                For Each dr As DataRow In dtDistinctEnroll.Rows
                    Dim intDeviceId1 As Integer = intDevId
                    Dim intEnrollNumber As Integer = dr("Enroll_No")

                    Dim dtbImages As New DataTable
                    ' A data-layer object is opened per enroll number against EMPLOYEE_IMAGE and
                    ' disposed by Using. Only the first returned row's img_data is sent.
                    Using ImageBL As New BCLCommonMaster(G_ConString, "EMPLOYEE_IMAGE", strDatabaseType, 1)
                        dtbImages = ImageBL.GetMaster(intEnrollNumber, strDatabaseType).Tables(0)
                    End Using
                    If dtbImages.Rows.Count > 0 Then
                        Dim byteimg As Byte() = dtbImages.Rows(0).Item("img_data")
                        Dim iLen As Integer
                        iLen = byteimg.Length
                        Dim PhotoDatapic(iLen - 1) As Byte
                        Dim hPtrpic As GCHandle
                        Dim PhotoBufferpic As IntPtr
                        ' The image bytes stay pinned until GeneralOperationXML has run, so the
                        ' address recorded by XML_AddBinaryLong remains valid. The handle is
                        ' released right after the call.
                        hPtrpic = GCHandle.Alloc(byteimg, GCHandleType.Pinned)
                        PhotoBufferpic = hPtrpic.AddrOfPinnedObject

                        Dim sActionId As String
                        ' The request is built by appending named fields to sActionId and is then
                        ' sent as one XML operation. Its result only overwrites intret, so a
                        ' failed photo is not added to Dt_Emp_Failed.
                        SBXPCDLL.XML_AddString(sActionId, "REQUEST", "SetUserPhotoData")
                        SBXPCDLL.XML_AddString(sActionId, "MSGTYPE", "request")
                        SBXPCDLL.XML_AddInt(sActionId, "MachineID", intDeviceId1)
                        SBXPCDLL.XML_AddLong(sActionId, "UserID", intEnrollNumber)

                        SBXPCDLL.XML_AddBinaryLong(sActionId, "PhotoData", PhotoBufferpic.ToInt64, iLen)
                        intret = SBXPCDLL.GeneralOperationXML(intDeviceId1, sActionId)
                        hPtrpic.Free()
                    End If

                    Application.DoEvents()
                Next
            End If


        End If

        ' These steps also run when dbEnrollTble is empty, so the cursor and the device's enabled
        ' state are restored in that case too.
        Cursor.Current = Cursors.Default
        Success = False
        Application.DoEvents()
        AxSBXPC.EnableDevice(intDevIDD, -1)
        If hPtr.IsAllocated Then hPtr.Free()

        Return Dt_Emp_Failed
    End Function

    ''' <summary>
    ''' Same template restore as Restore_Employee, but through the static SBXPCDLL API, with
    ''' structured exception handling and no photo step. It returns Nothing when the device cannot
    ''' be disabled or when an exception escapes the row loop.
    ''' </summary>
    Function Restore_Employee_temperatureS_B6CB(ByVal intDevId As Integer, ByVal dbEnrollTble As DataTable, ByVal Dt_Emp_Failed As DataTable, Optional ByVal blnCloud As Boolean = False) As DataTable
        Dim hPtr As GCHandle
        Try
            Dim drw As DataRow
            Dim intret As Integer
            Dim pass_word As Integer
            Dim Buffer(6917) As Integer '6916
            Dim Buffer1(34585) As Byte
            Dim lpData As Integer
            Dim strActioned As String
            Dim intDevIDD As Integer
            Dim transstatus As Boolean
            Dim Success As Boolean

            intDevIDD = intDevId
            Application.DoEvents()


            ' A result of 0 exits before any write. The Finally block still runs and finds no
            ' handle to free.
            intret = SBXPCDLL.EnableDevice(intDevIDD, 0)

            If intret = 0 Then
                Exit Function
            End If

            transstatus = False
            Success = True

            Cursor.Current = Cursors.WaitCursor

            Dim intEmpIndex As Integer = 0

            Dim drw1 As DataRow
            If dbEnrollTble.Rows.Count <> 0 Then
                For Each drw1 In dbEnrollTble.Rows
                    Dim intDeviceId1 As Integer
                    ' In non-cloud mode, reading a null Device_Id throws outside the per-row Try,
                    ' so the outer Catch ends the whole restore. The value chosen here does not
                    ' reach the device call, which is passed intDevIDD, so every row goes to
                    ' device intDevId.
                    If blnCloud Then
                        intDeviceId1 = intDevId
                    Else
                        intDeviceId1 = drw1("Device_Id")
                    End If
                    Dim intEnrollNumber As Integer = drw1("Enroll_No")
                    Dim intFingerIndex As Integer = drw1("Finger_No")
                    Dim intPrivilege As Integer = drw1("Privilige")
                    Dim strEnrollName As String
                    Dim intEnrollPassword As Integer = CInt(Val(drw1("Password") & ""))
                    intEmpIndex = intEmpIndex + 1

                    ' A row that throws, such as one whose FP_Data is null or too short, is listed as
                    ' failed and the rows after it are still sent.
                    Try
                    ' Decodes with the same 5-bytes-per-value layout as Restore_Employee. The byte
                    ' offset here is taken directly from intIndex*5.
                    If intFingerIndex = 17 Then 'Visual Finger
                        Dim FP_Data As Byte() = drw1("FP_Data")
                        For intIndex As Integer = 0 To 6916
                            Buffer(intIndex) = FP_Data((intIndex * 5) + 1)
                            Buffer(intIndex) = (Buffer(intIndex) * 256) + FP_Data((intIndex * 5) + 2)
                            Buffer(intIndex) = (Buffer(intIndex) * 256) + FP_Data((intIndex * 5) + 3)
                            Buffer(intIndex) = (Buffer(intIndex) * 256) + FP_Data((intIndex * 5) + 4)
                            If FP_Data((intIndex * 5)) = 0 Then Buffer(intIndex) = -Buffer(intIndex)
                        Next intIndex
                    ElseIf (intFingerIndex < 10) OrElse (intFingerIndex > 11 AndAlso intFingerIndex <> 15 AndAlso intFingerIndex < 50) Then
                        Dim FP_Data As Byte() = drw1("FP_Data")
                        For intIndex As Integer = 0 To 353
                            Buffer(intIndex) = FP_Data((intIndex * 5) + 1)
                            Buffer(intIndex) = (Buffer(intIndex) * 256) + FP_Data((intIndex * 5) + 2)
                            Buffer(intIndex) = (Buffer(intIndex) * 256) + FP_Data((intIndex * 5) + 3)
                            Buffer(intIndex) = (Buffer(intIndex) * 256) + FP_Data((intIndex * 5) + 4)
                            If FP_Data((intIndex * 5)) = 0 Then Buffer(intIndex) = -Buffer(intIndex)
                        Next intIndex
                    End If

                    If hPtr.IsAllocated Then hPtr.Free()
                    hPtr = GCHandle.Alloc(Buffer, GCHandleType.Pinned)
                    Dim BuffLocation As IntPtr = hPtr.AddrOfPinnedObject() 'buffer pointer before sending to machine

                    ' The pinned buffer's address is passed as a 64-bit value; -1 means the device
                    ' accepted the template.
                    intret = SBXPCDLL.SetEnrollData1(intDevIDD, intEnrollNumber, intFingerIndex, intPrivilege, BuffLocation.ToInt64, intEnrollPassword)
                    Catch exRow As Exception
                        ' Setting 0 routes the row to the failed list below, so one bad template
                        ' does not stop the rows after it.
                        intret = 0
                    End Try

                    If intret <> -1 Then
                        transstatus = False
                        strActioned = "SetEnrollData"

                        Dim obj As Object
                        obj = drw1.ItemArray
                        Dim Rowsource As DataRow
                        Rowsource = Dt_Emp_Failed.NewRow
                        Rowsource.ItemArray = obj
                        Dt_Emp_Failed.Rows.Add(Rowsource)
                        Dt_Emp_Failed.AcceptChanges()
                    End If

                    Application.DoEvents()

                Next

            End If

            Cursor.Current = Cursors.Default
            Success = False
            Application.DoEvents()
            ' This API re-enables the device with 255, where the ActiveX control uses -1.
            SBXPCDLL.EnableDevice(intDevIDD, 255)

            Return Dt_Emp_Failed
        Catch ex As Exception
            ' The re-enable has its own Try, so a second failure cannot replace the original
            ' exception before it is shown. The function then returns Nothing.
            Try
                SBXPCDLL.EnableDevice(intDevId, 255)
            Catch
            End Try
            ShowErrorMessage(ex)
        Finally
            ' Runs on every exit path, including the early Exit Function, and releases the last
            ' pinned handle.
            If hPtr.IsAllocated Then hPtr.Free()
        End Try

    End Function
    ''' <summary>
    ''' Reads every user entry from device intDevId and adds one row per enroll number to
    ''' Ds_Permission.Tables(0), using dsEnrolls.Tables(0) to fill in employee details. The first
    ''' table needs chk, Employee_Code, Name, card_no, Location and dev_admin columns. The second
    ''' needs CardNo, employee_id, Employee Code, Employee Name, dev_admin and Branch.
    ''' </summary>
    Function Get_permission(ByVal AxSBXPC As AxSBXPC, ByVal dgvDisp As CustomGridView.CustomGridView.CustomGridView, ByVal dsEnrolls As DataSet, ByVal Ds_Permission As DataSet, ByVal intDevId As Integer, Optional ByVal strCloudId As String = "", Optional ByVal blnCloud As Boolean = False) As DataSet
        Try
            Dim intRet As Integer
            Dim PRIVILEGE As Integer
            Dim Buffer(6917) As Integer '6916
            Dim Buffer1(34585) As Byte
            Dim lpData As Integer
            Dim pass_word As Integer
            Dim strActioned As String
            Dim intDevIDD As Integer
            Dim dwEnrollNumber, dwEnrollNumber1, dmachineno, dbackupnumber, dpassword As Integer
            Dim dwEnable, dwErrorCode As Integer
            Dim bmachinename As String
            Dim transstatus As Boolean
            Dim ErrorStr As String
            Dim hPtr As GCHandle
            Dim Success As Boolean
            Dim sNO As Integer
            Dim empid As Integer
            Dim dtrw As DataRow
            Dim strEmpCode, strEmpName, strDevAdmin, strBranch As String
            Dim strcardno As String

            Dim GPermission_hPtr As GCHandle
            Dim GPermission_BuffLocation As IntPtr

            strActioned = ""

            ' Buffer is pinned once for the whole read and acts only as the receive area for
            ' GetEnrollData1. Each template overwrites the previous one, and no template data is
            ' copied into the dataset.
            GPermission_hPtr = GCHandle.Alloc(Buffer, GCHandleType.Pinned)
            GPermission_BuffLocation = GPermission_hPtr.AddrOfPinnedObject()  'buffer pointer to get permission from machine

            intDevIDD = intDevId
            Application.DoEvents()
            ' A result of 0 returns Nothing before the user list is read.
            intRet = AxSBXPC.EnableDevice(intDevIDD, 0)
            If intRet = 0 Then
                Exit Function
            End If

            ' ReadAllUserID loads the device's user list, which GetAllUserID then steps through.
            ' If it fails, the device is re-enabled and disconnected before exiting.
            intRet = AxSBXPC.ReadAllUserID(intDevIDD)
            If intRet = -1 Then
            Else
                AxSBXPC.GetLastError(dwErrorCode)
                AxSBXPC.EnableDevice(intDevIDD, -1)
                AxSBXPC.Disconnect()
                Exit Function
            End If

            Cursor.Current = Cursors.WaitCursor
            Dim intCountt As Integer
            transstatus = False
            Success = True

            ' Each GetAllUserID call yields one entry: enroll number, machine number, backup
            ' number, privilege and enable flag. The first result other than -1 marks the end of
            ' the list.
            Do
                intRet = AxSBXPC.GetAllUserID(intDevIDD, dwEnrollNumber, dmachineno, dbackupnumber, PRIVILEGE, dwEnable)
                If intRet <> -1 Then Exit Do
                transstatus = True
again:
                ' Backup numbers of 50 or more are skipped without reading, the same bound the
                ' restore routines use for decoding.
                If dbackupnumber < 50 Then
                    intRet = AxSBXPC.GetEnrollData1(intDevIDD, dwEnrollNumber, dbackupnumber, PRIVILEGE, GPermission_BuffLocation.ToInt64, dpassword)
                    ' When the read fails, the error code is fetched and the entry is skipped
                    ' without adding a row.
                    If intRet <> -1 Then
                        transstatus = False
                        strActioned = "GetEnrollData"
                        AxSBXPC.GetLastError(dwErrorCode)
                    Else
                        ' The row is created detached. If the duplicate check below skips this
                        ' entry, the row is never added.
                        dtrw = Ds_Permission.Tables(0).NewRow()
                        If intRet <> -1 Then
                            transstatus = False
                            strActioned = "GetEnrollData"
                            AxSBXPC.GetLastError(dwErrorCode)
                            intRet = MsgBox(ErrorPrint(dwErrorCode) & ": Continue ?", MsgBoxStyle.YesNoCancel, strActioned)
                            If intRet = 6 Then
                                GoTo again
                            Else
                                If intRet = 2 Then
                                    AxSBXPC.EnableDevice(intDevIDD, -1)
                                    AxSBXPC.Disconnect()
                                    Success = False
                                    Exit Function
                                End If
                            End If
                        End If

                        ' A user with several templates appears once per template, so only the
                        ' first entry produces a row. For example, enroll 42 with fingers 0 and 1
                        ' gives one row. The stored card_no is text, and the late-bound comparison
                        ' converts it, so "42" matches 42. The skip applies only when the reported
                        ' machine number equals intDevIDD.
                        For Each dtr As DataRow In Ds_Permission.Tables(0).Rows
                            If dtr("card_no") = dwEnrollNumber And intDevIDD = dmachineno Then
                                GoTo NextUser
                            End If
                        Next

                        Dim strEmpId As String
                        ' Sets the filter on the caller's shared DefaultView, and the filter stays
                        ' in place after this function returns. Each field read calls ToTable
                        ' again and builds a new table.
                        dsEnrolls.Tables(0).DefaultView.RowFilter = "CardNo='" & dwEnrollNumber & "'"
                        If dsEnrolls.Tables(0).DefaultView.ToTable.Rows.Count > 0 Then
                            empid = CInt(dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0)("employee_id"))
                            strEmpCode = dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0)("Employee Code").ToString
                            strcardno = dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0)("CardNo").ToString
                            strEmpName = dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0)("Employee Name").ToString
                            strDevAdmin = dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0)("dev_admin").ToString
                            strBranch = dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0)("Branch").ToString

                            dtrw("chk") = 0
                            dtrw("Employee_Code") = strEmpCode
                            dtrw("Name") = strEmpName
                            dtrw("card_no") = strcardno
                            dtrw("Location") = strBranch
                            ' A device privilege above 0 overrides the employee's stored dev_admin
                            ' value with ADMIN.
                            If PRIVILEGE > 0 Then
                                dtrw("dev_admin") = "ADMIN"
                            Else
                                dtrw("dev_admin") = strDevAdmin
                            End If
                        Else
                            ' An enroll number with no matching employee is shown with that number
                            ' as both Employee_Code and card_no, and NA for name and location.
                            empid = 0
                            strEmpCode = "0"
                            strcardno = dwEnrollNumber.ToString
                            strEmpName = "NA"
                            dtrw("chk") = 0
                            dtrw("Employee_Code") = strcardno
                            dtrw("Name") = strEmpName
                            dtrw("card_no") = strcardno
                            dtrw("Location") = "NA"
                            If PRIVILEGE > 0 Then
                                dtrw("dev_admin") = "ADMIN"
                            Else
                                dtrw("dev_admin") = "USER"
                            End If
                        End If

                        Ds_Permission.Tables(0).Rows.Add(dtrw)
                        ' Repaints dgvDisp after each added row, so rows appear while the loop is
                        ' still running.
                        dgvDisp.Refresh()
                    End If
NextUser:
                    Application.DoEvents()
                End If
            Loop

            ' The pinned receive buffer is released only here, after the list has been read to its
            ' end.
            GPermission_hPtr.Free()

            Success = False
            Cursor.Current = Cursors.Default
            Application.DoEvents()
            AxSBXPC.EnableDevice(intDevIDD, -1)
            ' Unlike the restore routines, this one closes the connection before returning.
            AxSBXPC.Disconnect()
            Return Ds_Permission

        Catch ex As Exception
            ' Shows the message and returns Nothing instead of Ds_Permission.
            MsgBox(ex.Message.ToString)
        End Try
    End Function
    ''' <summary>
    ''' Same user-list read as Get_permission, but through the static SBXPCDLL API. Here Disconnect
    ''' takes the device id and 255 re-enables the device. No DoEvents runs per user, so the window
    ''' is not pumped during the loop.
    ''' </summary>
    Function Get_permission_temperature_SB6CB(ByVal dgvDisp As CustomGridView.CustomGridView.CustomGridView, ByVal dsEnrolls As DataSet, ByVal Ds_Permission As DataSet, ByVal intDevId As Integer, Optional ByVal strCloudId As String = "", Optional ByVal blnCloud As Boolean = False) As DataSet
        Try
            Dim intRet As Integer
            Dim PRIVILEGE As Integer
            Dim Buffer(6917) As Integer '6916
            Dim Buffer1(34585) As Byte
            Dim lpData As Integer
            Dim pass_word As Integer
            Dim strActioned As String
            Dim intDevIDD As Integer
            Dim dwEnrollNumber, dwEnrollNumber1, dmachineno, dbackupnumber, dpassword As Integer
            Dim dwEnable, dwErrorCode As Integer
            Dim bmachinename As String
            Dim transstatus As Boolean
            Dim ErrorStr As String
            Dim hPtr As GCHandle
            Dim Success As Boolean
            Dim sNO As Integer
            Dim empid As Integer
            Dim dtrw As DataRow
            Dim strEmpCode, strEmpName, strDevAdmin, strBranch As String
            Dim strcardno As String

            Dim GPermission_hPtr As GCHandle
            Dim GPermission_BuffLocation As IntPtr

            strActioned = ""

            GPermission_hPtr = GCHandle.Alloc(Buffer, GCHandleType.Pinned)
            GPermission_BuffLocation = GPermission_hPtr.AddrOfPinnedObject()  'buffer pointer to get permission from machine

            intDevIDD = intDevId
            ' A result of 0 exits with Nothing before the user list is read.
            intRet = SBXPCDLL.EnableDevice(intDevIDD, 0)
            If intRet = 0 Then
                Exit Function

            End If
            ' If the list cannot be loaded, the device is re-enabled with 255 and disconnected
            ' before exiting.
            intRet = SBXPCDLL.ReadAllUserID(intDevIDD)
            If intRet = -1 Then


            Else
                SBXPCDLL.GetLastError(dwErrorCode, 0)
                SBXPCDLL.EnableDevice(intDevIDD, 255)
                SBXPCDLL.Disconnect(intDevIDD)
                Exit Function
            End If

            Cursor.Current = Cursors.WaitCursor
            Dim intCountt As Integer
            transstatus = False
            Success = True

            Do
                ' Steps through the list loaded by ReadAllUserID; any result other than -1 ends
                ' the loop.
                intRet = SBXPCDLL.GetAllUserID(intDevIDD, dwEnrollNumber, dmachineno, dbackupnumber, PRIVILEGE, dwEnable)
                If intRet <> -1 Then Exit Do
                transstatus = True
again:
                ' Entries with backup number 50 or more are passed over without a read.
                If dbackupnumber < 50 Then
                    intRet = SBXPCDLL.GetEnrollData1(intDevIDD, dwEnrollNumber, dbackupnumber, PRIVILEGE, GPermission_BuffLocation.ToInt64, dpassword)

                    If intRet <> -1 Then
                        transstatus = False
                        strActioned = "GetEnrollData"
                        SBXPCDLL.GetLastError(dwErrorCode, 0)
                    Else
                        dtrw = Ds_Permission.Tables(0).NewRow()

                        If intRet <> -1 Then
                            transstatus = False
                            strActioned = "GetEnrollData"
                            SBXPCDLL.GetLastError(dwErrorCode, 0)
                            intRet = MsgBox(ErrorPrint(dwErrorCode) & ": Continue ?", MsgBoxStyle.YesNoCancel, strActioned)
                            If intRet = 6 Then
                                GoTo again
                            Else
                                If intRet = 2 Then
                                    SBXPCDLL.EnableDevice(intDevIDD, 255)
                                    SBXPCDLL.Disconnect(intDevIDD)
                                    Success = False
                                    Exit Function
                                End If
                            End If
                        End If

                        ' Skips later entries for an enroll number already shown, as long as the
                        ' machine number matches intDevIDD.
                        For Each dtr As DataRow In Ds_Permission.Tables(0).Rows
                            If dtr("card_no") = dwEnrollNumber And intDevIDD = dmachineno Then
                                GoTo NextUser
                            End If
                        Next

                        Dim strEmpId As String
                        ' Leaves this filter set on the caller's DefaultView after the function
                        ' returns.
                        dsEnrolls.Tables(0).DefaultView.RowFilter = "CardNo='" & dwEnrollNumber & "'"
                        If dsEnrolls.Tables(0).DefaultView.ToTable.Rows.Count > 0 Then
                            empid = CInt(dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0)("employee_id"))
                            strEmpCode = dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0)("Employee Code").ToString
                            strcardno = dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0)("CardNo").ToString
                            strEmpName = dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0)("Employee Name").ToString
                            strDevAdmin = dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0)("dev_admin").ToString
                            strBranch = dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0)("Branch").ToString

                            dtrw("chk") = 0
                            dtrw("Employee_Code") = strEmpCode
                            dtrw("Name") = strEmpName
                            dtrw("card_no") = strcardno
                            dtrw("Location") = strBranch
                            If PRIVILEGE > 0 Then
                                dtrw("dev_admin") = "ADMIN"
                            Else
                                dtrw("dev_admin") = strDevAdmin
                            End If

                        Else
                            empid = 0
                            strEmpCode = "0"
                            strcardno = dwEnrollNumber.ToString
                            strEmpName = "NA"
                            dtrw("chk") = 0
                            dtrw("Employee_Code") = strcardno
                            dtrw("Name") = strEmpName
                            dtrw("card_no") = strcardno
                            dtrw("Location") = "NA"
                            ' A device privilege above 0 shows ADMIN; otherwise an unmatched user
                            ' is labelled USER.
                            If PRIVILEGE > 0 Then
                                dtrw("dev_admin") = "ADMIN"
                            Else
                                dtrw("dev_admin") = "USER"
                            End If

                        End If

                        Ds_Permission.Tables(0).Rows.Add(dtrw)
                        dgvDisp.Refresh()
                    End If
NextUser:
                End If
            Loop

            ' Releases the pinned receive buffer once the list is exhausted.
            GPermission_hPtr.Free()

            Success = False
            Cursor.Current = Cursors.Default
            Application.DoEvents()
            SBXPCDLL.EnableDevice(intDevIDD, 255)
            ' Closes the connection after re-enabling the device.
            SBXPCDLL.Disconnect(intDevIDD)
            Return Ds_Permission

        Catch ex As Exception
            ' Shows the message and returns Nothing.
            MsgBox(ex.Message.ToString)
        End Try
    End Function
    ''' <summary>
    ''' Opens an H_Bio connection over USB, network or a COM port, and returns True only when the
    ''' open succeeds. The type is compared in upper case, so "Network" also matches. Any other type
    ''' string falls out of the Select, and the function returns the Boolean default, False.
    ''' </summary>
    Function Connect_HSeries(ByVal lngDeviceCode As Long, ByVal strIpAddress As String, ByVal strCommunicationType As String, ByVal intPortNum As Integer, ByVal intPassword As UInteger, ByVal intCommPort As Integer, ByVal intbaudRate As Integer, ByVal strBrandNm As String) As Boolean
        Try
            Dim blnConceted As Boolean = True
            Dim intRetVal As Integer = 1
            Select Case strCommunicationType.ToUpper
                Case "USB"
                    Dim sDeviceName As String
                    sDeviceName = "Finger Module USB Device"

                    ' Only 0 and 1 are handled. Any other code falls out of both Select blocks,
                    ' and the function again returns False.
                    intRetVal = H_Bio.CmdOpenDeviceByUsb(sDeviceName, lngDeviceCode, intPassword, 0) 'Communication Password Value
                    Select Case intRetVal
                        Case 0
                            Return True
                        Case 1
                            Return False
                    End Select

                Case "NETWORK"
                    Dim DevInfoSize As Integer
                    Dim addressPtr As IntPtr
                    Dim intVal As Integer
                    Dim AddressStr As String

                    DevInfoSize = Marshal.SizeOf(H_Bio.devInfoArray)
                    Try
                        ' These settings are written into the shared H_Bio.devInfoArray, so they
                        ' replace those of any earlier network connection.
                        H_Bio.devInfoArray.IsTCP = 1        'Set the communication mode. 1 - TCP/IP; 0 - serial port
                        H_Bio.devInfoArray.port = intPortNum 'Set the TCP port
                        H_Bio.devInfoArray.IpAddr = New Byte(3) {}
                        intVal = H_Bio.pubIPAddrToByteArray(strIpAddress, H_Bio.devInfoArray.IpAddr)
                        AddressStr = strIpAddress
                        ' The block is sized with the same Marshal.SizeOf as the structure copied
                        ' into it. The Finally block frees it on every return path.
                        addressPtr = Marshal.AllocHGlobal(Marshal.SizeOf(H_Bio.devInfoArray))
                        Marshal.StructureToPtr(H_Bio.devInfoArray, addressPtr, False)
                        ' Success needs 0 from both the open and the test call. For example, an
                        ' open that returns 0 followed by a failed test gives False.
                        intRetVal = H_Bio.CmdOpenDevice(2, addressPtr, lngDeviceCode, intPassword, 0) 'Open the device to begin operating with it.
                        If 0 = intRetVal Then

                            intRetVal = H_Bio.CmdTestConn2Device()
                            If intRetVal = 0 Then
                                Return True
                            Else
                                Return False
                            End If
                        Else
                            Return False
                        End If
                    Finally
                        Marshal.FreeHGlobal(addressPtr)
                    End Try

                Case "COMM PORT"
                    ' The port number is passed as text, so 3 becomes "3". A False result returns
                    ' False and a True result returns True.
                    Dim blnOpened As Boolean = H_Bio.OpenCom(CStr(intCommPort), lngDeviceCode, intbaudRate)
                    If blnOpened = False Then
                        Return False
                    ElseIf blnOpened = blnConceted Then
                        Return True
                    End If
            End Select

        Catch ex As Exception
            ' Any exception, including one from the address conversion or the marshalling, is
            ' reported as False.
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Same as the other overload, with two differences: a zero password is substituted, and
    ''' strProduct selects the open mode for network connections.
    ''' </summary>
    Function Connect_HSeries(ByVal lngDeviceCode As Long, ByVal strIpAddress As String, ByVal strCommunicationType As String, ByVal intPortNum As Integer, ByVal intPassword As UInteger, ByVal intCommPort As Integer, ByVal intbaudRate As Integer, ByVal strBrandNm As String, ByVal strProduct As String) As Boolean
        Try
            Dim blnConceted As Boolean = True
            Dim intRetVal As Integer = 1

            ' A password of 0 is replaced with &HFFFFFFFF, which is 4294967295, before any open
            ' call. Non-zero passwords pass through unchanged.
            If intPassword = 0 Then intPassword = &HFFFFFFFFUI
            Select Case strCommunicationType.ToUpper
                Case "USB"
                    Dim sDeviceName As String
                    sDeviceName = "Finger Module USB Device"

                    intRetVal = H_Bio.CmdOpenDeviceByUsb(sDeviceName, lngDeviceCode, intPassword, 0) 'Communication Password Value
                    Select Case intRetVal
                        Case 0
                            Return True
                        Case 1
                            Return False
                    End Select


                Case "NETWORK"
                    Dim DevInfoSize As Integer
                    Dim addressPtr As IntPtr
                    Dim intVal As Integer
                    Dim AddressStr As String

                    DevInfoSize = Marshal.SizeOf(H_Bio.devInfoArray)
                    Try
                        H_Bio.devInfoArray.IsTCP = 1        'Set the communication mode. 1 - TCP/IP; 0 - serial port
                        H_Bio.devInfoArray.port = intPortNum 'Set the TCP port
                        H_Bio.devInfoArray.IpAddr = New Byte(3) {}
                        intVal = H_Bio.pubIPAddrToByteArray(strIpAddress, H_Bio.devInfoArray.IpAddr)
                        AddressStr = strIpAddress
                        addressPtr = Marshal.AllocHGlobal(Marshal.SizeOf(H_Bio.devInfoArray))
                        Marshal.StructureToPtr(H_Bio.devInfoArray, addressPtr, False)
                        ' The match is exact and case-sensitive. Only "S-B10CB" opens with mode 3;
                        ' every other product opens with mode 2.
                        If strProduct = "S-B10CB" Then
                            intRetVal = H_Bio.CmdOpenDevice(3, addressPtr, lngDeviceCode, intPassword, 0) 'Open the device to begin operating with it.
                        Else
                            intRetVal = H_Bio.CmdOpenDevice(2, addressPtr, lngDeviceCode, intPassword, 0) 'Open the device to begin operating with it.
                        End If
                        If 0 = intRetVal Then

                            intRetVal = H_Bio.CmdTestConn2Device()
                            If intRetVal = 0 Then
                                Return True
                            Else
                                Return False
                            End If
                        Else
                            Return False
                        End If
                    Finally
                        Marshal.FreeHGlobal(addressPtr)
                    End Try

                Case "COMM PORT"
                    Dim blnOpened As Boolean = H_Bio.OpenCom(CStr(intCommPort), lngDeviceCode, intbaudRate)
                    If blnOpened = False Then
                        Return False
                    ElseIf blnOpened = blnConceted Then
                        Return True
                    End If
            End Select


        Catch ex As Exception
            ' Any exception during the connect is reported as False.
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Connects, sends the PC's current date and time to the device, then closes the connection. It
    ''' returns True only when the connection opened and CmdSetDeviceTime returned 0.
    ''' </summary>
    Function SetTime_Hseries(lngDeviceCode As Long, strIpAddress As String, strCommunicationType As String, intPortNum As Integer, intPassword As UInteger, intCommPort As Integer, intbaudRate As Integer, strBrandNm As String) As Boolean
        Dim intSec As Byte
        Dim intMin As Byte
        Dim intHour As Byte
        Dim intMonth As Byte
        Dim intDay As Byte
        ' Now is captured before connecting, so the device receives the time at call entry, not
        ' the time after the connection delay.
        Dim CurDate As Date = Now
        Application.DoEvents()
        Dim intRetStatus As Integer
        ' Uses the overload without strProduct, so a zero password is passed as 0 and network
        ' devices always open with mode 2.
        If Connect_HSeries(lngDeviceCode, strIpAddress, strCommunicationType, intPortNum, intPassword, intCommPort, intbaudRate, strBrandNm) = True Then

            Dim intwDay As Byte
            Dim intwYear As Integer
            With CurDate
                intwYear = .Year
                intMonth = .Month
                intDay = .Day

                intHour = .Hour
                intMin = .Minute
                intSec = .Second

                ' The DayOfWeek value becomes a byte from 0 for Sunday to 6 for Saturday.
                intwDay = .DayOfWeek
                intRetStatus = H_Bio.CmdSetDeviceTime(intwYear, intMonth, intDay, intwDay, intHour, intMin, intSec)


            End With
            ' CloseCom runs after setting the time, whichever communication type was used to
            ' connect.
            H_Bio.CloseCom()
            ' The return value reflects both the connection and the CmdSetDeviceTime result.
            intRetStatus = If(intRetStatus = 0, -1, 0)
        Else
            ' A failed connection leaves 0, so the function returns False without calling the
            ' device.
            intRetStatus = 0
        End If
        Application.DoEvents()
        ' For example, a device result of 0 becomes -1 and returns True, while a device result of
        ' 5 becomes 0 and returns False.
        Return (intRetStatus <> 0)
    End Function
End Module
