Imports System.Globalization
Imports System.Threading
Imports Microsoft.Reporting.WinForms
Imports Newtonsoft.Json
Imports RenviRex
Imports VelnoRo

''' <summary>
''' The invoice print: the document JSON the back-end returns for a sale, through MinhaVenda and
''' ImprimirFactura, to the rows of the A4 report. Amounts are read in the invariant culture.
''' </summary>
Public Class FacturaTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test captures the thread's culture here
    ''' and Dispose restores it.
    ''' </summary>
    Private ReadOnly culturaAnterior As CultureInfo = Thread.CurrentThread.CurrentCulture
    ''' <summary>
    ''' The "N" format gives 32 hex digits with no dashes, so each instance gets its own folder.
    ''' Dispose deletes it with its contents.
    ''' </summary>
    Private ReadOnly pasta As String = IO.Path.Combine(IO.Path.GetTempPath(), "FacturaTests" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        ' The expected amounts, such as "1,500.00", assume the invariant culture's comma grouping
        ' and point decimals.
        Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture
        IO.Directory.CreateDirectory(pasta)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Thread.CurrentThread.CurrentCulture = culturaAnterior
        IO.Directory.Delete(pasta, True)
    End Sub

    ' A sale of two items with 14% VAT (2 x 1500 + 1 x 2100 = 5100, less 100 discount on the second,
    ' VAT 700 on 5000: 5700 to pay), paid in cash, as the back-end builds it with VelnoRo's classes
    ' and sends it as JSON. Cambio50 is the AOA value of one unit of the document's currency.
    Private Shared Function JSON_DA_VENDA(ByVal Tipo50 As String, ByVal Moeda50 As String, ByVal Cambio50 As Double) As String
        Dim totais = AgTotais.CRIAR(5100, 100, 0, 700, 0, 0)
        totais.GlobalValorRetencaoTotal = 0
        ' The foreign-currency total is the kwanza total over the rate. For USD at 950 that is
        ' 5700 / 950 = 6, shown as "6.00"; at rate 1 it stays 5700.
        totais.GlobalValorLiquidoPorPagarExtrangeiro = 5700 / Cambio50
        Dim documento As New AgDocumento With {
            .CodigoDocumento = "AG0000003", .CodigoDocumentoAGT = Tipo50 & " AG2026/3", .CodigoTipoDocumento = Tipo50,
            .EstadoDocumentoAGT = "N", .CodigoRequisicao = "Vazio", .DataDocuemnto = "15/12/2026",
            .Empresa = New AgEmpresa With {.NomeEmpresa = "Kianda Software, Lda", .NifEmpresa = "5000123456", .TefoneEmpresa = "923000000",
                .EmailEmpresa = "geral@kianda.ao", .PaisEmpresa = "Angola", .ProvinciaEmpresa = "Luanda", .EnderecoEmpresa = "Rua Rainha Ginga, 24"},
            .Cliente = New AgCliente With {.CodigoCliente = "C001", .NomeCliente = "Ana Mbala", .NifCliente = "004512345LA045", .TelefoneCliente = "912345678",
                .EmailCliente = "ana@exemplo.ao", .NomePaisCliente = "Angola", .NomeProvinciaCliente = "Huila", .EnderecoCliente = "Bairro Comercial, Lubango"},
            .InformacaoGeral = AgInformacao.CRIAR(Cambio50, "ana", "Ana Operadora", "", "Vazio", "Vazio", "", Moeda50, Moeda50,
                                                  #12/15/2026#, #12/15/2026 10:30:00 AM#, #12/15/2026#, "0"),
            .TotaisDocumento = totais,
            .Produtos = New List(Of AgProdutos) From {
                New AgProdutos With {.CodigoProduto = "P01", .Descricao = "Licenca Loja", .Quantidade = "2", .PrecoUnitario = "1500", .DescontoUnitario = "0",
                    .TaxaIva = "14", .ValorIVA = "420", .TaxaRetencao = "0", .ValorRetencao = "0", .PrecoTotal = "3420"},
                New AgProdutos With {.CodigoProduto = "P02", .Descricao = "Suporte anual", .Quantidade = "1", .PrecoUnitario = "2100", .DescontoUnitario = "100",
                    .TaxaIva = "14", .ValorIVA = "280", .TaxaRetencao = "0", .ValorRetencao = "0", .PrecoTotal = "2280"}},
            .Impostos = New List(Of AgImposto) From {New AgImposto With {.DescricaoIva = "IVA 14%", .TaxaIva = "14", .IncidenciaIva = "5000", .ValorIva = "700"}},
            .Retencoes = New List(Of AgRetencao),
            .MotivosIsencao = New List(Of AgMotivo),
            .FormasdePagamento = New List(Of AgFormaPagamento) From {New AgFormaPagamento With {.Numeracao = "1", .CodigoFormaPagamento = "NU", .NomeForma = "Numerario", .Valor = "5700"}},
            .CoordenadasBancarias = New List(Of AgBanco) From {New AgBanco With {.Apelido = "BAI", .ContaBancaria = "123456789", .Iban = "AO06004000001234567890123"},
                New AgBanco With {.Apelido = "BFA", .ContaBancaria = "987654321", .Iban = "AO06000600009876543210987"}}}
        ' This JSON is the input both LISTAR_APARTIR_DO_JSON and MinhaVenda read.
        Return JsonConvert.SerializeObject(documento)
    End Function

    ' The amount in words is compared word by word.
    Private Shared Function PALAVRAS(ByVal Texto50 As String) As String
        ' Splits on spaces and drops empty pieces, so "Cinco  Mil e " becomes "Cinco Mil e" before
        ' comparing.
        Return String.Join(" ", Texto50.Split({" "c}, StringSplitOptions.RemoveEmptyEntries))
    End Function

    <Fact>
    Public Sub A_factura_de_dois_itens_com_IVA_mostra_cabecalhos_itens_quadros_totais_e_extenso()
        ' Passing 1 as the third argument gives "Original", while the text "2ª Via" is shown as
        ' given; both are checked below.
        Dim linhas = New ImprimirFactura().LISTAR_APARTIR_DO_JSON(JSON_DA_VENDA("FT", "AOA", 1), pasta, 1, 1)

        ' One report row per product, so two products give two rows.
        Assert.Equal(2, linhas.Count)
        Dim primeira = linhas(0), segunda = linhas(1)
        Assert.Equal("Kianda Software, Lda", primeira.EmpresaNome)
        ' The header lines are joined with vbNewLine, with province and country in upper case.
        Assert.Equal("Rua Rainha Ginga, 24" & vbNewLine & "LUANDA - ANGOLA" & vbNewLine & "NIF: 5000123456" & vbNewLine &
                     "TEL: 923000000" & vbNewLine & "EMAIL: geral@kianda.ao", primeira.EmpresaCabecalho)
        Assert.Equal("EXMO (S) SR.(S) " & vbNewLine & "ANA MBALA" & vbNewLine & "NIF: 004512345LA045" & vbNewLine & "TEL: 912345678" & vbNewLine &
                     "HUILA - ANGOLA" & vbNewLine & "Bairro Comercial, Lubango" & vbNewLine & "EMAIL: ana@exemplo.ao", primeira.ClienteCabecalho)
        Assert.Equal("FT AG2026/3", primeira.FacturaCodigoVendaAGT)
        Assert.Equal("Original", primeira.FacturaInfoOriginalidade)
        Assert.Equal("2ª Via", New ImprimirFactura().LISTAR_APARTIR_DO_JSON(JSON_DA_VENDA("FT", "AOA", 1), pasta, "2ª Via", 2)(0).FacturaInfoOriginalidade)
        ' AgtFoiSubmetidoNaFE carries the document's EstadoDocumentoAGT through unchanged.
        Assert.Equal("N", New MinhaVenda(JSON_DA_VENDA("FT", "AOA", 1)).AgtFoiSubmetidoNaFE)

        ' One row per item, numbered, with its quantity, price, discount, VAT rate and gross total.
        Assert.Equal({"001", "Licenca Loja", "2.00 Un", "1,500.00", "0,00", "14.00", "3,000.00"},
                     {primeira.ProdutoNumeroOrdem, primeira.ProdutoNome, primeira.ProdutoQuantidade, primeira.ProdutoPrecoUnitario,
                      primeira.ProdutoValorDesconto, primeira.ProdutoTaxaImposto, primeira.ProdutoTotal})
        ' The total is the gross 1 x 2100. The 100 discount is shown in its own column and comes
        ' off only in the global totals.
        Assert.Equal({"002", "Suporte anual", "1.00 Un", "2,100.00", "100.00", "14.00", "2,100.00"},
                     {segunda.ProdutoNumeroOrdem, segunda.ProdutoNome, segunda.ProdutoQuantidade, segunda.ProdutoPrecoUnitario,
                      segunda.ProdutoValorDesconto, segunda.ProdutoTaxaImposto, segunda.ProdutoTotal})

        ' The sale's tables and totals, the same on every row.
        For Each linha In linhas
            ' The sale-level tables are repeated on every row, so the report can read them from
            ' whichever row it prints.
            Assert.Equal({"IVA 14%", "14.00", "5,000.00", "700.00"}, {linha.IvaDescricoes, linha.IvaTaxas, linha.IvaIncidencias, linha.IvaValores})
            Assert.Equal({"1", "NU", "Numerario", "5,700.00"},
                         {linha.FormaDePagamentoNumero, linha.FormaDePagamentoCodigo, linha.FormaDePagamentoNome, linha.FormaDePagamentoValor})
            ' One line per account, numbered by its place in the list.
            Assert.Equal({"1" & vbNewLine & "2", "BAI" & vbNewLine & "BFA", "123456789" & vbNewLine & "987654321",
                          "AO06004000001234567890123" & vbNewLine & "AO06000600009876543210987"},
                         {linha.BancosNumeros, linha.BancosNomes, linha.BancosContas, linha.BancosIbans})
            ' 5100 gross less 100 discount plus 700 VAT gives the 5700 to pay.
            Assert.Equal({"5,100.00", "100.00", "700.00", "5,700.00", "0,00"},
                         {linha.GlobalValorBruto, linha.GlobalDescontoComercial, linha.GlobalImpostoIva, linha.GlobalBrutoComIva, linha.GlobalRetencaoNaFonteTotal})
            ' An FT in AOA says the total is still to pay and names the currency in the label.
            Assert.Equal("TOTAL À PAGAR (AOA):", linha.FacturaTextoMoeda)
            Assert.Equal("5,700.00", linha.GlobalValorLiquido)
            Assert.Equal("Cinco Mil e Setecentos Kwanzas", PALAVRAS(linha.GlobalValorLiquidoExtensao))
        Next
    End Sub

    <Fact>
    Public Sub Um_documento_em_moeda_estrangeira_mostra_as_linhas_de_contra_valor()
        ' An FR in USD at 950 gets a counter-value line: 5700 in kwanzas over 6.00 in dollars. The
        ' amount in words follows the dollar value.
        Dim emDolares = New ImprimirFactura().LISTAR_APARTIR_DO_JSON(JSON_DA_VENDA("FR", "USD", 950), pasta, 1, 1)(0)
        Assert.Equal("TOTAL A PAGAR:" & vbNewLine & "CONTRA VALOR (USD)", emDolares.FacturaTextoMoeda)
        Assert.Equal("5,700.00" & vbNewLine & "6.00", emDolares.GlobalValorLiquido)
        Assert.Equal("Seis Dólares", PALAVRAS(emDolares.GlobalValorLiquidoExtensao))

        ' The same receipt in kwanzas says it is paid, with no counter-value.
        Dim emKwanzas = New ImprimirFactura().LISTAR_APARTIR_DO_JSON(JSON_DA_VENDA("FR", "AOA", 1), pasta, 1, 1)(0)
        ' The same FR in AOA says the total is paid and gives a single amount.
        Assert.Equal("TOTAL PAGO (AOA):", emKwanzas.FacturaTextoMoeda)
        Assert.Equal("5,700.00", emKwanzas.GlobalValorLiquido)
    End Sub

    <Fact>
    Public Sub As_linhas_ligadas_ao_relatorio_A4_mostram_os_seus_campos_no_PDF()
        Dim linhas = New ImprimirFactura().LISTAR_APARTIR_DO_JSON(JSON_DA_VENDA("FT", "AOA", 1), pasta, 1, 1)

        ' As FrmFacturaA4 binds them: the report and data set names it builds for FT, model 01.
        Dim visor As New ReportViewer
        ' The embedded report name and the data source name must match the DataSet named inside
        ' the rdlc, which is checked below.
        visor.LocalReport.ReportEmbeddedResource = "RenviRex.FacturaA4FT01.rdlc"
        visor.LocalReport.DataSources.Add(New ReportDataSource("DsFacturaA4FT01", linhas))
        visor.RefreshReport()
        ' The rendered PDF's page content streams are read raw as code page 1252. Text there
        ' appears in parenthesised literal strings, which is why the search below starts with "(".
        Dim leitor As New iTextSharp.text.pdf.PdfReader(visor.LocalReport.Render("PDF"))
        Dim texto As New Text.StringBuilder
        For pagina = 1 To leitor.NumberOfPages
            texto.Append(Text.Encoding.GetEncoding(1252).GetString(leitor.GetPageContent(pagina)))
        Next

        ' Every field of the report's data set is a value of the rows, shown for each row.
        Dim relatorio = XDocument.Load(GetType(ImprimirFactura).Assembly.GetManifestResourceStream("RenviRex.FacturaA4FT01.rdlc"))
        ' DataField elements are matched by local name, so the rdlc's XML namespace does not
        ' matter; each names a property of ImprimirFactura.
        Dim campos = relatorio.Descendants().Where(Function(x) x.Name.LocalName = "DataField").Select(Function(x) x.Value).ToList()
        Assert.Equal("DsFacturaA4FT01", relatorio.Descendants().Single(Function(x) x.Name.LocalName = "DataSet").Attribute("Name").Value)
        For Each campo In campos
            ' Each bound field is read by reflection from the second row. GetProperty gives
            ' Nothing for a name that is not a property, so the call fails and the test with it.
            Dim valor = CStr(GetType(ImprimirFactura).GetProperty(campo).GetValue(linhas(1)))
            ' Expects the field name, a colon and the value's first line, cut to 60 characters.
            ' For example, GlobalValorLiquido gives "GlobalValorLiquido: 5,700.00".
            Dim inicio = Left(campo & ": " & valor.Split({vbCrLf}, StringSplitOptions.None)(0), 60)
            ' Parentheses inside PDF literal strings are escaped with a backslash, so the expected
            ' text escapes them the same way.
            Assert.Contains("(" & inicio.Replace("(", "\(").Replace(")", "\)"), texto.ToString())
        Next
        ' These fields must be among those the report binds; an rdlc without them would let the
        ' loop above pass while checking nothing that matters.
        For Each campo In {"EmpresaCabecalho", "ClienteCabecalho", "ProdutoNome", "ProdutoQuantidade", "ProdutoPrecoUnitario", "ProdutoTotal",
                           "IvaValores", "FormaDePagamentoValor", "GlobalValorLiquido", "GlobalValorLiquidoExtensao"}
            Assert.Contains(campo, campos)
        Next
    End Sub

End Class
