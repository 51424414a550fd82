Imports System.IO
Imports System.Security.Cryptography

Imports Org.BouncyCastle.OpenSsl
Imports Org.BouncyCastle.Crypto.Parameters
''' <summary>
''' Converts a PEM public key into .NET's RSA XML form, using BouncyCastle to parse the PEM and
''' RSACryptoServiceProvider to write the XML.
''' </summary>
Public Class TorvalorRSA
    Public Shared Function CONVERTER_CHAVE_PUBLICA_PEM_PARA_XML(pem As String) As String
        Dim textReader As New StringReader(pem)
        Dim pemReader As New PemReader(textReader)
        Dim pemObject As Object = pemReader.ReadObject()
        textReader.Close()

        ' Verifica se é uma chave pública
        Dim rsaParams As RSAParameters

        ' Only an RsaKeyParameters object is accepted. Anything else, including Nothing when no
        ' PEM block is found, raises the exception.
        If TypeOf pemObject Is RsaKeyParameters Then
            Dim publicKey As RsaKeyParameters = CType(pemObject, RsaKeyParameters)
            ' ToByteArrayUnsigned drops BigInteger's sign byte, giving the unsigned big-endian
            ' bytes RSAParameters expects; for example, exponent 65537 becomes 01 00 01.
            rsaParams = New RSAParameters() With {
                .Modulus = publicKey.Modulus.ToByteArrayUnsigned(),
                .Exponent = publicKey.Exponent.ToByteArrayUnsigned()
            }
        Else
            Throw New Exception("PEM não contém chave RSA pública válida.")
        End If

        ' Agora gera o XML compatível com .NET
        Using rsa As New RSACryptoServiceProvider()
            rsa.ImportParameters(rsaParams)
            ' False limits the XML to Modulus and Exponent.
            Return rsa.ToXmlString(False)
        End Using
    End Function
End Class
