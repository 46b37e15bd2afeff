' Sets the shared report fields (caller code 36, both dates set to the same fixed value,
' "RESTORE_PUNCH" as the second parameter), asks the user to confirm, and then opens the report
' viewer modally with those fields and the device code.
Partial Public Class frm_BackupRestorePunch
    Inherits System.Windows.Forms.Form

    Private Sub ViewEmployeeImageTransferReport()
        strDbType = "SQL"
        Parameter4 = ""
        Parameter5 = ""
        Parameter1 = ""
        Parameter3 = ""
        intCaller = 36
        dtpFrom = "1900-01-01"
        dtpTo = "1900-01-01"
        Parameter2 = "RESTORE_PUNCH"

        Dim strMessage As String = "Are You Sure To View Report Of Restore " _
                                  & "Records.....?"
        ' The viewer opens only on Yes, but the shared fields above keep their new values whatever
        ' the answer.
        If MessageBox.Show(strMessage, "Please Confirm", _
                           MessageBoxButtons.YesNo, _
                           MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

            strSubHeader = "Restore Punch Into Device"
            ' Using disposes the viewer once its modal dialog closes.
            Using rptView As New frmReportsViewer(intCaller, strDevCode.ToString(), _
                                                 dtpFrom, dtpTo, Parameter2, Parameter3, _
                                                 Parameter5, strDbType, "", "", "", Nothing, _
                                                 "", "SQL", "")
                rptView.ShowDialog()
            End Using
        End If
    End Sub

End Class
