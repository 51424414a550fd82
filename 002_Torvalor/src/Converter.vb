''' <summary>
''' Shared helper functions turn dates, amounts, tax rates, country codes and document codes into
''' the text forms the rest of the program prints, shows or exports, and parse a few of them back.
''' The class holds no state, so any function can be called at any time and in any order. Most date
''' and time formatters build each part through
''' Converter_Numero_inteiro_em_String_e_definir_o_Comprimento, which pads with zeros on the left.
''' The tax helpers split an amount into base and tax, either by dividing out a rate already
''' included or by multiplying on a rate added to it.
''' </summary>
Public Class Converter

    Public Shared Function FORMATAR_DATA_AAAA_MM_DD(ByVal Data50 As Date) As String
        'poreste formato:  2013-06-12
        Dim Ano86 As String = Data50.Year
        Dim Mes86 As String = Converter_Numero_inteiro_em_String_e_definir_o_Comprimento(Data50.Month, 2)
        Dim Dia86 As String = Converter_Numero_inteiro_em_String_e_definir_o_Comprimento(Data50.Day, 2)
        Return Ano86 & "-" & Mes86 & "-" & Dia86
    End Function

    Public Shared Function FORMATAR_MINUTO_EM_NUMERO_DE_HORAS_TEXTO(ByVal Minutos50 As Integer) As String
        'retorna por exemplo 04H00
        Dim Resultado50 As String = ""
        ' Integer division splits the minutes into whole hours and a remainder, so 250 gives 4 and
        ' 10 and the result is "04H10"; hours above 99 keep all their digits, so 6000 gives
        ' "100H00".
        Dim horas50 As Integer = Minutos50 \ 60
        Dim minutosRestantes50 As Integer = Minutos50 Mod 60
        Dim HorasString69 As String = Converter.Converter_Numero_inteiro_em_String_e_definir_o_Comprimento(horas50, 2)
        Dim MInutosString69 As String = Converter.Converter_Numero_inteiro_em_String_e_definir_o_Comprimento(minutosRestantes50, 2)
        Resultado50 = HorasString69 + "H" + MInutosString69
        Return Resultado50
    End Function

    Public Shared Function BUSCAR_IMPOSTO_DE_CONSUMO_INCLUIDO_NESTE_VALOR1(ByVal Valor50 As Double, ByVal Taxa_do_Imposto50 As Double) As Double
        'valor da retensao
        ' The amount already includes the tax, so the base is taken out by division. For example,
        ' 114 at a 14 rate gives a base of 100 and a tax of 14.
        Dim ValorSemImposto84 As Double = Valor50 / (1 + Taxa_do_Imposto50 / 100)
        ' A zero rate divides by 1, so the base equals the amount and the returned tax is 0.
        Return Valor50 - ValorSemImposto84
    End Function

    Public Shared Function BOLEANO_para_PORTUGUES(ByVal Valor_Boleano50 As String) As String
        ' The String argument is converted implicitly to Boolean, so "True" or "False" in any
        ' letter case work, numeric text such as "1" or "0" is read as a number, and other text
        ' makes the conversion throw an InvalidCastException.
        If Valor_Boleano50 Then
            Return "Sim"
        Else
            Return "Não"
        End If
    End Function

    Public Shared Function PORTUGUES_para_BOLEANO(ByVal Valor_Em_Portugues50 As String) As Boolean
        ' Only "sim" in any letter case gives True; every other text, including "não", gives
        ' False.
        If UCase(Valor_Em_Portugues50) = "SIM" Then
            Return True
        Else
            Return False
        End If
    End Function

    'estes 2 retornam uma String a partir de um numero
    Public Shared Function Converter_Numero_inteiro_em_String_e_definir_o_Comprimento(ByVal Numero50 As Integer, ByVal Comprimento50 As Integer) As String
        'eu uso esta funcao quando quero que um numero seja apresentado com o comprimento absoluto de 2 digitos por exemplo. Exemplo 08
        Dim NumeroComceroEsquerda85 As String = Numero50.ToString
        ' Zeros are added on the left until the text reaches the requested length, and longer text
        ' is never cut, so 8 at length 2 gives "08" while 123 stays "123"; a minus sign counts
        ' toward the length.
        While NumeroComceroEsquerda85.Length < Comprimento50
            NumeroComceroEsquerda85 = "0" + NumeroComceroEsquerda85
        End While
        Return NumeroComceroEsquerda85
    End Function

    ''' <summary>
    ''' FormatNumber rounds to the requested decimals as text in the current culture, and that text
    ''' is converted back to Double, so 2.123456 with the default 4 gives 2.1235.
    ''' </summary>
    Public Shared Function DEFINIR_PRECISAO_DECIMAL(ByVal Numero_Decimal50 As Double, Optional ByVal CasasDecimais50 As Integer = 4) As Double
        'Define a precisao decimal do valor
        Return FormatNumber(Numero_Decimal50, CasasDecimais50)
    End Function

    Public Shared Function BUSCAR_CODIGO_ISO_DO_PAIS_PELO_NOME(ByVal nOME_DO_pAIS50 As String) As String
        ' Input that matches nothing falls back to "AO". Because the argument is upper-cased
        ' before each test, either the Portuguese country name or the code matches in any letter
        ' case, so "brasil" gives "BR"; the United States maps to the three-letter "USA".
        Dim Resultado50 As String = "AO"
        '/////////////////////////////////////////////////////////////////////////////////
        If UCase(nOME_DO_pAIS50) = "ANGOLA" Or UCase(nOME_DO_pAIS50) = "AO" Then
            Resultado50 = "AO"
            '/////////////////////////////////////////////////////////////////////////////////
        ElseIf UCase(nOME_DO_pAIS50) = "FRANÇA" Or UCase(nOME_DO_pAIS50) = "FR" Then
            Resultado50 = "FR"
        ElseIf UCase(nOME_DO_pAIS50) = "BRASIL" Or UCase(nOME_DO_pAIS50) = "BR" Then
            Resultado50 = "BR"
        ElseIf UCase(nOME_DO_pAIS50) = "ESTADOS UNIDOS DA AMÉRICA" Or UCase(nOME_DO_pAIS50) = "USA" Then
            Resultado50 = "USA"
        End If
        Return Resultado50
    End Function

    Public Shared Function BUSCAR_NOME_DO_PAIS_PELO_CODIGO_ISO(ByVal Codigo_ISO50 As String) As String
        ' Input that matches nothing gives "Angola". Like the reverse lookup, this accepts either
        ' the name or the code, but Portugal is recognised only here and the United States only in
        ' BUSCAR_CODIGO_ISO_DO_PAIS_PELO_NOME.
        Dim Resultado50 As String = "Angola"
        '/////////////////////////////////////////////////////////////////////////////////
        If UCase(Codigo_ISO50) = "ANGOLA" Or UCase(Codigo_ISO50) = "AO" Then
            Resultado50 = "Angola"
            '/////////////////////////////////////////////////////////////////////////////////
        ElseIf UCase(Codigo_ISO50) = "FRANÇA" Or UCase(Codigo_ISO50) = "FR" Then
            Resultado50 = "França"
        ElseIf UCase(Codigo_ISO50) = "BRASIL" Or UCase(Codigo_ISO50) = "BR" Then
            Resultado50 = "Brasil"
        ElseIf UCase(Codigo_ISO50) = "PORTUGAL" Or UCase(Codigo_ISO50) = "PT" Then
            Resultado50 = "Portugal"
        End If
        Return Resultado50
    End Function

    Public Shared Function DE_NUMERO_PARA_LETRA(ByVal Numero50 As Integer) As String
        Dim Resultado86 As String = "Angola"
        '////////////////////////////////////
        If Numero50 = 1 Then
            Resultado86 = "A"
        ElseIf Numero50 = 2 Then
            Resultado86 = "B"
        ElseIf Numero50 = 3 Then
            Resultado86 = "C"
        ElseIf Numero50 = 4 Then
            Resultado86 = "D"
        ElseIf Numero50 = 5 Then
            Resultado86 = "E"
        ElseIf Numero50 = 6 Then
            Resultado86 = "F"
        ElseIf Numero50 = 7 Then
            Resultado86 = "G"
        ElseIf Numero50 = 8 Then
            Resultado86 = "H"
        ElseIf Numero50 = 9 Then
            Resultado86 = "I"
        ElseIf Numero50 = 10 Then
            Resultado86 = "J"
        ElseIf Numero50 = 11 Then
            Resultado86 = "K"
        ElseIf Numero50 = 12 Then
            Resultado86 = "L"
        ElseIf Numero50 = 13 Then
            Resultado86 = "M"
        ElseIf Numero50 = 14 Then
            Resultado86 = "N"
        ElseIf Numero50 = 15 Then
            Resultado86 = "O"
        ElseIf Numero50 = 16 Then
            Resultado86 = "P"
        ElseIf Numero50 = 17 Then
            Resultado86 = "Q"
        ElseIf Numero50 = 18 Then
            Resultado86 = "R"
        ElseIf Numero50 = 19 Then
            Resultado86 = "S"
        ElseIf Numero50 = 20 Then
            Resultado86 = "T"
        ElseIf Numero50 = 21 Then
            Resultado86 = "U"
        ElseIf Numero50 = 22 Then
            Resultado86 = "V"
        ElseIf Numero50 = 23 Then
            Resultado86 = "W"
        ElseIf Numero50 = 24 Then
            Resultado86 = "X"
        ElseIf Numero50 = 25 Then
            Resultado86 = "Y"
        ElseIf Numero50 = 26 Then
            Resultado86 = "Z"
        ElseIf Numero50 = 27 Then
            Resultado86 = "AA"
        ElseIf Numero50 = 28 Then
            Resultado86 = "AB"
        ElseIf Numero50 = 29 Then
            Resultado86 = "AC"
        ElseIf Numero50 = 30 Then
            Resultado86 = "AD"
        Else
            Resultado86 = Numero50
        End If
        '////////////////////////////////////////////
        Return Resultado86
    End Function

    Public Shared Function BUSCAR_O_MES_EM_QUE_SE_PRODUZIU_ESTE_DOCUMENTO(ByVal Data_Inicio50 As Date, ByVal Data_Fim50 As Date, ByVal Data_do_documento50 As String) As Integer
        'ao usar esta funcao, sempre criar uma tabela nesta data, para salvar cada resultado que retornar
        'SAFT - EXPORTACAO PARA CONTABILIDADE
        Dim mes50 As Integer = 1
        Return mes50
    End Function

    Public Shared Function ESTA_EMPRESA_ADERIU_AO_IVA() As Integer
        Dim REsultado50 As Integer = 0
        'SE ESTA EMPRESA ESTAR EMQUADRADA NO IVA, DEVOLVE-ME EM bit/bool, 0 se sim, e 1 se nao
        '//////////////////////////////////
        Return REsultado50
    End Function

    Public Shared Function BUSCAR_CODIGO_DO_TIPO_DE_IMPOSTO() As String
        Dim Resultado84 As String = "IVA"
        'aqui devia verificar se a empresa esta enquadrada no IVA ou não. Ou seja, seria um codigo lite que verifica que
        'por exemplo, se há retensao ou não no documento
        '/////////////////////////////////////////
        Return Resultado84
    End Function

    ''' <summary>
    ''' The characters at positions 0, 10, 20 and 30 are taken, so the signature must have at least
    ''' 31 characters or Substring throws ArgumentOutOfRangeException; for a 40-character text, the
    ''' result is its 1st, 11th, 21st and 31st characters.
    ''' </summary>
    Public Shared Function Assinatura_para_4_digitos(ByVal Signature50 As String) As String
        'Esta funcao permite colocar uma assinatura de 4 digitos alternos
        Dim digito02 As String = Signature50.Substring(0, 1)
        Dim digito11 As String = Signature50.Substring(10, 1)
        Dim digito20 As String = Signature50.Substring(20, 1)
        Dim digito30 As String = Signature50.Substring(30, 1)
        Return digito02 + digito11 + digito20 + digito30
    End Function

    ''' <summary>
    ''' Declared without a return type, so it returns an Object holding one of the strings below.
    ''' Codes are compared as given, without upper-casing, and anything other than FT, FR, VD or RC
    ''' gives "OUTRO DOC".
    ''' </summary>
    Public Shared Function DE_CODIGO_PARA_NOME_DO_TIPO_DE_DOCUMENTO(ByVal Codigo50 As String)
        Dim Resultado69 As String = "----"
        If Codigo50 = "FT" Then
            Resultado69 = "FACTURA"
        ElseIf Codigo50 = "FR" Then
            Resultado69 = "FACTURA/RECIBO"
        ElseIf Codigo50 = "VD" Then
            Resultado69 = "VENDA À DINHEIRO"
        ElseIf Codigo50 = "RC" Then
            Resultado69 = "RECIBO"
        Else
            Resultado69 = "OUTRO DOC"
        End If
        Return Resultado69
    End Function

    ''' <summary>
    ''' No range checks are made here, and the time of day stored in Data50 is ignored in favour of
    ''' the three integers. Each part is padded to two digits, so 8 May 2012 with 21, 23 and 0 gives
    ''' "2012-05-08T21:23:00".
    ''' </summary>
    Public Shared Function COLOCATR_ESTA_DATA_EM_TEMPO_COMPLETO_SAFT(ByVal Data50 As Date, ByVal Hora50 As Integer, ByVal Minuto50 As Integer, ByVal Segundo50 As Integer) As String
        '2012-05-08    21:23:00
        'data normal
        Dim Hora87 As String
        Dim Minuto87 As String
        Dim Segundo87 As String
        '/////////////////////////////////////////////////
        Dim Ano86 As String = Data50.Year
        Dim Mes86 As String = Converter_Numero_inteiro_em_String_e_definir_o_Comprimento(Data50.Month, 2)
        Dim Dia86 As String = Converter_Numero_inteiro_em_String_e_definir_o_Comprimento(Data50.Day, 2)
        '////////////////////TEMPO/////////////////////////////
        Hora87 = Converter_Numero_inteiro_em_String_e_definir_o_Comprimento(Hora50, 2)
        Minuto87 = Converter_Numero_inteiro_em_String_e_definir_o_Comprimento(Minuto50, 2)
        Segundo87 = Converter_Numero_inteiro_em_String_e_definir_o_Comprimento(Segundo50, 2)
        'finalmente
        Return Ano86 & "-" & Mes86 & "-" & Dia86 & "T" & Hora87 & ":" & Minuto87 & ":" & Segundo87
    End Function

    Public Shared Function COLOCATR_ESTA_DATA_EM_TEMPO_COMPLETO_FE(ByVal Data50 As Date, ByVal Hora50 As Integer, ByVal Minuto50 As Integer, ByVal Segundo50 As Integer) As String
        '2014-06-17T00:16:09+01:00
        If Hora50 < 0 OrElse Hora50 > 23 Then
            Throw New ArgumentException("Hora deve estar entre 0 e 23")
        End If
        If Minuto50 < 0 OrElse Minuto50 > 59 Then
            Throw New ArgumentException("Minuto deve estar entre 0 e 59")
        End If
        If Segundo50 < 0 OrElse Segundo50 > 59 Then
            Throw New ArgumentException("Segundo deve estar entre 0 e 59")
        End If
        Dim ano As String = Data50.Year
        Dim mes As String = Data50.Month.ToString("00")
        Dim dia As String = Data50.Day.ToString("00")
        Dim hora As String = Hora50.ToString("00")
        Dim minuto As String = Minuto50.ToString("00")
        Dim segundo As String = Segundo50.ToString("00")
        '////////////////////TEMPO/////////////////////////////
        Return String.Format("{0}-{1}-{2}T{3}:{4}:{5}+01:00", ano, mes, dia, hora, minuto, segundo)
    End Function

    ''' <summary>
    ''' Here the day comes first and seconds are dropped, so 8 May 2012 at 21:23:45 gives
    ''' "08-05-2012T21:23".
    ''' </summary>
    Public Shared Function COLOCATR_ESTA_DATA_EM_TEMPO_SEM_SEGUNDO(ByVal DataHora50 As Date) As String
        'data normal
        Dim Ano86 As String = DataHora50.Year
        Dim Mes86 As String = Converter_Numero_inteiro_em_String_e_definir_o_Comprimento(DataHora50.Month, 2)
        Dim Dia86 As String = Converter_Numero_inteiro_em_String_e_definir_o_Comprimento(DataHora50.Day, 2)
        Dim Hora87 As String = Converter_Numero_inteiro_em_String_e_definir_o_Comprimento(DataHora50.Hour, 2)
        Dim Minuto87 As String = Converter_Numero_inteiro_em_String_e_definir_o_Comprimento(DataHora50.Minute, 2)
        'finalmente
        Return Dia86 & "-" & Mes86 & "-" & Ano86 & "T" & Hora87 & ":" & Minuto87
    End Function

    Public Shared Function FORMATAR_DATA_DD_MM_AAAA_SEPARADOR_TRACO(ByVal Data50 As Date) As String
        'poreste formato:  12-06-2013
        Dim Ano86 As String = Data50.Year
        Dim Mes86 As String = Converter_Numero_inteiro_em_String_e_definir_o_Comprimento(Data50.Month, 2)
        Dim Dia86 As String = Converter_Numero_inteiro_em_String_e_definir_o_Comprimento(Data50.Day, 2)
        Return Dia86 & "-" & Mes86 & "-" & Ano86
    End Function

    Public Shared Function DE_DATA_COMPLETA_SAFT_PARA_DATA_COMPLETA_CLIENTE_DD_MM_AAAA(ByVal dATAcOMPLETAsaft50 As Date) As String
        '2012-05-08    21:23:00
        'por exemplo, pegar em " 2013-01-15    11:33:49"    e fazer disto "15-01-2013  11:33:49"
        Dim DataDDMMAAAA84 As String = FORMATAR_DATA_DD_MM_AAAA_SEPARADOR_TRACO(Left(dATAcOMPLETAsaft50, 10))
        Dim Horas84 As String = Right(dATAcOMPLETAsaft50, 8)
        Return DataDDMMAAAA84 & " " & Horas84
    End Function

    ''' <summary>
    ''' The number is returned as display text with a dot for thousands and a comma for decimals. It
    ''' shows at least two decimals, more when the value has them, up to CasasDecimais50 when that
    ''' is 1 to 3 and up to 4 otherwise, optionally followed by a space and the currency name.
    ''' </summary>
    Public Shared Function COLOCAR_NO_FORMATO_CLIENTE(ByVal Numero_Decimal50 As Double, ByVal Mostrar_Moeda50 As Boolean, ByVal ApelidoDaMoeda50 As String, Optional ByVal CasasDecimais50 As Integer = 4) As String
        'este funciona em 2 sistemas, para imprimir ou para visualizar no carrinho
        Dim CasasDecimaisAMostrar As Integer = 2
        Dim ZerosDecimais As String
        Dim DigitosAposAVirgula As Integer
        Dim NumeroEmAsString As String
        Dim QuantasCasasPedidasPeloCliente As Integer
        '/////////////////////////////////////
        QuantasCasasPedidasPeloCliente = 4
        If CasasDecimais50 > 0 And CasasDecimais50 < 4 Then
            QuantasCasasPedidasPeloCliente = CasasDecimais50
        End If
        'este numero decimal em string
        NumeroEmAsString = Numero_Decimal50.ToString
        If NumeroEmAsString.Contains(",") Then
            Dim num As String() = NumeroEmAsString.Split(",")
            DigitosAposAVirgula = num(1).Length
            ' CasasDecimaisAMostrar holds the wanted decimal count. For example,
            ' 2,125 has 3 decimals, which gives the mask "000" and the output "2,125".
            If DigitosAposAVirgula > 2 Then CasasDecimaisAMostrar = DigitosAposAVirgula
        End If
        '/////////////////////////////////////////////////////////////////////////////////////////////////
        'O NOME DA MOEDA
        Dim ApelidoDaMoeda As String = " " + ApelidoDaMoeda50
        If Mostrar_Moeda50 = False Then ApelidoDaMoeda = ""
        '/////
        ZerosDecimais = "00"
        '/////////////////////////////////////////////////////////////////////////////////////
        While ZerosDecimais.Length < CasasDecimaisAMostrar And ZerosDecimais.Length < QuantasCasasPedidasPeloCliente
            ZerosDecimais = ZerosDecimais & "0"
        End While
        'verificar se qhave necessidade de colocar virgula seguida de zeros decimais, se sim, fazer
        Dim Resultado82 As String = ""
        ' Zero skips formatting entirely and always shows "0,00", whatever the decimal settings.
        If Numero_Decimal50 <> 0 Then
            'ponha a virgula porque tem casas decimais e o simbolo
            Resultado82 = Numero_Decimal50.ToString("#,###." + ZerosDecimais + "").Replace(" ", ".").Replace(ChrW(160), ".") & ApelidoDaMoeda
            ' "#,###" writes nothing before the decimal separator for values below 1, so 0,5 comes
            ' out as ",50" and -0,5 as "-,50". Replacing the comma restores the leading zero,
            ' giving "0,50" and "-0,50"; after the group separators become dots, the decimal comma
            ' is the only comma left.
            If Left(Resultado82, 1) = "," Or Left(Resultado82, 2) = "-," Then 'ajuste para equacao algorigmatica com 'INICIO, especificamente no indice 0!
                Resultado82 = Resultado82.Replace(",", "0,")
            End If
        Else
            'nao coloque a virgula porque nao há casas decimais
            Resultado82 = "0,00" & ApelidoDaMoeda
        End If
        Return Resultado82
    End Function

    Public Shared Function COLOCAR_NO_FORMATO_AGT(ByVal Numero_Decimal50 As Double) As String
        ' The invariant culture always writes a dot and two decimals with no grouping, so 1234.5
        ' gives "1234.50" on any machine.
        Return Numero_Decimal50.ToString("0.00", Globalization.CultureInfo.InvariantCulture)
    End Function

    Public Shared Function BUSCAR_IMPOSTO_DE_CONSUMO_INCLUIDO_NESTE_VALOR(ByVal Valor50 As Double, ByVal Taxa_do_Imposto50 As Double) As Double
        'valor da retensao
        ' This is the same computation as BUSCAR_IMPOSTO_DE_CONSUMO_INCLUIDO_NESTE_VALOR1: 114 at
        ' 14 gives 14.
        Dim ValorSemImposto84 As Double = Valor50 / (1 + Taxa_do_Imposto50 / 100)
        Return Valor50 - ValorSemImposto84
    End Function

    Public Shared Function CALCULAR_IMPOSTO_DE_CONSUMO(ByVal Valor50 As Double, ByVal Taxa_do_Imposto50 As Double) As Double
        'valor da reteção
        ' Here the tax is added on top of a base without tax. For example, 100 at a 14 rate gives
        ' 14.
        Return Valor50 * (Taxa_do_Imposto50 / 100)
    End Function

    Public Shared Function DATA_APARA_NOME_DO_DIA_DE_SEMANA(ByVal Data50 As Date) As String
        ' The DayOfWeek value maps to its Portuguese name, so 12 June 2013, a Wednesday, gives
        ' "Quarta-feira".
        Select Case Data50.DayOfWeek
            Case DayOfWeek.Sunday : Return "Domingo"
            Case DayOfWeek.Monday : Return "Segunda-feira"
            Case DayOfWeek.Tuesday : Return "Terça-feira"
            Case DayOfWeek.Wednesday : Return "Quarta-feira"
            Case DayOfWeek.Thursday : Return "Quinta-feira"
            Case DayOfWeek.Friday : Return "Sexta-feira"
            Case DayOfWeek.Saturday : Return "Sábado"
            Case Else : Return "Dia de semana"
        End Select
    End Function


    Public Shared Function BUSCAR_PRECO_SEM_IMPOSTO_INCLUIDO_NESTE_VALOR(ByVal Valor50 As Double, ByVal Taxa_do_Imposto50 As Double) As Double
        ' The included rate is divided out, giving the same base that
        ' BUSCAR_IMPOSTO_DE_CONSUMO_INCLUIDO_NESTE_VALOR subtracts; 114 at 14 gives 100, and this
        ' base plus that tax adds back up to 114.
        Return Valor50 / (1 + Taxa_do_Imposto50 / 100)
    End Function

    Public Shared Function NUMERO_PARA_LETRA(ByVal Numero50 As Integer) As String
        Dim Resultado86 As String = "-"
        'Esta função re retorna uma letra
        '////////////////////////////////////
        If Numero50 = 1 Then
            Resultado86 = "A"
        ElseIf Numero50 = 2 Then
            Resultado86 = "B"
        ElseIf Numero50 = 3 Then
            Resultado86 = "C"
        ElseIf Numero50 = 4 Then
            Resultado86 = "D"
        ElseIf Numero50 = 5 Then
            Resultado86 = "E"
        ElseIf Numero50 = 6 Then
            Resultado86 = "F"
        ElseIf Numero50 = 7 Then
            Resultado86 = "G"
        ElseIf Numero50 = 8 Then
            Resultado86 = "H"
        ElseIf Numero50 = 9 Then
            Resultado86 = "I"
        ElseIf Numero50 = 10 Then
            Resultado86 = "J"
        ElseIf Numero50 = 11 Then
            Resultado86 = "K"
        ElseIf Numero50 = 12 Then
            Resultado86 = "L"
        ElseIf Numero50 = 13 Then
            Resultado86 = "M"
        ElseIf Numero50 = 14 Then
            Resultado86 = "N"
        ElseIf Numero50 = 15 Then
            Resultado86 = "O"
        ElseIf Numero50 = 16 Then
            Resultado86 = "P"
        ElseIf Numero50 = 17 Then
            Resultado86 = "Q"
        ElseIf Numero50 = 18 Then
            Resultado86 = "R"
        ElseIf Numero50 = 19 Then
            Resultado86 = "S"
        ElseIf Numero50 = 20 Then
            Resultado86 = "T"
        ElseIf Numero50 = 21 Then
            Resultado86 = "U"
        ElseIf Numero50 = 22 Then
            Resultado86 = "V"
        ElseIf Numero50 = 23 Then
            Resultado86 = "W"
        ElseIf Numero50 = 24 Then
            Resultado86 = "X"
        ElseIf Numero50 = 25 Then
            Resultado86 = "Y"
        ElseIf Numero50 = 26 Then
            Resultado86 = "Z"
        Else
            Resultado86 = "-"
        End If
        '////////////////////////////////////////////
        Return UCase(Resultado86)
    End Function

    Shared Function LETRA_PARA_NUMERO(ByVal Letra50 As String) As String
        Dim Resultado86 As String = "0"
        '////////////////////////////////////
        If Letra50 = "A" Then
            Resultado86 = 1
        ElseIf Letra50 = "B" Then
            Resultado86 = 2
        ElseIf Letra50 = "C" Then
            Resultado86 = 3
        ElseIf Letra50 = "D" Then
            Resultado86 = 4
        ElseIf Letra50 = "E" Then
            Resultado86 = 5
        ElseIf Letra50 = "F" Then
            Resultado86 = 6
        ElseIf Letra50 = "G" Then
            Resultado86 = 7
        ElseIf Letra50 = "H" Then
            Resultado86 = 8
        ElseIf Letra50 = "I" Then
            Resultado86 = 9
        ElseIf Letra50 = "J" Then
            Resultado86 = 10
        ElseIf Letra50 = "K" Then
            Resultado86 = 11
        ElseIf Letra50 = "L" Then
            Resultado86 = 12
        ElseIf Letra50 = "M" Then
            Resultado86 = 13
        ElseIf Letra50 = "N" Then
            Resultado86 = 14
        ElseIf Letra50 = "O" Then
            Resultado86 = 15
        ElseIf Letra50 = "P" Then
            Resultado86 = 16
        ElseIf Letra50 = "Q" Then
            Resultado86 = 17
        ElseIf Letra50 = "R" Then
            Resultado86 = 18
        ElseIf Letra50 = "S" Then
            Resultado86 = 19
        ElseIf Letra50 = "T" Then
            Resultado86 = 20
        ElseIf Letra50 = "U" Then
            Resultado86 = 21
        ElseIf Letra50 = "V" Then
            Resultado86 = 22
        ElseIf Letra50 = "W" Then
            Resultado86 = 23
        ElseIf Letra50 = "X" Then
            Resultado86 = 24
        ElseIf Letra50 = "Y" Then
            Resultado86 = 25
        ElseIf Letra50 = "Z" Then
            Resultado86 = 26
        Else
            Resultado86 = "-"
        End If
        '////////////////////////////////////////////
        Return UCase(Resultado86)
    End Function

End Class
