Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

''' <summary>
''' Runs a test's body on a UI (STA) thread. Every modal window that opens meanwhile (message
''' boxes, the master forms a screen opens with ShowDialog) is offered to onDialog, which may fill
''' and close it and return True; a message box left over is answered Yes (or OK), any other window
''' closed. The windows seen are returned as "caption: text".
''' </summary>
Public Module Ui

    Public Function Run(ByVal body As Action, Optional ByVal onDialog As Func(Of Form, Boolean) = Nothing) As List(Of String)
        Dim seen As New List(Of String)
        Dim errBody As Exception = Nothing
        Dim thread As New Thread(
            Sub()
                Dim handled As New HashSet(Of Form)
                Dim timer As New System.Windows.Forms.Timer With {.Interval = 50}
                AddHandler timer.Tick,
                    Sub()
                        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                            If Not f.Modal OrElse Not f.Visible OrElse handled.Contains(f) Then Continue For
                            handled.Add(f)
                            Dim objText As Object = f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)?.GetValue(f)
                            seen.Add(f.Text & ": " & If(objText, f.Name).ToString)
                            ' Handled outside the tick, so the windows it opens in turn are handled too.
                            Dim frm As Form = f
                            frm.BeginInvoke(New Action(
                                Sub()
                                    Try
                                        If onDialog IsNot Nothing AndAlso onDialog(frm) Then Return
                                        If objText IsNot Nothing Then
                                            Answer(frm)
                                        Else
                                            frm.Close()
                                        End If
                                    Catch ex As Exception
                                        ' A failure while handling the window ends the test with it.
                                        If errBody Is Nothing Then errBody = ex
                                        frm.Close()
                                    End Try
                                End Sub))
                        Next
                    End Sub
                timer.Start()
                Try
                    body()
                Catch ex As Exception
                    errBody = ex
                Finally
                    timer.Dispose()
                End Try
            End Sub)
        thread.SetApartmentState(ApartmentState.STA)
        thread.Start()
        If Not thread.Join(TimeSpan.FromMinutes(2)) Then Throw New TimeoutException("The window did not finish: " & String.Join(" | ", seen))
        ' The test's windows are finalized while no window thread works (libgdiplus frees fonts
        ' unsafely beside one).
        GC.Collect()
        GC.WaitForPendingFinalizers()
        If errBody IsNot Nothing Then ExceptionDispatchInfo.Capture(errBody).Throw()
        Return seen
    End Function

    ''' <summary>Presses the Yes (or else OK) button of a message box.</summary>
    Public Sub Answer(ByVal f As Form, Optional ByVal strButton As String = "Yes")
        Dim buttons As List(Of Button) = f.Controls.OfType(Of Button).ToList
        Dim btn As Button = buttons.FirstOrDefault(Function(b) b.Text.Replace("&", "") = strButton)
        If btn Is Nothing Then btn = buttons.FirstOrDefault(Function(b) b.Text.Replace("&", "") = "OK")
        If btn IsNot Nothing Then btn.PerformClick() Else f.Close()
    End Sub

    ''' <summary>The control named strName anywhere in parent.</summary>
    Public Function Find(Of T As Control)(ByVal parent As Control, ByVal strName As String) As T
        Return CType(parent.Controls.Find(strName, True).Single, T)
    End Function

    ''' <summary>Shows frm (its Load runs) and returns it.</summary>
    Public Function Open(Of T As Form)(ByVal frm As T) As T
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>Clicks the button named strName of parent.</summary>
    Public Sub Click(ByVal parent As Control, ByVal strName As String)
        Find(Of Button)(parent, strName).PerformClick()
        Application.DoEvents()
    End Sub
End Module
