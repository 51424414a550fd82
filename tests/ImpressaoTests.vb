Imports System.Globalization
Imports System.Threading
Imports RenviRex
Imports VelnoRo

' The current folder belongs to the whole process: while these tests put it in their own folder, no
' other test may run.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Issue 6's jobs through RenviRex's own forms against the VelnoApi stand-in: the A4 invoice after a
''' sale and as a second copy, its PDF, the document JSON of a listed sale and the JSON test screen.
''' The paths the forms write and read (C:\Temp, C:\Wimdows) fall in a folder of the test's own.
''' </summary>
<Collection("VelnoApi")>
Public Class ImpressaoTests
    Implements IDisposable

    ''' <summary>
    ''' Saved when the instance is built, so Dispose can put the process back in the folder it found
    ''' before deleting this one.
    ''' </summary>
    Private ReadOnly pastaAnterior As String = Environment.CurrentDirectory
    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets an empty folder of its own, and
    ''' the Guid keeps runs from colliding.
    ''' </summary>
    Private ReadOnly pasta As String = IO.Path.Combine(IO.Path.GetTempPath(), "ImpressaoTests" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        IO.Directory.CreateDirectory(IO.Path.Combine(pasta, "C:", "Temp"))
        IO.Directory.CreateDirectory(IO.Path.Combine(pasta, "C:", "Wimdows"))
        Environment.CurrentDirectory = pasta
        ' Each test starts with the admin session loaded and a register open, which VENDER and the
        ' sale form need in order to record a sale.
        COM_CAIXA_ABERTO("admin")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The current folder is moved out before the delete, since a folder in use as the current
        ' one may not be removable; True also deletes the PDF and JSON files the tests leave
        ' behind.
        Environment.CurrentDirectory = pastaAnterior
        IO.Directory.Delete(pasta, True)
    End Sub

    ''' <summary>
    ''' Runs the screens with amounts written the invariant way.
    ''' </summary>
    Private Shared Sub NA_TELA_INVARIANTE(ByVal Acao50 As Action)
        NA_TELA(Sub()
                    ' The culture is set inside the action, so it applies to the thread NA_TELA
                    ' runs it on; under the invariant culture amounts read 150,000.00, the form
                    ' the expected strings use.
                    Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture
                    Acao50()
                End Sub)
    End Sub

    ''' <summary>
    ''' The text the invoice window's report viewer shows.
    ''' </summary>
    Private Shared Function VISOR(ByVal Janela50 As Form) As String
        ' Single() throws unless the window has exactly one ReportViewer1, searched through nested
        ' controls, holding exactly one TextBox, so a changed layout fails loudly instead of
        ' returning empty text.
        Return Janela50.Controls.Find("ReportViewer1", True).Single().Controls.OfType(Of TextBox).Single().Text
    End Function

    ''' <summary>
    ''' The text of the invoice window that a button of the developer screen opens.
    ''' </summary>
    Private Shared Function VISOR_DO_ECRA_DE_DESENVOLVIMENTO(ByVal Botao50 As String) As String
        Dim texto As String = ""
        NA_TELA_INVARIANTE(Sub()
                               Dim vendas As New AAM00000_MENU_VENDAS_VENDA_VENDAS
                               COM_DIALOGOS(Sub() vendas.Show())
                               ' The handler copies the viewer text out and closes the window, so
                               ' nothing stays open for the next test.
                               COM_DIALOGOS(Sub() CLICAR(vendas, Botao50),
                                            Sub(j)
                                                texto = VISOR(j)
                                                j.Close()
                                            End Sub)
                           End Sub)
        Return texto
    End Function

    <Fact>
    Public Sub Gravar_uma_FT_abre_a_factura_A4_da_venda()
        Dim texto As String = "", codigoAGT As String = ""
        NA_TELA_INVARIANTE(Sub()
                               Dim venda As New FrmTeleVendasSoftware
                               ' The document type goes in before Show; then the combos and the
                               ' cash amount are set as a user would, with 160000 covering the
                               ' 153,900 total.
                               venda.rodapeCodigoTipoDocumento.Text = "FT"
                               venda.Show()
                               venda.comboCliente.SelectedItem = "Colégio Boa Esperança"
                               venda.comboProduto.SelectedItem = "Licença Gestão Comercial (1 ano)"
                               venda.comboFormaPagamento.SelectedItem = "Numerário"
                               venda.textoValorEntregue.Text = "160000"
                               COM_DIALOGOS(Sub() CLICAR(venda, "botaoGravar_Click"),
                                            Sub(j)
                                                texto = VISOR(j)
                                                ' DirectCast throws if the window that opened is not
                                                ' an FrmFacturaA4, so the test also checks which
                                                ' form the save opens.
                                                codigoAGT = DirectCast(j, FrmFacturaA4).rodapeCodigoVendaAGT.Text
                                                j.Close()
                                            End Sub)
                           End Sub)
        Assert.StartsWith("FT ", codigoAGT)
        ' Worked through: 150,000 less a 15,000 discount gives a 135,000 incidence; 14% of it is
        ' 18,900 IVA; 135,000 + 18,900 = 153,900, which the last string spells out in words and
        ' which 160,000 in cash covers.
        For Each parte In {"FacturaCodigoVendaAGT: " & codigoAGT, "EmpresaNome: Empresa Demonstração, Lda", "NIF: 5000000001",
                           "COLÉGIO BOA ESPERANÇA", "NIF: 5400000021", "ProdutoNome: Licença Gestão Comercial (1 ano)", "ProdutoQuantidade: 1.00 Un",
                           "ProdutoPrecoUnitario: 150,000.00", "ProdutoValorDesconto: 15,000.00", "IvaTaxas: 14.00", "IvaIncidencias: 135,000.00",
                           "IvaValores: 18,900.00", "FormaDePagamentoNome: Numerário", "FormaDePagamentoValor: 160,000.00",
                           "GlobalImpostoIva: 18,900.00", "GlobalValorLiquido: 153,900.00", "Cento e Cinquenta e Três  Mil e Novecentos  Kwanzas"}
            Assert.Contains(parte, texto)
        Next
    End Sub

    <Fact>
    Public Sub A_segunda_via_de_uma_FR_seleccionada_mostra_a_sua_factura()
        ' An FR is paid on issue, so 30000 is passed as the amount handed over; the sale is
        ' recorded before any window opens.
        Dim fr = VENDER("FR", "CL000003", UM("AG0000289"), 30000)
        Dim texto As String = ""
        NA_TELA_INVARIANTE(Sub()
                               Dim lista = LISTA_DE_VENDAS()
                               ' Selects the row whose column 2 holds the new sale's AGT code,
                               ' which is the row the second-copy button acts on.
                               SELECCIONAR(lista.tabelaVendas, 2, fr.CodigoVendaAGT)
                               COM_DIALOGOS(Sub() CLICAR(lista, "botaoSegundaVia_Click"),
                                            Sub(j)
                                                texto = VISOR(j)
                                                j.Close()
                                            End Sub)
                           End Sub)
        For Each parte In {"FacturaCodigoVendaAGT: " & fr.CodigoVendaAGT, "COMERCIAL KIMBO, LDA", "ProdutoNome: Instalação e formação",
                           "FacturaTextoMoeda: TOTAL PAGO (AOA):", "GlobalValorLiquido: 28,500.00"}
            Assert.Contains(parte, texto)
        Next
    End Sub

    <Fact>
    Public Sub Exportar_escreve_a_factura_em_PDF_em_C_Temp()
        ' An FT needs no payment, so the amount handed over keeps its default of 0.
        Dim ft = VENDER("FT", "CL000002", UM("AG0000288"))
        Dim mensagens As List(Of String) = Nothing
        NA_TELA_INVARIANTE(Sub()
                               ' The print routine is called directly, not through a list; the
                               ' handler presses Button3 on the invoice window to export, and the
                               ' returned list holds the message texts shown meanwhile.
                               mensagens = COM_DIALOGOS(Sub() ModuloImpirirFactura.IMPRIMIR_DOCUMENTO_DE_VENDA(ft.CodigoVenda, ft.CodigoVendaAGT, "FT"),
                                                        Sub(j)
                                                            CLICAR(j, "Button3_Click")
                                                            j.Close()
                                                        End Sub)
                           End Sub)
        ' Exactly one message is expected, naming the fixed path; the file itself is then read
        ' from under pasta.
        Assert.Equal({"PDF gerado com sucesso!" & vbNewLine & "C:\Temp\Factura.pdf"}, mensagens)
        Dim bytes = IO.File.ReadAllBytes(IO.Path.Combine(pasta, "C:", "Temp", "Factura.pdf"))
        Assert.Equal("%PDF", Text.Encoding.ASCII.GetString(bytes, 0, 4))
        Dim leitor As New iTextSharp.text.pdf.PdfReader(bytes)
        ' The raw content streams of all pages, numbered from 1, are decoded with code page 1252
        ' and joined, so the drawn text can be searched as PDF string literals.
        Dim conteudo = String.Concat(Enumerable.Range(1, leitor.NumberOfPages).Select(Function(p) Text.Encoding.GetEncoding(1252).GetString(leitor.GetPageContent(p))))
        ' Text in a content stream sits inside parentheses, and parentheses within the text are
        ' escaped with a backslash, hence \(1 ano\).
        For Each parte In {"(FacturaCodigoVendaAGT: " & ft.CodigoVendaAGT & ")", "(ProdutoNome: Licença Gestão Escolar \(1 ano\))",
                           "(GlobalValorLiquido: 131,100.00)"}
            Assert.Contains(parte, conteudo)
        Next
    End Sub

    <Fact>
    Public Sub BUSCAR_JSON_DA_VENDA_mostra_o_documento_e_sem_seleccao_a_mensagem()
        Dim ft = VENDER("FT", "CL000002", UM("AG0000289"))
        Dim semSeleccao As List(Of String) = Nothing, comSeleccao As List(Of String) = Nothing
        Dim json As String = ""
        NA_TELA(Sub()
                    Dim lista = LISTA_DE_VENDAS()
                    ' Nothing is selected for the first click, so it must only show the warning.
                    lista.tabelaVendas.ClearSelection()
                    semSeleccao = COM_DIALOGOS(Sub() CLICAR(lista, "Button1_Click"))
                    ' Only then is the sale selected, and the same button shows its codes and then
                    ' the JSON window.
                    SELECCIONAR(lista.tabelaVendas, 2, ft.CodigoVendaAGT)
                    comSeleccao = COM_DIALOGOS(Sub() CLICAR(lista, "Button1_Click"),
                                               Sub(j)
                                                   json = j.Controls.OfType(Of TextBox).Single().Text
                                                   j.Close()
                                               End Sub)
                End Sub)
        Assert.Equal({"Por favor seleccione um documento!"}, semSeleccao)
        ' The confirmation joins the internal sale code and the AGT code, with a blank line
        ' between them.
        Assert.Equal({"ID VENDA: " & ft.CodigoVenda & vbNewLine & vbNewLine & "DOC AGT: " & ft.CodigoVendaAGT}, comSeleccao)
        ' Parsing the shown text back checks that it is well-formed document JSON, not just that
        ' it contains the codes.
        Dim documento = AgDocumento.CONVERTER_DE_JSON_PARA_DOCUMENTO(json)
        Assert.Equal({ft.CodigoVenda, ft.CodigoVendaAGT, "Colégio Boa Esperança", "Instalação e formação"},
                     {documento.CodigoDocumento, documento.CodigoDocumentoAGT, documento.Cliente.NomeCliente, documento.Produtos.Single().Descricao})
    End Sub

    ''' <summary>
    ''' The developer screen's "VER FACTURA REAL" asks for its fixed sale, the seed's AG0000003 / FT 2025/1.
    ''' </summary>
    <Fact>
    Public Sub VER_FACTURA_REAL_abre_a_factura_A4_da_FT_2025_1_da_semente()
        Dim texto = VISOR_DO_ECRA_DE_DESENVOLVIMENTO("Button19_Click")
        For Each parte In {"FacturaCodigoVendaAGT: FT 2025/1", "FacturaDataVenda: 09/08/2025", "EmpresaNome: Empresa Demonstração, Lda",
                           "COLÉGIO BOA ESPERANÇA", "ProdutoNome: Licença Gestão Escolar (1 ano)", "ProdutoQuantidade: 2.00 Un",
                           "ProdutoNome: Manual do utilizador", "IvaValores: 32,200.00", "IsencoesCodigos: M04",
                           "GlobalValorLiquido: 267,200.00", "Duzentos e Sessenta e Sete  Mil e Duzentos  Kwanzas"}
            Assert.Contains(parte, texto)
        Next
    End Sub

    <Fact>
    Public Sub FrmTesteFacturaJSON_mostra_a_factura_do_ficheiro_JSON()
        Dim ft = VENDER("FT", "CL000003", UM("AG0000290", "2"))
        ' The JSON is written as factura001.json under C:\Wimdows in the test folder before the
        ' button is pressed, so the screen shows this sale's document.
        IO.File.WriteAllText(IO.Path.Combine(pasta, "C:", "Wimdows", "factura001.json"), Venda.BUSCAR_JSON_DE_UMA_FACTURA("AG", ft.CodigoVenda, ft.CodigoVendaAGT, "FT"))
        Dim texto = VISOR_DO_ECRA_DE_DESENVOLVIMENTO("Button16_Click")
        ' 2 x 5,000 of an exempt product means no IVA, so the net total is 10,000 and the
        ' exemption code M04 appears.
        For Each parte In {"FacturaCodigoVendaAGT: " & ft.CodigoVendaAGT, "COMERCIAL KIMBO, LDA", "ProdutoNome: Manual do utilizador",
                           "ProdutoQuantidade: 2.00 Un", "IsencoesCodigos: M04", "GlobalValorLiquido: 10,000.00"}
            Assert.Contains(parte, texto)
        Next
    End Sub

End Class
