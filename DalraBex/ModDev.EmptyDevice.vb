' Clears enrollment data on two device families: FK_ calls that take an integer device value, and
' an H_Bio object. Each FK_ routine first disables the device with FK_EnableDevice(value, 0),
' continues only if that returns 1, and re-enables it with FK_EnableDevice(value, 1). Exceptions
' go to ShowErrorMessage, and the Boolean functions then return False.
Imports System.IO.Ports
Imports System.Data.OleDb
Imports Microsoft.Win32
Imports System.Drawing.Printing
Imports System.Math
Partial Module ModDev
    Public Function EmptyDevice_PelviVel(ByVal intDevStat As Integer) As Boolean
        Try
            Dim counts As Integer
            Application.DoEvents()
            ' If disabling does not return 1, the function returns False without re-enabling.
            counts = FK_EnableDevice(intDevStat, 0)
            If counts <> 1 Then
                Exit Function
            End If
            counts = FK_ClearKeeperData(intDevStat)
            ' Re-enabling runs whatever the clear returned, and its result is ignored.
            FK_EnableDevice(intDevStat, 1)
            Application.DoEvents()
            ' Only a count of 1 converts to True.
            EmptyDevice_PelviVel = (counts = 1)
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Function
    Public Function EmptyDevice_HSeries(ByVal intDevStat As Integer) As Boolean
        Try
            
            Dim intRet As Integer
            Dim strResult As String
            
            Application.DoEvents()
            ' Clears every user through H_Bio. intDevStat is not used, and 0 means success.
            intRet = H_Bio.CmdClearAllUser()
            If intRet = 0 Then
                strResult = "EmptyEnrollData OK!"
                Return True
            Else
                strResult = "EmptyEnrollData Failure!"
                Return False
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Function

    'Get the machine information
    Function DeviceInfo_Pelvivel(ByVal intDevId As Integer, ByVal intDevStat As Integer)
        Try
            
        Catch ex As Exception
            ShowErrorMessage(ex)
            
        End Try
    End Function
    Public Function DeleteFinger_PelviVel(ByVal intDevStat As Integer, ByVal dbEnrollTble As DataTable) As Boolean
        Try
            Dim i As Integer
            Dim intEnrollNo As Integer
            Dim intFingerNo As Integer
            Dim blnRet As Boolean
            'DELETE EMPLOYEE FINGER PRINT
            blnRet = (FK_EnableDevice(intDevStat, 0) = 1)
            If Not blnRet Then
                DeleteFinger_PelviVel = blnRet
                Exit Function
            End If
            Application.DoEvents()
            ' False is returned if any row's delete fails. An empty table returns True from the
            ' enable step.
            Try
                ' Each row must have Enroll_No and Finger_No values that convert to Integer. The
                ' delete call runs before the And, so every row is tried, and blnRet stays False
                ' after the first failure.
                For i = 0 To dbEnrollTble.Rows.Count - 1
                    intEnrollNo = dbEnrollTble.Rows(i).Item("Enroll_No")
                    intFingerNo = dbEnrollTble.Rows(i).Item("Finger_No")
                    blnRet = (FK_DeleteEnrollData(intDevStat, intEnrollNo, intFingerNo) = 1) And blnRet
                Next
            Finally
                ' Finally re-enables the device even if a row throws; the exception then reaches
                ' the outer Catch.
                FK_EnableDevice(intDevStat, 1)
            End Try
            Application.DoEvents()
            DeleteFinger_PelviVel = blnRet
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Function
    Public Function FuncGetProductData(ByVal anIndex As Long, ByRef astrItem As String) As Long
        Try
            Dim strItem As String = Space(256)
            ' The 256-space buffer receives the item for device value 1.
            FuncGetProductData = FK_GetProductData(1, CInt(anIndex), strItem)
            If FuncGetProductData <> 1 Then
                ' On failure, astrItem keeps its old value and the device's code is returned.
                Exit Function
            End If
            astrItem = Trim(strItem)
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Function
End Module
