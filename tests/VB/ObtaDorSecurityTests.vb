Imports Xunit

Public Class ObtaDorSecurityTests
    ' ObtaDor keeps card data AES-encrypted; what it encrypts it must read back, and a wrong key must not.
    <Fact>
    Public Sub AesRoundTripAndWrongKey()
        Dim sec As New ObtaDor.Security()
        Dim enc As String = sec.AES_Encrypt("4111111111111111", ObtaDor.Security.AES_KEY)
        Assert.NotEqual("4111111111111111", enc)
        Assert.Equal("4111111111111111", sec.AES_Decrypt(enc, ObtaDor.Security.AES_KEY))
        Assert.NotEqual("4111111111111111", sec.AES_Decrypt(enc, "another key"))
    End Sub
End Class
