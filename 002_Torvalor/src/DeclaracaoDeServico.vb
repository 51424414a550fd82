' Builds a service declaration PDF for one employee with iTextSharp, and can open it afterwards.
' The constructor stores the settings shared by every declaration: header lines, signer,
' institution, purpose and authentication text. CRIAR_RELATORIO combines those settings with the
' employee details passed on each call. It writes, in order, a page border, an emblem image, the
' header, a numbered title, justified body paragraphs and a centred signature block. It then
' closes the file and shows a message. Converter and Tempo supply the number and month texts.
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Public Class DeclaracaoDeServico
    Public Property Cabecalho_A As String
    Public Property Cabecalho_B As String
    Public Property Cabecalho_C As String
    Public Property Cabecalho_D As String
    Public Property Nome_do_Chefe As String
    Public Property Cargo_do_Chefe As String
    Public Property Nome_da_Instituicao As String
    ''' <summary>
    ''' Placed between Cargo_do_Chefe and Nome_da_Instituicao in the opening sentence, joined with
    ''' single spaces.
    ''' </summary>
    Public Property Aux_Ligador_de_CARGO_e_INSTITUTICAO As String
    Public Property Efeito As String
    Public Property Categoria_Do_Funcionario As String
    Public Property Vinculo As String
    ''' <summary>
    ''' Printed as its own justified paragraph after the salary sentence, with no indentation spaces
    ''' added.
    ''' </summary>
    Public Property Declaracao_de_Autenticacao As String
    ''' <summary>
    ''' When True, CRIAR_RELATORIO ignores Efeito and asks for the purpose text through an InputBox.
    ''' </summary>
    Public Property Personalizar_Efeito As Boolean
    Public Property Abrir_Relatorio As Boolean

    ''' <summary>
    ''' Copies each argument into its property. Abrir50 arrives as text and goes through CBool, so
    ''' it must be "True", "False" or a numeric string; any other text throws InvalidCastException.
    ''' </summary>
    Sub New(ByVal Cab_A As String, Cab_B As String, Cab_C As String, Cab_D As String, Nome_Chefe50 As String, Cargo_Chefe50 As String, Nome_Instituicao50 As String, Efeito50 As String, Personalizar_Efeito50 As Boolean, Categoria50 As String, Vinculo50 As String, Declaração_de_Autenticacao50 As String, lIGADORDE_cARGO_e_iNSTITUICAO50 As String, ByVal Abrir50 As String)
        Cabecalho_A = Cab_A
        Cabecalho_B = Cab_B
        Cabecalho_C = Cab_C
        Cabecalho_D = Cab_D
        Nome_do_Chefe = Nome_Chefe50
        Cargo_do_Chefe = Cargo_Chefe50
        Nome_da_Instituicao = Nome_Instituicao50
        Efeito = Efeito50
        Personalizar_Efeito = Personalizar_Efeito50
        Categoria_Do_Funcionario = Categoria50
        Vinculo = Vinculo50
        Declaracao_de_Autenticacao = Declaração_de_Autenticacao50
        Aux_Ligador_de_CARGO_e_INSTITUTICAO = lIGADORDE_cARGO_e_iNSTITUICAO50
        Abrir_Relatorio = CBool(Abrir50)

    End Sub
    ''' <summary>
    ''' Writes DalmeTor.pdf for the employee described by the arguments. Cabecalho_C and Cabecalho_D
    ''' must not be Nothing, because their Length is read; empty values just omit those lines.
    ''' </summary>
    Sub CRIAR_RELATORIO(ByVal Numero_da_Declaracao50 As Integer, Nome50 As String, Pai50 As String, Mae50 As String, Genero50 As String, Data_Nascimento50 As Date, BI50 As String, Data_BI50 As Date, LocalBI50 As String, Provincia50 As String, Municipio50 As String, Naturalidade50 As String, Nome_Categoria50 As String, Salario50 As Double, Numero_Agente80 As String, Tempo_de_servico50 As Integer)
        ' The path is relative to the working directory, and FileMode.Create replaces any existing
        ' file. If another program holds the file open, this throws before anything is written.
        Dim Fluxo_do_Ficheiro As New System.IO.FileStream("DalmeTor.pdf", IO.FileMode.Create)
        Dim Documento As New Document
        ' The writer is bound to the document before Open, so everything added afterwards goes to
        ' the stream.
        Dim Escritor_PDF As PdfWriter = PdfWriter.GetInstance(Documento, Fluxo_do_Ficheiro)
        'recebe um objeto do tipo documento
        Documento.Open()
        Dim Cor_Texto As BaseColor = New BaseColor(Drawing.Color.Black)
        Dim Cor_Titulo As BaseColor = New BaseColor(Drawing.Color.Black)
        Dim Cor_SubTitulo As BaseColor = New BaseColor(Drawing.Color.Red)
        Dim Cor_Comum As BaseColor = New BaseColor(Drawing.Color.Black)
        Dim Cor_Insignia As BaseColor = New BaseColor(Drawing.Color.Black)
        'Definir fonte a ser usada e tamanho
        Dim Fonte_Praca As Font = FontFactory.GetFont("Times New Roman", 13, Font.BOLD, Cor_Texto)
        Dim Fonte_Titulo As Font = FontFactory.GetFont("Times New Roman", 16, Font.BOLDITALIC, Cor_Titulo)
        Dim Fonte_Subtitulo As Font = FontFactory.GetFont("Times New Roman", 16, Font.BOLDITALIC, Cor_SubTitulo)
        Dim Fonte_Texto As Font = FontFactory.GetFont("Times New Roman", 13, Cor_Comum)
        Dim Fonte_Data As Font = FontFactory.GetFont("Times New Roman", 10, Cor_Comum)
        Dim Fonte_Insignia As Font = FontFactory.GetFont("TORVALOR", 18, Font.BOLD, Cor_Insignia)
        '_____Desenhar retangulo na margem da pagina
        Dim Desenho As PdfContentByte = Escritor_PDF.DirectContent
        Desenho.SetLineWidth(4)
        ' Coordinates are in points from the bottom-left corner. On the default A4 page (595 x
        ' 842) the frame runs from x 20 to 570 and from y 30 to 810. It is drawn on the current
        ' page's direct content only, so any following page has no border.
        Desenho.Rectangle(20, 30, 550, 780)
        Desenho.ClosePathStroke()

        '____INSERIR IMAGEM DA FAIXA DO MINISTERIO____
        Dim MinisterioImagem As iTextSharp.text.Image = iTextSharp.text.Image.GetInstance(Application.StartupPath() + "/Insigna.png")
        ' Keeps the image's proportions while fitting it inside 50 by 70 points.
        MinisterioImagem.ScaleToFit(50, 70)
        MinisterioImagem.Alignment = Element.ALIGN_CENTER
        Documento.Add(MinisterioImagem)
        'CRIAÇÃO DO CABEÇARIO
        Dim Cabeçalhao_A As New Paragraph(Cabecalho_A, Fonte_Texto)
        Dim Cabeçalhao_B As New Paragraph(Cabecalho_B, Fonte_Texto)
        Dim Cabeçalhao_C As New Paragraph(Cabecalho_C, Fonte_Texto)
        Dim Cabeçalhao_D As New Paragraph(Cabecalho_D, Fonte_Texto)
        ' Negative spacing pulls the next header line upward, so the header is tighter than normal
        ' leading. Only D leaves 20 points before the title. When D is empty and skipped, that gap
        ' is lost.
        Cabeçalhao_A.SpacingAfter = -4
        Cabeçalhao_B.SpacingAfter = -4
        Cabeçalhao_C.SpacingAfter = -4
        Cabeçalhao_D.SpacingAfter = 20
        'DEFINIR A QUANTIDADES DE ZEROS DO NUMERO DO ATESTADO
        Dim Numero_do_Atestado_String As String = Converter.Converter_Numero_inteiro_em_String_e_definir_o_Comprimento(Numero_da_Declaracao50, 3)
        Dim TExto2 As New Phrase("DECLARAÇÃO DE SERVÍÇO Nº ", Fonte_Titulo)
        Dim Numero As New Phrase(Numero_do_Atestado_String, Fonte_Subtitulo)
        Dim Data As New Phrase("/" & Now.Year, Fonte_Titulo)
        Dim Cabecalho_Secundario As New Paragraph
        Cabecalho_Secundario.Add(TExto2)
        Cabecalho_Secundario.Add(Numero)
        Cabecalho_Secundario.Add(Data)
        Cabecalho_Secundario.SpacingAfter = 20
        'Adicionar linhas vazias.
        Documento.Add(Chunk.NEWLINE)
        Documento.Add(Chunk.NEWLINE)
        'SET CENTER
        Cabeçalhao_A.Alignment = Element.ALIGN_CENTER
        Cabeçalhao_B.Alignment = Element.ALIGN_CENTER
        Cabeçalhao_C.Alignment = Element.ALIGN_CENTER
        Cabeçalhao_D.Alignment = Element.ALIGN_CENTER
        Cabecalho_Secundario.Alignment = Element.ALIGN_CENTER
        'adicionar ao PDF
        Documento.Add(Cabeçalhao_A)
        Documento.Add(Cabeçalhao_B)
        ' A and B are added without a check; only C and D can be left out.
        If Cabecalho_C.Length > 0 Then
            Documento.Add(Cabeçalhao_C)
        End If

        If Cabecalho_D.Length > 0 Then
            Documento.Add(Cabeçalhao_D)
        End If
        Documento.Add(Cabecalho_Secundario)
        '_________________________________////////////////////////////////////________________________________________
        'De declarar as variaveis...
        '________SEPARADOR DE DATA DE NASCIMENTO____'
        Dim Dia_Nasc As Integer = Data_Nascimento50.Day
        ' Only the month goes through Tempo, so the date reads with the month in words while the
        ' day and year stay numeric.
        Dim Mes_Nasc As String = Tempo.NUMERO_para_NOME_do_MES(Data_Nascimento50.Month)
        Dim Ano_Nasc As Integer = Data_Nascimento50.Year
        '_______SEPARATOR DA DATA DO BI_____'
        Dim Dia_Emit_BI As Integer = Data_BI50.Day
        Dim Mes_Emit_BI As String = Tempo.NUMERO_para_NOME_do_MES(Data_BI50.Month)
        Dim Ano_Emit_BI As Integer = Data_BI50.Year
        '____COMPLETAR EFEITO____
        Dim AuxEfeito As String = Efeito
        ' InputBox blocks while the PDF is still open. Cancelling returns an empty string, which
        ' leaves "efeitos de ." in the note.
        If Personalizar_Efeito = True Then
            AuxEfeito = InputBox("Informe o efeito: ", "Efeito da declaração")
        End If
        ' Both days use the helper with length 2, whereas the signing date below prints the plain
        ' day number.
        Dim Dia_Nasc_String As String = Converter.Converter_Numero_inteiro_em_String_e_definir_o_Comprimento(Dia_Nasc, 2)
        Dim Dia_Emit_BI_String As String = Converter.Converter_Numero_inteiro_em_String_e_definir_o_Comprimento(Dia_Emit_BI, 2)
        ' ToString uses the current culture, so the group and decimal marks depend on the
        ' machine's regional settings.
        Dim Salario50String As String = Salario50.ToString("#,###.00, Kz")
        '__________PONTOS____________________

        Dim Frase_3 As New Phrase("               " & Nome_do_Chefe & ", " & Me.Cargo_do_Chefe & " " & Aux_Ligador_de_CARGO_e_INSTITUTICAO & " " & Nome_da_Instituicao & ", declara que, ", Fonte_Texto)
        Dim frase_nome As New Phrase(Nome50, Fonte_Praca)
        Dim Frase_4 As New Phrase(", Filho de " & Pai50 & " e de " & Mae50 & ", nascido aos ", Fonte_Texto)
        Dim Frase_5 As New Phrase(Dia_Nasc_String & " de " & Mes_Nasc & " de " & Ano_Nasc, Fonte_Texto)
        Dim Frase_6 As New Phrase(", natural de " & Naturalidade50 & ", Municipio de " & Municipio50, Fonte_Texto)
        Dim Frase_7 As New Phrase(", Província de " & Provincia50 & ", portador do Bilhete de identidadede nº ", Fonte_Texto)
        Dim Frase_8 As New Phrase(BI50 & ", passado pelo arquivo de identificação de " & LocalBI50, Fonte_Texto)
        Dim Frase_9 As New Phrase(", aos " & Dia_Emit_BI_String & " de " & Mes_Emit_BI & " de " & Ano_Emit_BI & ".", Fonte_Texto)

        Dim Frase_10 As New Phrase("               É Funcionário desta instituição, com a categoria de " & Nome_Categoria50, Fonte_Texto)
        Dim Frase_11 As New Phrase(", Auferindo um salário de " & Salario50String, Fonte_Texto)


        ' Each phrase starts with its own punctuation, so changing this order breaks the sentence.
        Dim Texto_TODO As New Paragraph
        Texto_TODO.Add(Frase_3)
        Texto_TODO.Add(frase_nome)
        Texto_TODO.Add(Frase_4)
        Texto_TODO.Add(Frase_5)
        Texto_TODO.Add(Frase_6)
        Texto_TODO.Add(Frase_7)
        Texto_TODO.Add(Frase_8)
        Texto_TODO.Add(Frase_9)

        Dim Paragrafo_10_E_11 As New Paragraph
        Paragrafo_10_E_11.Add(Frase_10)
        Paragrafo_10_E_11.Add(Frase_11)
        Paragrafo_10_E_11.SpacingAfter = 8


        Dim Paragrafo_DE_Autenticação As New Paragraph
        Paragrafo_DE_Autenticação.Add(New Phrase(Declaracao_de_Autenticacao, Fonte_Texto))
        Paragrafo_DE_Autenticação.SpacingAfter = 8

        Dim Paragrafo_Efeito As New Paragraph
        Paragrafo_Efeito.Add(New Phrase("               Nota: Esta Declaração, destina-se para efeitos de " & AuxEfeito & ".", Fonte_Texto))
        Paragrafo_Efeito.SpacingAfter = 8

        ' Alignment only needs to be set before Documento.Add, which lays the paragraph out.
        Texto_TODO.Alignment = Element.ALIGN_JUSTIFIED

        Paragrafo_10_E_11.Alignment = Element.ALIGN_JUSTIFIED
        Paragrafo_DE_Autenticação.Alignment = Element.ALIGN_JUSTIFIED
        Paragrafo_Efeito.Alignment = Element.ALIGN_JUSTIFIED
        Texto_TODO.SpacingAfter = 8


        Documento.Add(Texto_TODO)
        Documento.Add(Paragrafo_10_E_11)
        Documento.Add(Paragrafo_DE_Autenticação)
        Documento.Add(Paragrafo_Efeito)

        Documento.Add(Chunk.NEWLINE)
        Documento.Add(Chunk.NEWLINE)
        Documento.Add(Chunk.NEWLINE)
        '______________________LOCAL DA ASSINATURA DIREITA___________________
        Dim Dia_Now As Integer = Now.Day
        Dim Mes_Now As String = Tempo.NUMERO_para_NOME_do_MES(Now.Month)
        Dim ANO_Now As Integer = Now.Year
        ' The institution name doubles as the place. The day is a plain integer, for example 5
        ' rather than a padded value.
        Dim Local_DATA As New Paragraph(Nome_da_Instituicao & ", AOS " & Dia_Now & " DE " & Mes_Now & " DE " & ANO_Now, Fonte_Data)
        Dim CARGO_DO_CHEFE As New Paragraph(Me.Cargo_do_Chefe, Fonte_Texto)
        Dim Risco_assinatura As New Paragraph("________________________", Fonte_Texto)
        Dim Nome_Do_Director As New Paragraph(Nome_do_Chefe, Fonte_Texto)
        Local_DATA.Alignment = Element.ALIGN_CENTER
        CARGO_DO_CHEFE.Alignment = Element.ALIGN_CENTER
        Risco_assinatura.Alignment = Element.ALIGN_CENTER
        Nome_Do_Director.Alignment = Element.ALIGN_CENTER
        Documento.Add(Local_DATA)
        Documento.Add(Chunk.NEWLINE)
        Documento.Add(Chunk.NEWLINE)
        Documento.Add(Chunk.NEWLINE)
        Documento.Add(CARGO_DO_CHEFE)
        Documento.Add(Risco_assinatura)
        Documento.Add(Nome_Do_Director)
        ' Closing the document finishes the PDF before the stream is closed. Reading the file
        ' before both closes would find it incomplete or locked.
        Documento.Close()
        Fluxo_do_Ficheiro.Close()
        MessageBox.Show("RELATÓRIO GERADO COM SUCESSO!")

        ' Uses the same relative name and the shell's .pdf association. It opens the file just
        ' written only if the working directory has not changed since.
        If Abrir_Relatorio = True Then
            Process.Start("DalmeTor.pdf")
            'Permissão para abrir o relatório.
        End If
    End Sub
End Class
