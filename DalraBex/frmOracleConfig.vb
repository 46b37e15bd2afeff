''' <summary>
''' Connection of the Oracle HR database the punches are pushed to (frmERPMannual): server, user,
''' password, port, service name and table, kept encrypted in Oraclestart_up.ini in the
''' application folder.
''' </summary>
Public Class frmOracleConfig
    Const strIniFile As String = "Oraclestart_up.ini"

    Private Sub frmOracleConfig_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If IO.File.Exists(G_AplPath & "\" & strIniFile) Then
                Dim strSplitData() As String = ReadDecriptFile(G_AplPath & "\" & strIniFile).ToString.Split("^"c)
                Dim txtFields() As TextBox = {txt_Server, txt_User, txt_Password, txt_Port, txt_Service, txt_Table}
                For i As Integer = 0 To Math.Min(strSplitData.Length, txtFields.Length) - 1
                    txtFields(i).Text = strSplitData(i)
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save.Click
        Try
            For Each txt As TextBox In {txt_Server, txt_User, txt_Password, txt_Port, txt_Service, txt_Table}
                If txt.Text.Trim = "" Then
                    MessageBox.Show("Please fill in every field.", GetCaption(Caption.Require), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    txt.Focus()
                    Exit Sub
                End If
            Next
            SaveEncriptFile(G_AplPath & "\" & strIniFile, String.Join("^", {txt_Server.Text.Trim, txt_User.Text.Trim, txt_Password.Text, txt_Port.Text.Trim, txt_Service.Text.Trim, txt_Table.Text.Trim}))
            MessageBox.Show(ResultMessage(MessageBoxMessage.Save), GetCaption(Caption.Save), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btn_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Exit.Click
        Me.Close()
    End Sub
End Class
