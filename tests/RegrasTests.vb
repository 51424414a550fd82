Imports Newtonsoft.Json
Imports RenviRex
Imports VelnoRo

''' <summary>
''' The rules the jobs rest on, through RenviRex's client code against the VelnoApi stand-in:
''' password check, numbering, totals and tax, the refusals of a sale, cancellation, clients and
''' registers, and the combo tables.
''' </summary>
<Collection("VelnoApi")>
Public Class RegrasTests

    ''' <summary>
    ''' Reads the number after the last '/' or 'G': AG0000290 gives 290, and an AGT code ending in
    ''' /17 gives 17.
    ''' </summary>
    Private Shared Function NUMERO(ByVal Codigo50 As String) As Integer
        Return CInt(Codigo50.Substring(Codigo50.LastIndexOfAny({"/"c, "G"c}) + 1))
    End Function

    <Fact>
    Public Sub O_nome_do_utilizador_ignora_maiusculas_e_a_senha_nao()
        ' The same password is accepted with the user name in capitals but refused when the
        ' password itself is in capitals; ExistePT reports the outcome as Sim or Não.
        Assert.Equal("Sim", Utilizador.CONVERTER_JSON_DE_RESPOSTA_PARA_OBJECTO(Utilizador.AUTENTICAR("ADMIN", "admin2026")).ExistePT)
        Assert.Equal("Não", Utilizador.CONVERTER_JSON_DE_RESPOSTA_PARA_OBJECTO(Utilizador.AUTENTICAR("admin", "ADMIN2026")).ExistePT)
    End Sub

    <Fact>
    Public Sub A_loja_numera_as_vendas_e_cada_tipo_conta_na_sua_serie()
        COM_CAIXA_ABERTO("admin")
        Dim a = VENDER("FT", "CL000001", UM("AG0000290"))
        Dim b = VENDER("FR", "CL000001", UM("AG0000290"), 5000)
        Dim c = VENDER("FT", "CL000001", UM("AG0000290"))
        Assert.Matches("^AG\d{7}$", a.CodigoVenda)
        ' One sequence serves all types, so the FR and the second FT take the next two internal
        ' codes; this holds only while no other sale is recorded in between, which the disabled
        ' parallelisation ensures.
        Assert.Equal({NUMERO(a.CodigoVenda) + 1, NUMERO(a.CodigoVenda) + 2}, {NUMERO(b.CodigoVenda), NUMERO(c.CodigoVenda)})
        Assert.Matches("^FT 2026/\d+$", a.CodigoVendaAGT)
        Assert.Matches("^FR 2026/\d+$", b.CodigoVendaAGT)
        ' The AGT number counts per series, so the second FT follows the first even though an FR
        ' was issued in between.
        Assert.Equal(NUMERO(a.CodigoVendaAGT) + 1, NUMERO(c.CodigoVendaAGT))
    End Sub

    <Fact>
    Public Sub Os_totais_e_o_IVA_do_documento_vem_dos_produtos()
        COM_CAIXA_ABERTO("admin")
        Dim linhas = UM("AG0000287").Concat(UM("AG0000288")).Concat(UM("AG0000290", "2")).ToList()
        Dim vendida = VENDER("FR", "CL000002", linhas, 300000)
        Dim documento = AgDocumento.CONVERTER_DE_JSON_PARA_DOCUMENTO(Venda.BUSCAR_JSON_DE_UMA_FACTURA("AG", vendida.CodigoVenda, vendida.CodigoVendaAGT, "FR"))
        ' Gross 150,000 + 120,000 + 10,000 = 280,000; discounts 15,000 + 5,000 = 20,000; IVA is
        ' 14% of 250,000 = 35,000; net 250,000 + 35,000 + 10,000 = 295,000, all settled on the
        ' invoice, and 300,000 paid leaves 5,000 residual.
        Dim totais = documento.TotaisDocumento
        ' 150000 less 10%, 120000 less 5000 AOA, 2 x 5000 exempt; 14% on the first two.
        Assert.Equal({280000.0, 20000, 35000, 295000, 295000, 0, 5000},
                     {CDbl(totais.GlobalValorVendaBruta), CDbl(totais.GlobalValorDescontoComercial), CDbl(totais.GlobalValorImpostoIva),
                      CDbl(totais.GlobalValorLiquidoPorPagar), CDbl(totais.GlobalValorLiquidadoNaFactura), CDbl(totais.GlobalValorPorPagarDepois),
                      CDbl(totais.GlobalValorResidual)})
        ' Line totals include their own tax: 135,000 + 18,900 and 115,000 + 16,100.
        Assert.Equal({"153900", "131100", "10000"}, documento.Produtos.Select(Function(p) p.PrecoTotal))
        ' Tax is grouped by rate: the two taxed lines share one 14% entry, and the exempt line has
        ' a 0% entry.
        Assert.Equal({"14|250000|35000", "0|10000|0"}, documento.Impostos.Select(Function(i) i.TaxaIva & "|" & i.IncidenciaIva & "|" & i.ValorIva))
        Assert.Equal("M04", documento.MotivosIsencao.Single().CodigosMotivo)
        ' A single cash entry for the whole amount paid, not for the net total.
        Assert.Equal("NU|300000", documento.FormasdePagamento.Select(Function(f) f.CodigoFormaPagamento & "|" & f.Valor).Single())
        Assert.Equal("Colégio Boa Esperança", documento.Cliente.NomeCliente)
        Assert.Equal(2, documento.CoordenadasBancarias.Count)
    End Sub

    <Fact>
    Public Sub A_venda_e_recusada_mal_paga_sem_cliente_sem_produtos_ou_com_o_caixa_fechado()
        COM_CAIXA_ABERTO("admin")
        ' Counts today's sales before and after, so a refused sale that was still stored would
        ' show up.
        Dim filtro = Json.CRIAR_JSON_PARA_FILTRO_DE_VENDAS(CStr(Today), CStr(Today), "")
        Dim antes = VendaSoftware.LISTAR_VENDAS_DA_API(filtro).Count
        ' In order: an FR paid only 100 is underpaid, CL999999 is unknown, the product list is
        ' empty, and XX0000000 is unknown.
        Dim recusas As New List(Of VendaCadastroResposta) From {
            VENDER("FR", "CL000001", UM("AG0000289"), 100),
            VENDER("FT", "CL999999", UM("AG0000289")),
            VENDER("FT", "CL000001", New List(Of ProdutoParaVendaJson)),
            VENDER("FT", "CL000001", UM("XX0000000"))}
        ' The session switches to vendedor and its register is closed, so the last sale is sent
        ' with a closed register taken from the session.
        ENTRAR("vendedor")
        Navegacao.FECHAR_CAIXA("AG", "vendedor")
        recusas.Add(VENDER("FT", "CL000001", UM("AG0000289")))
        Assert.All(recusas, Sub(r) Assert.Equal("Erro", r.Estado))
        Assert.Equal(antes, VendaSoftware.LISTAR_VENDAS_DA_API(filtro).Count)
    End Sub

    <Fact>
    Public Sub Anular_duas_vezes_e_recusado_e_a_licenca_da_venda_fica_anulada()
        COM_CAIXA_ABERTO("admin")
        ' Quantity 2 with the licence flag 1, which gives the two licences counted below.
        Dim vendida = VENDER("FT", "CL000002", UM("AG0000288", "2", 1))
        Assert.Equal("Sucesso", Venda.ANULAR_VENDA(vendida.CodigoVenda).EstadoRequisicao)
        ' The second cancellation is refused, yet its answer still says the sale is cancelled.
        Dim outraVez = Venda.ANULAR_VENDA(vendida.CodigoVenda)
        Assert.Equal("Erro", outraVez.EstadoRequisicao)
        Assert.Equal("Sim", outraVez.EstaAnuladaPT)
        Assert.Equal("Erro", Venda.ANULAR_VENDA("AG9999999").EstadoRequisicao)
        Dim licencas = Licenca.LISTAR_LICENCAS_DA_API().Where(Function(l) l.CodigoVenda = vendida.CodigoVenda).ToList()
        Assert.Equal(2, licencas.Count)
        Assert.All(licencas, Sub(l) Assert.Equal("Anulada", l.EstadoDaLicenca))
        Assert.Equal("A", AgDocumento.CONVERTER_DE_JSON_PARA_DOCUMENTO(Venda.BUSCAR_JSON_DE_UMA_FACTURA("AG", vendida.CodigoVenda, vendida.CodigoVendaAGT, "FT")).EstadoDocumentoAGT)
    End Sub

    <Fact>
    Public Sub Gravar_cliente_recusa_nome_vazio_NIF_repetido_e_codigo_desconhecido()
        ENTRAR("admin")
        ' A blank name, a NIF already given to another client, and an update of a client code that
        ' does not exist; the code Novo asks for a new client.
        Dim recusas = {New Clientecompleto With {.CodigoCliente = "Novo", .NomeDoCliente = " ", .ContribuinteCliente = "111"},
                       New Clientecompleto With {.CodigoCliente = "Novo", .NomeDoCliente = "Outro Kimbo", .ContribuinteCliente = "5400000035"},
                       New Clientecompleto With {.CodigoCliente = "CL999999", .NomeDoCliente = "Ninguém", .ContribuinteCliente = "222"}}
        For Each ficha In recusas
            Dim resposta = RenviRex.Cliente.CONVERTER_JSON_DE_RESPOSTA_PARA_OBJECTO(RenviRex.Cliente.CADASTRAR_CLIENTE(RenviRex.Cliente.ConverterParaJson(ficha)))
            Assert.Equal("Erro", resposta.EstadoDaOperacao)
        Next
        Assert.DoesNotContain(RenviRex.Cliente.LISTAR_CLIENTES_DA_API(), Function(c) c.NomeCliente = "Outro Kimbo" OrElse c.NomeCliente = "Ninguém")
    End Sub

    <Fact>
    Public Sub O_caixa_nao_abre_duas_vezes_nem_fecha_sem_estar_aberto()
        ENTRAR("vendedor")
        ' Closed first, whatever earlier tests left, so the state below is known; the result of
        ' this call is not checked.
        Navegacao.FECHAR_CAIXA("AG", "vendedor")
        Assert.False(Navegacao.FECHAR_CAIXA("AG", "vendedor"))
        Assert.True(Navegacao.ABRIR_CAIXA("AG", "vendedor", 500))
        Dim codigo = Navegacao.CodigoCaixaIndividual
        ' A second opening is refused and must not replace the open register: after reloading, the
        ' code and the ABERTO state stay the same.
        Assert.False(Navegacao.ABRIR_CAIXA("AG", "vendedor", 0))
        Navegacao.CARREGAR_DADOS_DE_CAIXAS("AG")
        Assert.Equal(codigo, Navegacao.CodigoCaixaIndividual)
        Assert.Equal("ABERTO", Navegacao.EstadoCaixaIndividual)
    End Sub

    <Fact>
    Public Sub As_tabelas_dos_combos_filtram_pelo_par_dado_e_o_nome_desconhecido_da_Vazio()
        ENTRAR("admin")
        Dim municipios = ClasseParaComboBoxNivel1.LISTAR_NORMAL("tb00municipios", "NomeMunicipio", "CodigoMunicipio", "CodigoProvinciaNosMunicipios", "BGL", "Vazio", "Vazio")
        ' Only the rows whose province column holds BGL come back, in the order shown.
        Assert.Equal({"BGL01|Benguela", "BGL02|Lobito", "BGL03|Viana"}, municipios.Select(Function(m) m.Codigo & "|" & m.Nome))
        Dim categorias = ClasseParaComboBoxNivel1.LISTAR_NORMAL("tb01categoriascliente", "NomecategoriaCliente", "CodigoCategoriaCliente", "Vazio", "Vazio", "CodigoEmpresaNasCategoriasDeClientes ", "OUTRA")
        ' No category belongs to OUTRA, so the list is empty rather than failing.
        Assert.Empty(categorias)
        Assert.Equal("LDA", ClasseParaComboBoxNivel1.BUSCAR_CODIGO_POR_NOME("tb00provincias", "NomeProvincia", "Luanda", "CodigoProvincia"))
        ' An unknown name returns the text Vazio, not Nothing or an exception.
        Assert.Equal("Vazio", ClasseParaComboBoxNivel1.BUSCAR_CODIGO_POR_NOME("tb00provincias", "NomeProvincia", "Marte", "CodigoProvincia"))
    End Sub

End Class
