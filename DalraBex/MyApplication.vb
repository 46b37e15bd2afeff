''' <summary>
''' Lazily creates one TimeMain and one UserControl_Home in shared fields, so each later call
''' returns that same cached instance.
''' </summary>
Public Class MyApplication

  Private Shared TimeMain As Object
  Private Shared MyHome As Object

  Shared Function getTimeMain() As TimeMain
    If TimeMain Is Nothing Then
      TimeMain = New TimeMain
      Return TimeMain
    Else
      Return TimeMain
    End If
  End Function

  Shared Function getHome() As UserControl_Home
    If MyHome Is Nothing Then
      MyHome = New UserControl_Home
      Return MyHome
    Else
      Return MyHome
    End If
  End Function

End Class
