Imports System.IO
Imports DalraBex
Imports Xunit

''' <summary>
''' The encrypted setting files (start_up.ini, Lic.ini, ...) that TimeMain and the other screens read
''' through IOFunction, and the text encryption of passwords and licence strings (EncDec).
''' </summary>
Public Class FileEncryptionTests

    <Fact>
    Public Sub StartUpSettingsReadBackAsWritten()
        Dim strPath As String = Path.Combine(Path.GetTempPath(), "start_up_" & Guid.NewGuid.ToString("N") & ".ini")
        Try
            Dim strSettings As String = "SQL^SQL^NO^127.0.0.1,14330^sa^pass^word^Server"
            Assert.True(IOFunction.SaveEncriptFile(strPath, strSettings))
            Assert.DoesNotContain("127.0.0.1", File.ReadAllText(strPath))
            Assert.Equal(strSettings, IOFunction.ReadDecriptFile(strPath))
            ' A second save replaces the file: a shorter text leaves nothing of the longer one.
            Assert.True(IOFunction.SaveEncriptFile(strPath, "ACCESS^C:\Db^Server"))
            Assert.Equal("ACCESS^C:\Db^Server", IOFunction.ReadDecriptFile(strPath))
        Finally
            File.Delete(strPath)
        End Try
    End Sub

    <Fact>
    Public Sub MissingFileReadsEmptyAndUnwritablePathFails()
        Dim strDir As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString("N"))
        Assert.Equal("", IOFunction.ReadDecriptFile(Path.Combine(strDir, "Lic.ini")))
        Assert.False(IOFunction.SaveEncriptFile(Path.Combine(strDir, "Lic.ini"), "A^V"))
    End Sub

    <Fact>
    Public Sub PasswordEncryptionIsRepeatableAndReversible()
        ' frmLogin compares EncryptData of the typed password with the stored one, so the same text
        ' must always give the same cipher text.
        Dim strCipher As String = EncDec.EncryptData("admin@123")
        Assert.Equal(strCipher, EncDec.EncryptData("admin@123"))
        Assert.NotEqual(strCipher, EncDec.EncryptData("admin@124"))
        Assert.Equal("A^11/30/2025 23:59:59^V^10^500^Trial^Server", EncDec.DecryptString(EncDec.EncryptData("A^11/30/2025 23:59:59^V^10^500^Trial^Server")))
        Assert.Equal("12O34N-5t6i-m7e8", EncDec.DecryptStringTest(EncDec.EncryptDataTest("12O34N-5t6i-m7e8")))
    End Sub

End Class
