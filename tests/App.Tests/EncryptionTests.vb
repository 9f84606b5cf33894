' Checks that RSAEncrypt changes the text and that RSADecrypt gives the original back.
Imports Xunit

Public Class EncryptionTests

    <Fact>
    Public Sub RSADecrypt_ReadsWhatRSAEncryptWrote()
        Dim strEncrypted As String = mdlEncryption.RSAEncrypt("Asset 42")
        Assert.NotEqual("Asset 42", strEncrypted)
        Assert.Equal("Asset 42", mdlEncryption.RSADecrypt(strEncrypted))
    End Sub

End Class
