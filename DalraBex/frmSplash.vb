''' <summary>The splash screen shown while TimeMain starts (My.Application.SplashScreen).</summary>
Public Class frmSplash

    Private Sub frmSplash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lbl_Title.Text = My.Application.Info.Title
        lbl_Version.Text = "Version " & My.Application.Info.Version.ToString
    End Sub

End Class
