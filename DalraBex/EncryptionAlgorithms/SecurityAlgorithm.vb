Namespace EncryptionAlgorithms
Public MustInherit Class SecurityAlgorithm

    Protected ReadOnly alphabet As Dictionary(Of Char, Integer)

    Public Sub New()
        alphabet = New Dictionary(Of Char, Integer)()

        'Add characters e.g a-z only
        Dim chr As Char = "a"c

        alphabet.Add(chr, 0)
        For index As Integer = 1 To 25
            chr = Convert.ToChar(Convert.ToInt32(chr) + 1)

            alphabet.Add(chr, index)
        Next

        'Add special allowed characters e.g. -
        alphabet.Add("-"c, 26) '27th letter in alphabet (Due to 0 based index)

        'Add numbers 0-9
        For number As Integer = 0 To 9
            alphabet.Add(Convert.ToChar((48 + number)), number + 27)
        Next

        alphabet.Add("@"c, 37)
    End Sub

    Public MustOverride Function Encrypt(ByVal plainText As String) As String
    Public MustOverride Function Decrypt(ByVal cipher As String) As String
End Class
End Namespace
