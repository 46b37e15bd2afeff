''' <summary>
''' Declares native entry points for platform invoke: a Base64 decoder in HDCP_Utils.dll, three
''' device calls in HwDevComm.dll, and the kernel32 global-memory functions. Declare marshals String
''' arguments as ANSI by default. HwDev_Execute takes a send pointer and length and returns the
''' reply through a pointer and a length passed by reference. HwDev_Finish takes that kind of
''' pointer by reference.
''' </summary>
Class Program

    '解码函数
    Declare Function HDCP_Base64Decode Lib "HDCP_Utils.dll" (ByVal pInputInfo As String, ByRef pSizeInput As UInt32) As String

#Region "从c#翻译的demo代码  "

    Public Declare Function HwDev_Execute Lib "HwDevComm.dll" (ByVal pDevInfoBuf As String, ByVal nDevInfoLen As Int32, ByVal pSendBuf As IntPtr, ByVal nSendLen As Int32, ByRef pRecvBuf As IntPtr, ByRef pRecvLen As UInt32, ByVal pFuncTotalDone As CallBack) As Int32

    Public Declare Function HwDev_Server Lib "HwDevComm.dll" (ByVal nSwith As Int32, ByVal pServerInfo As String, ByVal nServerInfoLen As Int32, ByVal pFuncProcessData As FuncProcessData) As Int32

    Public Declare Function HwDev_Finish Lib "HwDevComm.dll" (ByRef pRecvBuf As IntPtr) As Int32
#End Region

#Region "从c++翻译的demo代码"

    Public Declare Function GlobalAlloc Lib "kernel32.dll" (ByVal uFlags As Integer, ByVal dwBytes As Integer) As IntPtr

    Public Declare Function GlobalFree Lib "kernel32.dll" (ByVal hMem As IntPtr) As IntPtr

    '将内存对象的地址返回到地址块的开始处 

    Public Declare Function GlobalLock Lib "kernel32.dll" (ByVal hMem As IntPtr) As IntPtr
    '将一个全局的分配的内存块解除锁定 
    Public Declare Function GlobalUnlock Lib "kernel32.dll" (ByVal hMem As IntPtr) As Boolean
#End Region


End Class
