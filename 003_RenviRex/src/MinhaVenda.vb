' Turns one invoice, received as JSON, into a flat set of properties for a printed report. The
' constructor deserializes the JSON into an AgDocumento and copies company, client,
' general-information and total fields into properties. It hands each of the document's lists
' (taxes, payment forms, withholdings, exemption reasons, bank coordinates) to a Factura* helper,
' whose output strings fill the report's tables. It then builds formatted and in-words versions of
' the totals, adjusts the payable labels for document type and currency, and maps the products
' through CONVERTER. Everything is computed once in the constructor, so changing a raw total
' afterwards does not refresh its paired Texto property.
Imports VelnoRo
Imports Torvalor

''' <summary>
''' Most values, amounts included, are held as String, and each total has a matching ...Texto
''' property with the formatted version built in step 5 of the constructor.
''' </summary>
Public Class MinhaVenda

#Region "FACTURA - CABECALHO"

    ''' <summary>
    ''' Filled at the very end of the constructor from the company name, which is kept out of
    ''' CabecalhoEmpresa.
    ''' </summary>
    Public Property GeralNomeEmpresa As String
    ''' <summary>
    ''' Taken from the document's DataDocuemnto, separately from the sale date and time fields
    ''' below.
    ''' </summary>
    Public Property FacturaDataVendaTexto As String



#End Region

#Region "FACTURA - RESUMO DA VENDA "

    Public Property CodigoVenda As String
    Public Property CodigoCliente As String
    Public Property NomeCliente As String
    ''' <summary>
    ''' These String properties receive InformacaoGeral values through implicit conversion, so
    ''' non-string sources end up as their text form.
    ''' </summary>
    Public Property PrazoEmDias As String
    Public Property Username As String

    ''' <summary>
    ''' The constructor assigns the Integer 0, which implicit conversion stores as the text "0".
    ''' </summary>
    Public Property ValorLiquidoEntregue As String
    Public Property TaxaJuros As String
    Public Property NumeroDePrestacoes As String
    Public Property EstadoDoDocumento As String

#End Region

#Region "FACTURA - TOTAL DETALHADO DA VENDA "

    Public Property FacturaDataVenda1 As String
    Public Property FacturaHoraDataVenda1 As String
    Public Property TipoDeEmissao As String
    Public Property NifDoCliente As String
    Public Property TelefoneDoCliente As String
    Public Property CodigoDoDocumentoNoSaft As String
    Public Property NomeCompletoDoUtilizador As String
    ''' <summary>
    ''' The constructor always sets this to the fixed text "xxxx".
    ''' </summary>
    Public Property QuatroDigitosDoHash As String
    Public Property DataEnvioDaMercadoria As String
    Public Property FormasDePagamento As String
    Public Property DataDaEntrega As String
    Public Property EnderecoDeCargaXML As String
    Public Property EnderecoDeDescargaXML As String
    Public Property MoradaDoCliente As String
    Public Property CodigoMoeda As String
    Public Property TaxaDeCambio As String
    Public Property AcordosXML As String
    Public Property CodigoActividadeEconomicaAGT As String
    Public Property LocalDeEntregaDosprodutos As String
    Public Property CodigoDaPreFactura As String
    Public Property CodigoDaPreFacturaAGT As String
    Public Property Observaca1 As String
    Public Property Observaca2 As String
    ''' <summary>
    ''' Built from Observaca1 and Observaca2 by the rule in the constructor's step 7.
    ''' </summary>
    Public Property ObservacaTotal As String


    Public Property GlobalValorVendaBruta As String
    Public Property GlobalValorVendaBrutaTexto As String
    Public Property GlobalValorDescontoComercial As String
    Public Property GlobalValorDescontoComercialTexto As String
    Public Property GlobalValorLiquidoSemImposto As String
    Public Property GlobalValorLiquidoSemImpostoTexto As String
    Public Property GlobalValorImpostoIva As String
    Public Property GlobalValorImpostoIvaTexto As String
    Public Property GlobalValorImpostoExtra As String
    Public Property GlobalValorImpostoExtraTexto As String
    Public Property GlobalValorImpostoTotal As String
    Public Property GlobalValorImpostoTotalTexto As String
    Public Property GlobalValorLiquidoComImposto As String
    Public Property GlobalValorLiquidoComImpostoTexto As String
    Public Property ValorAdiantado As String
    Public Property ValorAdiantadoTexto As String
    Public Property GlobalValorRetencaoNaFonte As String
    Public Property GlobalValorRetencaoNaFonteTexto As String
    Public Property GlobalValorRetencaoExtra As String
    Public Property GlobalValorRetencaoExtraTexto As String
    Public Property GlobalValorRetencaoTotal As String
    Public Property GlobalValorRetencaoTotalTexto As String
    Public Property GlobalValorDescontoFinanceiro As String
    Public Property GlobalValorDescontoFinanceiroTexto As String
    ''' <summary>
    ''' Unlike the other totals this is a Double, because it also feeds the conversion to words.
    ''' </summary>
    Public Property GlobalValorLiquidoPorPagar As Double
    ''' <summary>
    ''' The payable total in the document's own currency; it is shown only when CodigoMoeda is not
    ''' AOA.
    ''' </summary>
    Public Property GlobalValorLiquidoPorPagarExtrangeiro As Double
    Public Property GlobalValorLiquidoPorPagarExtrangeiroTexto As String
    ''' <summary>
    ''' The label printed next to the payable total; it depends on TipoDeEmissao and CodigoMoeda.
    ''' </summary>
    Public Property TextoNomeMoeda As String
    Public Property TextoNomeMoedaExtrangeira As String
    ''' <summary>
    ''' The payable total written in words, in AOA or, for other currencies, from the
    ''' foreign-currency text.
    ''' </summary>
    Public Property GlobalValorLiquidoPorPagarExtenso As String
    Public Property GlobalValorLiquidoPorPagarTexto As String
    Public Property GlobalValorLiquidadoNaFactura As String
    Public Property GlobalValorLiquidadoNaFacturaTexto As String
    Public Property GlobalValorPorPagarDepois As String
    Public Property GlobalValorPorPagarDepoisTexto As String
    Public Property GlobalValorResidual As String
    Public Property GlobalValorResidualTexto As String
    ''' <summary>
    ''' Receives the same EstadoDocumentoAGT value as EstadoDoDocumento.
    ''' </summary>
    Public Property AgtFoiSubmetidoNaFE As String
    Public Property AgtCodigoRequisicaoNaFE As String
    ''' <summary>
    ''' Copies CodigoVenda, so it equals the document code.
    ''' </summary>
    Public Property AgtNumeroFacturaNaFE As String


#End Region

#Region "FACTURA - CLIENTE FINAL"

    ''' <summary>
    ''' A single text block made by AjudaRelatorio from the client's name, NIF, phone, email,
    ''' country, province and address.
    ''' </summary>
    Public Property ClienteCabecalho As String
    Public Property RelatorioPublicidadeRelatario As String
    Public Property RelatorioInfoCertificado As String

#End Region


#Region "FACTURA - INFORMACAO GERAL DE RODAPE "

    Public Property FacturaInfoGeralTitulos As String
    Public Property FacturaInfoGeralValores As String
    ''' <summary>
    ''' Only this field carries the footer information; the constructor sets the titles and values
    ''' fields to empty text.
    ''' </summary>
    Public Property FacturaInfoGeralTudo As String


#End Region

#Region "FACTURA - DETALHE DOS ITENS PARTICULARES VENDIDOS"


    ''' <summary>
    ''' One entry per product, in the order the document lists them, produced by CONVERTER.
    ''' </summary>
    Public Property Lista_de_Itens As List(Of DetalheVendaParaRelatorio)


#End Region

#Region "FACTURA - QUADRO DE TRIBUTACAO IVA"

    ''' <summary>
    ''' Each column is one string built by FacturaIVA, so the four columns line up only because they
    ''' come from the same helper object.
    ''' </summary>
    Public Property QuadroIvaDescricoes As String
    Public Property QuadroIvaTaxas As String
    Public Property QuadroIvaIncidencias As String
    Public Property QuadroIvaValores As String


#End Region

#Region "FACTURA - QUADRO DE TRIBUTACAO IPU"


    ''' <summary>
    ''' Despite the IPU names, these columns are filled from the document's withholdings (Retencoes)
    ''' through FacturaRetencoes.
    ''' </summary>
    Public Property QuadroIpuDescricoes As String
    Public Property QuadroIpuTaxas As String
    Public Property QuadroIpuIncidencias As String
    Public Property QuadroIpuValores As String


#End Region

#Region "FACTURA - QUADRO ISENCAO"

    ''' <summary>
    ''' The column names here do not match their content: descriptions get numbers, rates get reason
    ''' codes, incidences get reason names and values get reason comments.
    ''' </summary>
    Public Property QuadroIsencaoDescricoes As String
    Public Property QuadroIsencaoTaxas As String
    Public Property QuadroIsencaoIncidencias As String
    Public Property QuadroIsencaoValores As String


#End Region

#Region "FACTURA - QUADRO DE INDICACAO BANCARIA"

    ''' <summary>
    ''' Filled from FacturaBancos: names receive CodigosNomes, accounts NomesContas and IBANs
    ''' ComentariosIbans.
    ''' </summary>
    Public Property QuadroBancosNumeracao As String
    Public Property QuadroBancosNomes As String
    Public Property QuadroBancosContas As String
    Public Property QuadroBancosIbans As String

#End Region

#Region "FACTURA - QUADRO DE RESUMO DAS FORMAS DE PAGAMENTO"


    ''' <summary>
    ''' Filled from FacturaPagamentos, one string per column, in the order that helper builds them.
    ''' </summary>
    Public Property QuadroFormaPagamentoNumero As String
    Public Property QuadroFormaPagamentoCodigo As String
    Public Property QuadroFormaPagamentoNome As String
    Public Property QuadroFormaPagamentoValor As String


#End Region

#Region "FACTURA - DISPERSOS "

    ''' <summary>
    ''' Overwritten by the constructor with the count reported by FacturaIsencoes.
    ''' </summary>
    Public Property TotalProdutosIsentos As Integer = 0

    ''' <summary>
    ''' The constructor never assigns the Notas fields, so they keep these initializer values.
    ''' </summary>
    Public Property NotasQuantidadeFacturada As String = "7777"
    Public Property NotasQuantidadeEntregar As String = "777777"
    Public Property NotasDataEntrega As String = "77777"
    Public Property NotasTempoGarantia As String = "7777"
    Public Property NotasDataFimGarantia As String = "77777"
    ''' <summary>
    ''' Not set by the constructor; the report always prints this initializer text.
    ''' </summary>
    Public Property FacturaDataAssinatura As String = "UÍGE, AOS 28 DE JANEIRO DE 2029"


#End Region

#Region "FACTURA - INFORMACAO GERAL "

    ''' <summary>
    ''' The company header text built in step 1 from six of the company's fields.
    ''' </summary>
    Public Property CabecalhoEmpresa As String

#End Region

#Region "CONSTRUTOR"

    ''' <summary>
    ''' FacturaJSON50 must deserialize to a document whose Empresa, Cliente, InformacaoGeral and
    ''' TotaisDocumento are all present, because each is dereferenced without a check and a Nothing
    ''' there ends construction with an exception.
    ''' </summary>
    Public Sub New(FacturaJSON50 As String)

        'Uma variável do tipo AgDocumento e Empresa
        Dim documento50 As New AgDocumento

        '1 - Desserializar o json para um objecto do tipo AgDocumento
        documento50 = AgDocumento.CONVERTER_DE_JSON_PARA_DOCUMENTO(FacturaJSON50)
        ' The company data comes from the deserialized document and feeds both the header and
        ' GeralNomeEmpresa.
        Dim empresa50 As New AgEmpresa
        empresa50 = documento50.Empresa

        ' The company name is not passed here; it is stored separately in GeralNomeEmpresa at the
        ' end.
        Me.CabecalhoEmpresa = Factura.CRIAR_CABECALHO_DA_EMPRESA(empresa50.NifEmpresa, empresa50.TefoneEmpresa, empresa50.EmailEmpresa,
                                                                              empresa50.PaisEmpresa, empresa50.ProvinciaEmpresa, empresa50.EnderecoEmpresa)

        '2 - Desspejar outras informações que não vão para a tabela de itens 
        Me.CodigoVenda = documento50.CodigoDocumento
        Me.CodigoCliente = documento50.Cliente.CodigoCliente
        Me.NomeCliente = documento50.Cliente.NomeCliente
        Me.PrazoEmDias = documento50.InformacaoGeral.PrazoEmDias
        Me.Username = documento50.InformacaoGeral.Username
        ' Assigning 0 to String properties relies on implicit conversion; ValorAdiantado later
        ' passes through the same formatter as the real totals.
        Me.ValorLiquidoEntregue = 0
        Me.TaxaJuros = documento50.InformacaoGeral.TaxaDeJuros
        Me.NumeroDePrestacoes = documento50.InformacaoGeral.NumeroPrestacoes
        Me.EstadoDoDocumento = documento50.EstadoDocumentoAGT
        Me.ValorAdiantado = 0
        ' The document type code chosen here decides, in step 5.1.2, whether the label reads as
        ' paid or payable.
        Me.TipoDeEmissao = documento50.CodigoTipoDocumento
        Me.NifDoCliente = documento50.Cliente.NifCliente
        Me.TelefoneDoCliente = documento50.Cliente.TelefoneCliente
        Me.CodigoDoDocumentoNoSaft = documento50.CodigoDocumentoAGT
        Me.NomeCompletoDoUtilizador = documento50.InformacaoGeral.NomeUtilizador
        Me.QuatroDigitosDoHash = "xxxx"
        Me.DataEnvioDaMercadoria = documento50.InformacaoGeral.DataEnvio
        ' Numeric literals assigned to these String properties are stored as their decimal text.
        Me.FormasDePagamento = 7777777777
        ' Uses DataEnvio, the same source as DataEnvioDaMercadoria.
        Me.DataDaEntrega = documento50.InformacaoGeral.DataEnvio
        Me.EnderecoDeCargaXML = 7777777
        Me.EnderecoDeDescargaXML = 7777777
        Me.MoradaDoCliente = documento50.Cliente.EnderecoCliente
        Me.CodigoMoeda = documento50.InformacaoGeral.CodigoMoeda
        Me.TaxaDeCambio = documento50.InformacaoGeral.TaxaDeCambioMoeda
        Me.AcordosXML = 777777
        Me.CodigoActividadeEconomicaAGT = 77777
        ' The delivery place is the client's address, the same value as MoradaDoCliente.
        Me.LocalDeEntregaDosprodutos = documento50.Cliente.EnderecoCliente
        Me.CodigoDaPreFactura = 7777777
        Me.CodigoDaPreFacturaAGT = 777777
        Me.Observaca1 = documento50.InformacaoGeral.Comentario1
        Me.Observaca2 = documento50.InformacaoGeral.Comentario2

        ' Totals are copied as they come; their Texto counterparts are built in step 5.
        Me.GlobalValorVendaBruta = documento50.TotaisDocumento.GlobalValorVendaBruta
        Me.GlobalValorDescontoComercial = documento50.TotaisDocumento.GlobalValorDescontoComercial
        Me.GlobalValorLiquidoSemImposto = documento50.TotaisDocumento.GlobalValorLiquidoSemImposto
        Me.GlobalValorImpostoIva = documento50.TotaisDocumento.GlobalValorImpostoIva
        Me.GlobalValorImpostoExtra = documento50.TotaisDocumento.GlobalValorImpostoExtra
        Me.GlobalValorImpostoTotal = documento50.TotaisDocumento.GlobalValorImpostoTotal
        Me.GlobalValorLiquidoComImposto = documento50.TotaisDocumento.GlobalValorLiquidoComImposto

        Me.GlobalValorRetencaoNaFonte = documento50.TotaisDocumento.GlobalValorRetencaoNaFonte
        Me.GlobalValorRetencaoExtra = documento50.TotaisDocumento.GlobalValorRetencaoExtra
        Me.GlobalValorRetencaoTotal = documento50.TotaisDocumento.GlobalValorRetencaoTotal

        Me.GlobalValorDescontoFinanceiro = documento50.TotaisDocumento.GlobalValorDescontoFinanceiro
        ' Converted into the Double property, which is then used both for formatting and for the
        ' amount in words.
        Me.GlobalValorLiquidoPorPagar = documento50.TotaisDocumento.GlobalValorLiquidoPorPagar

        Me.GlobalValorLiquidadoNaFactura = documento50.TotaisDocumento.GlobalValorLiquidadoNaFactura
        Me.GlobalValorPorPagarDepois = documento50.TotaisDocumento.GlobalValorPorPagarDepois
        Me.GlobalValorResidual = documento50.TotaisDocumento.GlobalValorResidual

        Me.AgtFoiSubmetidoNaFE = documento50.EstadoDocumentoAGT
        Me.AgtCodigoRequisicaoNaFE = documento50.CodigoRequisicao
        ' Reads the CodigoVenda set earlier in this constructor, so this line must stay after that
        ' assignment.
        Me.AgtNumeroFacturaNaFE = CodigoVenda

        '3 - Desspejar outras informações que não vão para a tabela de itens mas diferentes
        Me.FacturaDataVenda1 = documento50.InformacaoGeral.DataVenda
        Me.FacturaHoraDataVenda1 = documento50.InformacaoGeral.DataHoraVenda

        Me.FacturaDataVendaTexto = documento50.DataDocuemnto

        ' The foreign-currency total is only formatted and shown when CodigoMoeda is not AOA.
        Me.GlobalValorLiquidoPorPagarExtrangeiro = documento50.TotaisDocumento.GlobalValorLiquidoPorPagarExtrangeiro

        ' Depends on CodigoMoeda having been assigned earlier in this constructor.
        Me.TextoNomeMoedaExtrangeira = "CONTRA VALOR (" & CodigoMoeda & ")"


        '4 - Preparar para desspejar os valores das listas 
        Dim impostos50 As Object = AgImposto.CONVERTER_LISTA_PARA_JSON(documento50.Impostos)
        ' Each list is serialized back to JSON text, which is the input the matching Factura*
        ' helper takes in its constructor.
        Dim retencoes50 = AgRetencao.CONVERTER_LISTA_PARA_JSON(documento50.Retencoes)
        Dim motivosDeIsencao50 = AgMotivo.CONVERTER_LISTA_PARA_JSON(documento50.MotivosIsencao)
        Dim formasPagamento50 = AgFormaPagamento.CONVERTER_LISTA_PARA_JSON(documento50.FormasdePagamento)
        Dim bancos50 = AgBanco.CONVERTER_LISTA_PARA_JSON(documento50.CoordenadasBancarias)

        ' Kept as a local only for the footer information built in step 7.2.
        Dim DataVencimento50 As String = documento50.InformacaoGeral.DataVencimento

        '4.1 - Desspejar o conteudo da lista do iva
        Dim objectoIva50 As New FacturaIVA(impostos50)

        ' The helper object turns the tax list into four parallel column strings for the IVA
        ' table.
        Me.QuadroIvaDescricoes = objectoIva50.DescricaoIva
        Me.QuadroIvaTaxas = objectoIva50.TaxaIva
        Me.QuadroIvaIncidencias = objectoIva50.IncidenciaIva
        Me.QuadroIvaValores = objectoIva50.ValorIva

        '4.2 - Desspejar o conteudo da lista das fomas de pagamento 
        Dim objectoFormasPagamento As New FacturaPagamentos(formasPagamento50)

        ' The payment-form table is built the same way, from the serialized payment forms.
        Me.QuadroFormaPagamentoNumero = objectoFormasPagamento.Numeracao
        Me.QuadroFormaPagamentoCodigo = objectoFormasPagamento.CodigoFormaPagamento
        Me.QuadroFormaPagamentoNome = objectoFormasPagamento.NomeForma
        Me.QuadroFormaPagamentoValor = objectoFormasPagamento.Valores

        '4.3 - Desspejar o conteudo da lista dde retençes
        Dim objectoRetancoes50 As New FacturaRetencoes(retencoes50)

        ' The withholding list feeds the IPU table columns.
        Me.QuadroIpuDescricoes = objectoRetancoes50.DescricaoIpu
        Me.QuadroIpuTaxas = objectoRetancoes50.TaxaIpu
        Me.QuadroIpuIncidencias = objectoRetancoes50.IncidenciaIpu
        Me.QuadroIpuValores = objectoRetancoes50.ValorIpu

        '4.4 - Desspejar o conteudo da lista dos motivos de isencao
        Dim objectoMotivosIsencao50 As New FacturaIsencoes(motivosDeIsencao50)

        ' The exemption helper also supplies TotalProdutosIsentos, read right after the columns.
        Me.QuadroIsencaoDescricoes = objectoMotivosIsencao50.Numeros
        Me.QuadroIsencaoTaxas = objectoMotivosIsencao50.CodigosMotivo
        Me.QuadroIsencaoIncidencias = objectoMotivosIsencao50.NomesMotivo
        Me.QuadroIsencaoValores = objectoMotivosIsencao50.ComentariosMotivo
        Me.TotalProdutosIsentos = objectoMotivosIsencao50.TotalProdutosIsentos

        '4.5 - Desspejar os bancos
        Dim objectoBancos As New FacturaBancos(bancos50)
        ' Bank coordinates fill the bank table, mapped column by column as the helper names them.
        Me.QuadroBancosNumeracao = objectoBancos.Numeros
        Me.QuadroBancosNomes = objectoBancos.CodigosNomes
        Me.QuadroBancosContas = objectoBancos.NomesContas
        Me.QuadroBancosIbans = objectoBancos.ComentariosIbans

        '5 - COLCAR NO FORMATO TEXTO AS STRING 

        '5.1 - Documento 
        Me.GlobalValorVendaBrutaTexto = Torvalor.Converter.COLOCAR_NO_FORMATO_CLIENTE(Me.GlobalValorVendaBruta, False, "AOA", 4)

        ' All document totals are formatted with "AOA" and 4 whatever CodigoMoeda is; only the
        ' foreign-currency total below uses CodigoMoeda.
        Me.GlobalValorDescontoComercialTexto = Torvalor.Converter.COLOCAR_NO_FORMATO_CLIENTE(Me.GlobalValorDescontoComercial, False, "AOA", 4)

        Me.GlobalValorLiquidoSemImpostoTexto = Torvalor.Converter.COLOCAR_NO_FORMATO_CLIENTE(Me.GlobalValorLiquidoSemImposto, False, "AOA", 4)

        Me.GlobalValorImpostoIvaTexto = Torvalor.Converter.COLOCAR_NO_FORMATO_CLIENTE(Me.GlobalValorImpostoIva, False, "AOA", 4)
        Me.GlobalValorImpostoExtraTexto = Torvalor.Converter.COLOCAR_NO_FORMATO_CLIENTE(Me.GlobalValorImpostoExtra, False, "AOA", 4)

        Me.GlobalValorImpostoTotalTexto = Torvalor.Converter.COLOCAR_NO_FORMATO_CLIENTE(Me.GlobalValorImpostoTotal, False, "AOA", 4)
        Me.GlobalValorLiquidoComImpostoTexto = Torvalor.Converter.COLOCAR_NO_FORMATO_CLIENTE(Me.GlobalValorLiquidoComImposto, False, "AOA", 4)

        ' ValorAdiantado holds "0", so this text is always the formatted zero.
        Me.ValorAdiantadoTexto = Torvalor.Converter.COLOCAR_NO_FORMATO_CLIENTE(Me.ValorAdiantado, False, "AOA", 4)

        Me.GlobalValorRetencaoNaFonteTexto = Torvalor.Converter.COLOCAR_NO_FORMATO_CLIENTE(Me.GlobalValorRetencaoNaFonte, False, "AOA", 4)
        Me.GlobalValorRetencaoExtraTexto = Torvalor.Converter.COLOCAR_NO_FORMATO_CLIENTE(Me.GlobalValorRetencaoExtra, False, "AOA", 4)
        Me.GlobalValorRetencaoTotalTexto = Torvalor.Converter.COLOCAR_NO_FORMATO_CLIENTE(Me.GlobalValorRetencaoTotal, False, "AOA", 4)

        Me.GlobalValorDescontoFinanceiroTexto = Torvalor.Converter.COLOCAR_NO_FORMATO_CLIENTE(Me.GlobalValorDescontoFinanceiro, False, "AOA", 4)

        ' Kept in a local because the non-AOA branch below reuses it to build a two-line text.
        Dim GlobalValorLiquidoPorPagarTexto50 As String = Torvalor.Converter.COLOCAR_NO_FORMATO_CLIENTE(Me.GlobalValorLiquidoPorPagar, False, "AOA", 4)

        Me.GlobalValorLiquidoPorPagarTexto = GlobalValorLiquidoPorPagarTexto50

        Me.GlobalValorLiquidadoNaFacturaTexto = Torvalor.Converter.COLOCAR_NO_FORMATO_CLIENTE(Me.GlobalValorLiquidadoNaFactura, False, "AOA", 4)
        Me.GlobalValorPorPagarDepoisTexto = Torvalor.Converter.COLOCAR_NO_FORMATO_CLIENTE(Me.GlobalValorPorPagarDepois, False, "AOA", 4)

        ' Formatted with the document's own currency code; the local is reused both for the
        ' two-line text and for the amount in words.
        Dim GlobalValorLiquidoPorPagarExtrangeiroTexto50 As String = Torvalor.Converter.COLOCAR_NO_FORMATO_CLIENTE(Me.GlobalValorLiquidoPorPagarExtrangeiro, False, CodigoMoeda, 4)
        Me.GlobalValorLiquidoPorPagarExtrangeiroTexto = GlobalValorLiquidoPorPagarExtrangeiroTexto50

        '5.1.1 - Converter o valor por pagar para extenso assim como o seu texto 
        Dim NumeroExtenso50 As New NumeroPorExtenso
        ' The AOA amount in words is the default; the non-AOA branch below replaces it.
        Me.GlobalValorLiquidoPorPagarExtenso = NumeroExtenso50.CONVERTER_PARA_EXTENSO_AOA(Me.GlobalValorLiquidoPorPagar)

        '5.1.2 - Dependendo do ´[Tipo de emissao - FR] Alterar o texto Total a pgar 
        Me.TextoNomeMoeda = "TOTAL À PAGAR (AOA):"

        ' The FR check runs before the currency check, so for FR in AOA the label becomes "TOTAL
        ' PAGO (AOA):", while for FR in USD the currency branch below overwrites it.
        If Me.TipoDeEmissao = "FR" Then
            Me.TextoNomeMoeda = "TOTAL PAGO (AOA):"
        End If

        '5.1.3 - Mudar o nome da moeda de acordo com a moeda eleita 
        '5.1.3.1 - Primeiro Local 

        Dim NomeMoedaContraValor50 As String = "CONTRA VALOR (" & Me.CodigoMoeda & ")"

        ' For a CodigoMoeda such as "USD", the label becomes "TOTAL A PAGAR:" plus a new line with
        ' "CONTRA VALOR (USD)", and the payable text shows the AOA line above the USD line.
        If Me.CodigoMoeda <> "AOA" Then

            '5.1.3.1.1 - Nome da moeda 
            Me.TextoNomeMoeda = "TOTAL A PAGAR:" & vbNewLine & NomeMoedaContraValor50

            '5.1.3.1.2 - Mostrando o texto do valor 
            Me.GlobalValorLiquidoPorPagarTexto = GlobalValorLiquidoPorPagarTexto50 & vbNewLine & GlobalValorLiquidoPorPagarExtrangeiroTexto50

            '5.1.3.1.3 - Valor em extenso 
            Me.GlobalValorLiquidoPorPagarExtenso = NumeroExtenso50.CONVERTER_PARA_EXTENSO_AOA_USD_EUR(GlobalValorLiquidoPorPagarExtrangeiroTexto50, Me.CodigoMoeda)

        End If

        '6 - Preparar o cabecalho do cliente cliente final 
        Dim ClienteFinalDesignacao50 As New AgCliente
        ' The client header is built from the deserialized client, including email, country and
        ' province, which are not copied into properties of their own.
        ClienteFinalDesignacao50 = documento50.Cliente

        Me.ClienteCabecalho = AjudaRelatorio.Criar_Cabecalho_do_Cliente(ClienteFinalDesignacao50.NomeCliente, ClienteFinalDesignacao50.NifCliente, ClienteFinalDesignacao50.TelefoneCliente,
                                ClienteFinalDesignacao50.EmailCliente, ClienteFinalDesignacao50.NomePaisCliente, ClienteFinalDesignacao50.NomeProvinciaCliente,
                                ClienteFinalDesignacao50.EnderecoCliente)


        '7 - Criar as informacoes de rodape 
        '7.1 Informacao do aplicativo 
        Me.RelatorioPublicidadeRelatario = AjudaRelatorio.CRIAR_INFORMACAO_RODAPE_PUBLICIDADE()

        '7.2 Informacao do certificado 
        Me.RelatorioInfoCertificado = AjudaRelatorio.CRIAR_INFORMACAO_DO_CERTIFICADO()
        Me.FacturaInfoGeralTitulos = ""
        Me.FacturaInfoGeralValores = ""
        ' Uses the sale date-time, the due date saved earlier and a fixed "AOA", and takes the
        ' user name from Navegacao rather than from the document's Username.
        Me.FacturaInfoGeralTudo = AjudaRelatorio.CRIAR_INFORMACAO_GERAL11(Me.FacturaHoraDataVenda1, DataVencimento50, "AOA", Navegacao.NomeDoUtilizador)

        ' This value is always replaced by one of the three branches below.
        Me.ObservacaTotal = documento50.InformacaoGeral.Comentario1

        ' "Vazio" marks an empty observation: "A" with "Vazio" gives "A", "A" with "B" gives "- A"
        ' and "- B" on two lines, and whenever Observaca1 is "Vazio" the result is empty text,
        ' even if Observaca2 has content.
        If Observaca1 <> "Vazio" And Observaca2 = "Vazio" Then
            Me.ObservacaTotal = Observaca1
        ElseIf Observaca1 <> "Vazio" And Observaca2 <> "Vazio" Then
            Me.ObservacaTotal = "- " & Observaca1 & vbNewLine & "- " & Observaca2
        Else
            Me.ObservacaTotal = ""
        End If

        '8 - PASSAR os item para a lista de itens 
        Me.GeralNomeEmpresa = empresa50.NomeEmpresa
        ' Products are converted last, after all header and total fields are set.
        Me.Lista_de_Itens = CONVERTER(documento50.Produtos)

    End Sub

#End Region


#Region "Converter - lista de produtos"

    ''' <summary>
    ''' Builds one report line per product and touches no instance state; an empty list gives an
    ''' empty list, and Nothing makes the For Each throw.
    ''' </summary>
    Public Function CONVERTER(Produtos50 As List(Of AgProdutos)) As List(Of DetalheVendaParaRelatorio)

        ' This one value fills the item code, sale code, unit name, exemption reason and reason
        ' code of every line.
        Dim numero As String = "777"

        Dim lista As New List(Of DetalheVendaParaRelatorio)
        For Each item50 In Produtos50

            Dim detalhe As New DetalheVendaParaRelatorio

            detalhe.CodigoItemVenda = numero
            detalhe.CodigoVenda = numero
            detalhe.CodigoProduto = item50.CodigoProduto
            detalhe.PrecoUnitario = item50.PrecoUnitario
            detalhe.Quantidade = item50.Quantidade
            ' The product's IVA amount and rate become the line's consumption tax and its rate.
            detalhe.ImpostoDeConsumo = item50.ValorIVA
            detalhe.TaxaDoImpostoDeConsumo = item50.TaxaIva
            detalhe.DesignacaoDoProduto = item50.Descricao
            ' The unit discount is stored as DescontoComercial; it is shown but not subtracted
            ' from PrecoTotal.
            Dim Desconto50 As Double = item50.DescontoUnitario
            detalhe.NomeUnidadeProduto = numero
            detalhe.MotivoDaIsensao = numero
            detalhe.CodigoMotivo = numero
            detalhe.DescontoComercial = Desconto50
            Dim TempoGarantia50 As Integer = 0
            ' Warranty, discount rate, withholding rate and withholding amount are fixed at zero
            ' for every line.
            detalhe.TempoDeGarantia = 0
            detalhe.TaxaDoDesconto = 0
            detalhe.TaxaRetencao = 0
            detalhe.ValorUnitarioRetencao = 0
            ' Price times quantity only, with no discount or tax: 1500 × 3 gives 4500.
            detalhe.PrecoTotal = detalhe.PrecoUnitario * detalhe.Quantidade

            detalhe.DescontoComercialTexto = Torvalor.Converter.COLOCAR_NO_FORMATO_CLIENTE(detalhe.DescontoComercial, False, "AOA", 4)
            detalhe.TaxaDoDescontoTexto = Torvalor.Converter.COLOCAR_NO_FORMATO_CLIENTE(detalhe.TaxaDoDesconto, False, "AOA", 4)
            detalhe.PrecoUnitarioTexto = Torvalor.Converter.COLOCAR_NO_FORMATO_CLIENTE(detalhe.PrecoUnitario, False, "AOA", 4)
            ' Quantity is the only value formatted with True, "Un" and 1 instead of the monetary
            ' "AOA" and 4.
            detalhe.QuantidadeTexto = Torvalor.Converter.COLOCAR_NO_FORMATO_CLIENTE(detalhe.Quantidade, True,
                                                                                  "Un", 1)
            detalhe.ImpostoDeConsumoTexto = Torvalor.Converter.COLOCAR_NO_FORMATO_CLIENTE(detalhe.ImpostoDeConsumo, False, "AOA", 4)
            ' The tax rate goes through the same monetary formatting as the amounts.
            detalhe.TaxaDoImpostoDeConsumoTexto = Torvalor.Converter.COLOCAR_NO_FORMATO_CLIENTE(detalhe.TaxaDoImpostoDeConsumo, False, "AOA", 4)
            detalhe.PrecoTotalTexto = Torvalor.Converter.COLOCAR_NO_FORMATO_CLIENTE(detalhe.PrecoTotal, False,
                                                                              "AOA", 4)

            Dim DataFimGarantia50 As Date = Now.Date
            ' The warranty end text is always empty.
            detalhe.DataFimGarantiaTexto = ""

            lista.Add(detalhe)

        Next

        ' The list keeps the input order, so report lines match the order of the document's
        ' products.
        Return lista
    End Function

#End Region

End Class
