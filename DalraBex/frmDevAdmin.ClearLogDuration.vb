' Clears a device's attendance log through SBXPCDLL and records each clearing in the
' devlog_deleted table. The device is called with EnableDevice 0 before work and EnableDevice 255
' afterwards, on success and on failure. After a successful clear, Grid_DataTable rebuilds
' Dt_AttLog, and one row holding the cleared count is bulk-inserted. Other handlers reset the info
' labels or open frmEmpUpDown in SET_DURATION mode.
Imports Microsoft.Win32
Imports BCLWeldaRo.BCLWeldaRoComManager
Imports System.Data.OleDb
Imports ADODB
Imports System.Management
Partial Public Class frmDevAdmin
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True on success, and also when there was nothing to log. Returns False when the
    ''' device is unreachable, a device call fails, or an exception occurs.
    ''' </summary>
    Private Function ClearAttLog_temperature_sb6cb() As Boolean
        Dim intDevCode As Integer
        Try
            ' A non-empty strUniqueId selects intDeviceCode. Otherwise strDevCode is parsed, so a
            ' non-numeric code throws and goes to Catch.
            If strUniqueId.Length > 0 Then
                intDevCode = intDeviceCode
            Else
                intDevCode = Integer.Parse(strDevCode)
            End If
            lblMessage.Text = "Working..."

            Dim blnReturn As Boolean = SBXPCDLL.EnableDevice(intDevCode, 0)
            If Not blnReturn Then
                lblMessage.Text = gstrNoDevice
                Return False
            End If

            intAttCount = 0
            ' Fills intAttCount, which is reset first. That count later decides whether a deletion
            ' row is written.
            blnReturn = SBXPCDLL.GetDeviceStatus(intDevCode, 6, intAttCount)
            If blnReturn = True Then
                strDevSerial = ""
                SBXPCDLL.GetSerialNumber(intDevCode, strDevSerial)
                blnReturn = SBXPCDLL.EmptyGeneralLogData(intDevCode)
            End If
            If blnReturn = False Then
                Dim idwErrorCode As Integer
                SBXPCDLL.GetLastError(idwErrorCode, 0)
                lblMessage.Text = ErrorPrint(idwErrorCode)
                ' Re-enabling here picks the code by brand, not by strUniqueId as above.
                If strBrand.ToUpper = "CLOUD" Then
                    SBXPCDLL.EnableDevice(intDeviceCode, 255)
                Else
                    SBXPCDLL.EnableDevice(Integer.Parse(strDevCode), 255)
                End If
                Return False
            End If
            blnReturn = SBXPCDLL.EnableDevice(intDevCode, 255)
            lblMessage.Text = "Success!"

            ' With a count of 0, no row is written but True is still returned.
            If intAttCount > 0 Then
                ' Recreated on each call, so the bulk insert carries only this one row.
                Grid_DataTable()

                Dim dr As DataRow
                dr = Dt_AttLog.NewRow
                dr("dev_id") = intDevId
                dr("dev_code") = strDevCode
                dr("dev_sno") = strDevSerial
                dr("rec_count") = intAttCount
                dr("del_by") = intGlobalUserID
                ' del_time is set only for Access, so it stays null for other database types.
                If strDatatbaseType.ToUpper = "ACCESS" Then
                    dr("del_time") = Date.Now
                End If
                Dt_AttLog.Rows.Add(dr)
                Using ObjTmp As New BCLWeldaRo.BCLDevice(G_ConString, 0, strDatatbaseType)
                    ObjTmp.BulkRecordInsert(Dt_AttLog, "devlog_deleted", strDatatbaseType)
                End Using
            End If
            Return True
        Catch ex As Exception
            ShowErrorMessage(ex)
            ' If parsing failed, intDevCode is still 0 here.
            SBXPCDLL.EnableDevice(intDevCode, 255)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' sno is defined but never filled in by ClearAttLog_temperature_sb6cb.
    ''' </summary>
    Private Sub Grid_DataTable()
        Try
            Dt_AttLog = New DataTable

            Dt_AttLog.Columns.Add("sno", Type.GetType("System.Int32"))
            Dt_AttLog.Columns.Add("dev_id", Type.GetType("System.Int32"))
            Dt_AttLog.Columns.Add("dev_code", Type.GetType("System.String"))
            Dt_AttLog.Columns.Add("dev_sno", Type.GetType("System.String"))

            Dt_AttLog.Columns.Add("rec_count", Type.GetType("System.Int64"))
            Dt_AttLog.Columns.Add("del_by", Type.GetType("System.Int32"))
            Dt_AttLog.Columns.Add("del_time", Type.GetType("System.DateTime"))

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub

    Private Sub ClearDataLabels()
        lblDevId.Text = "-"
        lblDateSaprate.Text = "-"
        lblVerifyMod.Text = "-"
        lblMaxManager.Text = "-"
        lblUserCnt.Text = "-"
        lblFingerCnt.Text = "-"
        lblPswCnt.Text = "-"
        lblSlogCnt.Text = "-"
        lblTotRec.Text = "-"
        lblCardCnt.Text = "-"
        lblManagerCnt.Text = "-"
        txt_DevSno.Text = "-"
    End Sub

    Private Sub Btnsetduration_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btnsetduration.Click
        Try
            ' Controls stay disabled while the modal dialog is open and are re-enabled on both
            ' paths.
            EnableDisable(False)
            Using frmUp As New frmEmpUpDown(strDevCode, strCommunication, strIpAddress, intPortNum, CInt(intPassword), intCommPort, intbaudRate, strDevStatus, strBrand, strProduct, "SET_DURATION", strUniqueId, strDatatbaseType)
                frmUp.ShowDialog()
            End Using
            EnableDisable(True)
        Catch ex As Exception
            ShowErrorMessage(ex)
            EnableDisable(True)
        End Try
    End Sub

End Class
