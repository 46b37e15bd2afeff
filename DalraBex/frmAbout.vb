''' <summary>About box: the product's title, version, copyright and description.</summary>
Public Class frmAbout

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "About " & My.Application.Info.Title
        lbl_Title.Text = My.Application.Info.Title
        lbl_Version.Text = "Version " & My.Application.Info.Version.ToString
        lbl_Copyright.Text = My.Application.Info.Copyright
        lbl_Description.Text = My.Application.Info.Description
    End Sub

    Private Sub btn_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Ok.Click
        Me.Close()
    End Sub

End Class
