' Copies user enrollment records between terminals driven through SBXPC calls and a DataTable, in
' both directions. The backup functions call EnableDevice with 0, then ReadAllUserID, then walk
' the records with GetAllUserID and fetch each one with GetEnrollData1. GetEnrollData1 fills a
' pinned Integer array whose address is passed as a plain number. Each Integer is packed into five
' bytes: a sign flag (1 for non-negative, 0 for negative) followed by four big-endian bytes of the
' magnitude. A row is appended only when no row with the same key exists. The restore function
' unpacks those bytes into the same pinned layout, sends each row with SetEnrollData1 and collects
' the rows the terminal rejects.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared 'Use for Export Option
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports System.IO.Ports
Imports System.ServiceProcess
Imports Microsoft.VisualBasic.PowerPacks
Imports BCLWeldaRo
Imports System.Management
Imports System.Security.Cryptography
Imports BIOSTAR_Net

Imports CustomComboBox
Imports System.Reflection
Imports Excel = Microsoft.Office.Interop.Excel
Imports CrystalDecisions.CrystalReports.Engine.Table
Imports System.Drawing
Imports System.Runtime.CompilerServices
Imports BEMMSDK

Imports ClsFkInformation
Imports System.Math
Imports System.Web


Imports System.Data.Common
Imports System.Management.Instrumentation
Imports System.Net.Sockets



Imports System.Linq.Expressions

Partial Module ModDev


#Region "Enroll data backup & restore in SB6CB Fingures"

    ''' <summary>
    ''' Reads every enrollment record with a finger number below 50 from the terminal behind the
    ''' AxSBXPC control and appends the new ones to dbEnrollTble, which is also what it returns on
    ''' every path, including errors. Finger 17 records carry 6917 Integers, numbers 10, 11 and 15
    ''' carry only a password, and any other number carries 354 Integers. In cloud mode Device_Id is
    ''' set to strCloudId instead of the terminal's own number.
    ''' </summary>
    Public Function Backup_Employee_SB6CB_Series(ByVal AxSBXPC As AxSBXPCLib.AxSBXPC, ByVal dbEnrollTble As DataTable, ByVal intDevId As Integer, Optional ByVal strCloudId As String = "", Optional ByVal blnCloud As Boolean = False, Optional ByVal strDbType As String = "SQL") As DataTable
      Dim gch2 As System.Runtime.InteropServices.GCHandle
      Try
        Dim id, dev, FingerNo, priv, Enrolled, Password, intTemp As Integer
        ' Sized for the largest record: finger 17 uses 6917 Integers and 6917 × 5 = 34585 packed
        ' bytes, so both buffers keep one spare slot; other records use only the first 354
        ' entries.
        Dim pi() As Integer = New Integer(6918 - 1) {}
        Dim lfpdata() As Byte = New Byte(34586 - 1) {}
        Dim errstr As String = ""
        Dim dbRow As DataRow
        ' GetEnrollData1 receives only a numeric address, so the array must stay pinned for the
        ' whole loop, or the garbage collector could move it while the native side writes into it.
        gch2 = System.Runtime.InteropServices.GCHandle.Alloc(pi, System.Runtime.InteropServices.GCHandleType.Pinned)
        Dim pin As System.IntPtr
        pin = gch2.AddrOfPinnedObject
        Dim i As Integer

        Dim lon As Integer
        lon = intDevId
        System.Windows.Forms.Application.DoEvents()

        ' Returning here skips every device call after it, and the Finally block still releases
        ' the pinned handle.
        If (AxSBXPC.EnableDevice(lon, 0) = False) Then
          Return dbEnrollTble
        End If

        ' ReadAllUserID must succeed before GetAllUserID is walked; on failure the error is
        ' fetched, the terminal is re-enabled with -1 and disconnected, and the table comes back
        ' unchanged.
        If AxSBXPC.ReadAllUserID(lon) <> -1 Then
          AxSBXPC.GetLastError(intTemp)
          AxSBXPC.EnableDevice(lon, -1)
          AxSBXPC.Disconnect()
          Return dbEnrollTble
        Else
          Dim ds As New System.Data.DataSet
          Dim Str_Emp As String
          ' The employee list is loaded once and reused to name every new row; the BCLDevice is
          ' disposed right after.
          Using TmpDev As New BCLDevice(G_ConString, 0, strDbType)
            ds = TmpDev.GetDeviceEmployee(strDbType)
          End Using

          System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
          Dim fgtmp As Boolean = False
          Dim stcr As Boolean = True
          ' Each successful call yields the next record's enroll number, device number, finger
          ' number and privilege; the loop ends as soon as the call returns anything other than
          ' -1.
          While AxSBXPC.GetAllUserID(lon, id, dev, FingerNo, priv, Enrolled) = -1
            fgtmp = True
            ' Records numbered 50 or more are skipped without reading their data.
            If (FingerNo < 50) Then
              ' A return of -1 means success; anything else skips this record.
              If AxSBXPC.GetEnrollData1(lon, id, FingerNo, priv, pin.ToInt64(), Password) <> -1 Then
                fgtmp = False
                errstr = "GetEnrollData"
                AxSBXPC.GetLastError(intTemp)
                GoTo likha
              End If

              ' A record is new only if no row has the same Enroll_No, Device_Id and Finger_No, so
              ' backing up unchanged terminal data twice into one table adds nothing the second
              ' time. Device_Id is compared with strCloudId or the device number, matching what
              ' the new row would store.
              For Each dbRow In dbEnrollTble.Rows
                If (blnCloud = True) Then
                  If dbRow("Enroll_No") = id And dbRow("Device_Id") = strCloudId And dbRow("Finger_No") = FingerNo Then GoTo likha
                Else
                  If dbRow("Enroll_No") = id And dbRow("Device_Id") = dev And dbRow("Finger_No") = FingerNo Then
                    Str_Emp = dbRow("Enroll_No").ToString
                    GoTo likha
                  End If
                End If
              Next

              ' The filter is rebuilt for each record: enroll number 1024 gives CardNo='1024'. The
              ' first matching row supplies the name; with no match, NA is stored.
              ds.Tables(0).DefaultView.RowFilter = "CardNo='" & id & "'"
              If ds.Tables(0).DefaultView.ToTable.Rows.Count > 0 Then
                Str_Emp = ds.Tables(0).DefaultView.ToTable.Rows(0)("Employee Name").ToString
              Else
                Str_Emp = "NA"
              End If

              dbRow = dbEnrollTble.NewRow()
              If (blnCloud = True) Then
                dbRow("Device_Id") = strCloudId
              Else
                dbRow("Device_Id") = dev
              End If
              dbRow("Enroll_No") = id
              ' If Emp_Name rejects the value, the row is still added, just without a name.
              Try
                dbRow("Emp_Name") = Str_Emp
              Catch ex As Exception
              End Try

              dbRow("Finger_No") = FingerNo
              dbRow("Privilige") = priv
              ' Password-only records leave FP_Data and Backup_Date unset.
              If FingerNo = 10 Then
                dbRow("Password") = Password
              ElseIf FingerNo = 15 Then
                dbRow("Password") = Password
              ElseIf FingerNo = 11 Then
                dbRow("Password") = Password
              ElseIf FingerNo = 17 Then
                dbRow("Password") = 0
                ' Worked example: -300 gives sign 0 and magnitude 300, so its five bytes are 0, 0,
                ' 0, 1, 44 (300 = 1 × 256 + 44). 300 itself gives 1, 0, 0, 1, 44. The restore
                ' function reverses exactly this layout.
                For i = 0 To 6916
                  lfpdata(i * 5) = 1
                  ' Math.Abs overwrites pi in place; the next GetEnrollData1 call refills the
                  ' array.
                  If (pi(i) < 0) Then
                    lfpdata(i * 5) = 0
                    pi(i) = Math.Abs(pi(i))
                  End If
                  ' The divisions produce Doubles, and assigning a Double to a Byte rounds, so
                  ' Math.Truncate keeps only the whole part: 200 / 256 = 0.78 must give 0, not 1.
                  lfpdata(i * 5 + 1) = Math.Truncate(pi(i) / 256 / 256 / 256)
                  lfpdata(i * 5 + 2) = Math.Truncate(pi(i) / 256 / 256 Mod 256)
                  lfpdata(i * 5 + 3) = Math.Truncate(pi(i) / 256 Mod 256)
                  ' The magnitude is non-negative here, so Mod 256 yields 0 to 255 and fits a
                  ' Byte.
                  lfpdata(i * 5 + 4) = pi(i) Mod 256
                Next
                ' Copying exactly 34585 bytes stores the packed template without the spare byte of
                ' lfpdata.
                Dim lfpdata2(34584) As Byte
                For i = 0 To 34584 'Data Length computation
                  lfpdata2(i) = lfpdata(i)
                Next
                dbRow("FP_Data") = lfpdata2
                ' Stores the date only, with the time at midnight.
                dbRow("Backup_Date") = New DateTime(DateTime.Today.Year, DateTime.Today.Month, DateTime.Today.Day)


              Else
                dbRow("Password") = 0
                ' Same packing for the 354-Integer record, giving 354 × 5 = 1770 bytes.
                For i = 0 To 353
                  lfpdata(i * 5) = 1
                  If (pi(i) < 0) Then
                    lfpdata(i * 5) = 0
                    pi(i) = Math.Abs(pi(i))
                  End If
                  lfpdata(i * 5 + 1) = Math.Truncate(pi(i) / 256 / 256 / 256)
                  lfpdata(i * 5 + 2) = Math.Truncate(pi(i) / 256 / 256 Mod 256)
                  lfpdata(i * 5 + 3) = Math.Truncate(pi(i) / 256 Mod 256)
                  lfpdata(i * 5 + 4) = pi(i) Mod 256
                Next
                Dim lfpdata2(1769) As Byte
                For i = 0 To 1769 'Data Length computation
                  lfpdata2(i) = lfpdata(i)
                Next
                dbRow("FP_Data") = lfpdata2
                dbRow("Backup_Date") = New DateTime(DateTime.Today.Year, DateTime.Today.Month, DateTime.Today.Day)

              End If
              dbEnrollTble.Rows.Add(dbRow)
              ' AcceptChanges leaves each added row in the Unchanged state, so a caller relying on
              ' RowState will not see these rows as added.
              dbEnrollTble.AcceptChanges()
' Skipped records (a failed read or a duplicate) jump here; DoEvents keeps the window responsive
' during long reads.
likha:
              System.Windows.Forms.Application.DoEvents()
            End If
          End While

          ' Freed here on the normal path; the IsAllocated check in Finally prevents a second
          ' Free.
          gch2.Free()
          fgtmp = False
          System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
          System.Windows.Forms.Application.DoEvents()

          ' Re-enables the terminal with -1 and closes the connection before returning the filled
          ' table.
          AxSBXPC.EnableDevice(lon, -1)
          AxSBXPC.Disconnect()
          Return dbEnrollTble
        End If
      Catch ex As Exception
        ' Cleanup has its own Try so a failing device call cannot hide the original error. The
        ' error is shown, and the rows collected so far are returned.
        Try
          AxSBXPC.EnableDevice(intDevId, -1)
          AxSBXPC.Disconnect()
        Catch
        End Try
        ShowErrorMessage(ex)
        Return dbEnrollTble
      Finally
        If gch2.IsAllocated Then gch2.Free()
      End Try
    End Function
    ''' <summary>
    ''' Same backup as Backup_Employee_SB6CB_Series, but through the SBXPCDLL module. The terminal
    ''' number comes from intDeviceCode when strCloudId is non-empty and from intDevId otherwise,
    ''' the terminal is re-enabled with 255, and Integer.MinValue is packed without Math.Abs.
    ''' </summary>
    Public Function Backup_Employee_SB6CB_Series_NotUsed(ByVal dbEnrollTble As DataTable, ByVal intDevId As Integer, Optional ByVal strCloudId As String = "", Optional ByVal blnCloud As Boolean = False, Optional ByVal strDbType As String = "SQL") As DataTable
      Dim gch2 As System.Runtime.InteropServices.GCHandle
      Dim lon As Integer
      Try
        Dim id, dev, FingerNo, priv, Enrolled, Password, intTemp As Integer
        Dim pi() As Integer = New Integer(6918 - 1) {}
        Dim lfpdata() As Byte = New Byte(34586 - 1) {}
        Dim errstr As String = ""
        Dim dbRow As DataRow
        gch2 = System.Runtime.InteropServices.GCHandle.Alloc(pi, System.Runtime.InteropServices.GCHandleType.Pinned)
        Dim pin As System.IntPtr
        pin = gch2.AddrOfPinnedObject
        Dim i As Integer

        ' EnableDevice is called here and again below, and only the second result decides whether
        ' to continue; Integer.Parse turns intDevId into text and back, giving the same number.
        If strCloudId.Length > 0 Then
          SBXPCDLL.EnableDevice(intDeviceCode, 0)
          lon = intDeviceCode
        Else
          SBXPCDLL.EnableDevice(Integer.Parse(intDevId), 0)
          lon = Integer.Parse(intDevId)
        End If

        If (SBXPCDLL.EnableDevice(lon, 0) = False) Then
          Return dbEnrollTble
        End If

        If SBXPCDLL.ReadAllUserID(lon) <> -1 Then
          SBXPCDLL.GetLastError(intTemp, 0)
          ' This module re-enables with 255 and needs the terminal number to disconnect.
          SBXPCDLL.EnableDevice(lon, 255)
          SBXPCDLL.Disconnect(lon)
          Return dbEnrollTble
        Else
          Dim ds As New System.Data.DataSet
          Dim Str_Emp As String
          Using TmpDev As New BCLDevice(G_ConString, 0, strDbType)
            ds = TmpDev.GetDeviceEmployee(strDbType)
          End Using

          System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
          Dim fgtmp As Boolean = False
          Dim stcr As Boolean = True
          While SBXPCDLL.GetAllUserID(lon, id, dev, FingerNo, priv, Enrolled) = -1
            fgtmp = True
            If (FingerNo < 50) Then
              If SBXPCDLL.GetEnrollData1(lon, id, FingerNo, priv, pin.ToInt64(), Password) <> -1 Then
                fgtmp = False
                errstr = "GetEnrollData"
                SBXPCDLL.GetLastError(intTemp, 0)
                GoTo likha
              End If

              For Each dbRow In dbEnrollTble.Rows
                If (blnCloud = True) Then
                  If dbRow("Enroll_No") = id And dbRow("Device_Id") = strCloudId And dbRow("Finger_No") = FingerNo Then GoTo likha
                Else
                  If dbRow("Enroll_No") = id And dbRow("Device_Id") = dev And dbRow("Finger_No") = FingerNo Then
                    Str_Emp = dbRow("Enroll_No").ToString
                    GoTo likha
                  End If
                End If
              Next

              ds.Tables(0).DefaultView.RowFilter = "CardNo='" & id & "'"
              If ds.Tables(0).DefaultView.ToTable.Rows.Count > 0 Then
                Str_Emp = ds.Tables(0).DefaultView.ToTable.Rows(0)("Employee Name").ToString
              Else
                Str_Emp = "NA"
              End If

              dbRow = dbEnrollTble.NewRow()
              If (blnCloud = True) Then
                dbRow("Device_Id") = strCloudId
              Else
                dbRow("Device_Id") = dev
              End If
              dbRow("Enroll_No") = id
              Try
                dbRow("Emp_Name") = Str_Emp
              Catch ex As Exception
              End Try

              dbRow("Finger_No") = FingerNo
              dbRow("Privilige") = priv
              If FingerNo = 10 Then
                dbRow("Password") = Password
              ElseIf FingerNo = 15 Then
                dbRow("Password") = Password
              ElseIf FingerNo = 11 Then
                dbRow("Password") = Password
              ElseIf FingerNo = 17 Then
                dbRow("Password") = 0
                For i = 0 To 6916
                  lfpdata(i * 5) = 1
                  ' Integer.MinValue has no positive Integer counterpart, so Math.Abs would throw
                  ' OverflowException. It is stored as sign 0 with magnitude 0 instead, which the
                  ' restore reads back as 0.
                  If (pi(i) = &H80000000) Then
                    lfpdata(i * 5) = 0
                    pi(i) = 0
                  ElseIf (pi(i) < 0) Then
                    lfpdata(i * 5) = 0
                    pi(i) = Math.Abs(pi(i))
                  End If
                  lfpdata(i * 5 + 1) = Math.Truncate(pi(i) / 256 / 256 / 256)
                  lfpdata(i * 5 + 2) = Math.Truncate(pi(i) / 256 / 256 Mod 256)
                  lfpdata(i * 5 + 3) = Math.Truncate(pi(i) / 256 Mod 256)
                  lfpdata(i * 5 + 4) = pi(i) Mod 256
                Next
                Dim lfpdata2(34584) As Byte
                For i = 0 To 34584 'Data Length computation
                  lfpdata2(i) = lfpdata(i)
                Next
                dbRow("FP_Data") = lfpdata2
                dbRow("Backup_Date") = New DateTime(DateTime.Today.Year, DateTime.Today.Month, DateTime.Today.Day)


              Else
                dbRow("Password") = 0
                For i = 0 To 353
                  lfpdata(i * 5) = 1
                  If (pi(i) = &H80000000) Then
                    lfpdata(i * 5) = 0
                    pi(i) = 0
                  ElseIf (pi(i) < 0) Then
                    lfpdata(i * 5) = 0
                    pi(i) = Math.Abs(pi(i))
                  End If
                  lfpdata(i * 5 + 1) = Math.Truncate(pi(i) / 256 / 256 / 256)
                  lfpdata(i * 5 + 2) = Math.Truncate(pi(i) / 256 / 256 Mod 256)
                  lfpdata(i * 5 + 3) = Math.Truncate(pi(i) / 256 Mod 256)
                  lfpdata(i * 5 + 4) = pi(i) Mod 256
                Next
                Dim lfpdata2(1769) As Byte
                For i = 0 To 1769 'Data Length computation
                  lfpdata2(i) = lfpdata(i)
                Next
                dbRow("FP_Data") = lfpdata2
                dbRow("Backup_Date") = New DateTime(DateTime.Today.Year, DateTime.Today.Month, DateTime.Today.Day)

              End If
              dbEnrollTble.Rows.Add(dbRow)
              dbEnrollTble.AcceptChanges()
            End If
' Here the label sits outside the finger check, so skipped records go straight to the next
' GetAllUserID call, with no DoEvents between records.
likha:
          End While

          gch2.Free()
          fgtmp = False
          System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
          System.Windows.Forms.Application.DoEvents()

          SBXPCDLL.EnableDevice(lon, 255)
          SBXPCDLL.Disconnect(lon)
          Return dbEnrollTble
        End If
      Catch ex As Exception
        Try
          SBXPCDLL.EnableDevice(lon, 255)
          SBXPCDLL.Disconnect(lon)
        Catch
        End Try
        ShowErrorMessage(ex)
        Return dbEnrollTble
      Finally
        If gch2.IsAllocated Then gch2.Free()
      End Try
    End Function
    ''' <summary>
    ''' Face-and-finger variant of the AxSBXPC backup. Only finger numbers 10 and 11 are
    ''' password-only, and every other number below 50, including 15 and 17, is packed as 354
    ''' Integers into 1770 bytes. Emp_Name is assigned without a guard. Cloud handling, duplicate
    ''' checks and cleanup follow Backup_Employee_SB6CB_Series.
    ''' </summary>
    Public Function Backup_Employee_FaceFinger(ByVal AxSBXPC As AxSBXPCLib.AxSBXPC, ByVal dbEnrollTble As DataTable, ByVal intDevId As Integer, Optional ByVal strCloudId As String = "", Optional ByVal blnCloud As Boolean = False, Optional ByVal strDbType As String = "SQL") As DataTable
      Dim gch2 As System.Runtime.InteropServices.GCHandle
      Try
        Dim id, dev, FingerNo, priv, Enrolled, Password, intTemp As Integer
        ' Only entries 0 to 353 are packed; the last entry and the last byte of lfpdata never
        ' reach FP_Data.
        Dim pi() As Integer = New Integer(354) {} '1770 / 5 = 354
        Dim lfpdata() As Byte = New Byte(1770) {}
        Dim errstr As String = ""
        Dim dbRow As DataRow
        gch2 = System.Runtime.InteropServices.GCHandle.Alloc(pi, System.Runtime.InteropServices.GCHandleType.Pinned)
        Dim pin As System.IntPtr
        pin = gch2.AddrOfPinnedObject
        Dim i As Integer

        Dim lon As Integer
        lon = intDevId
        System.Windows.Forms.Application.DoEvents()

        If (AxSBXPC.EnableDevice(lon, 0) = False) Then
          Return dbEnrollTble
        End If

        If AxSBXPC.ReadAllUserID(lon) <> -1 Then
          AxSBXPC.GetLastError(intTemp)
          AxSBXPC.EnableDevice(lon, -1)
          AxSBXPC.Disconnect()
          Return dbEnrollTble
        Else
          Dim ds As New System.Data.DataSet
          Dim Str_Emp As String
          Using TmpDev As New BCLDevice(G_ConString, 0, strDbType)
            ds = TmpDev.GetDeviceEmployee(strDbType)
          End Using

          System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
          Dim fgtmp As Boolean = False
          Dim stcr As Boolean = True
          While AxSBXPC.GetAllUserID(lon, id, dev, FingerNo, priv, Enrolled) = -1
            fgtmp = True
            If (FingerNo < 50) Then
              If AxSBXPC.GetEnrollData1(lon, id, FingerNo, priv, pin.ToInt64(), Password) <> -1 Then
                fgtmp = False
                errstr = "GetEnrollData"
                AxSBXPC.GetLastError(intTemp)
                GoTo likha
              End If

              For Each dbRow In dbEnrollTble.Rows
                If (blnCloud = True) Then
                  If dbRow("Enroll_No") = id And dbRow("Device_Id") = strCloudId And dbRow("Finger_No") = FingerNo Then GoTo likha
                Else
                  If dbRow("Enroll_No") = id And dbRow("Device_Id") = dev And dbRow("Finger_No") = FingerNo Then
                    Str_Emp = dbRow("Enroll_No").ToString
                    GoTo likha
                  End If
                End If
              Next

              ds.Tables(0).DefaultView.RowFilter = "CardNo='" & id & "'"
              If ds.Tables(0).DefaultView.ToTable.Rows.Count > 0 Then
                Str_Emp = ds.Tables(0).DefaultView.ToTable.Rows(0)("Employee Name").ToString
              Else
                Str_Emp = "NA"
              End If

              dbRow = dbEnrollTble.NewRow()
              If (blnCloud = True) Then
                dbRow("Device_Id") = strCloudId
              Else
                dbRow("Device_Id") = dev
              End If
              dbRow("Enroll_No") = id
              ' A rejected name raises to the outer Catch, which ends the whole backup and returns
              ' only the rows added so far.
              dbRow("Emp_Name") = Str_Emp
              dbRow("Finger_No") = FingerNo
              dbRow("Privilige") = priv
              ' Here 15 and 17 fall through to the template branch, so a finger 17 record keeps
              ' only its first 354 Integers.
              If FingerNo = 10 Then
                dbRow("Password") = Password
              ElseIf FingerNo = 11 Then
                dbRow("Password") = Password
              Else
                dbRow("Password") = 0
                For i = 0 To 353
                  lfpdata(i * 5) = 1
                  If (pi(i) < 0) Then
                    lfpdata(i * 5) = 0
                    pi(i) = Math.Abs(pi(i))
                  End If
                  lfpdata(i * 5 + 1) = Math.Truncate(pi(i) / 256 / 256 / 256)
                  lfpdata(i * 5 + 2) = Math.Truncate(pi(i) / 256 / 256 Mod 256)
                  lfpdata(i * 5 + 3) = Math.Truncate(pi(i) / 256 Mod 256)
                  lfpdata(i * 5 + 4) = pi(i) Mod 256
                Next
                Dim lfpdata2(1769) As Byte
                For i = 0 To 1769 'Data Length computation
                  lfpdata2(i) = lfpdata(i)
                Next
                dbRow("FP_Data") = lfpdata2
                dbRow("Backup_Date") = New DateTime(DateTime.Today.Year, DateTime.Today.Month, DateTime.Today.Day)

              End If
              dbEnrollTble.Rows.Add(dbRow)
              dbEnrollTble.AcceptChanges()
likha:
              System.Windows.Forms.Application.DoEvents()
            End If
          End While

          gch2.Free()
          fgtmp = False
          System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
          System.Windows.Forms.Application.DoEvents()

          AxSBXPC.EnableDevice(lon, -1)
          AxSBXPC.Disconnect()
          Return dbEnrollTble
        End If
      Catch ex As Exception
        Try
          AxSBXPC.EnableDevice(intDevId, -1)
          AxSBXPC.Disconnect()
        Catch
        End Try
        ShowErrorMessage(ex)
        Return dbEnrollTble
      Finally
        If gch2.IsAllocated Then gch2.Free()
      End Try
    End Function

    ''' <summary>
    ''' This writes each saved row back to the terminal through SBXPCDLL. It returns Dt_Emp_Failed
    ''' with a copy of every row that SetEnrollData1 rejected or that cannot be sent. It returns
    ''' Nothing when the terminal cannot be disabled or an exception is raised outside the rows.
    ''' </summary>
    Public Function Restore_Employee_temperature_SB6CB(ByVal intDevId As Integer, ByVal dbEnrollTble As DataTable, Dt_Emp_Failed As DataTable, Optional ByVal blnCloud As Boolean = False) As DataTable
      Dim gch2 As System.Runtime.InteropServices.GCHandle
      Try
        ' Same sizes as the backup, so one pinned array can carry either a 6917-Integer or a
        ' 354-Integer record.
        Dim pi() As Integer = New Integer(6918 - 1) {}
        Dim lfpdata() As Byte = New Byte(34586 - 1) {}
        Dim dbRow As DataRow
        gch2 = System.Runtime.InteropServices.GCHandle.Alloc(pi, System.Runtime.InteropServices.GCHandleType.Pinned)
        Dim pin As System.IntPtr
        pin = gch2.AddrOfPinnedObject
        Dim i As Integer

        Dim lon As Integer
        lon = intDevId

        System.Windows.Forms.Application.DoEvents()

        ' The Finally block still frees the pinned handle on this early exit.
        If (SBXPCDLL.EnableDevice(lon, 0) = False) Then
          Exit Function
        End If

        Dim fgtmp As Boolean = False
        Dim stcr As Boolean = True
        Dim pass As Integer
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Dim k As Integer
        k = 0
        ' An empty table jumps straight to re-enabling the terminal and returns Dt_Emp_Failed
        ' unchanged.
        If dbEnrollTble.Rows.Count = 0 Then GoTo Close_Device

        For Each dbRow In dbEnrollTble.Rows
          Dim fp_Lon As Integer
          Dim FinGer As Integer
          Dim FpData() As Byte
          fp_Lon = dbRow("Enroll_No")
          FinGer = dbRow("Finger_No")
          Dim Privilige As Integer
          Privilige = dbRow("Privilige")
          ' Appending an empty string turns a DBNull password into empty text, which Val reads as
          ' 0; "1234" gives 1234.
          pass = Val(dbRow("Password") & "")
          k = k + 1
          Dim intRet As Integer
          ' A row that throws, such as one whose FP_Data is null or too short, is listed as failed
          ' and the rows after it are still sent.
          Try
          ' Inverse of the backup packing: bytes 0, 0, 0, 1, 44 rebuild ((0 × 256 + 0) × 256 + 1)
          ' × 256 + 44 = 300, and sign byte 0 makes it -300. FP_Data must hold at least 34585
          ' bytes, or the indexing throws.
          If (FinGer = 17) Then
            FpData = CType(dbRow("FP_Data"), System.Byte())
            For i = 0 To 6916
              ' Bytes written by the backup start with at most 127 because they came from a
              ' non-negative Integer. A larger first byte would overflow Integer, and the row
              ' Catch would report that row as failed.
              pi(i) = FpData(i * 5 + 1)
              pi(i) = pi(i) * 256 + FpData(i * 5 + 2)
              pi(i) = pi(i) * 256 + FpData(i * 5 + 3)
              pi(i) = pi(i) * 256 + FpData(i * 5 + 4)
              If (FpData(i * 5) = 0) Then
                pi(i) = -pi(i)
              End If
            Next
          ElseIf (FinGer < 10) OrElse (FinGer > 11 AndAlso FinGer <> 15 AndAlso FinGer < 50) Then
            FpData = CType(dbRow("FP_Data"), System.Byte())
            For i = 0 To 353
              pi(i) = FpData(i * 5 + 1)
              pi(i) = pi(i) * 256 + FpData(i * 5 + 2)
              pi(i) = pi(i) * 256 + FpData(i * 5 + 3)
              pi(i) = pi(i) * 256 + FpData(i * 5 + 4)
              If (FpData(i * 5) = 0) Then
                pi(i) = -pi(i)
              End If
            Next
          End If
          ' The same array is released and pinned again for each row, and pin is refreshed so the
          ' address passed below is the current one.
          If gch2.IsAllocated Then gch2.Free()
          gch2 = System.Runtime.InteropServices.GCHandle.Alloc(pi, System.Runtime.InteropServices.GCHandleType.Pinned)
          pin = gch2.AddrOfPinnedObject
          intRet = SBXPCDLL.SetEnrollData1(lon, fp_Lon, FinGer, Privilige, pin.ToInt64(), pass)
          Catch exRow As Exception
            intRet = 0
          End Try
          ' The failed copy is made through ItemArray, so Dt_Emp_Failed must accept dbEnrollTble's
          ' values position by position. If it cannot, the exception reaches the outer Catch and
          ' ends the restore.
          If intRet <> -1 Then
            fgtmp = False
            Dim errstr As String = "SetEnrollData"

            'Failed Employee
            Dim dr As DataRow
            Dim myRows As Object

            myRows = dbRow.ItemArray
            dr = Dt_Emp_Failed.NewRow
            dr.ItemArray = myRows
            Dt_Emp_Failed.Rows.Add(dr)
            Dt_Emp_Failed.AcceptChanges()
            'Failed Employee

          End If

          System.Windows.Forms.Application.DoEvents()
        Next
Close_Device:
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        stcr = False
        System.Windows.Forms.Application.DoEvents()

        ' The terminal is only re-enabled here, with no Disconnect, and the collected failures are
        ' returned.
        SBXPCDLL.EnableDevice(lon, 255)
        Return Dt_Emp_Failed
      Catch ex As Exception
        ' Cleanup has its own Try; after the error is shown, the function ends without a Return.
        Try
          SBXPCDLL.EnableDevice(intDevId, 255)
        Catch
        End Try
        ShowErrorMessage(ex)
      Finally
        If gch2.IsAllocated Then gch2.Free()
      End Try
    End Function

#End Region

  End Module
