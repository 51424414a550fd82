' Exemplo curto das bibliotecas Torvalor e VelnoRo: chama uma vez cada grupo de trabalhos, com dados
' que ele mesmo cria numa pasta temporária, e escreve os resultados na consola. As mensagens que as
' bibliotecas mostram (MessageBox) são escritas e fechadas sozinhas.
Imports System.Globalization
Imports System.Security.Cryptography
Imports System.Threading
Imports Torvalor
Imports VelnoRo

''' <summary>
''' Runs one short demonstration per feature group of the Torvalor and VelnoRo libraries and prints
''' each result to the console. Main fixes the culture, recreates a temporary work folder and starts
''' a timer that closes message boxes, then passes each group to GRUPO so that one failure does not
''' stop the rest. MOSTRAR prints every result on a single line. GRELHA builds the DataGridView
''' inputs that the grid-based converters and exporters read. Some groups share state: files go into
''' Pasta, the current directory is changed for the PDF, and the Excel values are read back from the
''' last Application created.
''' </summary>
Module Programa

    ''' <summary>
    ''' Deleted and recreated at each start, so files found later in the run (such as 15.png or
    ''' DalmeTor.pdf) come only from this run.
    ''' </summary>
    Private ReadOnly Pasta As String = Path.Combine(Path.GetTempPath(), "exemplos-torvalor")

    <STAThread>
    Sub Main()
        ' As bibliotecas escrevem no formato português de Angola; o Mono não tem pt-AO.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("pt-PT")
        ' Directory.Delete with True removes the folder's contents too, so a run that ended early
        ' leaves nothing behind for the next one.
        If Directory.Exists(Pasta) Then Directory.Delete(Pasta, True)
        Directory.CreateDirectory(Pasta)
        ' A Windows Forms timer ticks only while this STA thread pumps messages. A modal
        ' MessageBox runs such a loop, so every 100 ms FECHAR_MENSAGENS gets a chance to close a
        ' message box that would otherwise block the run.
        Dim Fechador As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler Fechador.Tick, AddressOf FECHAR_MENSAGENS
        Fechador.Start()

        GRUPO("Formatação e datas", AddressOf FORMATACAO_E_DATAS)
        GRUPO("Valor por extenso", AddressOf VALOR_POR_EXTENSO)
        GRUPO("Validação", AddressOf VALIDACAO)
        GRUPO("Encriptação", AddressOf ENCRIPTACAO)
        GRUPO("Assinaturas e chaves RSA", AddressOf ASSINATURAS_RSA)
        GRUPO("Séries de licença", AddressOf SERIES_DE_LICENCA)
        GRUPO("XML (endereços, contactos, formas de pagamento)", AddressOf AJUDAS_XML)
        GRUPO("Ficheiros e fotografias", AddressOf FICHEIROS_E_FOTOGRAFIAS)
        GRUPO("Zip", AddressOf ZIP)
        GRUPO("Declaração de serviço em PDF", AddressOf DECLARACAO_PDF)
        GRUPO("Exportação para o Excel", AddressOf EXPORTACAO_EXCEL)
        GRUPO("Matemática financeira", AddressOf MATEMATICA_FINANCEIRA)
        GRUPO("Iniciar com o Windows (registo)", AddressOf INICIAR_COM_O_WINDOWS)
        GRUPO("VelnoRo: listas, JSON, totais e documento", AddressOf VELNORO)
        ' Stopping the timer after the last group means no tick arrives after the work is done.
        Fechador.Stop()
    End Sub

    ''' <summary>
    ''' Each group's exception is caught here and printed as its type name and message, and Main
    ''' moves on to the next group.
    ''' </summary>
    Private Sub GRUPO(Nome50 As String, Trabalho50 As Action)
        Console.WriteLine()
        Console.WriteLine("== " & Nome50)
        Try
            Trabalho50()
        Catch ex As Exception
            Console.WriteLine("   FALHOU: " & ex.GetType().Name & ": " & ex.Message)
        End Try
    End Sub

    Private Sub MOSTRAR(Legenda50 As String, Valor50 As Object)
        ' CRLF is replaced before the lone LF. Otherwise "a" & vbCrLf & "b" would become "a" &
        ' vbCr & " | b". Convert.ToString turns Nothing into an empty string, so a missing value
        ' prints as an empty field.
        Console.WriteLine("   " & Legenda50 & ": " & Convert.ToString(Valor50).Replace(vbCrLf, " | ").Replace(vbLf, " | "))
    End Sub

    Private Sub FECHAR_MENSAGENS(sender As Object, e As EventArgs)
        ' ToList takes a copy of the list first, because closing a form removes it from
        ' Application.OpenForms while the loop is running.
        For Each Janela As Form In Application.OpenForms.Cast(Of Form).ToList()
            ' Message boxes are recognised only by the runtime type name "MessageBoxForm", and
            ' their text is read from that type's non-public instance field "msgbox_text" by
            ' reflection.
            If Janela.GetType().Name = "MessageBoxForm" Then
                Dim Texto = Janela.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Janela)
                Console.WriteLine("   [mensagem] " & Texto)
                Janela.Close()
            End If
        Next
    End Sub

    ''' <summary>
    ''' The number of columns comes from the first row: two values give columns C0 and C1, headed
    ''' "Coluna 1" and "Coluna 2". Calling it with no rows fails on Linhas50(0).
    ''' </summary>
    Private Function GRELHA(ParamArray Linhas50 As Object()()) As DataGridView
        ' With AllowUserToAddRows off, the grid has no empty new-row line for the converters to
        ' read as data.
        Dim Grelha50 As New DataGridView With {.AllowUserToAddRows = False}
        For c = 0 To Linhas50(0).Length - 1
            Grelha50.Columns.Add("C" & c, "Coluna " & (c + 1))
        Next
        For Each Linha In Linhas50
            Grelha50.Rows.Add(Linha)
        Next
        Return Grelha50
    End Function

    Private Sub FORMATACAO_E_DATAS()
        ' A fixed date keeps the output the same on every run. Its time, 21:23:00, is passed again
        ' as separate hour, minute and second arguments on the next line.
        Dim Dia As New Date(2024, 2, 14, 21, 23, 0)
        MOSTRAR("Converter AAAA-MM-DD / FE / cliente / AGT", Converter.FORMATAR_DATA_AAAA_MM_DD(Dia) & " / " & Converter.COLOCATR_ESTA_DATA_EM_TEMPO_COMPLETO_FE(Dia, 21, 23, 0) & " / " & Converter.COLOCAR_NO_FORMATO_CLIENTE(1234.5, True, "Kz") & " / " & Converter.COLOCAR_NO_FORMATO_AGT(1234.5))
        MOSTRAR("Converter IVA incluído em 114 a 14% / país FR / letra C", Converter.BUSCAR_IMPOSTO_DE_CONSUMO_INCLUIDO_NESTE_VALOR(114, 14) & " / " & Converter.BUSCAR_NOME_DO_PAIS_PELO_CODIGO_ISO("FR") & " / " & Converter.LETRA_PARA_NUMERO("C"))
        ' VB date literals are month/day/year, so #1/15/2024# is 15 January and #4/14/2024# is 14
        ' April.
        MOSTRAR("Tempo dia da semana / meses de 15-01 a 14-04 / último dia de fevereiro", Tempo.DATA_para_DIA_DE_SEMANA(Dia, True) & " / " & Tempo.EXTRAIR_TEMPO_NUM_INTERVALO_DE_HORAS(#1/15/2024#, #4/14/2024#, "MM") & " / " & Tempo.DEFINIR_ULTIMA_DATA_DO_MES1(2024, "2").ToString("dd-MM-yyyy"))
        ' Dia.Date drops the 21:23 time, so both dates are compared at midnight.
        MOSTRAR("Minhasdatas dias de 01-01 a 14-02 / 14-02 mais 30 dias", Minhasdatas.DIFERENCA_DE_DIAS_ENTRE_ESTAS_DATAS(#1/1/2024#, Dia.Date) & " / " & Minhasdatas.QUE_DIAS_SERA_DESTA_DATA_ATE_N_DIAS(Dia.Date, 30).ToString("dd-MM-yyyy"))
        Dim Mes As New MeuMes(2024, 2)
        MOSTRAR("MeuMes 2024/2", Mes.NomeDoMes & " de " & Mes.PrimeiroDIA.ToString("dd-MM-yyyy") & " a " & Mes.UltimoDIA.ToString("dd-MM-yyyy"))
        MOSTRAR("Ngonde 3 / março", Ngonde.BUSCAR_NOME_APARTIR_DO_NUMERO(3) & " / " & Ngonde.BUSCAR_NUMERO_APARTIR_DO_NOME("março"))
        MOSTRAR("Temporizador dias de fevereiro de 2024", Temporizador.LISTAR_DATAS_DESTE_MES(2, 2024).Count)
        MOSTRAR("Textos abreviar / assinatura", Textos.Abreviar("Ana Maria Lopes Domingos", 15) & " / " & Textos.DEFINIR_TEXTO_DE_ASSINATURA("Ana Lopes", "Director", "F", "Dra."))
        MOSTRAR("Criar cabeçalho do cliente", Criar.CABECALHO_CLIENTE_A4("Ana Lopes", "5417000009", "923456789", "Luanda", ""))
    End Sub

    Private Sub VALOR_POR_EXTENSO()
        Dim Extenso As New NumeroPorExtenso
        MOSTRAR("1250,47 AOA", Extenso.CONVERTER_PARA_EXTENSO_AOA(1250.47D))
        MOSTRAR("12,30 USD", Extenso.CONVERTER_PARA_EXTENSO_AOA_USD_EUR(12.3D, "USD"))
        MOSTRAR("Antigo 1234567,45", NumeroPorExtensoAntigo.CONVERTER_ESTE_NUMERO_PARA_ESTENSAO(1234567.45))
    End Sub

    Private Sub VALIDACAO()
        MOSTRAR("Validar nome / email / telefone / NIF pessoal", Validar.NomeDePessoa("Ana Lopes") & " / " & Validar.Email("ana.lopes@empresa.ao") & " / " & Validar.Telefone("923456789") & " / " & Validar.Num_ContribuintePessoal("123456789LA123"))
        ' The birth date is computed from today, 18 years and 6 months back, and checked against a
        ' range whose bounds are given as the strings "19" and "30".
        MOSTRAR("Validar idade de quem fez 18 anos há seis meses entre 19 e 30", Validar.IdadeNumIntervalo(Now.Date.AddYears(-18).AddMonths(-6), "19", "30"))
        ' "1.234,56" has one thousands point and one decimal comma. The second field, "12,34,5",
        ' has two commas, and its Mensagem is printed next to its result.
        Dim Campo As New ValidacaoCamposNumericos("1.234,56")
        Dim CampoErrado As New ValidacaoCamposNumericos("12,34,5")
        MOSTRAR("ValidacaoCamposNumericos 1.234,56 / 12,34,5", Campo.Esta_correcto & " / " & CampoErrado.Esta_correcto & " (" & CampoErrado.Mensagem & ")")
        MOSTRAR("ValidadordeSerial", ValidadordeSerial.ESTE_SERIAL_EH_VALIDO("BA-1234-5678-90"))
    End Sub

    Private Sub ENCRIPTACAO()
        ' The same instance, with the same key text, both encrypts and decrypts, so the second
        ' value shown should be the original text.
        Dim Cripto As New CriptoRendania("chave da loja")
        Dim Cifrado = Cripto.EXCRIPTAR_TEXTO("Licença 365 dias")
        MOSTRAR("CriptoRendania cifrado / decifrado", Cifrado & " / " & Cripto.DESENCRIPTAR(Cifrado))
        Dim Estatico As New CriptoRendaniaEstatico
        MOSTRAR("CriptoRendaniaEstatico decifrado", Estatico.DESENCRIPTAR(Estatico.EXCRIPTAR_TEXTO("AB;2025;M1;30")))
        MOSTRAR("CriptografiaGeral UUID v4", CriptografiaGeral.GERAR_UUID_V4())
    End Sub

    Private Sub ASSINATURAS_RSA()
        ' A new 1024-bit key is generated on each run. Using releases it at the end of the block.
        Using Chave As New RSACryptoServiceProvider(1024)
            ' ToXmlString(True) also writes the private parameters, which signing and decryption
            ' need.
            Dim Privada = Chave.ToXmlString(True)
            Dim Texto = "2025-01-15;2025-01-15T10:00:00;FT 2025/1;1234.50;"
            Dim Assinatura = AssinaturaDIgital.ASSINAT_ESTE_TEXTO_CHILKAT(Privada, Texto)
            ' A chave pública em PEM, como a AGT a entrega, passa a XML pelo TorvalorRSA.
            Dim Escrita As New StringWriter
            ' The public half is exported with ExportParameters(False), converted to a
            ' BouncyCastle key and written as PEM text into Escrita.
            Dim Pem As New Org.BouncyCastle.OpenSsl.PemWriter(Escrita)
            Pem.WriteObject(Org.BouncyCastle.Security.DotNetUtilities.GetRsaPublicKey(Chave.ExportParameters(False)))
            ' Flush pushes buffered PEM text into the StringWriter before Escrita.ToString() reads
            ' it.
            Pem.Writer.Flush()
            Dim PublicaXML = TorvalorRSA.CONVERTER_CHAVE_PUBLICA_PEM_PARA_XML(Escrita.ToString())
            ' Verifying the same text with "x" appended shows the contrast between a matching and
            ' a changed text.
            MOSTRAR("Chilkat assina, a chave do PEM verifica / texto alterado", AssinaturaDIgital.VERIFICAR_ASSINATURA(Texto, Assinatura, PublicaXML) & " / " & AssinaturaDIgital.VERIFICAR_ASSINATURA(Texto & "x", Assinatura, PublicaXML))
            MOSTRAR("Paridade das chaves", AssinaturaDIgital.VERIFICAR_PARIDADE_DAS_CHAVES(Privada, PublicaXML))
            Dim Pre As New PreAssinatura22222(Privada, "FT 2025/1", "FT M 2025/1", "2025-01-15", "2025-01-15T10:00:00", 1234.5, "", "P", "", True, True)
            ' The verified text writes the date as 15-01-2025 and the amount as 1234.50, while the
            ' constructor received "2025-01-15" and the number 1234.5.
            MOSTRAR("PreAssinatura quatro caracteres / verifica o texto AGT", Pre.Quatro_caracteres & " / " & AssinaturaDIgital.VERIFICAR_ASSINATURA("15-01-2025;2025-01-15T10:00:00;FT 2025/1;1234.50;", Pre.Teto_Assinado, PublicaXML))
        End Using
    End Sub

    Private Sub SERIES_DE_LICENCA()
        ' Serial_final is read straight from a temporary encoder object.
        Dim Serial = New SerialRendaniaCodificador(365, "AB", "5417000009").Serial_final
        Dim Lido As New SerialRendaniaDescodificador(Serial)
        MOSTRAR("Serial / dias, módulo, NIF", Serial & " / " & Lido.Tempo_de_Uso & ", " & Lido.CodigoDoModulo & ", " & Lido.NifDoSerial)
        ' The install date is set ten days before today, so the remaining time shown depends on
        ' the current date.
        Dim Calculo As New SerialRendaniaCalculador(Serial, Now.Date.AddDays(-10))
        MOSTRAR("Calculador instalado há 10 dias: restam / expirado", Calculo.Tempo_Restante & " / " & Calculo.EstaExpirado)
        Using Chave As New RSACryptoServiceProvider(1024)
            ' Ten fields joined by "@", including the serial just made.
            Dim Campos = "5417000009@FT 2025/1@" & Serial & "@V1@AB@365@2@ana@2025-01-15@M"
            ' Encrypted with the public key only. Both readers below get the same cipher text and
            ' the private key.
            Dim Cifrada = AssinaturaDIgital.ENCRIPTAR_COM_CHAVE_PUBLICA(Campos, Chave.ToXmlString(False))
            Dim Licenca As New Licencas(Cifrada, Chave.ToXmlString(True))
            Dim Acesso = CriptoRendaniaLicAccessDecode.CONVERTER_DE_SERIAL_nao_DESCODIFICADO_PARA_CLASSE1(Cifrada, Chave.ToXmlString(True))
            MOSTRAR("Licencas / LicAccessDecode: NIF, módulo, dias, máquinas", Licenca.NifDoCliente & ", " & Licenca.CodigoModulo & ", " & Licenca.TempoDaLicencaEmDias & ", " & Licenca.NumeroDeMaquinas & " / " & Acesso.NifDoCliente & ", " & Acesso.CodigoModulo & ", " & Acesso.TempoDaLicencaEmDias & ", " & Acesso.NumeroDeMaquinas)
        End Using
        ' A semicolon-joined record containing the serial is encrypted with CriptoRendaniaEstatico
        ' before it is decoded.
        Dim Antiga = CriptoRendaniaLicAccessDecode111.CONVERTER_DE_SERIAL_nao_DESCODIFICADO_PARA_CLASSE(New CriptoRendaniaEstatico().EXCRIPTAR_TEXTO("L1;" & Serial & ";AB;365"))
        MOSTRAR("LicAccessDecode111: série, módulo, tempo", Antiga.Serie & ", " & Antiga.CodigoModulo & ", " & Antiga.Tempo)
        ' O registo local fica na pasta do programa, como o instalador o deixa.
        Ficheiro.GRAVAR_FICHEIRO(Application.StartupPath & "/JalnevanNsabi.torvalor", Serial)
        ' Both files are written before RegistoDoJalnevan is created on the next line.
        Ficheiro.GRAVAR_FICHEIRO(Application.StartupPath & "/jalnevanNtangwaNtete.torvalor", "2025-01-15")
        Dim Registo As New RegistoDoJalnevan
        MOSTRAR("RegistoDoJalnevan serial / dias / instalação", Registo.Serial_Actual & " / " & Registo.Tempo_de_uso_em_dias & " / " & Registo.Data_de_Instalacao)
    End Sub

    Private Sub AJUDAS_XML()
        Dim Endereco = EnderecoAGT.CRIAR_ENDERECO_XML_A_PARTIR_DOS_ATRIBUTOS("12", "da Missão", "Luanda", "0000", "Ingombota", "Luanda", "Angola", "Maianga", "Perto do largo")
        MOSTRAR("EnderecoAGT cabeçalho", EnderecoAGT.CONVERTER_DE_XML_PARA_CABECALHO_DO_RELATORIO(Endereco))
        ' Round trip: one address is parsed from XML, put into a list, written back to XML and
        ' read again as a list, whose count and street are shown.
        Dim Lista = EnderecoAGT.CONVERTER_DE_XML_PARA_LISTA_AGT(EnderecoAGT.CONVERTER_DE_LISTA_AGT_PARA_XML(New List(Of EnderecoAGT) From {EnderecoAGT.CONVERTER_DE_XML_PARA_AGT(Endereco)}))
        MOSTRAR("EnderecoAGT lista lida de volta", Lista.Count & " endereço, rua " & Lista(0).Rua)
        Dim Contactos = GrandeContacto.DE_GRID_PARA_XML(GRELHA({"Telefone", "923456789"}, {"Email", "ana@empresa.ao"}))
        Dim Detalhes = GrandeContacto.DE_XML_PARA_DETALHES(Contactos)
        MOSTRAR("GrandeContacto XML / detalhes", Contactos & " / " & Detalhes.Telefone & ", " & Detalhes.CorreioElectronico)
        ' "500,5" uses a decimal comma, which matches the pt-PT culture set in Main. The grid has
        ' four columns per payment form.
        Dim Formas = ModoPgmtoConverter.DE_GRID_PARA_XML_E_TOTAL(GRELHA({"NU", "Numerário", "1000", "Caixa"}, {"TB", "Transferência", "500,5", "Banco"}))
        MOSTRAR("ModoPgmtoConverter caixa / banco / total / formas lidas", Formas.Valor_Caixa & " / " & Formas.Valor_Banco & " / " & Formas.Valor_Total & " / " & ModoPgmtoConverter.DE_TEXTO_PARA_LISTA(Formas.Texto).Count)
    End Sub

    Private Sub FICHEIROS_E_FOTOGRAFIAS()
        Dim Caminho = Pasta & "/notas.txt"
        Ficheiro.GRAVAR_FICHEIRO(Caminho, "linha 1" & vbCrLf & "linha 2")
        MOSTRAR("Ficheiro lido / com quebras / pasta", Ficheiro.LER_FICHEIRO(Caminho) & " / " & Ficheiro.LER_FICHEIRO_COM_QUEBRA_DE_LINHA(Caminho).Length & " caracteres / " & Ficheiro.BUSCAR_COMPLETO_DA_PASTA_DESTE_FICHEIRO(Caminho, "notas.txt"))
        Dim Quadro As New PictureBox
        ' Points at a file name inside Pasta that is never created.
        Fotografia.CARREGAR_UMA_IMAGEM_DO_COMPUTADOR_no_PICTURE02(Pasta & "/sem-foto", Quadro)
        ' If no image was loaded, Quadro.Image is Nothing, this line throws, and GRUPO prints the
        ' failure.
        MOSTRAR("Fotografia em falta mostra 100Foto.png", Quadro.Image.Width & "x" & Quadro.Image.Height)
        ' The name "15" is given without an extension; the next line checks for "15.png".
        Fotografia.SALVAR_UMA_IMAGEM_PNG_A_PARTIR_DE_UM_PICTURBOX(Quadro, Pasta, "15")
        MOSTRAR("Fotografia gravada", File.Exists(Pasta & "/15.png"))
        Fotografia.EXCLUIR_FOTO(Pasta, "15")
        Fotografia.CARREGAR_IMAGEM_DA_CONEXAO(True, Quadro)
        MOSTRAR("Imagem da conexão", Path.GetFileName(Quadro.ImageLocation))
    End Sub

    Private Sub ZIP()
        Dim Origem = Pasta & "/dados.txt"
        File.WriteAllText(Origem, "conteúdo do ficheiro")
        ' The target is given without an extension; the extraction on the next line opens the same
        ' path with ".zip" added.
        Zipando.ZIPAR_UM_FICHEIRO_SEM_SENHA(Origem, Pasta & "/aberto")
        Zipando.extrair_sem_senha(Pasta & "/aberto.zip", Pasta & "/aberto")
        Zipando.ZIPAR_UM_FICHEIRO_COM_SENHA(Origem, Pasta & "/fechado", "s3nha")
        Zipando.extrair_com_senha(Pasta & "/fechado.zip", Pasta & "/fechado", "s3nha")
        MOSTRAR("Extraído sem senha / com senha", File.ReadAllText(Pasta & "/aberto/dados.txt") & " / " & File.ReadAllText(Pasta & "/fechado/dados.txt"))
        ' The failure is expected, so it is caught here: its exception type is printed and the
        ' group carries on.
        Try
            Zipando.extrair_sem_senha(Pasta & "/fechado.zip", Pasta & "/errado")
        Catch ex As Exception
            MOSTRAR("Zip com senha aberto sem ela", ex.GetType().Name)
        End Try
    End Sub

    Private Sub DECLARACAO_PDF()
        ' Changing the current directory makes relative output paths resolve inside Pasta, which
        ' is where DalmeTor.pdf is read from below.
        Directory.SetCurrentDirectory(Pasta)
        Dim Declaracao As New DeclaracaoDeServico("REPÚBLICA DE ANGOLA", "MINISTÉRIO DA EDUCAÇÃO", "ESCOLA N.º 1", "", "João Manuel", "Director", "Escola N.º 1", "Instrução de processo", False, "Professor", "Efectivo", "Por ser verdade, passa-se a presente declaração.", "da", "False")
        Declaracao.CRIAR_RELATORIO(7, "Ana Lopes", "Pedro Lopes", "Maria Lopes", "F", #3/4/1990#, "123456789LA123", #5/6/2015#, "Luanda", "Luanda", "Ingombota", "Luanda", "Professor", 150000.5, "A-77", 10)
        Dim Leitor As New iTextSharp.text.pdf.PdfReader(Pasta & "/DalmeTor.pdf")
        ' Text drawn in a PDF content stream appears as literal strings in parentheses, so the
        ' number 7 passed to CRIAR_RELATORIO is searched for as "(007)". Code page 1252 decodes
        ' the raw bytes so that accented text can be matched.
        Dim Conteudo = Text.Encoding.GetEncoding(1252).GetString(Leitor.GetPageContent(1))
        MOSTRAR("DalmeTor.pdf páginas / tem o cabeçalho / tem o n.º 007", Leitor.NumberOfPages & " / " & Conteudo.Contains("REPÚBLICA DE ANGOLA") & " / " & Conteudo.Contains("(007)"))
        ' Closing the reader releases the PDF file.
        Leitor.Close()
    End Sub

    Private Sub EXPORTACAO_EXCEL()
        EmigracaoAlunos.EXPORTAR_AVANCADO(GRELHA({"1", "M-01", "Ana Lopes", "Activo"}, {"2", "M-02", "Rui Costa", "Activo"}))
        ' EmExecucao holds the last Application constructed, because its constructor sets it.
        ' After the export, that is the instance the export created.
        Dim Excel = Microsoft.Office.Interop.Excel.Application.EmExecucao
        ' Cells(1, 3) looks up the key "1,3" in the active sheet of the last workbook added.
        ' Without any workbook, creating the Range throws InvalidOperationException.
        MOSTRAR("Alunos no Excel: cabeçalho / linha 3 / visível", Excel.Cells(1, 3) & " / " & Excel.Cells(3, 3) & " / " & Excel.Visible)
        EmigracaoProdutos.EXPORTAR_AVANCADO(GRELHA({"7890", "Licença Gestão", "25000"}))
        ' Read again through EmExecucao, since the second export may have created a new
        ' Application.
        MOSTRAR("Produtos no Excel: linha 2", Microsoft.Office.Interop.Excel.Application.EmExecucao.Cells(2, 2))
    End Sub

    Private Sub MATEMATICA_FINANCEIRA()
        ' Only reads back the values set in the initializer; no calculation is called.
        Dim Trabalhador As New Matematica_Financeira With {.Numero_de_Faltas = 2, .Salario_Base = 150000, .Subssidio_Descontavel = 12500, .Subssidio_Não_descontavel = 8000}
        MOSTRAR("Salário base / subsídios", Trabalhador.Salario_Base & " / " & Trabalhador.Subssidio_Descontavel & " / " & Trabalhador.Subssidio_Não_descontavel)
    End Sub

    Private Sub INICIAR_COM_O_WINDOWS()
        Const Chave = "Software\Microsoft\Windows\CurrentVersion\Run"
        ' Creating the Run key first means the OpenSubKey calls below do not return Nothing. Close
        ' releases the handle.
        Microsoft.Win32.Registry.CurrentUser.CreateSubKey(Chave).Close()
        Dim Aplicacao As New AplicacaoWindows
        Aplicacao.ADICIONAR_NO_INICIAR_DO_WINDOWS("Exemplos")
        MOSTRAR("Valor no registo", Microsoft.Win32.Registry.CurrentUser.OpenSubKey(Chave).GetValue("Exemplos"))
        Aplicacao.REMOVER_DO_INICIAR_DO_WINDOWS("Exemplos")
        ' After removal, GetValue returns the default "(nenhum)" instead of Nothing.
        MOSTRAR("Depois de remover", Microsoft.Win32.Registry.CurrentUser.OpenSubKey(Chave).GetValue("Exemplos", "(nenhum)"))
    End Sub

    Private Sub VELNORO()
        MOSTRAR("Produtos / formas / retenções (JSON)", AgProdutos.LISTAR().Count & " / " & AgFormaPagamento.CONVERTER_LISTA_PARA_JSON(AgFormaPagamento.LISTAR()) & " / " & AgRetencao.CONVERTER_LISTA_PARA_JSON(AgRetencao.LISTAR()).Length & " caracteres")
        Dim Informacao = AgInformacao.CRIAR("1", "ana", "Ana Lopes", "Certificado 1/AGT", "", "", "", "AOA", "Kwanza", #1/15/2025#, #1/15/2025 10:00:00 AM#, #1/15/2025#, "30")
        MOSTRAR("AgInformacao vencimento / prestações", Informacao.DataVencimento & " / " & Informacao.NumeroPrestacoes)
        ' The six amounts go in by position; three derived totals are shown.
        Dim Totais = AgTotais.CRIAR(1000, 100, 26, 126, 200, 50)
        MOSTRAR("AgTotais sem IVA / com IVA / por pagar", Totais.TotalSemIVA & " / " & Totais.GlobalValorLiquidoComImposto & " / " & Totais.GlobalValorLiquidoPorPagar)
        Dim Documento As New AgDocumento With {.CodigoDocumentoAGT = "FT 2025/1", .InformacaoGeral = Informacao, .TotaisDocumento = Totais, .Produtos = AgProdutos.LISTAR(),
            .Impostos = New List(Of AgImposto) From {New AgImposto With {.DescricaoIva = "IVA", .TaxaIva = "14", .IncidenciaIva = "900", .ValorIva = "126"}}}
        ' Serialises with Json.NET and reads back through the library's converter, so the values
        ' printed come from the parsed copy.
        Dim Lido = AgDocumento.CONVERTER_DE_JSON_PARA_DOCUMENTO(Newtonsoft.Json.JsonConvert.SerializeObject(Documento))
        MOSTRAR("AgDocumento lido do JSON: código / por pagar / IVA", Lido.CodigoDocumentoAGT & " / " & Lido.TotaisDocumento.GlobalValorLiquidoPorPagar & " / " & AgImposto.CONVERTER_LISTA_PARA_JSON(Lido.Impostos))
    End Sub

End Module
