Public Class Textos


#Region "CONVERTIDORES DE TEXTOS"

    ''' <summary>
    ''' Names no longer than Tamanho_Maximo50 come back unchanged. When a name is too long it is
    ''' shortened once and never checked again, so the result can still exceed the limit. Example:
    ''' "AAA BBB CCC DDD" becomes "AAA B. C. DDD".
    ''' </summary>
    Public Shared Function Abreviar(ByVal Nome50 As String, ByVal Tamanho_Maximo50 As Integer) As String
        'Função que ABREVIA um nome
        'Mantém o primeiro e o último nome e reduz os do meio à inicial

        Dim Conv_NOM_TAM_MAX As String = Nome50
        Dim NOME_ABREVIADO_OK As String
        Dim Palavras_Nome As Array
        Dim CELADO_NOME_ABREV As String
        Dim CNT, QTD_PALAVRAS As Integer
        Dim Palavra, PalavraAbreviada, Separador As String

        NOME_ABREVIADO_OK = Nome50

        If Conv_NOM_TAM_MAX.Length > Tamanho_Maximo50 Then

            ' Splitting on single spaces turns consecutive spaces into empty words, and an empty
            ' middle word becomes a lone ".".
            Palavras_Nome = Conv_NOM_TAM_MAX.Split(" "c)
            QTD_PALAVRAS = Palavras_Nome.Length
            CELADO_NOME_ABREV = ""
            CNT = 0

            For Each Palavra In Palavras_Nome
                PalavraAbreviada = Palavra
                CNT += 1

                'Os nomes do meio ficam só com a inicial
                If CNT <> 1 And CNT <> QTD_PALAVRAS Then
                    PalavraAbreviada = UCase(Left(Palavra, 1)) & "."
                End If

                Separador = " "
                If CNT = 1 Then
                    CELADO_NOME_ABREV = PalavraAbreviada
                Else
                    CELADO_NOME_ABREV = CELADO_NOME_ABREV & Separador & PalavraAbreviada
                End If
            Next

            NOME_ABREVIADO_OK = CELADO_NOME_ABREV
        End If

        'RETORNO
        Return (NOME_ABREVIADO_OK)

    End Function

    Public Shared Function Abreviar2(ByVal Nome50 As String) As String
        'Função que ABREVIA um nome
        'Mantém apenas o primeiro e o último nome

        Dim TAM_INCIAL As Integer = Nome50.Length
        Dim NOME_ABREVIADO_OK As String = Nome50
        Dim E_Nome_De_Pessoa As Boolean = Validar.NomeDePessoa(Nome50)

        ' Shortening happens only when Validar.NomeDePessoa returns True. Otherwise the input
        ' comes back as it was.
        If E_Nome_De_Pessoa = True Then

            Dim PALAVRAS_DA_STRING854 As Array = Nome50.Split(" "c)
            Dim TAMANHO_TOTAL_PALAVRAS891 As Integer = PALAVRAS_DA_STRING854.Length

            'NOMES E SOBRENOMES ÚNICOS
            If TAMANHO_TOTAL_PALAVRAS891 = 1 Then
                NOME_ABREVIADO_OK = Nome50
                'NOME E SOBRENOME
            ElseIf TAMANHO_TOTAL_PALAVRAS891 = 2 Then
                NOME_ABREVIADO_OK = Nome50
            ElseIf TAMANHO_TOTAL_PALAVRAS891 > 2 Then
                ' Every middle word is dropped and only the first and last are kept. Example: "AAA
                ' BBB CCC" becomes "AAA CCC".
                NOME_ABREVIADO_OK = PALAVRAS_DA_STRING854(0) & " " & PALAVRAS_DA_STRING854(TAMANHO_TOTAL_PALAVRAS891 - 1)

            End If
        Else
            NOME_ABREVIADO_OK = Nome50
        End If
        Return (NOME_ABREVIADO_OK)
    End Function

    Public Shared Function ConverterTituloParaFeminino(ByVal NomeDoTitulo80 As String) As String
        'Conversão Masculino ---> Feminino
        'Director, director geral, doutor, técnico, pastor...
        Dim EquivalenteAoMasculino As String = NomeDoTitulo80

        ' Matching uses UCase, so letter case in the input does not matter. Titles not listed come
        ' back unchanged, still masculine.
        If UCase(NomeDoTitulo80) = "DIRECTOR" Then
            EquivalenteAoMasculino = "Directora"
        ElseIf UCase(NomeDoTitulo80) = "DIRECTOR GERAL" Then
            EquivalenteAoMasculino = "Directora Geral"
        ElseIf UCase(NomeDoTitulo80) = "DOCTOR" Then
            EquivalenteAoMasculino = "Doctora"
        ElseIf UCase(NomeDoTitulo80) = "DOUTOR" Then
            EquivalenteAoMasculino = "Doutora"
        ElseIf UCase(NomeDoTitulo80) = "PASTOR" Then
            EquivalenteAoMasculino = "Pastora"
        ElseIf UCase(NomeDoTitulo80) = "TÉCNICO" Then
            EquivalenteAoMasculino = "Técnica"
        ElseIf UCase(NomeDoTitulo80) = "SUPERVISOR" Then
            EquivalenteAoMasculino = "Supervisora"
        ElseIf UCase(NomeDoTitulo80) = "PROFESSOR" Then
            EquivalenteAoMasculino = "Professora"
        ElseIf UCase(NomeDoTitulo80) = "SUBDIRECTOR" Then
            EquivalenteAoMasculino = "Subdirectora"
        ElseIf UCase(NomeDoTitulo80) = "SECRETÁRIO" Then
            EquivalenteAoMasculino = "Secretária"
        ElseIf UCase(NomeDoTitulo80) = "FINANCEIRO" Then
            EquivalenteAoMasculino = "Financeira"
        ElseIf UCase(NomeDoTitulo80) = "TESOUREIRO" Then
            EquivalenteAoMasculino = "Tesoureira"
        ElseIf UCase(NomeDoTitulo80) = "FORMADOR" Then
            EquivalenteAoMasculino = "Formadora"
        ElseIf UCase(NomeDoTitulo80) = "BIBLIOTECÁRIO" Then
            EquivalenteAoMasculino = "Bibliotecária"
        Else
            EquivalenteAoMasculino = NomeDoTitulo80
        End If

        Return (EquivalenteAoMasculino)
    End Function

    Public Shared Function DEFINIR_TEXTO_DE_ASSINATURA(ByVal NomeDoChefe50 As String, ByVal NomeDoCargo50 As String, ByVal Genero50 As String, ByVal TituloHonorifico50 As String) As String
        'CABEÇALHO DE ASSINATURA
        'Num documento com uma assinatura, retorna as linhas que levam a assinatura:
        'o cargo, o traço de assinatura e o nome
        'O traço tem sempre mais 4 caracteres que o maior dos dois textos

        Dim n1, n2 As Integer

        Dim DEFINIR_Cargo_esperado As String = "ASSINATURA DO " & UCase(NomeDoCargo50) 'TEXTO PRIMEIRA LINHA 
        Dim Traco_de_Assinatura As String = ""

        'O texto deve ser diferente de ACORDO COM O GÉNERO
        If UCase(Genero50) = "M" Or UCase(Genero50) = "MASCULINO" Then
            'masculino
            DEFINIR_Cargo_esperado = "O " & UCase(NomeDoCargo50)
        ElseIf UCase(Genero50) = "F" Or UCase(Genero50) = "FEMININO" Then
            'Feminino
            DEFINIR_Cargo_esperado = "A " & UCase(ConverterTituloParaFeminino(NomeDoCargo50))
        Else
            DEFINIR_Cargo_esperado = "ASSINATURA DO " & UCase(NomeDoCargo50)
        End If


        ' TRAÇOS DE ASSINATURA (NO MEIO) COM NÚMERO COERENTE DE CARACTERES
        Dim DEFINIR_Nome_esperado As String = UCase(TituloHonorifico50) & " " & UCase(NomeDoChefe50) 'TEXTO SEGUNDA LINHA
        Dim Tamanho_do_Traco As Integer
        n1 = DEFINIR_Nome_esperado.Length
        n2 = DEFINIR_Cargo_esperado.Length
        ' The underscore line is always 4 characters longer than the longer text line. Example: a
        ' name line of 20 and a title line of 12 give 24 underscores.
        If n1 >= n2 Then 'em caso de tamanho igual nas duas linhas decide o nome
            Tamanho_do_Traco = n1 + 4
        Else
            Tamanho_do_Traco = n2 + 4
        End If

        Do While (Traco_de_Assinatura.Length < Tamanho_do_Traco)
            Traco_de_Assinatura += "_"
        Loop

        'TRATAMENTO NO RETORNO DE VALOR
        Return (DEFINIR_Cargo_esperado & vbNewLine & Traco_de_Assinatura & vbNewLine & DEFINIR_Nome_esperado)

    End Function


#End Region

End Class
