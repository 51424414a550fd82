''' <summary>
''' Builds a licence serial from a day count, a module code and a NIF. It takes the first and last
''' characters of the module and the NIF, the padded days, the last two digits of the current year
''' and a letter chosen from the current second. It then reverses the text and inserts two dashes.
''' SerialRendaniaDescodificador reads the same positions back.
''' </summary>
Public Class SerialRendaniaCodificador
    Public Property Serial_bruto As String
    Public Property Serial_final As String

    Sub New(Tempo_em_Dias50 As Integer, Modulo50 As String, NIF50 As String)

        'Convertendo o Tempo para ficar no formato TresDigitos
        Dim Tempo As String = Converter.Converter_Numero_inteiro_em_String_e_definir_o_Comprimento(Tempo_em_Dias50, 3)

        Dim A As String
        Dim SegundoDeInstalacao As String = Now.Second
        Dim SegundoDividido = SegundoDeInstalacao / 3

        Dim Indice As Integer
        ' Seconds 0 and 1 are forced to 1. After dividing by 3 and rounding, Indice is 1 for
        ' seconds 0–4 and reaches 20 only at second 59.
        If SegundoDeInstalacao < 2 Then SegundoDividido = 1

        Indice = Math.Round(SegundoDividido)

        A = Converter.NUMERO_PARA_LETRA(Indice)

        'O que interessa esta no A

        Dim SerialBruto As String
        Dim Segundo2 As String = Strings.Right(Now.Year, 2)
        Dim Modulo As String = Strings.Left(Modulo50, 1)
        Dim Modulo2 As String = Strings.Right(Modulo50, 1)
        Dim NIF As String = Strings.Left(NIF50, 1)
        Dim NIF2 As String = Strings.Right(NIF50, 1)
        SerialBruto = Modulo & NIF & Tempo & NIF2 & Modulo2 & Segundo2 & A
        Dim SerialC As String = Strings.StrReverse(SerialBruto)

        Dim C, D, E As String
        Dim II As Integer = 0

        C = SerialC

        'Acertando os Caracteres ***
        II = II + 4
        ' Example: module "AB", NIF "123456789", 30 days, year 2024 and letter Q give bruto
        ' "A10309B24Q". Reversed, this is "Q42B90301A", and the dashes turn it into
        ' "Q42B-9030-1A".
        D = C.Insert(II, "-")
        II = II + 5
        E = D.Insert(II, "-")

        Serial_bruto = SerialBruto
        Serial_final = E

    End Sub

End Class
