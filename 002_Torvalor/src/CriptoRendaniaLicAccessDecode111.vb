''' <summary>
''' Turns a semicolon-separated licence string into an instance. Field 0 becomes CodigoLicenca, 1
''' becomes Serie, 2 becomes CodigoModulo and 3 becomes Tempo, converted implicitly to Integer, so
''' "A;B;C;7" gives Tempo 7. Fewer than four fields or a non-numeric fourth field throws, and extra
''' fields are ignored. The first factory splits its argument as given and leaves NomeModulo unset;
''' the second first passes it through CriptoRendaniaEstatico.DESENCRIPTAR and sets NomeModulo to
''' "Indefinido". For "Demo", "DEMO", "Vazio" or an empty string (Nothing compares equal to "" in
''' VB), the second skips decryption and returns codes "0", Tempo 30 and NomeModulo "Erro".
''' </summary>
Public Class CriptoRendaniaLicAccessDecode111
    Public Property CodigoLicenca As String
    Public Property Serie As String
    Public Property CodigoModulo As String
    Public Property NomeModulo As String
    Public Property Tempo As Integer
    Public Shared Function CONVERTER_DE_SERIAL_DESCODIFICADO_PARA_CLASSE(ByVal Serial50 As String) As CriptoRendaniaLicAccessDecode111
        Dim ALVO As New CriptoRendaniaEstatico
        Dim serial As String : serial = Serial50
        Dim DESENCODED As String = serial
        Dim Combining As Array = DESENCODED.Split(Char.Parse(";"))
        Dim CRIPTOANALIZADOR As New CriptoRendaniaLicAccessDecode111
        ' descodificação 
        CRIPTOANALIZADOR.CodigoLicenca = Combining(0)
        CRIPTOANALIZADOR.Serie = Combining(1)
        CRIPTOANALIZADOR.CodigoModulo = Combining(2)
        CRIPTOANALIZADOR.Tempo = Combining(3)
        Return CRIPTOANALIZADOR
    End Function
    Public Shared Function CONVERTER_DE_SERIAL_nao_DESCODIFICADO_PARA_CLASSE(ByVal Serial50 As String) As CriptoRendaniaLicAccessDecode111

        If Serial50 <> "Demo" And Serial50 <> "DEMO" And Serial50 <> "" And Serial50 <> "Vazio" Then
            Dim ALVO As New CriptoRendaniaEstatico
            Dim RESULTADO As String
            RESULTADO = ALVO.DESENCRIPTAR(Serial50)
            Dim TEXTOMISTURADO As String = RESULTADO
            Dim DESENCODED As String = TEXTOMISTURADO
            Dim Combining As Array = DESENCODED.Split(Char.Parse(";"))
            Dim CRIPTOANALIZADOR As New CriptoRendaniaLicAccessDecode111
            ' descodificação 
            CRIPTOANALIZADOR.CodigoLicenca = Combining(0)
            CRIPTOANALIZADOR.Serie = Combining(1)
            CRIPTOANALIZADOR.CodigoModulo = Combining(2)
            CRIPTOANALIZADOR.Tempo = Combining(3)
            CRIPTOANALIZADOR.NomeModulo = "Indefinido"
            Return CRIPTOANALIZADOR
        Else
            Dim BAD_ANALISADOR As New CriptoRendaniaLicAccessDecode111
            ' descodificação 
            BAD_ANALISADOR.CodigoLicenca = "0"
            BAD_ANALISADOR.Serie = "0"
            BAD_ANALISADOR.CodigoModulo = "0"
            BAD_ANALISADOR.Tempo = 30
            BAD_ANALISADOR.NomeModulo = "Erro"

            Return BAD_ANALISADOR
        End If
    End Function
End Class
