Imports System.Drawing
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text.RegularExpressions
Imports Torvalor

' Torvalor's jobs, group by group, called the way their callers call them.

Public Class TorvalorFormatacaoTests

    ''' <summary>
    ''' Each expectation fixes one Converter or ConversaoDeNumeros output for a fixed input. The
    ''' culture-sensitive calls run inside COM_CULTURA with pt-PT, so a dot in the expected text
    ''' shows that the format does not take the comma separator of that culture.
    ''' </summary>
    <Fact>
    Public Sub Converter_formata_datas_horas_e_valores_AGT()
        ' 250 minutes is 4 hours and 10 minutes, so the hours are padded to two digits and joined
        ' with "H" to give "04H10".
        Assert.Equal("04H10", Converter.FORMATAR_MINUTO_EM_NUMERO_DE_HORAS_TEXTO(250))
        ' 6000 minutes is exactly 100 hours, so the hour part grows to three digits instead of
        ' wrapping at a day.
        Assert.Equal("100H00", Converter.FORMATAR_MINUTO_EM_NUMERO_DE_HORAS_TEXTO(6000))
        ' The number 7 is padded with leading zeros to the requested length of 3.
        Assert.Equal("007", Converter.Converter_Numero_inteiro_em_String_e_definir_o_Comprimento(7, 3))
        Assert.Equal("2013-06-02", Converter.FORMATAR_DATA_AAAA_MM_DD(#6/2/2013#))
        Assert.Equal("02-06-2013", Converter.FORMATAR_DATA_DD_MM_AAAA_SEPARADOR_TRACO(#6/2/2013#))
        ' The date part of the first argument is kept, and its 11:00 time is replaced by the given
        ' 21:03:00.
        Assert.Equal("2012-05-08T21:03:00", Converter.COLOCATR_ESTA_DATA_EM_TEMPO_COMPLETO_SAFT(#5/8/2012 11:00:00 AM#, 21, 3, 0))
        ' The result has the same layout as the SAF-T form plus a "+01:00" offset. An hour of 24
        ' is out of range and must raise ArgumentException.
        Assert.Equal("2014-06-17T00:16:09+01:00", Converter.COLOCATR_ESTA_DATA_EM_TEMPO_COMPLETO_FE(#6/17/2014#, 0, 16, 9))
        Assert.Throws(Of ArgumentException)(Function() Converter.COLOCATR_ESTA_DATA_EM_TEMPO_COMPLETO_FE(#6/17/2014#, 24, 0, 0))
        ' Even under pt-PT the AGT text uses a dot and exactly two decimals, for example 1234.5
        ' gives "1234.50".
        COM_CULTURA("pt-PT", Sub() Assert.Equal("1234.50", Converter.COLOCAR_NO_FORMATO_AGT(1234.5)))
        ' The Access form also uses a dot, but it keeps only the digits the value needs, so 1234.5
        ' stays "1234.5".
        COM_CULTURA("pt-PT", Sub() Assert.Equal("1234.5", ConversaoDeNumeros.NUMERO_DECIMAL_DO_CLIENTE_PARA_NUMERO_DO_ACCESS(1234.5)))
        ' For 114 with 14% tax included, the tax is 114 × 14 / 114 = 14 and the net price is 114 /
        ' 1.14 = 100. Adding 14% to 100 gives 14 again. Each result is compared to six decimal
        ' places.
        Assert.Equal(14, Converter.BUSCAR_IMPOSTO_DE_CONSUMO_INCLUIDO_NESTE_VALOR(114, 14), 6)
        Assert.Equal(100, Converter.BUSCAR_PRECO_SEM_IMPOSTO_INCLUIDO_NESTE_VALOR(114, 14), 6)
        Assert.Equal(14, Converter.CALCULAR_IMPOSTO_DE_CONSUMO(100, 14), 6)
        ' The expected result is the characters at positions 1, 11, 21 and 31 of the input, which
        ' are "A", "K", "U" and "e".
        Assert.Equal("AKUe", Converter.Assinatura_para_4_digitos("A123456789K123456789U123456789e"))
        Assert.Equal("FACTURA/RECIBO", Converter.DE_CODIGO_PARA_NOME_DO_TIPO_DE_DOCUMENTO("FR"))
    End Sub

    ''' <summary>
    ''' The country lookup ignores the case of the ISO code, as "br" shows. An unknown code such as
    ''' "XX" falls back to "Angola", and the reverse lookup gives the three-letter code "USA".
    ''' </summary>
    <Fact>
    Public Sub Converter_da_nomes_de_paises_letras_e_sim_ou_nao()
        Assert.Equal("França", Converter.BUSCAR_NOME_DO_PAIS_PELO_CODIGO_ISO("FR"))
        Assert.Equal("Brasil", Converter.BUSCAR_NOME_DO_PAIS_PELO_CODIGO_ISO("br"))
        Assert.Equal("Angola", Converter.BUSCAR_NOME_DO_PAIS_PELO_CODIGO_ISO("XX"))
        Assert.Equal("USA", Converter.BUSCAR_CODIGO_ISO_DO_PAIS_PELO_NOME("Estados Unidos da América"))
        Assert.Equal("C", Converter.NUMERO_PARA_LETRA(3))
        ' 26 is the last single letter, so 27 rolls over to "AA" and 30 becomes "AD".
        Assert.Equal({"Z", "AA", "AD"}, {Converter.DE_NUMERO_PARA_LETRA(26), Converter.DE_NUMERO_PARA_LETRA(27), Converter.DE_NUMERO_PARA_LETRA(30)})
        ' LETRA_PARA_NUMERO returns text rather than a number, and gives "-" for a character that
        ' is not a letter.
        Assert.Equal("3", Converter.LETRA_PARA_NUMERO("C"))
        Assert.Equal("-", Converter.LETRA_PARA_NUMERO("?"))
        ' BOLEANO_para_PORTUGUES takes the text "True", and PORTUGUES_para_BOLEANO accepts "sim"
        ' in lowercase.
        Assert.Equal("Sim", Converter.BOLEANO_para_PORTUGUES("True"))
        Assert.True(Converter.PORTUGUES_para_BOLEANO("sim"))
        ' 17 February 2024 fell on a Saturday.
        Assert.Equal("Sábado", Converter.DATA_APARA_NOME_DO_DIA_DE_SEMANA(#2/17/2024#))
    End Sub

    ''' <summary>
    ''' The client format uses dots for thousands and a comma for decimals. The currency symbol is
    ''' appended only when the second argument is True.
    ''' </summary>
    <Fact>
    Public Sub Converter_mostra_ao_cliente_as_casas_decimais_do_valor()
        COM_CULTURA("pt-PT",
            Sub()
                Assert.Equal("1.234.567,50 Kz", Converter.COLOCAR_NO_FORMATO_CLIENTE(1234567.5, True, "Kz"))
                ' With no digit count, 2.125 keeps its three decimals. With 2 digits it becomes
                ' "2,13", so this midpoint goes up rather than to the even "2,12".
                Assert.Equal("2,125", Converter.COLOCAR_NO_FORMATO_CLIENTE(2.125, False, ""))
                Assert.Equal("2,13", Converter.COLOCAR_NO_FORMATO_CLIENTE(2.125, False, "", 2))
                Assert.Equal("0,50 Kz", Converter.COLOCAR_NO_FORMATO_CLIENTE(0.5, True, "Kz"))
                ' With False the "Kz" symbol is left out even though it was passed. The sign of
                ' -0.5 is kept, and zero still shows two decimals.
                Assert.Equal("-0,50", Converter.COLOCAR_NO_FORMATO_CLIENTE(-0.5, False, "Kz"))
                Assert.Equal("0,00", Converter.COLOCAR_NO_FORMATO_CLIENTE(0, False, ""))
            End Sub)
    End Sub

    ''' <summary>
    ''' These calls cover weekday and month names, whole-unit intervals, lateness in minutes and age
    ''' in complete years.
    ''' </summary>
    <Fact>
    Public Sub Tempo_conta_dias_meses_horas_e_idades()
        ' 14 February 2024 was a Wednesday, which is written "Quarta Feira". With True, 17
        ' February is written "Sábado".
        Assert.Equal("Quarta Feira", Tempo.DATA_para_DIA_DE_SEMANA(#2/14/2024#, True))
        Assert.Equal("Sábado", Tempo.DATA_para_DIA_DE_SEMANA(#2/17/2024#, True))
        ' Month names come back in uppercase, and the reverse lookup accepts the mixed-case
        ' "Março".
        Assert.Equal("MARÇO", Tempo.NUMERO_para_NOME_do_MES(3))
        Assert.Equal(3, Tempo.NOME_para_NUMERO_do_MES("Março"))
        ' Unit "MM" counts whole months, so 15 January to 15 April is 3. Unit "MN" counts minutes,
        ' so 8:00 to 9:30 is 90.
        Assert.Equal(3, Tempo.EXTRAIR_TEMPO_NUM_INTERVALO_DE_HORAS(#1/15/2024#, #4/15/2024#, "MM"))
        Assert.Equal(90, Tempo.EXTRAIR_TEMPO_NUM_INTERVALO_DE_HORAS(#1/15/2024 8:00:00 AM#, #1/15/2024 9:30:00 AM#, "MN"))
        ' When the second date is earlier the count is negative: 5 January minus 10 January is -5
        ' days.
        Assert.Equal(-5, Tempo.Dias_Restantes_desta_data_para_aquela_data(#1/10/2024#, #1/5/2024#))
        Assert.Equal(90, Tempo.DIFERENCA_DE_TEMPO_ENTRE_DUAS_HORAS_DO_MESMO_DIA(8, 0, 9, 30, "M"))
        ' From 8:00 to 15:50 is 470 minutes worked against the 480 expected, which leaves 10
        ' minutes short.
        Assert.Equal(10, Tempo.EXTRAIR_MINUTOS_DE_ATRAZO_GERAL(#1/1/2024 8:00:00 AM#, #1/1/2024 3:50:00 PM#, 480))
        ' Arriving at 8:12 for an 8:00 start gives 12 minutes. Leaving at 16:45 for a 17:00 end
        ' gives 15 minutes.
        Assert.Equal(12, Tempo.EXTRAIR_MINUTOS_DE_ATRAZO_NA_ENTRADA(#1/1/2024 8:00:00 AM#, #1/1/2024 8:12:00 AM#))
        Assert.Equal(15, Tempo.EXTRAIR_MINUTOS_DE_ATRAZO_NA_SAIDA(#1/1/2024 5:00:00 PM#, #1/1/2024 4:45:00 PM#))
        ' The month is passed as the text "2". Because 2024 is a leap year, the last day is the
        ' 29th.
        Assert.Equal(#2/29/2024#, Tempo.DEFINIR_ULTIMA_DATA_DO_MES1(2024, "2"))
        ' The birthday thirty years back plus one day falls tomorrow, so only 29 full years have
        ' passed.
        Assert.Equal(29, Tempo.Calcula_idade(Now.Date.AddYears(-30).AddDays(1)))
        ' The "Minuto" part of "08:05:09" is read as the number 5.
        Assert.Equal(5, Tempo.EXTRAIR_PARTE_DO_TEMPO_DO_TEMPO_COMPLETO1("15/01/2013 08:05:09", "Minuto"))
        ' 1 January to 31 January is 30 days. Adding 2 days to 28 February 2024 passes the 29th
        ' and lands on 1 March.
        Assert.Equal(30, Minhasdatas.DIFERENCA_DE_DIAS_ENTRE_ESTAS_DATAS(#1/1/2024#, #1/31/2024#))
        Assert.Equal(#3/1/2024#, Minhasdatas.QUE_DIAS_SERA_DESTA_DATA_ATE_N_DIAS(#2/28/2024#, 2))
    End Sub

    ''' <summary>
    ''' Month 13 is outside 1 to 12 and gives "Indefinido". The name lookup accepts the lowercase
    ''' "março".
    ''' </summary>
    <Fact>
    Public Sub Meses_pelo_nome_e_dias_do_mes_em_portugues()
        Assert.Equal("Indefinido", Ngonde.BUSCAR_NOME_APARTIR_DO_NUMERO(13))
        Assert.Equal("Março", Ngonde.BUSCAR_NOME_APARTIR_DO_NUMERO_InicialMaiuscula(3))
        Assert.Equal(3, Ngonde.BUSCAR_NUMERO_APARTIR_DO_NOME("março"))
        ' The month checks repeat under pt-PT and en-US, so these results must not depend on the
        ' culture's date format.
        For Each Cultura In {"pt-PT", "en-US"}
            COM_CULTURA(Cultura,
                Sub()
                    Dim Fevereiro As New MeuMes(2024, 2)
                    Assert.Equal({#2/1/2024#, #2/29/2024#}, {Fevereiro.PrimeiroDIA, Fevereiro.UltimoDIA})
                    Assert.Equal("FEVEREIRO", Fevereiro.NomeDoMes)
                    ' LISTAR_DATAS_DESTE_MES takes the month first and then the year. February
                    ' 2023 is not a leap month, so 28 dates are listed, ending on the 28th.
                    Dim Dias = Temporizador.LISTAR_DATAS_DESTE_MES(2, 2023)
                    Assert.Equal(28, Dias.Count)
                    Assert.Equal(#2/28/2023#, Dias.Last())
                End Sub)
        Next
    End Sub

    ''' <summary>
    ''' These cases turn names and titles into the text used on signatures and client headers.
    ''' </summary>
    <Fact>
    Public Sub Textos_abreviam_nomes_e_escrevem_assinaturas_e_cabecalhos()
        ' "AAA BBB CCC DDD" is 15 characters, which is over the limit of 10. The middle names
        ' shrink to an initial and a dot, while the first and last names stay whole. "Ana Lopes"
        ' has 9 characters and is left unchanged.
        Assert.Equal("AAA B. C. DDD", Textos.Abreviar("AAA BBB CCC DDD", 10))
        Assert.Equal("Ana Lopes", Textos.Abreviar("Ana Lopes", 10))
        ' Abreviar2 keeps only the first and last names.
        Assert.Equal("Ana Domingos", Textos.Abreviar2("Ana Maria Lopes Domingos"))
        ' The title "director geral" is made feminine and each word is capitalised.
        Assert.Equal("Directora Geral", Textos.ConverterTituloParaFeminino("director geral"))
        ' With sex "F" the title line reads "A DIRECTORA". It is followed by a rule of 18
        ' underscores and then the honorific and name in uppercase.
        Assert.Equal("A DIRECTORA" & vbNewLine & New String("_"c, 18) & vbNewLine & "DRA. ANA LOPES", Textos.DEFINIR_TEXTO_DE_ASSINATURA("Ana Lopes", "Director", "F", "Dra."))
        ' For the NIF "999999999" the NIF line is left empty. An empty country prints as "LUANDA -
        ' ANGOLA".
        Assert.Equal("EXMO (S) SR.(S) " & vbNewLine & "ANA" & vbNewLine & "NIF: " & vbNewLine & "TEL: 923456789" & vbNewLine & "LUANDA - ANGOLA",
                     Criar.CABECALHO_CLIENTE_A4("Ana", "999999999", "923456789", "Luanda", ""))
    End Sub

End Class

''' <summary>
''' These tests check amounts written out in words by NumeroPorExtenso and by the older
''' NumeroPorExtensoAntigo.
''' </summary>
Public Class TorvalorExtensoTests

    ''' <summary>
    ''' Every run of whitespace becomes one space and the ends are trimmed, so the comparisons
    ''' ignore extra spacing between words.
    ''' </summary>
    Private Shared Function Limpo(Texto50 As String) As String
        Return Regex.Replace(Texto50, "\s+", " ").Trim()
    End Function

    <Fact>
    Public Sub NumeroPorExtenso_escreve_kwanzas_e_outras_moedas()
        Dim Extenso As New NumeroPorExtenso
        ' The whole and cent parts are joined by "e", as in "... Kwanzas e Quarenta e Sete
        ' Cêntimos".
        Assert.Equal("Mil e Duzentos e Cinquenta Kwanzas e Quarenta e Sete Cêntimos", Limpo(Extenso.CONVERTER_PARA_EXTENSO_AOA(1250.47D)))
        Assert.Equal("Vinte e Cinco Mil e Trezentos Kwanzas", Limpo(Extenso.CONVERTER_PARA_EXTENSO_AOA(25300D)))
        ' A round million takes "de" before the currency, as in "Um Milhão de Kwanzas". When more
        ' follows, a comma comes after "Milhão" instead.
        Assert.Equal("Um Milhão, Duzentos e Cinquenta Mil Kwanzas", Limpo(Extenso.CONVERTER_PARA_EXTENSO_AOA(1250000D)))
        Assert.Equal("Um Milhão de Kwanzas", Limpo(Extenso.CONVERTER_PARA_EXTENSO_AOA(1000000D)))
        ' One kwanza is written in the singular. An amount below 1 has only the cents part.
        Assert.Equal("Um Kwanza e Cinco Cêntimos", Limpo(Extenso.CONVERTER_PARA_EXTENSO_AOA(1.05D)))
        Assert.Equal("Cinquenta Cêntimos", Limpo(Extenso.CONVERTER_PARA_EXTENSO_AOA(0.5D)))
        ' Zero and "Um Euro" are compared without Limpo, so they must come back with no stray
        ' spaces.
        Assert.Equal("Zero Kwanzas", Extenso.CONVERTER_PARA_EXTENSO_AOA(0D))
        Assert.Equal("Doze Dólares e Trinta Centavos", Limpo(Extenso.CONVERTER_PARA_EXTENSO_AOA_USD_EUR(12.3D, "USD")))
        Assert.Equal("Um Euro", Extenso.CONVERTER_PARA_EXTENSO_AOA_USD_EUR(1D, "EUR"))
        ' The lowercase "usd" is not recognised and falls back to kwanzas.
        Assert.Equal("Cem Kwanzas", Limpo(Extenso.CONVERTER_PARA_EXTENSO_AOA_USD_EUR(100D, "usd")))
    End Sub

    <Fact>
    Public Sub NumeroPorExtensoAntigo_escreve_por_grupos_de_tres()
        ' The expected words are the same under both cultures, so the number's decimal separator
        ' must not change the result.
        For Each Cultura In {"pt-PT", "en-US"}
            COM_CULTURA(Cultura,
                Sub()
                    ' The number is read in groups of three digits: millions, then thousands, then
                    ' units, with cents added at the end.
                    Assert.Equal("Um Milhão, Duzentos e Trinta e Quatro Mil Quinhentos e Sessenta e Sete Kwanzas e Quarenta e Cinco Cêntimos",
                                 NumeroPorExtensoAntigo.CONVERTER_ESTE_NUMERO_PARA_ESTENSAO(1234567.45))
                    Assert.Equal("Quarenta e Três Kwanzas e Cinquenta Cêntimos", NumeroPorExtensoAntigo.CONVERTER_ESTE_NUMERO_PARA_ESTENSAO(43.5))
                    Assert.Equal("Cento e Um Kwanzas", NumeroPorExtensoAntigo.CONVERTER_ESTE_NUMERO_PARA_ESTENSAO(101))
                    ' Unlike NumeroPorExtenso, a round million has no "de". 2000005 gives a comma
                    ' after "Milhões" and then "Cinco".
                    Assert.Equal("Um Milhão Kwanzas", NumeroPorExtensoAntigo.CONVERTER_ESTE_NUMERO_PARA_ESTENSAO(1000000))
                    Assert.Equal("Dois Milhões, Cinco Kwanzas", NumeroPorExtensoAntigo.CONVERTER_ESTE_NUMERO_PARA_ESTENSAO(2000005))
                    ' 10^14 is over the size limit, so the converter returns a message instead of
                    ' throwing.
                    Assert.Equal("O número é muito longo, não foi convertido!", NumeroPorExtensoAntigo.CONVERTER_ESTE_NUMERO_PARA_ESTENSAO(100000000000000.0))
                End Sub)
        Next
    End Sub

End Class

''' <summary>
''' Each form-field validator accepts or rejects sample values.
''' </summary>
Public Class TorvalorValidacaoTests

    <Fact>
    Public Sub Validar_aceita_e_recusa_os_campos_da_ficha()
        Assert.True(Validar.NomeDePessoa("Ana Lopes"))
        ' A double space between names is refused. "Al Bo" is refused as a full name, even though
        ' Nome_com_mais_de_1_caracteres accepts "Al".
        Assert.False(Validar.NomeDePessoa("Ana  Lopes"))
        Assert.False(Validar.NomeDePessoa("Al Bo"))
        Assert.True(Validar.Nome_com_mais_de_1_caracteres("Al"))
        ' Nine digits, two uppercase letters and three digits are accepted. The same number with
        ' lowercase letters is refused.
        Assert.True(Validar.Num_ContribuintePessoal("123456789LA123"))
        Assert.False(Validar.Num_ContribuintePessoal("123456789la123"))
        Assert.True(Validar.Num_ContribuinteEmpresarial("5417000000"))
        ' An address whose domain has no dot is refused.
        Assert.True(Validar.Email("ana.lopes@empresa.ao"))
        Assert.False(Validar.Email("ana@empresa"))
        ' Nine digits are accepted and ten are refused.
        Assert.True(Validar.Telefone("923456789"))
        Assert.False(Validar.Telefone("9234567890"))
        ' The characters "-", "_" and "@" are allowed, but "$" is not. An empty password is also
        ' refused.
        Assert.True(Validar.Senha("a-b_c@1"))
        Assert.False(Validar.Senha("abc$"))
        Assert.False(Validar.Senha(""))
        Assert.True(Validar.NumeroDoBilhete("123456789LA123"))
        Assert.True(Validar.CodigoDaMoeda("USD"))
        ' A code containing "$" is refused.
        Assert.False(Validar.CodigoDaMoeda("US$"))
        Assert.True(Validar.SistemaContabilisticoAGT("N"))
        ' Share capital may contain thousands dots. A price of "0" is valid, and a rate of "101"
        ' is not.
        Assert.True(Validar.CapitalSocial("1.000.000"))
        Assert.True(Validar.PRECO_DE_PRODUTO("0"))
        Assert.False(Validar.TAXA("101"))
    End Sub

    <Fact>
    Public Sub Validar_a_idade_conta_anos_inteiros()
        ' Birth was 18 years and 7 months ago, which is 18 complete years. That age is inside
        ' "18".."18" and outside "19".."30". A non-numeric bound gives False rather than an
        ' exception.
        Dim Nascimento = Now.Date.AddYears(-18).AddMonths(-7)
        Assert.True(Validar.IdadeNumIntervalo(Nascimento, "18", "18"))
        Assert.False(Validar.IdadeNumIntervalo(Nascimento, "19", "30"))
        Assert.False(Validar.IdadeNumIntervalo(Nascimento, "10", "muitos"))
    End Sub

    <Fact>
    Public Sub ValidacaoCamposNumericos_le_milhares_e_virgula()
        Dim Certo As New ValidacaoCamposNumericos("1.234,56")
        ' Esta_correcto holds the text "True" or "False", not a Boolean. A valid value is shown in
        ' black.
        Assert.Equal("True", Certo.Esta_correcto)
        Assert.True(Certo.Usou_Separador_de_Decimal And Certo.Usou_Separador_de_milhares)
        Assert.Equal(Color.Black, Certo.Cor_do_texto)
        ' In "1.23,5" only two digits follow the thousands dot, so the value is marked "False" and
        ' coloured red.
        Dim MilharesErrados As New ValidacaoCamposNumericos("1.23,5")
        Assert.Equal({"False", Color.Red.Name}, {MilharesErrados.Esta_correcto, MilharesErrados.Cor_do_texto.Name})
        ' A second comma and a trailing comma each produce their own message.
        Assert.Equal("Não deve conter mais de uma vírgula", New ValidacaoCamposNumericos("12,34,5").Mensagem)
        Assert.Equal("O Último dígito não pode ser uma vírgula", New ValidacaoCamposNumericos("12,").Mensagem)
        ' Under pt-PT the dots are dropped and the comma is read as the decimal point, giving
        ' 1234.56.
        COM_CULTURA("pt-PT", Sub() Assert.Equal(1234.56, ValidacaoCamposNumericos.Desmascarar_Numero("1.234,56")))
    End Sub

End Class

''' <summary>
''' These cases check encryption round trips and the shape of generated identifiers.
''' </summary>
Public Class TorvalorCriptografiaTests

    <Fact>
    Public Sub CriptoRendania_decifra_o_que_cifrou_so_com_a_mesma_chave()
        ' The text encrypted under "chave da loja" differs from the original and is restored only
        ' by an instance built with the same key.
        Dim Cifrado = New CriptoRendania("chave da loja").EXCRIPTAR_TEXTO("Licença 365 dias")
        Assert.NotEqual("Licença 365 dias", Cifrado)
        Assert.Equal("Licença 365 dias", New CriptoRendania("chave da loja").DESENCRIPTAR(Cifrado))
        ' The value starts as Nothing. Decrypting with another key can either throw
        ' CryptographicException, which is caught, or return other text; in both cases the result
        ' differs from the original.
        Dim ComOutraChave As String = Nothing
        Try
            ComOutraChave = New CriptoRendania("outra chave").DESENCRIPTAR(Cifrado)
        Catch ex As CryptographicException
        End Try
        Assert.NotEqual("Licença 365 dias", ComOutraChave)
        ' CriptoRendaniaEstatico takes no key, yet two separate instances must agree, even on the
        ' one-character text "0".
        Dim Estatico = New CriptoRendaniaEstatico().EXCRIPTAR_TEXTO("0")
        Assert.Equal("0", New CriptoRendaniaEstatico().DESENCRIPTAR(Estatico))
    End Sub

    <Fact>
    Public Sub CriptografiaGeral_gera_UUIDs_da_versao_4()
        ' The pattern requires lowercase hex in 8-4-4-4-12 groups. The third group must start with
        ' 4, and the fourth must start with 8, 9, a or b.
        Dim Forma As New Regex("^[0-9a-f]{8}-[0-9a-f]{4}-4[0-9a-f]{3}-[89ab][0-9a-f]{3}-[0-9a-f]{12}$")
        ' Forty identifiers are generated, and all of them must be distinct.
        Dim Gerados = Enumerable.Range(0, 40).Select(Function(i) CriptografiaGeral.GERAR_UUID_V4()).ToList()
        Assert.All(Gerados, Sub(u) Assert.Matches(Forma, u))
        Assert.Equal(40, Gerados.Distinct().Count())
    End Sub

End Class

''' <summary>
''' These cases cover RSA signing, verification and key handling.
''' </summary>
Public Class TorvalorAssinaturaTests

    <Fact>
    Public Sub A_assinatura_do_Chilkat_verifica_com_a_chave_publica_lida_do_PEM()
        ' Two independent 1024-bit keys are created. Outra only supplies a public key that does
        ' not belong to Chave.
        Using Chave As New RSACryptoServiceProvider(1024), Outra As New RSACryptoServiceProvider(1024)
            Dim Escrita As New StringWriter
            ' BouncyCastle writes Chave's public key as PEM. The writer is flushed before the
            ' StringWriter is read, so the whole text is present.
            Dim Pem As New Org.BouncyCastle.OpenSsl.PemWriter(Escrita)
            Pem.WriteObject(Org.BouncyCastle.Security.DotNetUtilities.GetRsaPublicKey(Chave.ExportParameters(False)))
            Pem.Writer.Flush()
            ' The XML converted from the PEM must equal ToXmlString(False) character for
            ' character.
            Dim Publica = TorvalorRSA.CONVERTER_CHAVE_PUBLICA_PEM_PARA_XML(Escrita.ToString())
            Assert.Equal(Chave.ToXmlString(False), Publica)
            ' The signature is made with the private-key XML and checked with the public XML.
            ' Changing one cent in the text makes the check fail.
            Dim Assinatura = AssinaturaDIgital.ASSINAT_ESTE_TEXTO_CHILKAT(Chave.ToXmlString(True), "FT 2025/1;100,00")
            Assert.True(AssinaturaDIgital.VERIFICAR_ASSINATURA("FT 2025/1;100,00", Assinatura, Publica))
            Assert.False(AssinaturaDIgital.VERIFICAR_ASSINATURA("FT 2025/1;100,01", Assinatura, Publica))
            ' The Chilkat and ASSINAT_ESTE_TEXTO11 signatures are identical for the same key and
            ' text, so the signing is deterministic.
            Assert.Equal(AssinaturaDIgital.ASSINAT_ESTE_TEXTO11(Chave.ToXmlString(True), "FT 2025/1;100,00"), Assinatura)
            ' The key check passes only when the private key is paired with its own public key.
            Assert.True(AssinaturaDIgital.VERIFICAR_PARIDADE_DAS_CHAVES(Chave.ToXmlString(True), Publica))
            Assert.False(AssinaturaDIgital.VERIFICAR_PARIDADE_DAS_CHAVES(Chave.ToXmlString(True), Outra.ToXmlString(False)))
            Dim Sha256 = AssinaturaDIgital.ASSINAT_ESTE_TEXTO_SHA_256(Chave.ToXmlString(True), "texto")
            Assert.True(AssinaturaDIgital.VERIFICAR_ASSINATURA_SHA_256("texto", Sha256, Publica))
            ' Text encrypted with the public key is recovered with the matching private key.
            Dim Cifrado = AssinaturaDIgital.ENCRIPTAR_COM_CHAVE_PUBLICA("365", Publica)
            Assert.Equal("365", AssinaturaDIgital.DESENCRIPTAR_COM_CHAVE_PRIVADA(Cifrado, Chave.ToXmlString(True)))
        End Using
        ' A certificate block with no body is not a public key, so some exception must be raised.
        Assert.ThrowsAny(Of Exception)(Function() TorvalorRSA.CONVERTER_CHAVE_PUBLICA_PEM_PARA_XML("-----BEGIN CERTIFICATE-----" & vbLf & "-----END CERTIFICATE-----"))
    End Sub

    ''' <summary>
    ''' These cases check the text that the pre-signature signs and the four characters taken from
    ''' it.
    ''' </summary>
    <Fact>
    Public Sub A_pre_assinatura_assina_o_texto_AGT_do_documento()
        Using Chave As New RSACryptoServiceProvider(1024)
            ' The same signed text is expected under the "" culture and under pt-PT, so the amount
            ' format must not follow the culture.
            For Each Cultura In {"", "pt-PT"}
                COM_CULTURA(Cultura,
                    Sub()
                        ' The signed text is made of the document date rewritten as "15-01-2025",
                        ' the entry time, the number "FT 2025/1", the amount as "1234.50" and the
                        ' text "Ant", separated by semicolons.
                        Dim Automatica As New PreAssinatura22222(Chave.ToXmlString(True), "FT 2025/1", "FT M2025/1", "2025-01-15", "2025-01-15T10:00:00", 1234.5, "Ant", "P", "", True, True)
                        Assert.True(AssinaturaDIgital.VERIFICAR_ASSINATURA("15-01-2025;2025-01-15T10:00:00;FT 2025/1;1234.50;Ant", Automatica.Teto_Assinado, Chave.ToXmlString(False)))
                        ' Quatro_caracteres must equal the four characters
                        ' Assinatura_para_4_digitos takes from the signature.
                        Assert.Equal(Converter.Assinatura_para_4_digitos(Automatica.Teto_Assinado), Automatica.Quatro_caracteres)
                        ' With "M", the second number "FT M2025/1" is signed instead and 99.999
                        ' rounds to "100.00". The empty text leaves an empty field, and "M1" is
                        ' added as the last field.
                        Dim Manual As New PreAssinatura22222(Chave.ToXmlString(True), "FT 2025/1", "FT M2025/1", "2025-01-15", "2025-01-15T10:00:00", 99.999, "", "M", "M1", True, True)
                        Assert.True(AssinaturaDIgital.VERIFICAR_ASSINATURA("15-01-2025;2025-01-15T10:00:00;FT M2025/1;100.00;;M1", Manual.Teto_Assinado, Chave.ToXmlString(False)))
                    End Sub)
            Next
        End Using
    End Sub

End Class

''' <summary>
''' These cases check that serials, encrypted licences and the installed registration all decode
''' back to their fields.
''' </summary>
Public Class TorvalorLicencaTests

    ''' <summary>
    ''' The serial is built once for the class from 365 days, module "AB" and the NIF, and all three
    ''' tests share it.
    ''' </summary>
    Private Shared ReadOnly Serial As String = New SerialRendaniaCodificador(365, "AB", "5417000009").Serial_final

    <Fact>
    Public Sub O_serial_codificado_le_se_com_os_mesmos_dias_modulo_e_NIF()
        ' The serial is three dash-separated groups of 4, 4 and 2 characters.
        Assert.Matches("^[^-]{4}-[^-]{4}-[^-]{2}$", Serial)
        Dim Lido As New SerialRendaniaDescodificador(Serial)
        ' Only the first and last digits of the NIF come back, as "5...9".
        Assert.Equal({"365", "AB", "5...9"}, {CStr(Lido.Tempo_de_Uso), Lido.CodigoDoModulo, Lido.NifDoSerial})
        ' For 7 days, the one-letter module "M" reads back as "MM", and the NIF "1" reads back as
        ' "1...1".
        Dim Curto As New SerialRendaniaDescodificador(New SerialRendaniaCodificador(7, "M", "1").Serial_final)
        Assert.Equal({"7", "MM", "1...1"}, {CStr(Curto.Tempo_de_Uso), Curto.CodigoDoModulo, Curto.NifDoSerial})
        ' The text "demo" gives a 30-day period and the module "Demo".
        Dim Demo As New SerialRendaniaDescodificador("demo")
        Assert.Equal({"30", "Demo"}, {CStr(Demo.Tempo_de_Uso), Demo.CodigoDoModulo})
        ' Installed 10 days ago, 365 - 10 = 355 days remain. Installed 366 days ago, the 365 days
        ' have passed and the serial is expired.
        Dim EmDia As New SerialRendaniaCalculador(Serial, Now.Date.AddDays(-10))
        Assert.Equal({365, 355}, {EmDia.Tempo_do_serial, EmDia.Tempo_Restante})
        Assert.False(EmDia.EstaExpirado)
        Assert.True(New SerialRendaniaCalculador(Serial, Now.Date.AddDays(-366)).EstaExpirado)
        Assert.True(ValidadordeSerial.ESTE_SERIAL_EH_VALIDO(Serial))
    End Sub

    <Fact>
    Public Sub As_licencas_cifradas_trazem_o_serial_e_os_seus_campos()
        Using Chave As New RSACryptoServiceProvider(1024)
            Dim Privada = Chave.ToXmlString(True)
            ' The plain licence is '@'-separated: NIF, invoice, serial, "V1", module, days,
            ' machines, user, date and mask. The checks follow this order but skip "V1" and the
            ' date.
            Dim Cifrada = AssinaturaDIgital.ENCRIPTAR_COM_CHAVE_PUBLICA("5417000009@FT 2025/1@" & Serial & "@V1@AB@365@2@ana@2025-01-15@M", Chave.ToXmlString(False))
            ' Three decoders read the same ciphertext with the private key and must agree on every
            ' checked field.
            Dim Licenca As New Licencas(Cifrada, Privada)
            Dim Acesso = CriptoRendaniaLicAccessDecode.CONVERTER_DE_SERIAL_nao_DESCODIFICADO_PARA_CLASSE1(Cifrada, Privada)
            Dim Convertida = New Licencas().CONVERTER_DE_SERIAL_nao_DESCODIFICADO_PARA_CLASSE(Cifrada, Privada)
            For Each L In {New With {Licenca.NifDoCliente, Licenca.NumeroFacturaAGT, Licenca.IdSerial80, Licenca.CodigoModulo, Licenca.TempoDaLicencaEmDias, Licenca.NumeroDeMaquinas, Licenca.UsernameAtendente, Licenca.Mascara},
                           New With {Acesso.NifDoCliente, Acesso.NumeroFacturaAGT, Acesso.IdSerial80, Acesso.CodigoModulo, Acesso.TempoDaLicencaEmDias, Acesso.NumeroDeMaquinas, Acesso.UsernameAtendente, Acesso.Mascara},
                           New With {Convertida.NifDoCliente, Convertida.NumeroFacturaAGT, Convertida.IdSerial80, Convertida.CodigoModulo, Convertida.TempoDaLicencaEmDias, Convertida.NumeroDeMaquinas, Convertida.UsernameAtendente, Convertida.Mascara}}
                Assert.Equal({"5417000009", "FT 2025/1", Serial, "AB", "365", "2", "ana", "M"}, {L.NifDoCliente, L.NumeroFacturaAGT, L.IdSerial80, L.CodigoModulo, L.TempoDaLicencaEmDias, CStr(L.NumeroDeMaquinas), L.UsernameAtendente, L.Mascara})
            Next
            Assert.Equal(365, New SerialRendaniaDescodificador(Licenca.IdSerial80).Tempo_de_Uso)
            ' With only two fields, the serial and NIF fall back to "Vazio" and the days to "0".
            Dim Incompleta As New Licencas(AssinaturaDIgital.ENCRIPTAR_COM_CHAVE_PUBLICA("5417000009@AB", Chave.ToXmlString(False)), Privada)
            Assert.Equal({"Vazio", "Vazio", "0"}, {Incompleta.IdSerial80, Incompleta.NifDoCliente, Incompleta.TempoDaLicencaEmDias})
            ' For "DEMO", Licencas reports the module as "Vazio", while
            ' CriptoRendaniaLicAccessDecode leaves it as Nothing.
            Assert.Equal("Vazio", New Licencas().CONVERTER_DE_SERIAL_nao_DESCODIFICADO_PARA_CLASSE("DEMO", Privada).CodigoModulo)
            Assert.Null(CriptoRendaniaLicAccessDecode.CONVERTER_DE_SERIAL_nao_DESCODIFICADO_PARA_CLASSE1("Demo", Privada).CodigoModulo)
        End Using
        ' The older licence is ';'-separated (code, serial, module, days), encrypted with
        ' CriptoRendaniaEstatico and read without any key.
        Dim Antiga = CriptoRendaniaLicAccessDecode111.CONVERTER_DE_SERIAL_nao_DESCODIFICADO_PARA_CLASSE(New CriptoRendaniaEstatico().EXCRIPTAR_TEXTO("L1;" & Serial & ";AB;365"))
        Assert.Equal({"L1", Serial, "AB", "365"}, {Antiga.CodigoLicenca, Antiga.Serie, Antiga.CodigoModulo, CStr(Antiga.Tempo)})
        Assert.Equal(365, New SerialRendaniaDescodificador(Antiga.Serie).Tempo_de_Uso)
        ' "Vazio" gives 30 days and the module name "Erro".
        Dim Demo = CriptoRendaniaLicAccessDecode111.CONVERTER_DE_SERIAL_nao_DESCODIFICADO_PARA_CLASSE("Vazio")
        Assert.Equal({"30", "Erro"}, {CStr(Demo.Tempo), Demo.NomeModulo})
    End Sub

    <Fact>
    Public Sub O_registo_do_Jalnevan_le_o_serial_instalado()
        ' The serial file and the installation-date file each end with CRLF. The expected values
        ' have no line break, and the 365 days come from the serial itself.
        Dim Ficheiros As New Dictionary(Of String, Byte()) From {
            {"JalnevanNsabi.torvalor", System.Text.Encoding.UTF8.GetBytes(Serial & vbCrLf)},
            {"jalnevanNtangwaNtete.torvalor", System.Text.Encoding.UTF8.GetBytes("15-01-2025" & vbCrLf)}}
        COM_FICHEIROS_NO_ARRANQUE(Ficheiros,
            Sub()
                Dim Registo As New RegistoDoJalnevan
                Assert.Equal({Serial, "15-01-2025", "365"}, {Registo.Serial_Actual, Registo.Data_de_Instalacao, CStr(Registo.Tempo_de_uso_em_dias)})
            End Sub)
    End Sub

End Class

''' <summary>
''' These cases check that addresses, contacts and payment forms convert to XML and back.
''' </summary>
Public Class TorvalorXmlTests

    <Fact>
    Public Sub EnderecoAGT_vai_e_volta_do_XML()
        ' The first header line holds a city, the street and the door. After a CRLF comes an
        ' uppercase line that ends with the country.
        Dim Xml = EnderecoAGT.CRIAR_ENDERECO_XML_A_PARTIR_DOS_ATRIBUTOS("12", "Rua da Missão", "Luanda", "0000", "Ingombota", "Luanda", "França", "Maianga", "")
        Assert.Equal("Luanda, Rua da Missão, 12" & vbCrLf & "LUANDA - FRANÇA", EnderecoAGT.CONVERTER_DE_XML_PARA_CABECALHO_DO_RELATORIO(Xml))
        ' The country name "França" gets the ISO code "FR".
        Dim Endereco = EnderecoAGT.CONVERTER_DE_XML_PARA_AGT(Xml)
        Assert.Equal({"FR", "França", "Maianga"}, {Endereco.CodigoPais, Endereco.NomePais, Endereco.Bairro})
        ' A list of two equal addresses survives the trip to XML and back. The second element
        ' keeps its municipality and door.
        Dim Lista = EnderecoAGT.CONVERTER_DE_XML_PARA_LISTA_AGT(EnderecoAGT.CONVERTER_DE_LISTA_AGT_PARA_XML(New List(Of EnderecoAGT) From {Endereco, Endereco}))
        Assert.Equal(2, Lista.Count)
        Assert.Equal({"Ingombota", "12"}, {Lista(1).Municipio, Lista(1).Porta})
        ' "VAZIO" gives an empty list. "0" is not XML and yields an address with EhMesmoEndereco
        ' False.
        Assert.Empty(EnderecoAGT.CONVERTER_DE_XML_PARA_LISTA_AGT("VAZIO"))
        Assert.False(EnderecoAGT.CONVERTER_DE_XML_PARA_AGT("0").EhMesmoEndereco)
        Assert.Equal("Luanda", EnderecoAGT.CRIAR_ENDERECO_DETALHADO("3", "-", "Luanda", "Largo"))
        ' A door of "Vazio" makes the detailed address "Desconhecido".
        Assert.Equal("Desconhecido", EnderecoAGT.CONVERTER_DE_XML_PARA_ENDERECO_DETALHADO(EnderecoAGT.CRIAR_ENDERECO_XML_A_PARTIR_DOS_ATRIBUTOS("Vazio", "Missão", "Luanda", "", "", "", "AO", "", "")))
    End Sub

    <Fact>
    Public Sub Os_contactos_passam_da_grelha_ao_XML_e_aos_detalhes()
        ' The grid rows hold a type and a value. The "&" and "<>" in the Facebook value must come
        ' back unchanged through the XML.
        Dim Xml = GrandeContacto.DE_GRID_PARA_XML(GRELHA({"Telefone", "923456789"}, {"Email", "ana@empresa.ao"}, {"Facebook", "Lopes & Filhos <Lda>"}))
        Dim Lista = GrandeContacto.DE_XML_PARA_LISTA(Xml)
        ' The contacts keep their grid order.
        Assert.Equal({"Telefone", "923456789", "Facebook"}, {Lista(0).Tipo, Lista(0).Valor, Lista(2).Tipo})
        Dim Detalhes = GrandeContacto.DE_XML_PARA_DETALHES(Xml)
        ' Each detail property is filled from the row of the matching type.
        Assert.Equal({"923456789", "ana@empresa.ao", "Lopes & Filhos <Lda>"}, {Detalhes.Telefone, Detalhes.CorreioElectronico, Detalhes.FacebookEndereco})
        Assert.Empty(GrandeContacto.DE_XML_PARA_LISTA("VAZIO"))
    End Sub

    <Fact>
    Public Sub As_formas_de_pagamento_somam_caixa_banco_e_prazo()
        COM_CULTURA("pt-PT",
            Sub()
                ' The columns are code, name, value and destination. Under pt-PT, "500,5" is read
                ' as 500.5. The destination matches regardless of case, and the total is 1000 +
                ' 500.5 + 200 = 1700.5.
                Dim Resumo = ModoPgmtoConverter.DE_GRID_PARA_XML_E_TOTAL(GRELHA({"NU", "Numerário", "1000", "Caixa"}, {"TB", "Transferência", "500,5", "banco"}, {"CC", "Crédito", "200", "Prazo"}, {"MC", "Multicaixa", "0", "Banco"}))
                Assert.Equal({1000, 500.5, 200, 1700.5}, {Resumo.Valor_Caixa, Resumo.Valor_Banco, Resumo.Valor_a_prazo, Resumo.Valor_Total})
                Dim Formas = ModoPgmtoConverter.DE_TEXTO_PARA_LISTA(Resumo.Texto)
                ' The Multicaixa row with value 0 is left out, so three forms remain and the
                ' second is TB.
                Assert.Equal(3, Formas.Count)
                Assert.Equal({"TB", "Transferência", "500,5"}, {Formas(1).CodigoAGT, Formas(1).Designacao, CStr(Formas(1).Valor)})
                ' A three-column grid produces the same text, so the destination column does not
                ' enter the XML text.
                Assert.Equal(Resumo.Texto, ModoPgmtoConverter.DE_GRID_PARA_XML(GRELHA({"NU", "Numerário", "1000"}, {"TB", "Transferência", "500,5"}, {"CC", "Crédito", "200"})))
                ' A single form of 250 sent to Caixa leaves Banco at 0 and makes the total 250.
                Dim Um = ModoPgmtoConverter.DE_NUMEROS_PARA_XML_E_TOTAIS("Numerário", "NU", "Caixa", 250)
                Assert.Equal({250.0, 0, 250}, {Um.Valor_Caixa, Um.Valor_Banco, Um.Valor_Total})
                Assert.Equal("NU", ModoPgmtoConverter.DE_TEXTO_PARA_LISTA(Um.Texto).Single().CodigoAGT)
            End Sub)
    End Sub

End Class

' Jobs that show messages or read files beside the executable, one after another.
Public Class TorvalorFicheirosTests

    <Fact>
    Public Sub Ficheiro_grava_e_le_texto()
        Dim Caminho = Path.Combine(PASTA_NOVA(), "notas.txt")
        ' LER_FICHEIRO joins the lines without their breaks. LER_FICHEIRO_COM_QUEBRA_DE_LINHA puts
        ' vbNewLine after every line, the last one included.
        Assert.True(Ficheiro.GRAVAR_FICHEIRO(Caminho, "ab" & vbCrLf & "cd"))
        Assert.Equal("abcd", Ficheiro.LER_FICHEIRO(Caminho))
        Assert.Equal("ab" & vbNewLine & "cd" & vbNewLine, Ficheiro.LER_FICHEIRO_COM_QUEBRA_DE_LINHA(Caminho))
        ' The folder is the path with the file name removed, and the path does not have to exist,
        ' as "C:\Docs" shows.
        Assert.Equal(Path.GetDirectoryName(Caminho), Ficheiro.BUSCAR_COMPLETO_DA_PASTA_DESTE_FICHEIRO(Caminho, "notas.txt"))
        Assert.Equal("C:\Docs", Ficheiro.BUSCAR_COMPLETO_DA_PASTA_DESTE_FICHEIRO("C:\Docs\TabelaAssinados.pdf", "TabelaAssinados.pdf"))
    End Sub

    <Fact>
    Public Sub Fotografia_carrega_grava_exclui_e_troca_a_logo()
        Dim Pasta = PASTA_NOVA()
        Dim Quadro As New PictureBox
        ' Nothing exists yet at Pasta/15. The expected 100×120 image is the 100Foto.png placed by
        ' COM_FICHEIROS_NO_ARRANQUE.
        COM_FICHEIROS_NO_ARRANQUE(IMAGEM_DO_TORVALOR("100Foto.png"), Sub() Fotografia.CARREGAR_UMA_IMAGEM_DO_COMPUTADOR_no_PICTURE02(Pasta & "/15", Quadro))
        Assert.Equal(New Size(100, 120), Quadro.Image.Size)
        ' Saving the same id twice is refused the second time, with a message that starts with
        ' "Esta pessoa já tem foto."
        Dim Mensagens = MENSAGENS_DE(
            Sub()
                Fotografia.SALVAR_UMA_IMAGEM_PNG_A_PARTIR_DE_UM_PICTURBOX(Quadro, Pasta, "15")
                Fotografia.SALVAR_UMA_IMAGEM_PNG_A_PARTIR_DE_UM_PICTURBOX(Quadro, Pasta, "15")
            End Sub)
        Assert.Equal("Foto gravada com sucesso!", Mensagens(0))
        Assert.StartsWith("Esta pessoa já tem foto.", Mensagens(1))
        Dim Outro As New PictureBox
        ' This time the image is read from the file just saved, outside COM_FICHEIROS_NO_ARRANQUE.
        Fotografia.CARREGAR_UMA_IMAGEM_DO_COMPUTADOR_no_PICTURE02(Pasta & "/15", Outro)
        Assert.Equal(New Size(100, 120), Outro.Image.Size)
        ' The loaded image is disposed before the deletions below.
        Outro.Image.Dispose()
        ' Deleting a photo that is already gone reports "Esta foto não existe!".
        Assert.Equal({"Foto Excluída com sucesso!", "Esta foto não existe!"}, MENSAGENS_DE(Sub()
                                                                                             Fotografia.EXCLUIR_FOTO(Pasta, "15")
                                                                                             Fotografia.EXCLUIR_FOTO(Pasta, "15")
                                                                                         End Sub))
        ' Logo2.png holds the new content that replaces Logo.png.
        File.WriteAllText(Pasta & "/Logo.png", "antiga")
        File.WriteAllText(Pasta & "/Logo2.png", "nova")
        Assert.True(Fotografia.RENOMEAR_A_LOGO_ALTERNATIVA(Pasta))
        Assert.Equal("nova", File.ReadAllText(Pasta & "/Logo.png"))
        ' The flag starts True, so the assertion proves the call returned False. With no Logo2.png
        ' there is exactly one message, and Logo.png keeps "nova".
        Dim SemAlternativa As Boolean = True
        Assert.Single(MENSAGENS_DE(Sub() SemAlternativa = Fotografia.RENOMEAR_A_LOGO_ALTERNATIVA(Pasta)))
        Assert.False(SemAlternativa)
        Assert.Equal("nova", File.ReadAllText(Pasta & "/Logo.png"))
        Assert.True(Validar.Validar_Logo_da_empresa(Pasta))
        ' Without a connection, the box's ImageLocation must point to FotoSemConexao.png.
        COM_FICHEIROS_NO_ARRANQUE(IMAGEM_DO_TORVALOR("FotoSemConexao.png"), Sub() Fotografia.CARREGAR_IMAGEM_DA_CONEXAO(False, Quadro))
        Assert.EndsWith("FotoSemConexao.png", Quadro.ImageLocation)
    End Sub

    <Fact>
    Public Sub Zipando_comprime_e_extrai_com_e_sem_senha()
        Dim Pasta = PASTA_NOVA()
        File.WriteAllText(Pasta & "/dados.txt", "conteúdo")
        Dim Mensagens = MENSAGENS_DE(
            Sub()
                ' The target is given without an extension, and the archive is then read from
                ' "<name>.zip".
                Zipando.ZIPAR_UM_FICHEIRO_SEM_SENHA(Pasta & "/dados.txt", Pasta & "/aberto")
                Zipando.extrair_sem_senha(Pasta & "/aberto.zip", Pasta & "/a")
                Zipando.ZIPAR_UM_FICHEIRO_COM_SENHA(Pasta & "/dados.txt", Pasta & "/fechado", "s3nha")
                Zipando.extrair_com_senha(Pasta & "/fechado.zip", Pasta & "/f", "s3nha")
                ' The folder zipped here is "f", the one filled by the previous extraction.
                Zipando.ZIPAR_UMA_PASTA_COM_SENHA(Pasta & "/f", Pasta & "/pasta", "s3nha")
                Zipando.extrair_com_senha(Pasta & "/pasta.zip", Pasta & "/p", "s3nha")
            End Sub)
        ' Each of the six calls shows exactly one success message.
        Assert.Equal(6, Mensagens.Count)
        Assert.All(Mensagens, Sub(m) Assert.Equal("Arquivos gerados com sucesso", m))
        Assert.Equal({"conteúdo", "conteúdo", "conteúdo"}, {File.ReadAllText(Pasta & "/a/dados.txt"), File.ReadAllText(Pasta & "/f/dados.txt"), File.ReadAllText(Pasta & "/p/dados.txt")})
        ' A wrong password and a missing password on the protected archive both raise
        ' BadPasswordException.
        Assert.Throws(Of Ionic.Zip.BadPasswordException)(Sub() Zipando.extrair_com_senha(Pasta & "/fechado.zip", Pasta & "/x", "errada"))
        Assert.Throws(Of Ionic.Zip.BadPasswordException)(Sub() Zipando.extrair_sem_senha(Pasta & "/fechado.zip", Pasta & "/y"))
        ' The archives read are closed again, also after a failed extraction.
        For Each Zip In {"/aberto.zip", "/fechado.zip", "/pasta.zip"}
            ' Opening with FileShare.None succeeds only when no other handle is open. This proves
            ' each archive was released, including after the failed extractions.
            File.Open(Pasta & Zip, FileMode.Open, FileAccess.ReadWrite, FileShare.None).Close()
        Next
    End Sub

    <Fact>
    Public Sub A_declaracao_de_servico_escreve_um_PDF_com_insignia_cabecalho_e_numero()
        ' The PDF goes to the current folder; it is read into memory and removed.
        Dim Pdf = Path.GetFullPath("DalmeTor.pdf")
        ' These results are declared outside the Try so the assertions can use them once the file
        ' has been deleted.
        Dim Mensagens As List(Of String) = Nothing
        Dim Bytes As Byte()
        Try
            Dim Declaracao As New DeclaracaoDeServico("REPUBLICA DE ANGOLA", "MINISTERIO DA EDUCACAO", "", "", "Joao Manuel", "Director", "Escola 1", "Instrucao de processo", False, "Professor", "Efectivo", "Por ser verdade.", "da", "False")
            COM_FICHEIROS_NO_ARRANQUE(IMAGEM_DO_TORVALOR("Insigna.png"),
                Sub() Mensagens = MENSAGENS_DE(Sub() Declaracao.CRIAR_RELATORIO(7, "Ana Lopes", "Pedro", "Maria", "F", #3/4/1990#, "123456789LA123", #5/6/2015#, "Luanda", "Luanda", "Ingombota", "Luanda", "Contabilista", 150000.5, "A-77", 10)))
            Bytes = File.ReadAllBytes(Pdf)
        Finally
            ' The Finally block removes the PDF even if generating or reading it fails.
            ' File.Delete does not throw when the file is absent.
            File.Delete(Pdf)
        End Try
        Assert.Equal({"RELATÓRIO GERADO COM SUCESSO!"}, Mensagens)
        Dim Leitor As New iTextSharp.text.pdf.PdfReader(Bytes)
        Assert.Equal(1, Leitor.NumberOfPages)
        ' The page content stream is decoded as Windows-1252 to search for the literal strings,
        ' which a PDF writes inside parentheses.
        Dim Conteudo = System.Text.Encoding.GetEncoding(1252).GetString(Leitor.GetPageContent(1))
        Assert.Contains("(REPUBLICA DE ANGOLA)", Conteudo)
        ' The reference number 7 appears padded to three digits as "(007)".
        Assert.Contains("(007)", Conteudo)
        Assert.Contains("Contabilista", Conteudo)
        ' The current year appears after a slash.
        Assert.Contains("/" & Now.Year & ")", Conteudo)
        ' A non-empty XObject resource dictionary shows that an image was placed on the page.
        Dim Imagens = Leitor.GetPageN(1).GetAsDict(iTextSharp.text.pdf.PdfName.Resources).GetAsDict(iTextSharp.text.pdf.PdfName.Xobject)
        Assert.True(Imagens.Size > 0)
        Leitor.Close()
    End Sub

    <Fact>
    Public Sub A_exportacao_avancada_escreve_a_grelha_no_Excel()
        ' Row 1 holds "Coluna n" headers, and the grid data starts at row 2.
        EmigracaoAlunos.EXPORTAR_AVANCADO(GRELHA({"1", "M-01", "Ana Lopes", "Activo"}, {"2", "M-02", "Rui Costa", "Suspenso"}))
        Dim Excel = Microsoft.Office.Interop.Excel.Application.EmExecucao
        Assert.Equal({"Coluna 1", "Coluna 4", "1", "Ana Lopes", "Suspenso"}, {Excel.Cells(1, 1), Excel.Cells(1, 4), Excel.Cells(2, 1), Excel.Cells(2, 3), Excel.Cells(3, 4)})
        Assert.True(Excel.Visible)
        Assert.True(Excel.ActiveSheet.ColunasAjustadas)
        ' Exporting products opens a new Excel instance. The number 25000 is written as "25000".
        EmigracaoProdutos.EXPORTAR_AVANCADO(GRELHA({"7890", "Licença Gestão", 25000}))
        Assert.NotSame(Excel, Microsoft.Office.Interop.Excel.Application.EmExecucao)
        Assert.Equal({"Coluna 2", "Licença Gestão", "25000"}, {Microsoft.Office.Interop.Excel.Application.EmExecucao.Cells(1, 2), Microsoft.Office.Interop.Excel.Application.EmExecucao.Cells(2, 2), Microsoft.Office.Interop.Excel.Application.EmExecucao.Cells(2, 3)})
        ' The grid's empty new-row placeholder is written as an empty row.
        Dim ComLinhaNova = GRELHA({"1", "M-01"})
        ' AllowUserToAddRows adds an empty new-row entry, which each export writes as an empty row
        ' 3 without showing any message.
        ComLinhaNova.AllowUserToAddRows = True
        Assert.Empty(MENSAGENS_DE(Sub() EmigracaoAlunos.EXPORTAR_AVANCADO(ComLinhaNova)))
        Assert.Equal({"M-01", ""}, {Microsoft.Office.Interop.Excel.Application.EmExecucao.Cells(2, 2), Microsoft.Office.Interop.Excel.Application.EmExecucao.Cells(3, 2)})
        Assert.Empty(MENSAGENS_DE(Sub() EmigracaoProdutos.EXPORTAR_AVANCADO(ComLinhaNova)))
        Assert.Equal({"M-01", ""}, {Microsoft.Office.Interop.Excel.Application.EmExecucao.Cells(2, 2), Microsoft.Office.Interop.Excel.Application.EmExecucao.Cells(3, 2)})
        Assert.True(Microsoft.Office.Interop.Excel.Application.EmExecucao.Visible)
    End Sub

    <Fact>
    Public Sub A_aplicacao_entra_e_sai_do_arranque_do_Windows()
        Const Chave = "Software\Microsoft\Windows\CurrentVersion\Run"
        ' The Run key is created first, so OpenSubKey below returns a key rather than Nothing.
        Microsoft.Win32.Registry.CurrentUser.CreateSubKey(Chave).Close()
        Dim Aplicacao As New AplicacaoWindows
        Dim Mensagens = MENSAGENS_DE(Sub() Aplicacao.ADICIONAR_NO_INICIAR_DO_WINDOWS("TorvalorTeste"))
        ' The value stored under the given name is the executable's full path.
        Assert.Equal(Application.ExecutablePath, Microsoft.Win32.Registry.CurrentUser.OpenSubKey(Chave).GetValue("TorvalorTeste"))
        Mensagens.AddRange(MENSAGENS_DE(Sub() Aplicacao.REMOVER_DO_INICIAR_DO_WINDOWS("TorvalorTeste")))
        ' After removal, the named value no longer exists.
        Assert.Null(Microsoft.Win32.Registry.CurrentUser.OpenSubKey(Chave).GetValue("TorvalorTeste"))
        ' Adding and removing each show one success message, in that order.
        Assert.Equal({"O aplicativo foi adicionado ao iniciar do Windows com sucesso!", "O aplicativo foi removido do iniciar do Windows com sucesso!"}, Mensagens)
    End Sub

End Class
