' Writes device replies to log files in the working directory and saves picture data to disk. The
' all-employee, all-record and timed-record loggers each open a fixed file name with
' FileMode.Create, so every call replaces the earlier contents. writeEmployeeData instead appends
' to a file named by the caller. creatPicDir and save2ImageFile build a path from a parent, a
' literal double backslash and a name.
Imports System.IO
Imports Oracle.DataAccess.Client

Class FileAces

    '将获取的所有员工信息的结果存放在GetAllEmployeeInfoLog文本文件中
    Public Shared Sub writeAllEmployeeInfo(ByVal resultStr As String)
        Dim iFileStream2 As New FileStream("./GetAllEmployeeInfoLog.txt", FileMode.Create)
        Dim iStreamWriter As New StreamWriter(iFileStream2)
        iStreamWriter.WriteLine(resultStr)
        iStreamWriter.Flush()
        iStreamWriter.Close()
        iFileStream2.Close()
    End Sub


    '将员工信息以文本的方式存放在文本文件中
    Public Shared Sub writeEmployeeData(ByVal fileName As String, ByVal resultStr As String)
        Dim streamWriter As StreamWriter
        streamWriter = File.AppendText(fileName)
        ' Each appended record starts on the same line with EmployeeInfo followed by the character
        ' with code 26.
        streamWriter.Write("EmployeeInfo" + ChrW(26))
        streamWriter.WriteLine(resultStr)
        streamWriter.Flush()
        streamWriter.Close()
    End Sub
    '将像按员工号获取员工信息的结果存放在GetAllEmployeeInfoByIDLog文本文件中
    Public Shared Sub writeSpecialEmployeeInfo()
        ' Only creates the file or truncates it to empty; nothing is written to it.
        Dim iFileStream2 As New FileStream("./GetAllEmployeeInfoByIDLog.txt", FileMode.Create)
        Dim iStreamWriter As New StreamWriter(iFileStream2)
        iStreamWriter.Flush()
        iStreamWriter.Close()
        iFileStream2.Close()
    End Sub
    '将获取的所有考勤记录的结果存放在GetAllDeviceLog文本文件中

    Public Shared Sub writeAllDeviceRecord(ByVal resultStr As String)
        Dim iFileStream2 As New FileStream("./GetAllDeviceLog.txt", FileMode.Create)
        Dim iStreamWriter As New StreamWriter(iFileStream2)
        iStreamWriter.WriteLine(resultStr)
        iStreamWriter.Flush()
        iStreamWriter.Close()
        iFileStream2.Close()
    End Sub
    '将按时间段获取考勤记录的结果存放在GetDeviceByTimeLog文本文件中
    Public Shared Sub writeSpecialTimeDeviceRecordInfo(ByVal resultStr As String)
        Dim iFileStream2 As New FileStream("./GetDeviceByTimeLog.txt", FileMode.Create)
        Dim iStreamWriter As New StreamWriter(iFileStream2)
        ' The first line is the current time in the current culture's long time format, followed
        ' by the reply.
        iStreamWriter.WriteLine(DateTime.Now.ToLongTimeString())
        iStreamWriter.WriteLine(resultStr)
        iStreamWriter.Flush()
        iStreamWriter.Close()
        iFileStream2.Close()
    End Sub

    '创建文件目录
    Public Shared Sub creatPicDir(ByVal parDir As String, ByVal folderName As String)
        Dim dir As String
        dir = parDir + "\\" + folderName
        ' CreateDirectory also makes any missing parent folders and does nothing if the folder
        ' already exists.
        Directory.CreateDirectory(dir)
    End Sub

    '保存图片
    Public Shared Sub save2ImageFile(ByVal strPath As String, ByVal strPicName As String, ByVal pImageData As String, ByVal nImageSize As UInt32)
        Dim fileName As String
        fileName = strPath + "\\" + strPicName

        Using iFileStream4 As New FileStream(fileName, FileMode.Create), iStreamWriter As New StreamWriter(iFileStream4)
            ' Writes the first nImageSize characters of the string. A size larger than the string
            ' length throws. StreamWriter's default UTF-8 encoding turns characters above 127 into
            ' several bytes. The Using block closes both streams even when a write fails.
            iStreamWriter.Write(pImageData.ToCharArray(), 0, CInt(nImageSize))
            iStreamWriter.Flush()
            iStreamWriter.Close()
            iFileStream4.Close()
        End Using
    End Sub


End Class
