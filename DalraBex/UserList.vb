' Shows the users returned by BCLUser.GetUser in a grid, with new, edit and delete actions. Each
' action opens its own BCLUser on G_ConString with "SQL" and disposes it afterwards. New and edit
' both go through OpenUser, and they refill the grid after the dialog closes, as a successful
' delete does. Column 0 holds the id that edit and delete read.
Imports BCLWeldaRo


Public Class UserList

    Dim objDataSet As Data.DataSet
    Dim objUserDataSet As Data.DataSet
    Dim objUser As BCLUser

    Private Sub UserList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadUser()
        Me.Dock = DockStyle.Fill
    End Sub
    ''' <summary>
    ''' The grid is cleared only after GetUser returns, so a failed fetch leaves the previous rows
    ''' in place and just shows the error.
    ''' </summary>
    Sub LoadUser()
        Using objUser As BCLUser = New BCLUser(G_ConString, "SQL")
            Try
                objDataSet = objUser.GetUser("SQL")
                ' Setting DataSource to Nothing first forces a full rebind, so the columns are
                ' regenerated even for an identical table.
                dgUser.DataSource = Nothing
                dgUser.DataSource = objDataSet.Tables("Users")
                dgUser.Columns(0).Width = 1600
                MenuEnable()
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Rows.Count includes the new-row placeholder when the grid allows adding rows, so a count of
    ''' 1 can mean no real user exists.
    ''' </summary>
    Sub MenuEnable()
        DeleteUser.Enabled = (dgUser.Rows.Count <> 1)
        EditUser.Enabled = True
    End Sub

    ''' <summary>
    ''' Opens the user of the current row (none for NEW) on the master form, which keeps him
    ''' through BCLUser, and lists the users again after it closes.
    ''' </summary>
    Private Sub OpenUser(ByVal strMode As String)
        Try
            Dim intId As Integer
            ' For NEW, intId stays 0; a missing current row raises an exception that the Catch
            ' reports.
            If strMode <> "NEW" Then intId = CInt(dgUser.CurrentRow.Cells(0).Value)
            Dim dtUsers As DataTable
            Using objUser As BCLUser = New BCLUser(G_ConString, "SQL")
                dtUsers = objUser.GetUser_Info("SQL").Tables("Users_info")
            End Using
            Using frm As New frm_CommonMaster(strMode, Label1.Text, "Login Name", "USER", intId, dtUsers, "", "SQL")
                frm.ShowInTaskbar = False
                frm.ShowDialog()
            End Using
            ' The grid reloads whatever the dialog result was.
            LoadUser()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub

    Private Sub EditUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditUser.Click
        OpenUser("MODIFY")
    End Sub

    Private Sub DeleteUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteUser.Click
        Using objUser As BCLUser = New BCLUser(G_ConString, "SQL")
            Try
                If MessageBox.Show("Are you sure you want to Delete?", "Comfirm", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

                    ' A False result leaves the grid unreloaded.
                    If objUser.DeleteUser(CInt(dgUser.Rows(dgUser.CurrentRow.Index).Cells(0).Value.ToString), "SQL", "") Then
                        MessageBox.Show("Delete Successful !", "Delete!", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        LoadUser()
                    Else
                        MessageBox.Show("Error To Delete!", "Delete!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                End If

            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString)
            End Try
        End Using
    End Sub

    Private Sub NewUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewUser.Click
        OpenUser("NEW")
    End Sub

End Class
