' Decides whether a string, date or file path meets a field's format rule, each rule an
' independent Shared Boolean function with no shared state. Many text checks combine up to three
' tests: an unanchored regex needing a run of word characters somewhere, a case-sensitive
' rejection of "xx", "XX", "kk", "KK" and a double space, and a per-character whitelist via
' Nao_existem_Caracteres_estranhos. The rest compare length, match an anchored pattern, parse a
' number or test that a file exists. Functions whose only Return True sits inside an If fall off
' their end when it fails, which yields False, the Boolean default. The length, Contains and regex
' checks read the argument directly, so it must not be Nothing.
Imports System.Text.RegularExpressions

Public Class Validar

    ''' <summary>
    ''' Accepts a text that contains, somewhere, a run of four word characters and none of the
    ''' forbidden pairs. "Joana" passes, "Ana Li" fails for lack of a four-character run, and "Ana
    ''' Maria" fails on the double space.
    ''' </summary>
    Public Shared Function NomeDePessoa(ByVal Texto50 As String) As Boolean

        '-------------Validando Nome completo
        Dim TEXTO50OK As Boolean
        ' The pair test is case-sensitive: only exactly "xx", "XX", "kk", "KK" or two spaces
        ' reject, so "Xx" or "kK" still pass.
        Dim Sem_Pares_Proibidos As Boolean
        ' Without anchors, IsMatch succeeds on any four consecutive letters, digits or underscores
        ' anywhere in the text, so surrounding punctuation is not examined.
        Dim Expressao50 As New Regex("\w{4}", RegexOptions.IgnoreCase)

        'Verifica se é um nome
        TEXTO50OK = Expressao50.IsMatch(Texto50)

        'verificar se nega os casos de ""
        Sem_Pares_Proibidos = Not (Texto50.Contains("xx") _
                               Or Texto50.Contains("XX") _
                               Or Texto50.Contains("  ") _
                               Or Texto50.Contains("kk") _
                               Or Texto50.Contains("KK") _
                               )

        ' = binds tighter than And, so this reads TEXTO50OK And (Sem_Pares_Proibidos = True). Both flags are
        ' always computed before this test.
        If TEXTO50OK And Sem_Pares_Proibidos = True Then
            Return True
        Else
            Return False
        End If
    End Function


    ''' <summary>
    ''' Applies exactly the same two tests as NomeDePessoa, with the same four-character minimum
    ''' run: "Kora Lda" passes and "ABC" fails.
    ''' </summary>
    Public Shared Function NomeDeEmpresa(ByVal Texto50 As String) As Boolean

        '-------------Validando Nome completo
        Dim TEXTO50OK As Boolean
        Dim Sem_Pares_Proibidos As Boolean
        Dim Expressao50 As New Regex("\w{4}", RegexOptions.IgnoreCase)

        'Verifica se é um nome
        TEXTO50OK = Expressao50.IsMatch(Texto50)

        'verificar se nega os casos de ""
        Sem_Pares_Proibidos = Not (Texto50.Contains("xx") _
                               Or Texto50.Contains("XX") _
                               Or Texto50.Contains("  ") _
                               Or Texto50.Contains("kk") _
                               Or Texto50.Contains("KK") _
                               )

        If TEXTO50OK And Sem_Pares_Proibidos = True Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Same pair rejection, but the regex needs only two adjacent word characters, so "Li" passes
    ''' while "A B" fails because no two word characters touch.
    ''' </summary>
    Public Shared Function Nome_com_mais_de_1_caracteres(ByVal Texto50 As String) As Boolean

        '-------------Validando Nome completo
        Dim TEXTO50OK As Boolean
        Dim Sem_Pares_Proibidos As Boolean

        Dim Expressao50 As New Regex("\w{2}", RegexOptions.IgnoreCase)

        'Verifica se é um nome
        TEXTO50OK = Expressao50.IsMatch(Texto50)

        'verificar se nega os casos de ""
        Sem_Pares_Proibidos = Not (Texto50.Contains("xx") _
                               Or Texto50.Contains("XX") _
                               Or Texto50.Contains("  ") _
                               Or Texto50.Contains("kk") _
                               Or Texto50.Contains("KK") _
                               )

        If TEXTO50OK And Sem_Pares_Proibidos = True Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Both anchors force the whole string to be exactly 14 characters: nine digits, two uppercase
    ''' ASCII letters, then three digits. "123456789AB123" passes, while lowercase letters or an
    ''' extra space fail.
    ''' </summary>
    Public Shared Function Num_ContribuintePessoal(ByVal Texto50 As String) As Boolean

        Dim regexp As String = "^\d{9}[A-Z]{2}\d{3}$" '9 digitos, 2 letras maisculas, 3 digitos
        Return Regex.IsMatch(Texto50, regexp)
    End Function

    Public Shared Function NumeroINSS(ByVal Texto50 As String) As Boolean
        ' Only a length test: two or more characters of any kind, spaces included.
        If Texto50.Length > 1 Then Return True Else Return False
    End Function

    Public Shared Function DesignacaoSoCialDaEmpresa(ByVal Texto50 As String) As Boolean
        ' Length test only: six or more characters.
        If Texto50.Length > 5 Then Return True Else Return False
    End Function

    Public Shared Function Num_ContribuinteEmpresarial(ByVal Texto50 As String) As Boolean

        ' Accepts either the 14-character format of Num_ContribuintePessoal or a run of 8 to 12
        ' digits filling the whole string. "12345678" passes, while "1234567" and "1234567890123"
        ' fail.
        Dim regexp As String = "^(\d{9}[A-Z]{2}\d{3}|\d{8,12})$"

        Return Regex.IsMatch(Texto50, regexp)
    End Function

    Public Shared Function Endereco_ou_morada(ByVal Texto50 As String) As Boolean
        ' Any three or more characters pass, so "   " (three spaces) is accepted.
        If Texto50.Length > 2 Then Return True Else Return False
    End Function

    Public Shared Function CodigoDoPais(ByVal Texto50 As String) As Boolean
        ' With the three-character minimum, a two-letter code such as "AO" is rejected while "AGO"
        ' is accepted.
        If Texto50.Length > 2 Then Return True Else Return False
    End Function

    Public Shared Function Site(ByVal Texto50 As String) As Boolean
        ' There is no format check, only length, so "abc" is accepted.
        If Texto50.Length > 2 Then Return True Else Return False
    End Function

    Public Shared Function Telefone(ByVal Texto50 As String) As Boolean
        ' On its own the regex would match nine digits inside a longer text. The length test that
        ' follows pins the input to exactly nine digits, so "923456789" passes and "+244923456789"
        ' or "92345678a" fail.
        Dim Expressao9 As New Regex("\d{9}")
        Dim codigo9OK As Boolean


        codigo9OK = Expressao9.IsMatch(Texto50)


        If codigo9OK And Texto50.Length = 9 Then Return True Else Return False
    End Function

    Public Shared Function Qualquer_campo_de_texto_nao_vazio(ByVal Texto50 As String) As Boolean
        ' Only the empty string fails; whitespace-only text passes.
        If Texto50.Length > 0 Then Return True Else Return False
    End Function

    ''' <summary>
    ''' Both a non-empty text and the character whitelist are required, because the whitelist check
    ''' on its own returns True for an empty string.
    ''' </summary>
    Public Shared Function Senha(ByVal Texto50 As String) As Boolean
        Dim senha_OK As Boolean = NAO_EXISTEM_CARACTERES_ESTRANHOS_DE_SENHA(Texto50)

        If Texto50.Length > 0 And senha_OK Then Return True Else Return False
    End Function

    ''' <summary>
    ''' Counts characters that are neither a Unicode letter or number nor one of space, hyphen,
    ''' underscore, dot, at sign, plus, slash or hash, and returns True only when that count is
    ''' zero. "ana.silva@12" passes and "abc!" fails on the exclamation mark; empty input returns
    ''' True.
    ''' </summary>
    Public Shared Function NAO_EXISTEM_CARACTERES_ESTRANHOS_DE_SENHA(ByVal Texto50 As String) As Boolean

        Dim Contador As Int32 = 0
        Dim Pode_ser_um_nome As Boolean

        For Each c As Char In Texto50
            Pode_ser_um_nome = Char.IsLetter(c) Or Char.IsNumber(c)

            Dim Nao_é_um_NOME_NUM_OU_EMAIL As Boolean = (c = " ") Or (c = "-") Or (c = "_") Or (c = ".") Or (c = "@") Or (c = "+") Or (c = "/") Or (c = "#")

            If Pode_ser_um_nome Or Nao_é_um_NOME_NUM_OU_EMAIL Then
                ' Allowed characters leave the counter unchanged, and the loop never exits early,
                ' so every character is examined.
                Contador += 0
            Else
                Contador += 1
            End If

        Next

        If Contador <= 0 Then
            Return True
        Else
            Return False
        End If


    End Function

    Public Shared Function Email(ByVal Texto50 As String) As Boolean

        Dim Expressao52 As New Regex("^[a-zA-Z][\w\.-]*[a-zA-Z0-9]@[a-zA-Z0-9][\w\.-]*[a-zA-Z0-9]\.[a-zA-Z][a-zA-Z\.]*[a-zA-Z]$")

        Return Expressao52.IsMatch(Texto50)
    End Function

    ''' <summary>
    ''' Needs a two-word-character run and none of the forbidden pairs. When either test fails, the
    ''' If is skipped and the function falls off its end, returning False.
    ''' </summary>
    Public Shared Function NomeDaProvincia(ByVal Texto50 As String) As Boolean


        Dim Texto_Valido_HOJE As Boolean
        Dim Nao_é_um_caxio_HOJE As Boolean

        'Verifica se é um texto
        Dim Expressao_do_dia As New Regex("\w{2}", RegexOptions.IgnoreCase)


        Texto_Valido_HOJE = Expressao_do_dia.IsMatch(Texto50)

        Nao_é_um_caxio_HOJE = Not (Texto50.Contains("xx") _
                                Or Texto50.Contains("XX") _
                                Or Texto50.Contains("  ") _
                                Or Texto50.Contains("kk") _
                                Or Texto50.Contains("KK") _
                                )

        If Texto_Valido_HOJE = True _
            And Nao_é_um_caxio_HOJE = True Then
            Return True
        End If

    End Function

    ''' <summary>
    ''' Same shape as NomeDaProvincia but with a four-character run. "Uíge" passes, since accented
    ''' letters count as word characters, and "Bié" fails.
    ''' </summary>
    Public Shared Function NomeDoMunicipio(ByVal Texto50 As String) As Boolean
        'Validando Nome do municipio
        Dim Municipio_é_Valido_hoje As Boolean
        Dim Nao_é_caxio_no_municipio_hoje As Boolean
        Dim Expressao_do_municipio12_hoje As New Regex("\w{4}", RegexOptions.IgnoreCase)


        Municipio_é_Valido_hoje = Expressao_do_municipio12_hoje.IsMatch(Texto50)

        Nao_é_caxio_no_municipio_hoje = Not (Texto50.Contains("xx") _
                               Or Texto50.Contains("XX") _
                               Or Texto50.Contains("  ") _
                               Or Texto50.Contains("kk") _
                               Or Texto50.Contains("KK") _
                               )

        If Municipio_é_Valido_hoje = True _
            And Nao_é_caxio_no_municipio_hoje = True Then
            Return True
        End If
    End Function

    ''' <summary>
    ''' Four-character run plus the pair test: "Angolana" passes and "Ang" fails, the failure
    ''' returning False by falling off the end.
    ''' </summary>
    Public Shared Function NacionalidadeDapessoa(ByVal Texto50 As String) As Boolean
        Dim Nacionalidade_é_Valido_hoje As Boolean
        Dim Nao_é_caxio_na_Nacionalidade_hoje As Boolean

        Dim Expressao As New Regex("\w{4}", RegexOptions.IgnoreCase)

        Nacionalidade_é_Valido_hoje = Expressao.IsMatch(Texto50)

        Nao_é_caxio_na_Nacionalidade_hoje = Not (Texto50.Contains("xx") _
                               Or Texto50.Contains("XX") _
                               Or Texto50.Contains("  ") _
                               Or Texto50.Contains("kk") _
                               Or Texto50.Contains("KK") _
                               )

        If Nacionalidade_é_Valido_hoje = True _
            And Nao_é_caxio_na_Nacionalidade_hoje = True Then
            Return True
        End If
    End Function

    ''' <summary>
    ''' Identical rule to NacionalidadeDapessoa: a four-word-character run and none of the forbidden
    ''' pairs.
    ''' </summary>
    Public Shared Function NaturalidadeDapessoa(ByVal Texto50 As String) As Boolean
        Dim Naturalidade_é_Valido_hoje As Boolean
        Dim Nao_é_caxio_na_Naturalidade_hoje As Boolean

        Dim Expressao As New Regex("\w{4}", RegexOptions.IgnoreCase)

        Naturalidade_é_Valido_hoje = Expressao.IsMatch(Texto50)

        Nao_é_caxio_na_Naturalidade_hoje = Not (Texto50.Contains("xx") _
                               Or Texto50.Contains("XX") _
                               Or Texto50.Contains("  ") _
                               Or Texto50.Contains("kk") _
                               Or Texto50.Contains("KK") _
                               )

        If Naturalidade_é_Valido_hoje = True _
            And Nao_é_caxio_na_Naturalidade_hoje = True Then
            Return True
        End If
    End Function

    ''' <summary>
    ''' Same four-character rule, so "Rua 5" fails because its longest word run has three
    ''' characters, while "Rua 12 de Maio" passes via "Maio".
    ''' </summary>
    Public Shared Function MoradaDaPessoa(ByVal Texto50 As String) As Boolean
        Dim Morada_é_Valido_hoje As Boolean
        Dim Nao_é_caxio_na_Morada_hoje As Boolean

        Dim Expressao As New Regex("\w{4}", RegexOptions.IgnoreCase)

        Morada_é_Valido_hoje = Expressao.IsMatch(Texto50)

        Nao_é_caxio_na_Morada_hoje = Not (Texto50.Contains("xx") _
                               Or Texto50.Contains("XX") _
                               Or Texto50.Contains("  ") _
                               Or Texto50.Contains("kk") _
                               Or Texto50.Contains("KK") _
                               )

        If Morada_é_Valido_hoje = True _
            And Nao_é_caxio_na_Morada_hoje = True Then
            Return True
        End If
    End Function

    ''' <summary>
    ''' Length must lie strictly between 2 and 15, that is 3 to 14 characters of any kind. "AB"
    ''' fails, the 14-character "123456789LA045" passes, and any 15-character text fails.
    ''' </summary>
    Public Shared Function NumeroDoBilhete(ByVal Texto50 As String) As Boolean

        Dim TamanhoBI As Boolean
        Dim tamanho2 As Integer = 2
        Dim tamanho15 As Integer = 15
        Dim Resultado As Boolean

        'verificar se há retrição de tamanho
        TamanhoBI = (Texto50.Length > tamanho2 And Texto50.Length < tamanho15)


        If TamanhoBI = True Then
            Resultado = True
        Else
            Resultado = False
        End If
        Return Resultado

    End Function

    Public Shared Function MATRICULA_DE_VIATURA(ByVal Texto50 As String) As Boolean
        If Texto50.Length > 0 Then Return True Else Return False
    End Function

    ''' <summary>
    ''' Compares the whole-year age at today's date with an inclusive range given as text; bounds
    ''' "18" and "65" accept ages 18 through 65.
    ''' </summary>
    Public Shared Function IdadeNumIntervalo(ByVal DataNasc50 As Date, _
                                         ByVal IdadeMin50 As String, _
                                         ByVal IdadeMax50 As String) As Boolean

        Dim ValorMin As Integer = 0
        Dim ValorMAx As Integer = 0

        ' A non-numeric or empty bound stays 0, so an empty maximum rejects every age above 0.
        ' Numeric text outside the Integer range makes CInt throw.
        If IsNumeric(IdadeMin50) Then ValorMin = CInt(IdadeMin50)
        If IsNumeric(IdadeMax50) Then ValorMAx = CInt(IdadeMax50)

        Dim Hoje As DateTime = Now.Date
        ' A future birth date gives a negative span, and integer division truncates toward zero,
        ' so up to 364 days ahead still yields age 0.
        Dim Tempo_de_Vida As TimeSpan = Hoje.Subtract(DataNasc50)

        ' Whole years only: 6753 days (18.501) is still 18. Leap days are not accounted for.
        Dim Idade50 As Integer = Tempo_de_Vida.Days \ 365


        Return Idade50 >= ValorMin And Idade50 <= ValorMAx
    End Function
    Public Shared Function RegistoComercial(ByVal Texto50 As String) As Boolean
        ' Non-empty check only.
        If Texto50.Length > 0 Then Return True Else Return False
    End Function

    Public Shared Function CapitalSocial(ByVal Texto50 As String) As Boolean
        ' Dots are stripped before IsNumeric, so "1.000.000" becomes "1000000" and passes. Commas
        ' are kept, and whether "1000,50" then counts as numeric follows the current culture's
        ' decimal separator. Empty text fails.
        If IsNumeric(Texto50.Replace(".", "")) Then Return True Else Return False
    End Function

    Public Shared Function SedeDaEmpresa(ByVal Texto50 As String) As Boolean
        ' Six or more characters of any kind.
        If Texto50.Length > 5 Then Return True Else Return False
    End Function

    ''' <summary>
    ''' Whitelist of Unicode letters, numbers, space, hyphen, underscore and dot; any other
    ''' character, such as "/" or "$", makes it return False. An empty string has nothing to count
    ''' and returns True, so callers that need content pair it with a regex test.
    ''' </summary>
    Public Shared Function Nao_existem_Caracteres_estranhos(ByVal Texto50 As String) As Boolean
        Dim Contador As Int32 = 0
        Dim Pode_ser_um_nome As Boolean

        For Each c As Char In Texto50
            Pode_ser_um_nome = Char.IsLetter(c) Or Char.IsNumber(c)

            If Pode_ser_um_nome Or (c = " ") Or (c = "-") Or (c = "_") Or (c = ".") Then
                Contador += 0
            Else
                Contador += 1
            End If

        Next

        If Contador <= 0 Then
            Return True
        Else
            Return False
        End If


    End Function
    ''' <summary>
    ''' Uses the same allowed set as Nao_existem_Caracteres_estranhos. XML-reserved characters such
    ''' as &lt;, &gt;, &amp;, quotes and apostrophes are therefore refused because they fall outside
    ''' it, along with every other symbol.
    ''' </summary>
    Public Shared Function Nao_existes_caracteres_reservados_do_XML(ByVal Texto50 As String) As Boolean
        Dim Contador As Int32 = 0
        Dim Pode_ser_um_nome As Boolean

        For Each c As Char In Texto50
            Pode_ser_um_nome = Char.IsLetter(c) Or Char.IsNumber(c)

            If Pode_ser_um_nome Or (c = " ") Or (c = "-") Or (c = "_") Or (c = ".") Then
                Contador += 0
            Else
                Contador += 1
            End If

        Next

        If Contador <= 0 Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Three or more characters of any kind.
    ''' </summary>
    Public Shared Function ValidarEnderecoAGT(ByVal Texto50 As String) As Boolean

        If Texto50.Length > 2 Then Return True Else Return False
    End Function
    Public Shared Function ObjectoSocialDaEmpresa(ByVal Texto50 As String) As Boolean
        ' Six or more characters of any kind.
        If Texto50.Length > 5 Then Return True Else Return False
    End Function

    Public Shared Function FotoQueExisteMesmo(ByVal Caminho_da_foto50 As String) As Boolean
        ' The path is checked as given; a relative path is resolved against the process's current
        ' directory.
        If My.Computer.FileSystem.FileExists(Caminho_da_foto50) Then Return True Else Return False
    End Function

    Public Shared Function Validar_Logo_da_empresa(ByVal Caminho_da_foto_da_empresa50 As String) As Boolean

        ' The caller passes a folder, not a file: the fixed name is appended after a forward
        ' slash, so "Fotos\Empresa" is checked as "Fotos\Empresa/Logo.png".
        If My.Computer.FileSystem.FileExists(Caminho_da_foto_da_empresa50 & "/Logo.png") Then Return True Else Return False
    End Function

    Public Shared Function Validar_Foto_do_fundo_da_empresa(ByVal Caminho_da_foto_da_empresa50 As String) As Boolean

        ' Same folder convention as Validar_Logo_da_empresa, looking for Fundo.png instead.
        If My.Computer.FileSystem.FileExists(Caminho_da_foto_da_empresa50 & "/Fundo.png") Then Return True Else Return False
    End Function
    ''' <summary>
    ''' Adds the character whitelist to the usual run and pair tests. "AOA" passes, "US$" fails on
    ''' the dollar sign and "XX" fails on the pair test; any failure falls through to the implicit
    ''' False.
    ''' </summary>
    Public Shared Function CodigoDaMoeda(ByVal Texto50 As String) As Boolean

        Dim Texto_Válido_HOJE As Boolean
        Dim Nao_é_um_caxio_HOJE As Boolean
        Dim Expressao_do_dia As New Regex("\w{2}", RegexOptions.IgnoreCase)

        Texto_Válido_HOJE = Expressao_do_dia.IsMatch(Texto50)

        Nao_é_um_caxio_HOJE = Not (Texto50.Contains("xx") _
                                Or Texto50.Contains("XX") _
                                Or Texto50.Contains("  ") _
                                Or Texto50.Contains("kk") _
                                Or Texto50.Contains("KK") _
                                )

        'verificar se nega os caracteres estranhos:
        If Texto_Válido_HOJE = True _
            And Nao_é_um_caxio_HOJE = True _
            And Nao_existem_Caracteres_estranhos(Texto50) Then
            Return True
        End If

    End Function
    ''' <summary>
    ''' Same three tests as CodigoDaMoeda, so "Média" passes while "Média/Grande" fails on the
    ''' slash.
    ''' </summary>
    Public Shared Function TamanhoDaEmpresa(ByVal Texto50 As String) As Boolean
        Dim Texto_Válido_HOJE As Boolean
        Dim Nao_é_um_caxio_hoje As Boolean

        'Verifica se é um texto
        Dim Expressao_do_dia As New Regex("\w{2}", RegexOptions.IgnoreCase)


        Texto_Válido_HOJE = Expressao_do_dia.IsMatch(Texto50)

        Nao_é_um_caxio_hoje = Not (Texto50.Contains("xx") _
                                Or Texto50.Contains("XX") _
                                Or Texto50.Contains("  ") _
                                Or Texto50.Contains("kk") _
                                Or Texto50.Contains("KK") _
                                )

        'verificar se nega os caracteres estranhos:
        If Texto_Válido_HOJE = True _
            And Nao_é_um_caxio_hoje = True _
            And Nao_existem_Caracteres_estranhos(Texto50) Then
            Return True
        End If
    End Function
    ''' <summary>
    ''' The final Length &lt; 2 together with the one-character regex leaves a single letter, digit
    ''' or underscore as the only accepted input. "N" passes, while "NO", "-" and empty text fail.
    ''' </summary>
    Public Shared Function SistemaContabilisticoAGT(ByVal Texto50 As String) As Boolean
        Dim Texto_Válido_HOJE As Boolean
        Dim Nao_é_um_caxio_hoje As Boolean

        'Verifica se é um texto
        Dim Expressao_do_dia As New Regex("\w{1}", RegexOptions.IgnoreCase)


        Texto_Válido_HOJE = Expressao_do_dia.IsMatch(Texto50)

        Nao_é_um_caxio_hoje = Not (Texto50.Contains("xx") _
                                Or Texto50.Contains("XX") _
                                )

        'verificar se nega os caracteres estranhos:
        If Texto_Válido_HOJE = True _
            And Nao_é_um_caxio_hoje = True _
            And Nao_existem_Caracteres_estranhos(Texto50) _
            And Texto50.Length < 2 Then
            Return True
        End If
    End Function
    ''' <summary>
    ''' Three or more characters, with no format check.
    ''' </summary>
    Public Shared Function EnderecoFacebook(ByVal Texto50 As String) As Boolean
        If Texto50.Length > 2 Then Return True Else Return False
    End Function

    Public Shared Function EnderecoDetalhadoAGT(ByVal Texto50 As String) As Boolean
        If Texto50.Length > 2 Then Return True Else Return False
    End Function
    Public Shared Function CodigoPostal(ByVal Texto50 As String) As Boolean
        ' CodigoPostal, NomeRua, FAX and NumeroPorta reject only the empty string.
        If Texto50.Length > 0 Then Return True Else Return False
    End Function
    Public Shared Function NomeRua(ByVal Texto50 As String) As Boolean
        If Texto50.Length > 0 Then Return True Else Return False
    End Function
    Public Shared Function FAX(ByVal Texto50 As String) As Boolean
        If Texto50.Length > 0 Then Return True Else Return False
    End Function
    Public Shared Function NomeDePais(ByVal Texto50 As String) As Boolean
        ' NomeDePais and NomeDeCidade need three or more characters, so "EUA" passes and "UK"
        ' fails.
        If Texto50.Length > 2 Then Return True Else Return False
    End Function
    Public Shared Function NomeDeCidade(ByVal Texto50 As String) As Boolean
        If Texto50.Length > 2 Then Return True Else Return False
    End Function
    Public Shared Function NumeroPorta(ByVal Texto50 As String) As Boolean
        If Texto50.Length > 0 Then Return True Else Return False
    End Function
    ''' <summary>
    ''' Run, pair and whitelist tests as in CodigoDaMoeda, so "Casa &amp; Filhos" fails on the
    ''' ampersand.
    ''' </summary>
    Public Shared Function DesignacaoComercial(ByVal Texto50 As String) As Boolean
        Dim Texto_Válido_HOJE As Boolean
        Dim Nao_é_um_caxio_HOJE As Boolean
        Dim Expressao_do_dia As New Regex("\w{2}", RegexOptions.IgnoreCase)

        Texto_Válido_HOJE = Expressao_do_dia.IsMatch(Texto50)

        Nao_é_um_caxio_HOJE = Not (Texto50.Contains("xx") _
                                Or Texto50.Contains("XX") _
                                Or Texto50.Contains("  ") _
                                Or Texto50.Contains("kk") _
                                Or Texto50.Contains("KK") _
                                )

        'verificar se nega os caracteres estranhos:
        If Texto_Válido_HOJE = True _
            And Nao_é_um_caxio_HOJE = True _
            And Nao_existem_Caracteres_estranhos(Texto50) Then
            Return True
        End If
    End Function
    ''' <summary>
    ''' Like DesignacaoComercial, but the regex needs just one word character, so a single digit
    ''' such as "1" passes.
    ''' </summary>
    Public Shared Function IdDoEstabelecimentoAGT(ByVal Texto50 As String) As Boolean
        Dim Texto_Válido_HOJE As Boolean
        Dim Nao_é_um_caxio_HOJE As Boolean
        Dim Expressao_do_dia As New Regex("\w{1}", RegexOptions.IgnoreCase)

        Texto_Válido_HOJE = Expressao_do_dia.IsMatch(Texto50)

        Nao_é_um_caxio_HOJE = Not (Texto50.Contains("xx") _
                                Or Texto50.Contains("XX") _
                                Or Texto50.Contains("  ") _
                                Or Texto50.Contains("kk") _
                                Or Texto50.Contains("KK") _
                                )

        'verificar se nega os caracteres estranhos:
        If Texto_Válido_HOJE = True _
            And Nao_é_um_caxio_HOJE = True _
            And Nao_existem_Caracteres_estranhos(Texto50) Then
            Return True
        End If
    End Function
    ''' <summary>
    ''' Same rule as CodigoDaMoeda: a two-word-character run, no forbidden pairs and only
    ''' whitelisted characters.
    ''' </summary>
    Public Shared Function RegimeDoIVA(ByVal Texto50 As String) As Boolean
        Dim Texto_Válido_HOJE As Boolean
        Dim Nao_é_um_caxio_HOJE As Boolean
        Dim Expressao_do_dia As New Regex("\w{2}", RegexOptions.IgnoreCase)

        Texto_Válido_HOJE = Expressao_do_dia.IsMatch(Texto50)

        Nao_é_um_caxio_HOJE = Not (Texto50.Contains("xx") _
                                Or Texto50.Contains("XX") _
                                Or Texto50.Contains("  ") _
                                Or Texto50.Contains("kk") _
                                Or Texto50.Contains("KK") _
                                )

        'verificar se nega os caracteres estranhos:
        If Texto_Válido_HOJE = True _
            And Nao_é_um_caxio_HOJE = True _
            And Nao_existem_Caracteres_estranhos(Texto50) Then
            Return True
        End If
    End Function
    ''' <summary>
    ''' Run and pair tests only, without the whitelist, so "Comércio/Serviços" passes here though it
    ''' would fail CodigoDaMoeda.
    ''' </summary>
    Public Shared Function ActividadeEconomicaAGT(ByVal Texto50 As String) As Boolean

        Dim Texto_Válido_HOJE As Boolean
        Dim Nao_é_um_caxio_HOJE As Boolean
        Dim Expressao_do_dia As New Regex("\w{2}", RegexOptions.IgnoreCase)

        Texto_Válido_HOJE = Expressao_do_dia.IsMatch(Texto50)

        Nao_é_um_caxio_HOJE = Not (Texto50.Contains("xx") _
                                Or Texto50.Contains("XX") _
                                Or Texto50.Contains("  ") _
                                Or Texto50.Contains("kk") _
                                Or Texto50.Contains("KK") _
                                )

        If Texto_Válido_HOJE = True _
            And Nao_é_um_caxio_HOJE = True Then
            Return True
        End If

    End Function


    ''' <summary>
    ''' IsNumeric runs first so CDbl never receives non-numeric text. Accepted prices lie in [0,
    ''' 999000000000): "0" passes, while "-1" and "999000000000" fail, and empty text is not
    ''' numeric.
    ''' </summary>
    Public Shared Function PRECO_DE_PRODUTO(ByVal Numero_Em_String50 As String) As Boolean

        Dim Resultado_preco As Boolean = False
        Dim Numero_Valido As Boolean = False
        Dim Preco_REAL As Double

        If IsNumeric(Numero_Em_String50) = True Then
            Preco_REAL = CDbl(Numero_Em_String50)
            Numero_Valido = (Preco_REAL >= 0) And _
                            (Preco_REAL < 999000000000.0)
            If Numero_Valido = True Then Resultado_preco = True Else Resultado_preco = False
        Else
            Resultado_preco = False
        End If
        Return Resultado_preco
    End Function

    ''' <summary>
    ''' Same parse-then-range shape as PRECO_DE_PRODUTO, with an inclusive 0 to 100 range: "100"
    ''' passes, while "101" and "-1" fail.
    ''' </summary>
    Public Shared Function TAXA(ByVal Numero_Em_String50 As String) As Boolean

        Dim Resultado_taxa As Boolean = False
        Dim Numero_Valido As Boolean = False
        Dim Taxa_REAL As Double

        If IsNumeric(Numero_Em_String50) = True Then
            Taxa_REAL = CDbl(Numero_Em_String50)
            Numero_Valido = (Taxa_REAL >= 0) And _
                            (Taxa_REAL <= 100)
            If Numero_Valido = True Then Resultado_taxa = True Else Resultado_taxa = False
        Else
            Resultado_taxa = False
        End If
        Return Resultado_taxa

    End Function


End Class
