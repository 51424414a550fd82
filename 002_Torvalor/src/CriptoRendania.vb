Imports System.Security.Cryptography
Imports System.IO

'CLASSE QUE SE ENCARREGA DE ENCRIPTAR E DESENCRIPTAR TEXTO COM UMA CHAVE INDICADA
Public NotInheritable Class CriptoRendania

    'VARIAVEL DE CLASSE QUE GUARDA O PROVEDOR DE ENCRIPTACAO
    Private ProverDeSeguranca As TripleDESCryptoServiceProvider

    'CONSTRUTOR DA CLASSE
    Sub New(ByVal Chave50 As String)

        Me.ProverDeSeguranca = New TripleDESCryptoServiceProvider()
        Me.ProverDeSeguranca.Key = TruncateHash(Chave50, ProverDeSeguranca.KeySize \ 8)
        Me.ProverDeSeguranca.IV = TruncateHash("", ProverDeSeguranca.BlockSize \ 8)

    End Sub

    'FUNCAO QUE GERA O HASH DA CHAVE NO TAMANHO PEDIDO
    Private Function TruncateHash(ByVal Chave50 As String, ByVal Tamanho50 As Integer) As Byte()

        Dim sha1 As New SHA1CryptoServiceProvider()
        Dim Bytes_da_minha_chave() As Byte = Text.Encoding.Unicode.GetBytes(Chave50)
        Dim resposta_hash() As Byte
        resposta_hash = sha1.ComputeHash(Bytes_da_minha_chave)
        ReDim Preserve resposta_hash(Tamanho50 - 1)
        Return resposta_hash
    End Function

    'FUNCAO PARA ENCRIPTAR 
    Public Function EXCRIPTAR_TEXTO(ByVal TextoParaCriptografar50 As String) As String

        Dim Texto_em_Bytes() As Byte = Text.Encoding.Unicode.GetBytes(TextoParaCriptografar50)
        Dim ms As MemoryStream = New MemoryStream()
        Dim FluxoDeEncriptacao As CryptoStream = New CryptoStream(ms, Me.ProverDeSeguranca.CreateEncryptor(), CryptoStreamMode.Write)
        FluxoDeEncriptacao.Write(Texto_em_Bytes, 0, Texto_em_Bytes.Length)
        FluxoDeEncriptacao.FlushFinalBlock()

        Return Convert.ToBase64String(ms.ToArray())

    End Function

    'FUNCAO PARA DESENCRIPTAR
    Public Function DESENCRIPTAR(ByVal Texto_Encriptado50 As String) As String

        Dim Texto_Encriptado() As Byte = Convert.FromBase64String(Texto_Encriptado50)
        Dim mems As New MemoryStream()
        Dim FluxoDeDesencriptacao As New CryptoStream(mems, Me.ProverDeSeguranca.CreateDecryptor(), CryptoStreamMode.Write)
        FluxoDeDesencriptacao.Write(Texto_Encriptado, 0, Texto_Encriptado.Length)
        FluxoDeDesencriptacao.FlushFinalBlock()
        Return Text.Encoding.Unicode.GetString(mems.ToArray())

    End Function

End Class
