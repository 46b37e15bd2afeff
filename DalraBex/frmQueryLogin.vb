''' <summary>
''' Password prompt in front of the Query Analyzer. OK hands the typed password back through
''' getPassword; closing the prompt any other way hands back "CANCEL". frmQueryAnalyzer compares the
''' answer with m_Variable.strQueryAnalyzerPassword.
''' </summary>
Public Class frmQueryLogin

    Public Event getPassword(ByVal strPassword As String)
    Private blnAnswered As Boolean

    Private Sub btn_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Ok.Click
        blnAnswered = True
        RaiseEvent getPassword(txt_Password.Text)
        Me.Close()
    End Sub

    Private Sub btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Cancel.Click
        Me.Close()
    End Sub

    Private Sub frmQueryLogin_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If Not blnAnswered Then RaiseEvent getPassword("CANCEL")
    End Sub

End Class
