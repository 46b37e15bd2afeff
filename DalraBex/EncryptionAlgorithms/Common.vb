Namespace EncryptionAlgorithms
Friend Class Common


    Friend Shared Function GetAlphabetPosition(ByVal textPosition As Integer, ByVal keyPosition As Integer, ByVal mode__1 As Mode) As Integer
        Dim alphabetPos As Integer = 0
        Select Case mode__1
            Case Mode.Encrypt
                alphabetPos = (textPosition + keyPosition) Mod 38
                Exit Select
            Case Mode.Decrypt
                alphabetPos = textPosition - keyPosition Mod 38
                If alphabetPos < 0 Then
                    alphabetPos += 38
                End If
                Exit Select
        End Select
        Return alphabetPos
    End Function

    Friend Shared Function Shift(token As String, Key As String, mode As Mode, alphabetSorted As Dictionary(Of Char, Integer)) As String
        Dim result As String = ""
        Dim position As Integer = 0
        Dim keyPos As Integer
        For i As Integer = 0 To token.Length() - 1
            Dim tkPos As Integer = alphabetSorted(token.Chars(i))

            'Get the shift amount from the key token index
            keyPos = alphabetSorted(Key.Chars(i))

            position = Common.GetAlphabetPosition(tkPos, keyPos, mode)
            For Each kvp As KeyValuePair(Of Char, Integer) In alphabetSorted
                If kvp.Value = position Then result &= kvp.Key.ToString()
            Next
        Next
        Return result
    End Function
End Class
End Namespace
