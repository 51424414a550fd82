Imports RenviRex
Imports VelnoRo

''' <summary>
''' Session set-up for the tests through RenviRex's own loaders, and sales recorded through its
''' client code, built as FrmTeleVendasSoftware builds them.
''' </summary>
Public Module Sessao

    Public Sub ENTRAR(ByVal Username50 As String)
        ' The user's data is loaded first, then the rest of the AG session that VENDER reads from
        ' Navegacao.
        Navegacao.CARREGAR_DADOS_DE_AUTENTICACAO(Username50, "AG")
        Navegacao.INICIALIZAR_TUDO_MESMO("AG")
    End Sub

    Public Sub COM_CAIXA_ABERTO(ByVal Username50 As String)
        ENTRAR(Username50)
        ' VAZIO marks a user with no open register; in that case one is opened with 0 in it, and
        ' an already open one is kept.
        If Navegacao.CodigoCaixaIndividual = "VAZIO" Then Navegacao.ABRIR_CAIXA("AG", Username50, 0)
    End Sub

    Public Function VENDER(ByVal Tipo50 As String, ByVal CodigoCliente50 As String, ByVal Produtos50 As List(Of ProdutoParaVendaJson), Optional ByVal Entregue50 As Integer = 0) As VendaCadastroResposta
        ' Every session field comes from Navegacao, so ENTRAR or COM_CAIXA_ABERTO must run first;
        ' the amount handed over fills both ValorCaixa, as text, and ValorLiquidoEntregue, and
        ' CodigoVenda Novo asks for a new code.
        Dim envio As New VendaCadastroEnvio With {
            .CodigoEmpresaNasvendas = Navegacao.CodigoEmpresa, .CodigoCaixaIndividualNasVendas = Navegacao.CodigoCaixaIndividual,
            .CodigoClienteNasvendas = CodigoCliente50, .NomeDeUsuarioNasvendas = Navegacao.Username, .CodigoAnoEconomicoNasVendas = Navegacao.CodigoAnoEconomico,
            .CodigoDiarioNasVendas = Navegacao.CodigoDiario, .CodigoActividadeEconomicaNasVendas = Navegacao.CaeRendania, .CodigoMoedaNasVendas = "AOA",
            .CodigoTipoDocumentoNasVendas = Tipo50, .CodigoSerieNasVendasAgt = Navegacao.SerieFactura, .CodigoLojaNasVendas = Navegacao.CodigoLoja,
            .CodigoCaixaNasVendas = Navegacao.Codigocaixa, .CodigoVenda = "Novo", .ValorCaixa = CStr(Entregue50), .ValorLiquidoEntregue = Entregue50,
            .NumeroDePrestacoes = 1, .TipoDeEmissao = Tipo50, .NomeCompletoEstaticoDoUtilizador = Navegacao.NomeDoUtilizador,
            .Observaca1 = "Sem Observação", .Observaca2 = "Sem Observação", .ListaDeprodutosXML = ProdutoParaVendaJson.ConverterListaParaJson(Produtos50)}
        ' The answer's Estado is Erro when the sale is refused, which the tests check instead of
        ' expecting an exception.
        Return Venda.CONVERTER_JSON_DE_RESPOSTA_PARA_OBJECTO(Venda.CADASTRAR_NOVA_VENDA(Venda.CONVERTER_VENDA_PARA_JSON(envio)))
    End Function

    Public Function UM(ByVal CodigoProduto50 As String, Optional ByVal Quantidade50 As String = "1", Optional ByVal GeraLicenca50 As Integer = 0) As List(Of ProdutoParaVendaJson)
        ' A one-line list; the empty second argument and the licence flag, 0 unless given, are
        ' passed through unchanged.
        Return ProdutoParaVendaJson.CRIAR_LISTA_COM_APENAS_UM_PRODUTO(CodigoProduto50, "", Quantidade50, GeraLicenca50)
    End Function

End Module
