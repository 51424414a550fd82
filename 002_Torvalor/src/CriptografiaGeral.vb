Imports System.Runtime.Serialization.Formatters.Binary
Imports Org.BouncyCastle.Asn1
Imports System.Text
Imports System
Imports System.IO.Directory
Imports System.IO.Compression
Imports System.Security.Cryptography

Public Class CriptografiaGeral

    '////////////////////////////////////
    'Codigo de geracao da UUID V4.
    Public Shared Function GERAR_UUID_V4() As String
        ' Gerar um array de 16 bytes (128 bits) com valores aleatórios criptograficamente fortes 
        Dim uuidBytes As Byte() = New Byte(15) {}
        Using rnd = New RNGCryptoServiceProvider()
            rnd.GetBytes(uuidBytes)
        End Using

        ' Definir octeto UUID para 4 masked para indicar a versão 4 
        uuidBytes(7) = CByte((uuidBytes(7) And &H0F) Or &H40)

        ' Defina os dois bits mais significativos de octeto de UUID para 10. 
        uuidBytes(8) = CByte((uuidBytes(8) And &H3F) Or &H80)

        ' retornar um novo GUID com os bytes de UUID.
        Return New Guid(uuidBytes).ToString()
    End Function
    '////////////////////////////////////


End Class
