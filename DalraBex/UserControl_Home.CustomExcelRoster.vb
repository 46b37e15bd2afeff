' Opens modal dialogs from two home-screen buttons: a custom Excel employee attendance report and
' a week-off roster import.
Partial Public Class UserControl_Home
    Inherits System.Windows.Forms.UserControl

    Private Sub btn_CustomRepExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CustomRepExcel.Click
        ' For any other database type the click does nothing and shows no message.
        If strDbtype = "SQL" Then
            Dim objfrm As New frm_CustomRepExcel("EMPLOYEE", "Employee Attendance Report", 0, strDbtype)
            objfrm.ShowDialog()
        End If
    End Sub

    Private Sub btn_ImportRoster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ImportRoster.Click
        ' Passes "SQL" without checking strDbtype, unlike the report button.
        Dim objfrm As New frm_ImportWeekOff("SQL")
        objfrm.ShowDialog()
    End Sub
End Class
