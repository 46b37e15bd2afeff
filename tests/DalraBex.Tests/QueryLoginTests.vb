Imports DalraBex
Imports Xunit

''' <summary>The Query Analyzer's password prompt (frmQueryLogin) as the Query Analyzer opens it.</summary>
<Collection("Database")>
Public Class QueryLoginTests

    ''' <summary>
    ''' Opens the Query Analyzer as the home screen does and answers its prompt with strAnswer (Nothing:
    ''' Cancel); returns whether the query box shows, with the windows seen.
    ''' </summary>
    Private Shared Function Open(ByVal strAnswer As String, ByRef seen As List(Of String)) As Boolean
        Dim blnShown As Boolean
        seen = Ui.Run(
            Sub()
                ' The pointer stays off the window while it shows: moving over it drags the window
                ' through user32.
                Dim ptOld As Point = Cursor.Position
                Cursor.Position = Point.Empty
                Try
                    Dim frm As New frmQueryAnalyzer("SQL")
                    frm.Show()
                    Application.DoEvents()
                    blnShown = Not frm.IsDisposed AndAlso Ui.Find(Of Control)(frm, "txtQuery").Visible
                    If Not frm.IsDisposed Then frm.Dispose()
                Finally
                    Cursor.Position = ptOld
                End Try
            End Sub,
            Function(f)
                If Not TypeOf f Is frmQueryLogin Then Return False
                If strAnswer Is Nothing Then
                    Ui.Click(f, "btn_Cancel")
                Else
                    Ui.Find(Of TextBox)(f, "txt_Password").Text = strAnswer
                    Ui.Click(f, "btn_Ok")
                End If
                Return True
            End Function)
        Return blnShown
    End Function

    <Fact>
    Public Sub OnlyTheRightPasswordOpensTheQueryAnalyzer()
        Dim seen As List(Of String) = Nothing
        Assert.True(Open(m_Variable.strQueryAnalyzerPassword.ToLower, seen))
        Assert.Equal(New String() {"Query Analyzer: frmQueryLogin"}, seen.ToArray)
        Assert.False(Open("not the password", seen))
        Assert.Equal(New String() {"Query Analyzer: frmQueryLogin", "Require: Please Enter Correct Password"}, seen.ToArray)
        Assert.False(Open(Nothing, seen))
        Assert.Equal(New String() {"Query Analyzer: frmQueryLogin"}, seen.ToArray)
    End Sub

End Class
