Namespace EncryptionAlgorithms
Public Class Ceaser
    Inherits SecurityAlgorithm
    Private ReadOnly key As Integer

    Sub New(ByVal key As Integer)
        Me.key = key
    End Sub

    Public Overrides Function Encrypt(ByVal plainText As String) As String
        Return Process(plainText, Mode.Encrypt)
    End Function

    Public Overrides Function Decrypt(ByVal cipher As String) As String
        Return Process(cipher, Mode.Decrypt)
    End Function
    Private Function Process(ByVal message As String, ByVal mode As Mode) As String
        Dim result As String = String.Empty
        For Each ch As Char In message
            Dim textPosition As Integer = alphabet(ch)

            ' Calculate where the current character lands after shifting
            Dim alphabetPos As Integer = Common.GetAlphabetPosition(textPosition, key, mode)

            ' Make sure we don't overshoot the alphabet
            Dim alphabetPosIndex As Integer = alphabetPos Mod 38

            For Each kvp As KeyValuePair(Of Char, Integer) In alphabet
                If (kvp.Value = alphabetPosIndex) Then
                    result &= kvp.Key.ToString()
                End If
            Next
        Next
        Return result
    End Function
End Class
End Namespace
