' RSA helpers built on RSACryptoServiceProvider. CreatRSAKey makes a fresh key pair and exports it
' as XML. RsaDecrypt loads a private-key XML, decodes Base64 ciphertext, decrypts it with PKCS#1
' v1.5 padding (fOAEP False) and reads the bytes as UTF-8 text.
Imports System.Security.Cryptography
Imports System.Text

Public Class ClasReg
  Private sPath As String = ""


  '创建密钥
  Public Function CreatRSAKey() As String()
    Dim sPrivateKey As String  '私钥
    Dim sPublicKey As String   '公钥

    Dim rsaPrivate As New RSACryptoServiceProvider '私钥

    sPublicKey = rsaPrivate.ToXmlString(False)
    sPrivateKey = rsaPrivate.ToXmlString(True)

    ' Index 0 holds the public-only XML, and index 1 holds the full private key.
    Dim sKey() As String = {sPublicKey, sPrivateKey}
    Return sKey

  End Function

  'RSA解密
  Public Function RsaDecrypt(ByVal strWebData As String, ByVal strPrivateKey As String) As String

    Dim rsaPrivate As New RSACryptoServiceProvider  '私钥

    rsaPrivate.FromXmlString(strPrivateKey)
    Dim cryptData() As Byte = System.Convert.FromBase64String(strWebData)
    Dim data() As Byte = rsaPrivate.Decrypt(cryptData, False)
    Return System.Text.Encoding.UTF8.GetString(data)

  End Function
End Class
