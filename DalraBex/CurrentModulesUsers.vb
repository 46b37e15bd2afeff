''' <summary>
''' Handles clicks on three labels of a user form; only the delete label does anything, showing an
''' exclamation message box that asks for confirmation.
''' </summary>
Public Class CurrentModulesUsers

    Private Sub lblNewUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblNewUser.Click

    End Sub

    Private Sub lblEditUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblEditUser.Click

    End Sub

    Private Sub lblDeleteUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDeleteUser.Click
        MsgBox("Are you sure want to delete ?", MsgBoxStyle.Exclamation)
    End Sub
End Class
