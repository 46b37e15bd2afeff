Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Text encryption of passwords and of the licence string kept in company_rules: TripleDES (ECB,
''' PKCS7) keyed by the MD5 hash of a pass phrase, Base64 text. DecryptString is the same routine
''' the Autodown service uses (001 mVariable.DecryptString). The registration screen encrypts the
''' system id it shows through the Test pair, which uses the same routine.
''' </summary>
Public Module EncDec

    Private Const PassPhrase As String = "PASSPHRASE_PLACEHOLDER"

    Public Function EncryptData(ByVal Message As String) As String
        Return Transform(Message, True)
    End Function

    Public Function DecryptString(ByVal Message As String) As String
        Return Transform(Message, False)
    End Function

    Public Function EncryptDataTest(ByVal Message As String) As String
        Return Transform(Message, True)
    End Function

    Public Function DecryptStringTest(ByVal Message As String) As String
        Return Transform(Message, False)
    End Function

    Private Function Transform(ByVal Message As String, ByVal blnEncrypt As Boolean) As String
        Dim UTF8 As New UTF8Encoding()
        Using HashProvider As New MD5CryptoServiceProvider(), TDESAlgorithm As New TripleDESCryptoServiceProvider()
            TDESAlgorithm.Key = HashProvider.ComputeHash(UTF8.GetBytes(PassPhrase))
            TDESAlgorithm.Mode = CipherMode.ECB
            TDESAlgorithm.Padding = PaddingMode.PKCS7
            If blnEncrypt Then
                Dim DataToEncrypt() As Byte = UTF8.GetBytes(Message)
                Return Convert.ToBase64String(TDESAlgorithm.CreateEncryptor().TransformFinalBlock(DataToEncrypt, 0, DataToEncrypt.Length))
            Else
                Dim DataToDecrypt() As Byte = Convert.FromBase64String(Message)
                Return UTF8.GetString(TDESAlgorithm.CreateDecryptor().TransformFinalBlock(DataToDecrypt, 0, DataToDecrypt.Length))
            End If
        End Using
    End Function

End Module
