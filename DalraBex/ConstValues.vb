''' <summary>
''' Return codes from the device calls. 0 means success and negative values are errors.
''' </summary>
Class ConstValues
    Public Const RESULT_SUCCESS As Integer = 0
    Public Const REPEAT_OPEN As Integer = -1 'openOneline repeatedly
    Public Const ERR_INPUT_PARAMETER As Integer = -2 'err input parameter
    Public Const ERR_LINK_CONNECT As Integer = -3 'err connect to terminal
    Public Const ERR_GET_MEM As Integer = -4 'err get memory for data from terminal
    Public Const CLOSED_ERR As Integer = -5 'closed Exception
    Public Const ERR_LINK_CLOSED As Integer = -6 'err not connected
    Public Const ERR_NO_SUCH_LINKTYPE As Integer = -12 'The Link mode does not exist


    '  'TCPIP模式下成功返回的代码
    Public Const REPEAT_WORK As Integer = 9999
End Class
