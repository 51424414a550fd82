''' <summary>
''' Reads a serial back into its day count, module code and a masked NIF. It undoes the encoder's
''' dashes and reversal, then takes characters at fixed positions counted from the left, so the
''' length of the trailing letter does not shift them. The text DEMO, in any case, yields 30 days
''' and Demo values instead.
''' </summary>
Public Class SerialRendaniaDescodificador
    Public Property Tempo_de_Uso As Integer
    Public Property NifDoSerial As String
    Public Property CodigoDoModulo As String

    'Ou seja prencher apenas o serial completo
    Sub New(Serial_completo50 As String)

        Dim Ano As String
        Dim Day As Integer
        Dim Serial_Invertido, A1, A2, A3, A4, A5 As String
        Dim Numero_do_Modulo As String
        Dim NIF_DO_SERIAL As String

        If Strings.UCase(Serial_completo50) <> "DEMO" Then
            Serial_Invertido = Strings.StrReverse(Serial_completo50.Replace("-", ""))
            'Parte do Modulo: a primeira e a ultima letra

            A3 = Strings.Left(Serial_Invertido, 1)
            ' With "Q42B-9030-1A" restored to "A10309B24Q", position 1 gives A and position 7
            ' gives B, so the module is "AB". Positions 3–5 give 30 days, and positions 2 and 6
            ' give the NIF "1...9".
            A4 = Strings.Mid(Serial_Invertido, 7, 1)
            Numero_do_Modulo = A3 & A4

            'Aqui Pegamos o Tempo de Uso
            Day = Strings.Mid(Serial_Invertido, 3, 3)

            'Agora Vamos Pegar o Nif
            A1 = Strings.Mid(Serial_Invertido, 2, 1)
            A2 = Strings.Mid(Serial_Invertido, 6, 1)
            NIF_DO_SERIAL = A1 & "..." & A2

            Dim Codigo_Ano As Integer = Strings.Mid(Serial_Invertido, 8, 2)
            Ano = "20" & Codigo_Ano

            A5 = Strings.Right(Serial_Invertido, 1)


            Dim Tempo_de_Uso50 As Integer = Day

            Tempo_de_Uso = Tempo_de_Uso50
            CodigoDoModulo = Numero_do_Modulo
            NifDoSerial = NIF_DO_SERIAL

        Else

            Tempo_de_Uso = 30
            CodigoDoModulo = "Demo"
            NifDoSerial = "Demo"


        End If


    End Sub

End Class
