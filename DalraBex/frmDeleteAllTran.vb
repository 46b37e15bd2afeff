Imports BCLWeldaRo
''' <summary>
''' Deletes the transactions of a period: the punches and the processed attendance of the days
''' from-to, after the user confirms.
''' </summary>
Public Class frmDeleteAllTran
    Dim strDatabaseType As String

    Private Sub frmDeleteAllTran_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If blnSqlServer Then
            strDatabaseType = "SQL"
        ElseIf blnAccess Then
            strDatabaseType = "ACCESS"
        Else
            strDatabaseType = "ORACLE"
        End If
        dtp_From.Value = New Date(Date.Today.Year, Date.Today.Month, 1)
        dtp_To.Value = Date.Today
    End Sub

    Private Sub btn_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Delete.Click
        Try
            If dtp_To.Value.Date < dtp_From.Value.Date Then
                MessageBox.Show("To date should not be before from date.", GetCaption(Caption.Require), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            If MessageBox.Show("Do you want to delete every punch and the processed attendance from " & dtp_From.Value.ToString("dd/MM/yyyy") & " to " & dtp_To.Value.ToString("dd/MM/yyyy") & "?", GetCaption(Caption.Delete), MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
            Using objMaster As New BCLCommonMaster(G_ConString, "DELETE_ALL_TRAN", strDatabaseType, intGlobalUserID)
                objMaster.DML_Punch("", dtp_From.Value.Date, dtp_To.Value.Date, strDatabaseType)
            End Using
            MessageBox.Show(ResultMessage(MessageBoxMessage.Delete), GetCaption(Caption.Delete), MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btn_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Exit.Click
        Me.Close()
    End Sub
End Class
