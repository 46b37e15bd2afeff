''' <summary>
''' The program's settings and punch routines. They are Autodown's mVariable (001): this module
''' hands the names ObveFen calls on to one instance of it, so both programs share one copy.
''' </summary>
Module mVariable

    Private ReadOnly Variables As New Global.Autodown.mVariable

    Public Property G_ConString As String
        Get
            Return Variables.G_ConString
        End Get
        Set(ByVal value As String)
            Variables.G_ConString = value
        End Set
    End Property

    Public Property strDbtype As String
        Get
            Return Variables.strDbtype
        End Get
        Set(ByVal value As String)
            Variables.strDbtype = value
        End Set
    End Property

    Public Property strDevVerifyMod As String
        Get
            Return Variables.strDevVerifyMod
        End Get
        Set(ByVal value As String)
            Variables.strDevVerifyMod = value
        End Set
    End Property

    Public Property intPassword As Integer
        Get
            Return Variables.intPassword
        End Get
        Set(ByVal value As Integer)
            Variables.intPassword = value
        End Set
    End Property

    Public Property strBrand As String
        Get
            Return Variables.strBrand
        End Get
        Set(ByVal value As String)
            Variables.strBrand = value
        End Set
    End Property

    Public Function MyAction() As Boolean
        Return Variables.MyAction()
    End Function

    Public Sub get_sms_config(ByVal strcon As String)
        Variables.get_sms_config(strcon)
    End Sub

    Public Function GetdataSet(ByVal strSql As String) As DataSet
        Return Variables.GetdataSet(strSql)
    End Function

    Public Function GetdataSetLocal(ByVal strSql As String, ByVal s_Conn As String) As DataSet
        Return Variables.GetdataSetLocal(strSql, s_Conn)
    End Function

    ''' <summary>
    ''' Stores one punch ("^"-separated fields) and rewrites strPunch as the text shown for it.
    ''' </summary>
    Public Function insertPunchdata(ByRef strPunch As String) As Boolean
        Return Variables.insertPunchdata(strPunch)
    End Function

    ' The verify and in/out texts are FrmMain's.
    Public Function getVerifymodeToString(ByVal anVerifyMode As Integer) As String
        Return FrmMain.getVerifymodeToString(anVerifyMode)
    End Function

    Public Function getIOmodeToString(ByVal anIoMode As Integer) As String
        Return FrmMain.getIOmodeToString(anIoMode)
    End Function

    ''' <summary>
    ''' The text of a verify mode that carries a door flag or a job number: the mode is the value
    ''' Mod 9, and the value \ 9 = 1 means the door opened, \ 48 = 1 that it opened as a threat.
    ''' </summary>
    Public Function GetStringVerifyMode(ByVal anVerifyMode As Integer) As String
        Dim strVerifyMode As String
        Select Case anVerifyMode Mod 9
            Case 1
                strVerifyMode = "Fp"
            Case 2
                strVerifyMode = "Password"
            Case 3
                strVerifyMode = "Card"
            Case 4
                strVerifyMode = "Fp+Password"
            Case 5
                strVerifyMode = "Fp+Card"
            Case 6
                strVerifyMode = "Password+Fp"
            Case 7
                strVerifyMode = "Card+Fp"
            Case 8
                strVerifyMode = "Job No"
            Case Else
                strVerifyMode = "--"
        End Select
        If anVerifyMode \ 48 = 1 Then
            strVerifyMode += " & Open Door as Threat"
        ElseIf anVerifyMode \ 9 = 1 Then
            strVerifyMode += " & Open Door"
        End If
        Return strVerifyMode
    End Function

    ''' <summary>
    ''' Splits a terminal's in/out value: the low byte is the in/out state, the next byte the door mode.
    ''' </summary>
    Public Sub GetIoModeAndDoorMode(ByVal anIoMode As Integer, ByRef anInOutState As Long, ByRef anDoorMode As Long)
        anInOutState = anIoMode And &HFF
        anDoorMode = (anIoMode >> 8) And &HFF
    End Sub

    ''' <summary>
    ''' The text of a terminal SDK result: 1 is success, 0 and below are the SDK's errors.
    ''' </summary>
    Public Function ReturnResultPrint(ByVal anResultCode As Long) As String
        Select Case anResultCode
            Case 1
                Return "Successful!"
            Case 0
                Return "Not supported"
            Case -1
                Return "Unknown error"
            Case -2
                Return "Can not open the connection"
            Case -3
                Return "Write error"
            Case -4
                Return "Read error"
            Case -5
                Return "Invalid parameter"
            Case -6
                Return "Not carried out (no such record)"
            Case -7
                Return "End of data"
            Case Else
                Return "Error " & anResultCode
        End Select
    End Function

End Module
