Imports System.IO
Imports System.Security.Cryptography

''' <summary>
''' Encrypted setting files (start_up.ini, Lic.ini, LicServer.ini, Lic_Offline.ini, FTPstart_up.ini,
''' Oraclestart_up.ini): one line of text, Rijndael with zero padding, the same format the
''' Autodown service reads (001 mVariable.SaveEncriptFile / ReadDecriptFile).
''' </summary>
Public Module IOFunction

    Private ReadOnly key() As Byte = {&H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0,
                                      &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0}
    Private ReadOnly iv() As Byte = {&H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0}

    ''' <summary>
    ''' Writes data encrypted to FullPath, replacing the file. Returns False when the file cannot be
    ''' written.
    ''' </summary>
    Public Function SaveEncriptFile(ByVal FullPath As String, ByVal data As String) As Boolean
        Try
            Using fsOpen As FileStream = File.Open(FullPath, FileMode.Create)
                Dim RijndaelKeyGen As Rijndael = Rijndael.Create()
                RijndaelKeyGen.Padding = PaddingMode.Zeros
                Using cStream As New CryptoStream(fsOpen, RijndaelKeyGen.CreateEncryptor(key, iv), CryptoStreamMode.Write)
                    Using swEncryptedText As New StreamWriter(cStream)
                        swEncryptedText.WriteLine(data)
                    End Using
                End Using
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns the decrypted first line of FullPath, or an empty string when the file is missing.
    ''' </summary>
    Public Function ReadDecriptFile(ByVal FullPath As String) As String
        Dim strData As String = ""
        If File.Exists(FullPath) Then
            Try
                Using fsOpen As FileStream = File.Open(FullPath, FileMode.Open, FileAccess.Read)
                    Dim RijndaelKeyGen As Rijndael = Rijndael.Create()
                    RijndaelKeyGen.Padding = PaddingMode.Zeros
                    Using cStream As New CryptoStream(fsOpen, RijndaelKeyGen.CreateDecryptor(key, iv), CryptoStreamMode.Read)
                        Using cSreader As New StreamReader(cStream)
                            strData = cSreader.ReadLine()
                        End Using
                    End Using
                End Using
            Catch ex As Exception
                MessageBox.Show(ex.Message & "ReadDecriptFile")
            End Try
        End If
        If strData Is Nothing Then strData = ""
        Return strData
    End Function

    ''' <summary>
    ''' Writes strData as plain text to FullPath, replacing the file. ErrInfo receives the message
    ''' when the file cannot be written.
    ''' </summary>
    Public Function SaveTextToFile(ByVal strData As String, ByVal FullPath As String, Optional ByRef ErrInfo As String = "") As Boolean
        Try
            File.WriteAllText(FullPath, strData)
            Return True
        Catch ex As Exception
            ErrInfo = ex.Message
            Return False
        End Try
    End Function

End Module
