Option Strict On

Imports BCLWeldaRo
Namespace EncryptionAlgorithms


End Namespace
