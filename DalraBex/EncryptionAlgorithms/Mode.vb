' Defines whether an operation encrypts (0) or decrypts (1) data.
Namespace EncryptionAlgorithms

    Friend Enum Mode As Integer
        Encrypt = 0
        Decrypt = 1
    End Enum

End Namespace
