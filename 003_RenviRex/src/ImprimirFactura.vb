''' <summary>
''' Turns one sale, given as JSON, into a flat list of report rows with one row per sale line item.
''' A MinhaVenda is built from the JSON and supplies the sale-wide values. Each row copies the
''' item's own columns, then repeats the same sale-wide header, totals, tax, retention, exemption,
''' bank, payment and delivery values. AjudaRelatorio supplies the QR and logo paths once per call,
''' and those paths are shared by every row. Rows keep the item order, and their ordinal numbers
''' count up from 1.
''' </summary>
Public Class ImprimirFactura
    Public Property EmpresaNome As String = "777777777777"
    Public Property EmpresaCabecalho As String = "777777777777"
    Public Property FacturaTitulo As String = "777777777777"
    Public Property FacturaPublicidadeAG As String = "777777777777"
    Public Property FacturaInfoCertificadoAGT As String = "777777777777"
    Public Property RelatorioCaminhoLogoEmpresa As String = "777777777777"
    Public Property RelatorioCaminhoLogoQR As String = "777777777777"
    Public Property FacturaNomeOperador As String = "777777777777"
    Public Property FacturaCodigoVendaSige As String = "777777777777"
    Public Property FacturaCodigoVendaAGT As String = "777777777777"
    Public Property FacturaCodigoRequisicaoFE As String = "777777777777"
    Public Property FacturaCodigoVendaFE As String = "777777777777"
    Public Property FacturaInfoOriginalidade As String = "777777777777"
    Public Property ProdutoNumeroOrdem As String = "777"
    Public Property ProdutoNome As String = "7777777777777777777777777"
    Public Property ProdutoQuantidade As String = "777"
    Public Property ProdutoPrecoUnitario As String = "7777777"
    Public Property ProdutoTaxaDesconto As String = "77"
    Public Property ProdutoTaxaImposto As String = "77"
    Public Property ProdutoTotal As String = "777777777777"
    Public Property ProdutoValorDesconto As String = "777"
    Public Property ClienteNome As String
    Public Property ClienteCabecalho As String
    Public Property FacturaDataHoraVenda As String = "777777777777"
    Public Property FacturaDataVencimento As String = "777777777777"
    Public Property FacturaNomeMoeda As String = "777777777777"
    Public Property FacturaTextoMoeda As String = "777777777777"
    Public Property FacturaCodigoMoeda As String = "777777777777"
    Public Property FacturaCambioMoeda As String = "777777777777"
    Public Property FacturaRegimeIVA As String = "777777777777"
    Public Property FacturaNarracaoEntrega As String = "777777777777"
    Public Property GlobalValorLiquidoExtensao As String = "777777777777"
    Public Property GlobalValorBruto As String = "777777777777"
    Public Property GlobalDescontoComercial As String = "777777777777"
    Public Property GlobalBrutoComDescontoComercial As String = "777777777777"
    Public Property GlobalImpostoIva As String = "777777777777"
    Public Property GlobalBrutoComIva As String = "777777777777"
    Public Property GlobalDescontoFinanceiro As String = "777777777777"
    Public Property GlobalRetencaoNaFonteTotal As String = "777777777777"
    Public Property GlobalAdiantamentos As String = "777777777777"
    Public Property GlobalValorLiquido As String = "777777777777"
    Public Property GlobalValorLiquidoExtrangeiro As String = "777777777777"
    Public Property TextoNomeMoeda As String = "777777777777"
    Public Property BancosNumeros As String = "777777777777"
    Public Property BancosContas As String = "777777777777"
    Public Property BancosIbans As String = "777777777777"
    Public Property BancosNomes As String = "777777777777"
    Public Property RetencaoDescricoes As String = "777777777777"
    Public Property RetencaoTaxas As String = "777777777777"
    Public Property RetencaoIncidencias As String = "777777777777"
    Public Property RetencaoValores As String = "777777777777"
    Public Property IvaDescricoes As String = "777777777777"
    Public Property IvaTaxas As String = "777777777777"
    Public Property IvaIncidencias As String = "777777777777"
    Public Property IvaValores As String = "777777777777"
    Public Property IsencoesNumeros As String = "777777777777"
    Public Property IsencoesCodigos As String = "777777777777"
    Public Property IsencoesNomes As String = "777777777777"
    Public Property IsencoesComentarios As String = "777777777777"
    ''' <summary>
    ''' Integer, unlike the other properties, because it is copied from the sale's
    ''' TotalProdutosIsentos count rather than from a formatted text.
    ''' </summary>
    Public Property IsencoesTotalIsentos As Integer = 0000
    Public Property FacturaInfoGeralTitulos As String = "777777777777"
    Public Property FacturaInfoGeralValores As String = "777777777777"
    Public Property FacturaInfoGeralTudo As String
    Public Property FacturaComentarioGeral As String
    Public Property FacturaDataVenda As String
    Public Property FormaDePagamentoNumero As String = "777777777777"
    Public Property FormaDePagamentoCodigo As String = "777777777777"
    Public Property FormaDePagamentoNome As String = "777777777777"
    Public Property FormaDePagamentoValor As String = "777777777777"


    Public Property NotasQuantidadeFacturada As String = "7777"
    Public Property NotasQuantidadeEntregar As String = "777777"
    Public Property NotasDataEntrega As String = "77777"
    Public Property NotasTempoGarantia As String = "7777"
    Public Property NotasDataFimGarantia As String = "77777"
    Public Property FacturaDataAssinatura As String = "UÍGE, AOS 28 DE JANEIRO DE 2029"

    ''' <summary>
    ''' Builds the rows from new ImprimirFactura instances and never reads or changes the instance
    ''' it is called on. A sale with no items gives an empty list. Via50 is used only when
    ''' Numero_da_via50 is greater than 1.
    ''' </summary>
    Public Function LISTAR_APARTIR_DO_JSON(FacturaJson50 As String, PastaDados50 As String, Via50 As String, Numero_da_via50 As Integer) As List(Of ImprimirFactura)
        Dim Venda As New MinhaVenda(FacturaJson50)
        Dim ListaDetalhe As New List(Of DetalheVendaParaRelatorio)
        ListaDetalhe = Venda.Lista_de_Itens
        ' The QR path depends on the data folder, the emission type and the sale code. It and the
        ' logo path are resolved once, outside the loop, and the same two strings go on every row.
        Dim CaminhoQR As String = AjudaRelatorio.BUSCAR_CAMINHO_DO_CODIGO_QR(PastaDados50, Venda.TipoDeEmissao, Venda.CodigoVenda)
        Dim CaminhoLogoEmpresa As String = AjudaRelatorio.BUSCAR_CAMINHO_DA_LOGO_DA_EMPRESA(PastaDados50)
        Dim ListaUnificada As New List(Of ImprimirFactura)
        ' Starts at zero and is incremented before its first use, so the first row is numbered 1.
        Dim contador As Integer = 000
        For Each Item In ListaDetalhe
            Dim unit As New ImprimirFactura
            '##################################################################################################
            '############################# DEFINIÇÃO DA VIA DO DOCUMENTO NO TOPO ##############################
            '##################################################################################################
            '################## DEFINIÇÃO DA FONTE DO DOCUMENTO ############################################
            unit.FacturaInfoGeralTudo = Venda.CabecalhoEmpresa
            'Parametro 1:
            '############# FIM DA DEFINIÇÃO DA FONTE DO DOCUMENTO ############################################
            '################## DEFINIÇÃO DA CODIGO PROFORMA DO DOCUMENTO ###################################
            contador += 1
            ' The running count is turned into text of length 3, so the third item is passed as 3
            ' with length 3.
            unit.ProdutoNumeroOrdem = Torvalor.Converter.Converter_Numero_inteiro_em_String_e_definir_o_Comprimento(contador, 3)
            unit.FacturaCodigoVendaSige = Venda.CodigoVenda
            'Parametro 2:
            '############# FIM DA DEFINIÇÃO DA CODIGO PROFORMA DO DOCUMENTO ##################################
            '############# FIM DA DEFINIÇÃO DA VIA DO DOCUMENTO NO TOPO ########################
            '############################# DEFINIÇÃO DO CABEÇALHO DA EMPRESA #################################
            unit.EmpresaNome = Venda.GeralNomeEmpresa
            unit.EmpresaCabecalho = Venda.CabecalhoEmpresa
            '############################ FIM DA DEFINIÇÃO DO CABEÇALHO DA EMPRESA #################################
            'INFOS DOS PRODUTOS
            '############################# DEFINIÇÃO DADOS DO PRODUTO ############################################
            unit.ProdutoNome = Item.DesignacaoDoProduto
            unit.ProdutoQuantidade = Item.QuantidadeTexto
            unit.ProdutoPrecoUnitario = Item.PrecoUnitarioTexto
            unit.ProdutoValorDesconto = Item.DescontoComercialTexto
            unit.ProdutoTaxaDesconto = Item.TaxaDoDescontoTexto
            unit.ProdutoTaxaImposto = Item.TaxaDoImpostoDeConsumoTexto
            unit.ProdutoTotal = Item.PrecoTotalTexto

            '#############################  FIM DA DEFINIÇÃO E TAMANHO DE DADOS DO PRODUTO NA TABELA DE PRODUTOS ############################
            'DADOS GLOBAIS DA VENDA
            ''#############################  DEFINIÇÃO DADOS DOS TOTAIS DA VENDA ############################################
            unit.GlobalValorBruto = Venda.GlobalValorVendaBrutaTexto
            unit.GlobalDescontoComercial = Venda.GlobalValorDescontoComercialTexto
            unit.GlobalImpostoIva = Venda.GlobalValorImpostoIvaTexto
            unit.GlobalBrutoComIva = Venda.GlobalValorLiquidoComImpostoTexto
            unit.GlobalDescontoFinanceiro = Venda.GlobalValorDescontoFinanceiroTexto
            unit.GlobalAdiantamentos = Venda.ValorAdiantadoTexto
            unit.GlobalRetencaoNaFonteTotal = Venda.GlobalValorRetencaoTotalTexto
            unit.GlobalValorLiquido = Venda.GlobalValorLiquidoPorPagarTexto
            unit.GlobalValorLiquidoExtensao = Venda.GlobalValorLiquidoPorPagarExtenso
            ' The liquid total in the foreign currency is kept beside the local total and its
            ' spelled-out form set just above.
            unit.GlobalValorLiquidoExtrangeiro = Venda.GlobalValorLiquidoPorPagarExtrangeiroTexto
            unit.FacturaTextoMoeda = Venda.TextoNomeMoeda
            ' The first copy is the original; a later one carries the copy name it was asked for.
            unit.FacturaInfoOriginalidade = If(Numero_da_via50 > 1, Via50, "Original")
            unit.FacturaCodigoVendaAGT = Venda.CodigoDoDocumentoNoSaft
            unit.FacturaDataVenda = Venda.FacturaDataVendaTexto
            ' Both the sale date field and the date-time field get the same text from the sale.
            unit.FacturaDataHoraVenda = Venda.FacturaDataVendaTexto

            ' Fixed literals that do not depend on the sale, so the title and operator name are
            ' the same for every document.
            unit.FacturaTitulo = "Listagem de Documentos Emitidos"
            unit.FacturaNomeOperador = "Vazio"
            ' Later assignments replace these two values in the same pass. The footer ends as
            ' Venda.RelatorioPublicidadeRelatario, and the certificate text ends as
            ' Venda.RelatorioInfoCertificado.
            unit.FacturaPublicidadeAG = AjudaRelatorio.CRIAR_INFORMACAO_RODAPE_DOCUMENTO_INTERNO
            unit.FacturaInfoCertificadoAGT = AjudaRelatorio.CRIAR_INFORMACAO_DO_CERTIFICADO
            unit.RelatorioCaminhoLogoEmpresa = CaminhoLogoEmpresa
            unit.RelatorioCaminhoLogoQR = CaminhoQR
            unit.ClienteNome = Venda.NomeCliente
            unit.ClienteCabecalho = Venda.ClienteCabecalho
            'INFORMAÇÕES DO CERTIFICADO
            unit.FacturaInfoCertificadoAGT = Venda.RelatorioInfoCertificado
            'RODAPÉ COM A PUBLICIDADE DO RELATÓRIO
            unit.FacturaPublicidadeAG = Venda.RelatorioPublicidadeRelatario
            'FACTURA TITULOS
            unit.FacturaInfoGeralTitulos = Venda.RelatorioInfoCertificado
            unit.FacturaInfoGeralValores = Venda.RelatorioPublicidadeRelatario
            ' This is the final value of FacturaInfoGeralTudo for the row, because it comes after
            ' the earlier assignment from the company header.
            unit.FacturaInfoGeralTudo = Venda.FacturaInfoGeralTudo
            unit.FacturaComentarioGeral = Venda.ObservacaTotal
            'QUADRO DO IVA ....
            unit.IvaDescricoes = Venda.QuadroIvaDescricoes
            unit.IvaTaxas = Venda.QuadroIvaTaxas
            unit.IvaIncidencias = Venda.QuadroIvaIncidencias
            unit.IvaValores = Venda.QuadroIvaValores

            'QUADRO DA RETENÇÃO .
            unit.RetencaoDescricoes = Venda.QuadroIpuDescricoes
            unit.RetencaoTaxas = Venda.QuadroIpuTaxas
            unit.RetencaoIncidencias = Venda.QuadroIpuIncidencias
            unit.RetencaoValores = Venda.QuadroIpuValores
            'QUADRO DE ISENÇÕES
            unit.IsencoesNumeros = Venda.QuadroIsencaoDescricoes
            unit.IsencoesCodigos = Venda.QuadroIsencaoTaxas
            unit.IsencoesNomes = Venda.QuadroIsencaoIncidencias
            unit.IsencoesComentarios = Venda.QuadroIsencaoValores

            unit.IsencoesTotalIsentos = Venda.TotalProdutosIsentos


            ' The bank table columns are copied as sale-wide strings, so each row repeats the full
            ' bank listing.
            unit.BancosNumeros = Venda.QuadroBancosNumeracao
            unit.BancosNomes = Venda.QuadroBancosNomes
            unit.BancosContas = Venda.QuadroBancosContas
            unit.BancosIbans = Venda.QuadroBancosIbans


            ' The payment method number, code, name and amount come from the sale and are
            ' identical across all rows.
            unit.FormaDePagamentoNumero = Venda.QuadroFormaPagamentoNumero
            unit.FormaDePagamentoCodigo = Venda.QuadroFormaPagamentoCodigo
            unit.FormaDePagamentoNome = Venda.QuadroFormaPagamentoNome
            unit.FormaDePagamentoValor = Venda.QuadroFormaPagamentoValor

            ' This sets the certificate text to the same value it already received after the
            ' footer assignment, so the row's final value is unchanged.
            unit.FacturaInfoCertificadoAGT = Venda.RelatorioInfoCertificado
            '#############################  FIM DA DEFINIÇÃO E TAMANHO DE DADOS DO PRODUTO NA TABELA DE PRODUTOS ############################
            '#################################################################################################
            ''DIVISOR DE TRABALHO
            unit.NotasQuantidadeFacturada = Item.QuantidadeTexto
            unit.NotasQuantidadeEntregar = Item.QuantidadeTexto
            unit.NotasDataEntrega = Venda.NotasDataEntrega
            unit.NotasTempoGarantia = Item.TempoDeGarantia
            unit.NotasDataFimGarantia = Item.DataFimGarantiaTexto

            ' The signature date comes from the sale and replaces the initializer value on every
            ' row created here.
            unit.FacturaDataAssinatura = Venda.FacturaDataAssinatura
            ' Rows are appended in item order, so the list order matches Venda.Lista_de_Itens and
            ' the ordinal numbers.
            ListaUnificada.Add(unit)
        Next
        ' The list returned has exactly as many rows as the sale has items.
        Return ListaUnificada
    End Function
End Class
