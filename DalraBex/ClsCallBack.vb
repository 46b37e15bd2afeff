''' <summary>
''' Delegates for device-data handling and progress reporting with total and done counts.
''' </summary>
Public Delegate Function FuncProcessData(ByVal strDevInfo As String, ByVal nStrDevInfoLen As UInteger, ByVal strRecvInfo As String, ByVal nStrRecvInfo As UInteger) As Integer
Public Delegate Function CallBack(ByVal nTotal As UInteger, ByVal nDone As UInteger) As Integer
