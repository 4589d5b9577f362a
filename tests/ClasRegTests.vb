Imports System.Security.Cryptography
Imports System.Text
Imports ClasMirevik

Public Class ClasRegTests
    <Fact>
    Sub TheNewPrivateKeyDecryptsWhatItsPublicKeyEncrypted()
        Dim reg As New ClasReg
        Dim keys() As String = reg.CreatRSAKey()
        ' The RSA XML of keys(0) has no private exponent element, so keys(0) is the public key and
        ' keys(1) the private one.
        Assert.DoesNotContain("<D>", keys(0))
        Dim rsa As New RSACryptoServiceProvider
        rsa.FromXmlString(keys(0))
        ' False selects PKCS#1 v1.5 padding, and RsaDecrypt takes the Base64 text.
        Dim data As String = Convert.ToBase64String(rsa.Encrypt(Encoding.UTF8.GetBytes("注册码 key-42"), False))
        Assert.Equal("注册码 key-42", reg.RsaDecrypt(data, keys(1)))
    End Sub
End Class
