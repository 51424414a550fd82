Imports System.Security.Cryptography
Imports System.Text
Imports System.Windows.Forms
''' <summary>
''' Static RSA helpers for signing, verifying, encrypting and decrypting text. Apart from the
''' Chilkat method, keys arrive as .NET XML key strings, text becomes bytes as UTF-8, and binary
''' results travel as Base64, so each signer must be paired with the verifier that uses the same
''' hash.
''' </summary>
Public Class AssinaturaDIgital
    ''' <summary>
    ''' Verificar Paridade
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Function VERIFICAR_PARIDADE_DAS_CHAVES(ChavePrivadaXML50 As String, ChavePublicaXML50 As String) As Boolean
        ' Tests whether two keys form a pair: it signs the SHA-1 hash of a fixed sample text with
        ' the private key and verifies that signature with the public key. Any sample would do,
        ' since only the keys vary.
        Dim paridadeDeChaves As Boolean = False
        'Deve conter paridade se: a chave pública verifica o hash e a assinatura
        'calculada com a chave privada.  
        Dim data As String = "Texto de exemplo"
        'Vamos usar uma chave para 1024 bits
        Dim rsaKey As New System.Security.Cryptography.RSACryptoServiceProvider(1024)
        rsaKey.FromXmlString(ChavePrivadaXML50) 'Isto define a chave privada para assinar os dados
        Dim CalculadorSHA1 As New System.Security.Cryptography.SHA1Managed()
        Dim HashDoTexto As Byte() = CalculadorSHA1.ComputeHash(System.Text.Encoding.UTF8.GetBytes(data))
        Dim Assinatura As Byte() = rsaKey.SignHash(HashDoTexto, CryptoConfig.MapNameToOID("SHA1"))
        ' Loading the public key replaces the private one in the same provider, so the check below
        ' succeeds only if this public key matches the key that produced Assinatura.
        rsaKey.FromXmlString(ChavePublicaXML50)
        Dim verificarAssinatura As Boolean = rsaKey.VerifyHash(HashDoTexto, CryptoConfig.MapNameToOID("SHA1"), Assinatura)
        If verificarAssinatura = True Then
            paridadeDeChaves = True
        Else
            paridadeDeChaves = False
        End If

        rsaKey.Dispose()
        Return paridadeDeChaves
    End Function
    Public Shared Function ASSINAT_ESTE_TEXTO_CHILKAT(Chave_Privada50 As String, Texto50 As String) As String
        Dim rsa As New Chilkat.Rsa
        Dim success As Boolean
        success = rsa.ImportPrivateKey(Chave_Privada50)

        ' A failed import only shows a message, and SignStringENC still runs.
        If (success = False) Then
            MessageBox.Show("erro ao importar a chave privada!")
        End If
        rsa.EncodingMode = "base64"
        ' Asks for big-endian signature bytes, the byte order the .NET RSA methods in this class
        ' produce and expect.
        rsa.LittleEndian = False
        Return rsa.SignStringENC(Texto50, "sha-1")
    End Function
    ''' <summary>
    ''' Signs the SHA-1 hash of the UTF-8 text with PKCS#1 v1.5 padding, and VERIFICAR_ASSINATURA
    ''' accepts its output.
    ''' </summary>
    Public Shared Function ASSINAT_ESTE_TEXTO11(ChavePrivada50 As String, Texto_a_encriptar50 As String) As String
        Dim VARRSA As New RSACryptoServiceProvider
        VARRSA.FromXmlString(ChavePrivada50)
        Dim VarSha1 As New SHA1CryptoServiceProvider
        Dim Hash As Byte()
        Dim dados As Byte() = Encoding.UTF8.GetBytes(Texto_a_encriptar50)
        Hash = VarSha1.ComputeHash(dados)
        Dim Sinal As Byte()
        Sinal = VARRSA.SignHash(Hash, CryptoConfig.MapNameToOID("SHA1"))
        Return Convert.ToBase64String(Sinal)
    End Function
    ''' <summary>
    ''' 4-validar assinatura
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Function VERIFICAR_ASSINATURA(TextoOriginal50 As String, TextoAssinado50 As String, ChavePublicaXML50 As String) As Boolean
        Dim VARRSA As New RSACryptoServiceProvider
        VARRSA.FromXmlString(ChavePublicaXML50)
        Dim SinalConvertidoParaByte As Byte() = System.Convert.FromBase64String(TextoAssinado50)
        Dim DadosConvertidoParaByte As Byte() = System.Text.Encoding.UTF8.GetBytes(TextoOriginal50)
        ' VerifyData computes the SHA-1 hash itself, which matches the hash-then-SignHash steps of
        ' ASSINAT_ESTE_TEXTO11. A changed text or a wrong key returns False, while signature text
        ' that is not Base64 throws FormatException at the conversion above.
        Return VARRSA.VerifyData(DadosConvertidoParaByte, "sha1", SinalConvertidoParaByte)
    End Function
    ''' <summary>
    ''' SHA-256 counterpart of ASSINAT_ESTE_TEXTO11. The algorithm OID is embedded in the signature,
    ''' so its output verifies with VERIFICAR_ASSINATURA_SHA_256 and not with the SHA-1 verifier.
    ''' </summary>
    Public Shared Function ASSINAT_ESTE_TEXTO_SHA_256(ChavePrivada50 As String, Texto_a_encriptar50 As String) As String
        Dim VARRSA As New RSACryptoServiceProvider
        VARRSA.FromXmlString(ChavePrivada50)
        'agora vamos calcular o sinal. 
        Dim Hash As Byte()
        Dim VarSha256 As New SHA256CryptoServiceProvider
        Dim dados As Byte() = Encoding.UTF8.GetBytes(Texto_a_encriptar50)
        Hash = VarSha256.ComputeHash(dados)
        Dim Sinal As Byte()
        Sinal = VARRSA.SignHash(Hash, CryptoConfig.MapNameToOID("SHA256"))
        Return Convert.ToBase64String(Sinal)
    End Function
    Public Shared Function VERIFICAR_ASSINATURA_SHA_256(TextoOriginal50 As String, TextoAssinado50 As String, ChavePublicaXML50 As String) As Boolean
        Dim VARRSA As New RSACryptoServiceProvider
        VARRSA.FromXmlString(ChavePublicaXML50)
        'o verificador deve corressponder ao signatário
        Dim SHA256 As New SHA256CryptoServiceProvider
        Dim dados As Byte() = Encoding.UTF8.GetBytes(TextoOriginal50)
        Dim HashDeVerificador As Byte() = SHA256.ComputeHash(dados)
        Dim SinalConvertidoParaByte As Byte() = System.Convert.FromBase64String(TextoAssinado50)
        Return VARRSA.VerifyHash(HashDeVerificador, CryptoConfig.MapNameToOID("SHA256"), SinalConvertidoParaByte)
    End Function
    Public Shared Function ENCRIPTAR_COM_CHAVE_PUBLICA(Texto50 As String, ChavePublicaXML50 As String) As String
        Using rsa As New RSACryptoServiceProvider()
            rsa.FromXmlString(ChavePublicaXML50)
            Dim textoConvertido As Byte() = Encoding.UTF8.GetBytes(Texto50)
            ' False selects PKCS#1 v1.5 padding, which limits input to the key size in bytes minus
            ' 11. For example, a 1024-bit key takes at most 117 UTF-8 bytes, and longer text
            ' throws CryptographicException.
            Dim TextoCriptografadoEmByte As Byte() = rsa.Encrypt(textoConvertido, False)
            Return Convert.ToBase64String(TextoCriptografadoEmByte)
        End Using
    End Function
    Public Shared Function DESENCRIPTAR_COM_CHAVE_PRIVADA(TextoCriptografado As String, ChavePrivadaXML As String) As String
        Using rsa As New RSACryptoServiceProvider()
            rsa.FromXmlString(ChavePrivadaXML)
            Dim TextoConvertidoParaByte As Byte() = Convert.FromBase64String(TextoCriptografado)
            ' Must use the same False padding flag as the encryption; a wrong key or altered
            ' ciphertext throws instead of returning text.
            Dim textoDesncriptadoEmByte As Byte() = rsa.Decrypt(TextoConvertidoParaByte, False)
            Return Encoding.UTF8.GetString(textoDesncriptadoEmByte)
        End Using
    End Function
End Class
