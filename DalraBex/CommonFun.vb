' Parses text replies from a device and checks or reformats user input, all through shared
' functions that keep no state. The reply parsers find fixed markers such as success, time=,
' start_time=, end_time=, id= and name= with IndexOf or a regex, and cut out the text between
' markers. The validators accept ports, numeric passwords and dotted IPv4 addresses by pattern and
' numeric range. The IP helpers either pad each part to three digits or join the parts without
' dots.
Imports System.Text.RegularExpressions
Imports Oracle.DataAccess.Client

Class CommonFun
    Public Shared Function isCmdExecSuccess(ByVal resultStr As String) As Boolean
        Dim index As Integer
        index = resultStr.IndexOf("success")
        ' IndexOf returns -1 when success is absent, and that falls through to False.
        If (index > 0) Then
            Return True
        End If
        Return False
    End Function

    '获取设备时间
    Public Shared Function getHWDeviceTime(ByVal resultStr As String) As String
        Dim firstIndex As Integer
        firstIndex = resultStr.IndexOf("time=")
        Dim strOne As String
        ' Adding 6 skips the five characters of time= and the opening quote. For time="12:30:00"
        ' the result is 12:30:00, which is the text up to the next quote.
        strOne = resultStr.Substring(firstIndex + 6)
        Dim secondIndex As Integer
        secondIndex = strOne.IndexOf("""")
        Return strOne.Substring(0, secondIndex)
    End Function

    '获取夏令开始时间
    Public Shared Function getDayLightStartTime(ByVal resultStr As String) As String
        Dim firstIndex As Integer
        Dim secondIndex As Integer
        firstIndex = resultStr.IndexOf("start_time=")
        secondIndex = resultStr.IndexOf("end_time=")
        ' The result keeps the start_time= prefix and runs up to, but not including, end_time=, so
        ' any separator before end_time= stays at its end.
        Return resultStr.Substring(firstIndex, secondIndex - firstIndex)
    End Function

    '获取夏令结束时间
    Public Shared Function getDayLightEndTime(ByVal resultStr As String) As String
        Dim firstIndex As Integer
        Dim secondIndex As Integer
        firstIndex = resultStr.IndexOf("end_time=")
        secondIndex = resultStr.IndexOf(" )")
        ' The result keeps the end_time= prefix and runs up to the first space-and-parenthesis
        ' pair. That pair is searched from the start of the whole reply, not from after end_time=.
        Return resultStr.Substring(firstIndex, secondIndex - firstIndex)
    End Function

    '获取考勤状态
    Public Shared Function getWorkStatus(ByVal resultStr As String) As String
        Dim firstIndex As Integer
        Dim segIndex As Integer
        ' Adding 9 skips the seven letters of success and two more characters. The status is the
        ' text from there up to the first closing parenthesis in the reply.
        firstIndex = resultStr.IndexOf("success") + 9
        segIndex = resultStr.IndexOf(")")
        Return resultStr.Substring(firstIndex, segIndex - firstIndex)
    End Function

    '获取所有员工id
    Public Shared Function getAllEmployeeID(ByVal resultStr As String) As List(Of String)
        ' VB strings have no backslash escapes, so the regex receives \" as an escaped quote and
        ' matches id="digits" literally.
        Dim pattern = "id=\""([0-9]+)\"""
        Dim results As MatchCollection
        results = Regex.Matches(resultStr, pattern)
        Dim listEmployeeID As New List(Of String)
        If (results IsNot Nothing) Then
            For Each match As Match In results
                Dim iLength As Integer
                iLength = match.Value.Length
                Dim iEmployeeID As String
                ' Drops the four leading characters id=" and the closing quote: id="1024" has
                ' length 9, so Substring(4, 4) gives 1024.
                iEmployeeID = match.Value.Substring(4, iLength - 5)
                listEmployeeID.Add(iEmployeeID)
            Next
        End If
        Return listEmployeeID
    End Function

    '获取网络图片的名称  name=\"181860.jpg\"
    Public Shared Function getAllPicName(ByVal strResult As String) As List(Of String)
        Dim firstIndex As Integer
        Dim secondIndex As Integer
        Dim listStr As New List(Of String)
        Dim picName As String
        ' In VB this literal is name=\" with a real backslash, so it matches names written in
        ' escaped form, such as name=\"181860.jpg\".
        While (strResult.IndexOf("name=\""") <> -1)
            firstIndex = strResult.IndexOf("name=\""") + "name=\""".Length
            strResult = strResult.Substring(firstIndex)
            secondIndex = strResult.IndexOf("\""")
            ' The name is everything before the next backslash-quote, so name=\"181860.jpg\"
            ' yields 181860.jpg.
            picName = strResult.Substring(0, secondIndex)
            listStr.Add(picName)
            ' Keeps the rest of the text from the closing backslash-quote, so the next search
            ' starts past the name just taken.
            strResult = strResult.Substring(secondIndex)
        End While
        Return listStr
    End Function

    Public Shared Function getPicNameFromPath(ByVal strPicPathName As String) As String
        Dim index As Integer
        ' With no backslash, LastIndexOf gives -1 and the index becomes 0, so the whole string is
        ' returned. C:\pics\a.jpg gives a.jpg.
        index = strPicPathName.LastIndexOf("\"c) + 1
        Return strPicPathName.Substring(index, strPicPathName.Length - index)
    End Function

    Public Shared Function isValidIPPort(ByVal strIPPort As String) As Boolean
        ' The pattern is anchored, so only one to six digits reach Integer.Parse. Only 1025
        ' through 65534 are accepted.
        If Regex.IsMatch(strIPPort, "^[0-9]{1,6}$") Then
            If (Integer.Parse(strIPPort) > 1024) Then
                If (Integer.Parse(strIPPort) < 65535) Then
                    Return True
                End If
            End If
            Return False
        End If
        Return False
    End Function

    Public Shared Function isValidPassword(ByVal strPwd As String) As Boolean
        ' In VB, Nothing compares equal to "", so both an empty and a Nothing password count as
        ' valid. Anything else must be one to eight digits.
        If (strPwd = "") Then
            Return True
        End If
        If (Regex.IsMatch(strPwd, "^[0-9]{1,8}$")) Then
            Return True
        End If
        Return False
    End Function

    Public Shared Function isValidIP(ByVal ip As String) As Boolean
        Dim segIP As String()
        ' The anchored pattern guarantees four parts of one to three digits, so Split yields four
        ' parts and Parse cannot fail. Only the upper bound of 255 can reject a part, for example
        ' 256.
        If (Regex.IsMatch(ip, "^[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3}$")) Then
            segIP = ip.Split(".")
            If (segIP.Length = 4) Then
                If (Integer.Parse(segIP(0)) >= 0 And Integer.Parse(segIP(0)) <= 255) Then
                    If (Integer.Parse(segIP(1)) >= 0 And Integer.Parse(segIP(1)) <= 255) Then
                        If (Integer.Parse(segIP(2)) >= 0 And Integer.Parse(segIP(2)) <= 255) Then
                            If (Integer.Parse(segIP(3)) >= 0 And Integer.Parse(segIP(3)) <= 255) Then
                                Return True
                            End If
                        End If
                    End If
                End If
                Return False
            End If
            Return False
        End If
        Return False
    End Function

    Public Shared Function formatIPAddress(ByVal ip As String) As String
        Dim segIP As String() = Nothing
        Dim formatedIP As String = ""
        Dim i As Integer
        segIP = ip.Split(".")
        For i = 0 To 3
            If (segIP(i).Length <> 3) Then
                If (segIP(i).Length = 1) Then
                    segIP(i) = "00" + segIP(i)
                Else
                    segIP(i) = "0" + segIP(i)
                End If
            Else
                segIP(i) = segIP(i)
            End If
        Next
        formatedIP = segIP(0) + "." + segIP(1) + "." + segIP(2) + "." + segIP(3)
        Return formatedIP
    End Function

    Public Shared Function removeIPDot(ByVal ip As String) As String
        Dim segIP As String()
        Dim strip As String = ""
        Dim i As Integer
        segIP = ip.Split(".")
        For i = 0 To segIP.Length - 1
            strip = strip + segIP(i)
        Next
        Return strip
    End Function
End Class
