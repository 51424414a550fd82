' Replacement for the Chilkat RSA component (Chilkat.Rsa), which no registry serves: it signs for
' real with the framework's RSA, with only the members Torvalor calls.
Imports System.Security.Cryptography
Imports System.Text

Public Class Rsa

    Private chave As RSACryptoServiceProvider

    Public Property EncodingMode As String = "base64"
    Public Property LittleEndian As Boolean = True

    ' The key is the XML form of an RSA private key (RSAKeyValue), as the framework writes it.
    Public Function ImportPrivateKey(ByVal Chave50 As String) As Boolean
        Try
            Dim nova As New RSACryptoServiceProvider
            nova.FromXmlString(Chave50)
            If nova.PublicOnly Then Return False
            chave = nova
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function SignStringENC(ByVal Texto50 As String, ByVal Hash50 As String) As String
        If chave Is Nothing Then Return Nothing
        Dim nomeHash As String = UCase(Replace(Hash50, "-", ""))
        Dim assinatura As Byte() = chave.SignData(Encoding.UTF8.GetBytes(Texto50), CryptoConfig.MapNameToOID(nomeHash))
        If LittleEndian Then Array.Reverse(assinatura)
        If LCase(EncodingMode) = "hex" Then
            Return BitConverter.ToString(assinatura).Replace("-", "")
        End If
        Return Convert.ToBase64String(assinatura)
    End Function

End Class
