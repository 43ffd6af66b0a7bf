Imports System.Security.Cryptography
Imports CalbeTra
Imports Xunit

Public Class CalbeTraTests

    <Fact>
    Public Sub Cryption_EncryptDecrypt_RoundTrip()
        Dim lHex As String = c_cryption.encrypt("key", "iv", "Holz 2026")
        Assert.Equal("486F6C7A2032303236", lHex)
        Assert.Equal("Holz 2026", c_cryption.decrypt("key", "iv", lHex))
        Assert.Equal("---", c_cryption.decrypt("key", "iv", "ZZ"))
    End Sub

    <Fact>
    Public Sub PasswordEncryption_MasterPassword_RoundTripAndTamper()
        Dim lStored As String = C_PasswordEncryption.setPasswordEncrypt("smtp-secret", True, "Master#1")
        Assert.StartsWith("ENC2:", lStored)
        Assert.Equal("smtp-secret", C_PasswordEncryption.getPasswordDecrypt(lStored, True, "Master#1"))
        Assert.ThrowsAny(Of CryptographicException)(Function() C_PasswordEncryption.getPasswordDecrypt(lStored, True, "Other#2"))
    End Sub

    <Fact>
    Public Sub PasswordHasher_Argon2AndLegacyUpgrade()
        Dim lHash As String = C_PasswordHasher.HashPasswordArgon2("Wald#2026")
        Assert.True(C_PasswordHasher.CheckPassword("anna", "Wald#2026", lHash, 2).IsValid)
        Assert.False(C_PasswordHasher.CheckPassword("anna", "wald#2026", lHash, 2).IsValid)

        Dim lLegacy As PasswordResult = C_PasswordHasher.CheckPassword("anna", "pw", c_cryption.encryptPassword("anna", "pw"), 1)
        Assert.True(lLegacy.IsValid)
        Assert.Equal(2, lLegacy.NewVersion.Value)
        Assert.True(C_PasswordHasher.CheckPassword("anna", "pw", lLegacy.NewHash, 2).IsValid)
    End Sub

    <Fact>
    Public Sub PasswordValidator_Rules()
        Dim lValidator As New C_PasswordValidator(New C_PasswordValidator.PasswordConfig())
        Assert.True(lValidator.Validate("Fichte#42").IsValid)

        Dim lResult = lValidator.Validate("fichte")
        Assert.False(lResult.IsValid)
        Assert.True(lResult.HasError("FE-PW-05"))
        Assert.Equal(8, lResult.GetError("FE-PW-05").Parameter)
        Assert.True(lResult.HasError("FE-PW-07"))
        Assert.True(lResult.HasError("FE-PW-08"))
        Assert.True(lResult.HasError("FE-PW-09"))
        Assert.False(lResult.HasError("FE-PW-06"))
        Assert.True(lValidator.Validate("").HasError("FE-PW-04"))
    End Sub

End Class
