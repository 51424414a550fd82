' Runs a software sale over the phone. Loading the form fills three combo boxes with client,
' product and payment-form names. Choosing an entry in each combo, or typing the amount handed
' over, writes derived codes and amounts into the footer labels. Those labels are the only state
' shared between the handlers: gravar_dados reads whatever they hold when Save is clicked, builds
' a one-product sale, sends it through Venda, and prints the document on success. CALCULAR runs
' after the payment form changes and after each edit of the amount, so the two can be set in
' either order.
Imports RenviRex.Navegacao

Public Class FrmTeleVendasSoftware

    Private Sub LISTAR_TODOS_CLIENTES()

        Dim Contador As Integer = 0
        Dim listaDeClientes As New List(Of Cliente)
        listaDeClientes = ModuloBancoDedados.Lista_de_Clientes

        ' Clearing first means a second call replaces the names rather than appending duplicates.
        comboCliente.Items.Clear()

        For Each Elemento In listaDeClientes

            Contador = Contador + 1

            Dim CodigoCliente As String = Elemento.CodigoCliente
            Dim NomeCliente As String = Elemento.NomeCliente
            Dim NifCliente As String = Elemento.NifCliente

            ' Only the display name goes into the combo, so the selection handlers must find the
            ' record again by name.
            comboCliente.Items.Add(NomeCliente)

        Next

    End Sub

    Private Sub LISTAR_TODOS_PRODUTOS()

        Dim Contador As Integer = 0
        Dim listaDeProdutos As New List(Of Produto)
        listaDeProdutos = ModuloBancoDedados.Lista_de_Produtos

        comboProduto.Items.Clear()

        For Each Elemento In listaDeProdutos

            Contador = Contador + 1

            Dim CodigoProduto As String = Elemento.CodigoProduto
            Dim NomeProduto As String = Elemento.NomeDoProduto
            Dim ApelidoDoProduto As String = Elemento.ApelidoDoProduto
            Dim PrecoDoProduto As String = Elemento.PrecoDeVendaActual
            Dim DescontoDoProduto As String = Elemento.DescontoDePromocaoDoProduto
            Dim Imposto As String = Elemento.TaxaDoImpostoDoProduto

            comboProduto.Items.Add(NomeProduto)

        Next

    End Sub

    Private Sub LISTAR_TODAS_FORMAS_DE_PAGAMENTO()

        Dim Contador As Integer = 0
        Dim listaDeObjectos As New List(Of FormaDePagamento)
        listaDeObjectos = ModuloBancoDedados.Lista_de_Formas_de_Pagamento

        comboFormaPagamento.Items.Clear()

        For Each Elemento In listaDeObjectos

            Contador = Contador + 1

            Dim CodigoFormaPagamento As String = Elemento.CodigoFormaPagamento
            Dim NomeFormaPagamento As String = Elemento.NomeFormaPagamento
            Dim ApelidoFormaPagamento As String = Elemento.apelidoformapagamento
            Dim Desconto As Double = Elemento.TaxaDesconto

            comboFormaPagamento.Items.Add(NomeFormaPagamento)

        Next

    End Sub

    ''' <summary>
    ''' Looks the chosen name up in the full payment-form list and returns the code of the first
    ''' entry whose name is equal. It returns "Vazio" when nothing is selected or no name matches,
    ''' and comboFormaPagamento_SelectedIndexChanged passes that value on as the form's code.
    ''' </summary>
    Private Function BUSCAR_CODIGO_DA_FORMA(Nome50 As String) As String

        Dim formaEncontrada As FormaDePagamento

        Dim CODIGO_DO_OBJECTO As String = "Vazio"

        If comboFormaPagamento.SelectedItem IsNot Nothing Then

            ' Usando LINQ para encontrar o objeto no List(Of FormaDePagamento)
            formaEncontrada = ModuloBancoDedados.Lista_de_Formas_de_Pagamento.
                FirstOrDefault(Function(f) f.NomeFormaPagamento = Nome50)

            ' Usa o objeto encontrado...
            If formaEncontrada IsNot Nothing Then
                CODIGO_DO_OBJECTO = formaEncontrada.CodigoFormaPagamento
            End If

        End If

        Return CODIGO_DO_OBJECTO

    End Function

    Private Function BUSCAR_CODIGO_DO_PRODUTO(Nome50 As String) As String

        Dim Objectoencontrado As Produto

        ' "Vazio" marks "not found", the same value BUSCAR_CODIGO_DA_FORMA returns.
        Dim CODIGO_DO_OBJECTO As String = "Vazio"

        If comboFormaPagamento.SelectedItem IsNot Nothing Then

            ' Usando LINQ para encontrar o objeto no List(Of Produto)
            Objectoencontrado = ModuloBancoDedados.Lista_de_Produtos.
                FirstOrDefault(Function(f) f.NomeDoProduto = Nome50)

            ' Usa o objeto encontrado...
            If Objectoencontrado IsNot Nothing Then
                CODIGO_DO_OBJECTO = Objectoencontrado.CodigoProduto
            End If

        End If

        Return CODIGO_DO_OBJECTO

    End Function

    ''' <summary>
    ''' A label still showing "Vazio" (no product, amount or payment chosen yet) counts as zero, as
    ''' in CALCULAR; the back-end then refuses a sale without a product or client.
    ''' </summary>
    Private Sub gravar_dados()

        Dim Lista_de_Produtos As New List(Of ProdutoParaVendaJson)

        Dim Codigo_Tipo_De_Documento As String = rodapeCodigoTipoDocumento.Text
        Dim Codigo_Se_Eh_Servico As String = rodapeEhServico.Text
        Dim Codigo_Do_Modulo As String = rodapeCodigoModulo.Text
        Dim LocalDeEntrega As String = "Vazio"
        Dim EnderecoDeCargaXML As String = "Vazio"
        Dim EnderecoDeDescargaXML As String = "Vazio"
        Dim ValorCaixa As Double = If(IsNumeric(rodapeValorCaixa.Text), CDbl(rodapeValorCaixa.Text), 0)
        Dim ValorBanco As Double = If(IsNumeric(rodapeValorBanco.Text), CDbl(rodapeValorBanco.Text), 0)
        Dim ValorAdiantado As Double = 0
        Dim ValorLiquidoEntregue As Double = If(IsNumeric(rodapeValorEntregue.Text), CDbl(rodapeValorEntregue.Text), 0)
        Dim ValorLiquidoAPagar As Double = If(IsNumeric(rodapeValorLiquido.Text), CDbl(rodapeValorLiquido.Text), 0)
        Dim DescontoFinanceiro As Double = 0
        Dim CodigoCliente As String = rodapeCodigoCliente.Text
        Dim CodigoDaPreFactura As String = "Vazio"
        Dim CodigoDaPreFacturaAGT As String = "Vazio"
        Dim CodigoDoProdutoParaVenda As String = rodapeCodigoProduto.Text
        ' The quantity is fixed at one, which matches the line total that
        ' comboProduto_SelectedIndexChanged computes with a quantity of 1.
        Dim Quantidade As String = CStr(1)
        Dim GeraLicenca As Integer = If(IsNumeric(rodapeGeraLicenca.Text), CInt(rodapeGeraLicenca.Text), 0)

        ' The single product line is built from the footer labels written when a product was
        ' chosen. It is then serialized to JSON and sent as a string in the field named
        ' ListaDeprodutosXML.
        Lista_de_Produtos = ProdutoParaVendaJson.CRIAR_LISTA_COM_APENAS_UM_PRODUTO(CodigoDoProdutoParaVenda,
                                                                                   Codigo_Do_Modulo,
                                                                                   Quantidade,
                                                                                   GeraLicenca)

        Dim ListaDeprodutosXML As Object

        ListaDeprodutosXML = ProdutoParaVendaJson.ConverterListaParaJson(Lista_de_Produtos)

        Dim EnvioEmJsonParaVenda As New VelnoRo.VendaCadastroEnvio

        ' The company, till, user, fiscal-year, journal, series and shop identifiers are not read
        ' from this form's controls; their values at the moment of saving go into the sale.
        EnvioEmJsonParaVenda.CodigoEmpresaNasvendas = CodigoEmpresa
        EnvioEmJsonParaVenda.CodigoCaixaIndividualNasVendas = CodigoCaixaIndividual
        EnvioEmJsonParaVenda.CodigoClienteNasvendas = CodigoCliente
        EnvioEmJsonParaVenda.NomeDeUsuarioNasvendas = Username
        EnvioEmJsonParaVenda.CodigoAnoEconomicoNasVendas = CodigoAnoEconomico
        EnvioEmJsonParaVenda.CodigoDiarioNasVendas = CodigoDiario
        EnvioEmJsonParaVenda.CodigoActividadeEconomicaNasVendas = CaeRendania
        ' The currency is always sent as AOA.
        EnvioEmJsonParaVenda.CodigoMoedaNasVendas = "AOA"
        EnvioEmJsonParaVenda.CodigoTipoDocumentoNasVendas = Codigo_Tipo_De_Documento
        EnvioEmJsonParaVenda.CodigoSerieNasVendasAgt = SerieFactura
        EnvioEmJsonParaVenda.CodigoLojaNasVendas = CodigoLoja
        EnvioEmJsonParaVenda.CodigoCaixaNasVendas = Codigocaixa
        EnvioEmJsonParaVenda.CodigoVenda = "Novo"
        ' CStr(Now) formats the timestamp with the current culture's date format.
        EnvioEmJsonParaVenda.DataHoraVenda = CStr(Now)
        EnvioEmJsonParaVenda.ValorCaixa = CStr(ValorCaixa)
        ' The bank amount and the amount handed over keep their cents, as ValorCaixa does.
        EnvioEmJsonParaVenda.ValorBanco = ValorBanco
        EnvioEmJsonParaVenda.ValorAdiantado = CInt(ValorAdiantado)
        EnvioEmJsonParaVenda.ValorLiquidoEntregue = ValorLiquidoEntregue
        EnvioEmJsonParaVenda.DescontoFinanceiro = CInt(DescontoFinanceiro)
        EnvioEmJsonParaVenda.PrazoEmDias = 0
        EnvioEmJsonParaVenda.NumeroDePrestacoes = 1
        EnvioEmJsonParaVenda.TaxaJurosDaVenda = 0
        EnvioEmJsonParaVenda.DataEnvioDaMercadoria = CStr(Now)
        EnvioEmJsonParaVenda.LocalDeEntregaDosprodutos = LocalDeEntrega
        EnvioEmJsonParaVenda.EnderecoDeCargaXML = EnderecoDeCargaXML
        EnvioEmJsonParaVenda.EnderecoDeDescargaXML = EnderecoDeDescargaXML
        EnvioEmJsonParaVenda.TipoDeEmissao = Codigo_Tipo_De_Documento
        EnvioEmJsonParaVenda.FormasDePagamentoXML = "Vazio"
        EnvioEmJsonParaVenda.AcordosXML = "Vazio"
        EnvioEmJsonParaVenda.OrderReferencesAGT = "Vazio"
        EnvioEmJsonParaVenda.ReferencesAGT = "Vazio"
        EnvioEmJsonParaVenda.CodigoDaPreFactura = CodigoDaPreFactura
        EnvioEmJsonParaVenda.CodigoDaPreFacturaAGT = CodigoDaPreFacturaAGT
        EnvioEmJsonParaVenda.NomeCompletoEstaticoDoUtilizador = NomeDoUtilizador
        EnvioEmJsonParaVenda.EhPrestacaoDeServico = Codigo_Se_Eh_Servico
        EnvioEmJsonParaVenda.Observaca1 = "Sem Observação"
        EnvioEmJsonParaVenda.Observaca2 = "Sem Observação"
        EnvioEmJsonParaVenda.CodigoActividadeEconomicaAGT = CaeAGT
        EnvioEmJsonParaVenda.ListaDeprodutosXML = CStr(ListaDeprodutosXML)
        EnvioEmJsonParaVenda.CodigoModuloNasVendas = Codigo_Do_Modulo


        ' A document of type "FT" is sent whatever amount was handed over; any other type needs
        ' the amount handed over to reach the net total. For example, with a total of 11400 and
        ' 10000 handed over, a non-FT sale stops with the "insufficient" message. VB's Or
        ' evaluates both sides here.
        If Codigo_Tipo_De_Documento = "FT" Or ValorLiquidoEntregue >= ValorLiquidoAPagar Then

            ' The call order is: serialize the request, post it, then turn the JSON reply back
            ' into a VendaCadastroResposta.
            Dim EnvioJsonParaVenda As Object = Venda.CONVERTER_VENDA_PARA_JSON(EnvioEmJsonParaVenda)

            Dim RespostaJsonDeVenda As Object = Venda.CADASTRAR_NOVA_VENDA(EnvioJsonParaVenda)

            Dim RespostaObjectoDeVenda As New VelnoRo.VendaCadastroResposta

            RespostaObjectoDeVenda = Venda.CONVERTER_JSON_DE_RESPOSTA_PARA_OBJECTO(RespostaJsonDeVenda)

            Dim EstadoImportarVenda As String = RespostaObjectoDeVenda.Estado
            Dim MensagemImportarVenda As String = RespostaObjectoDeVenda.Mensagem

            ' Only the exact state "Sucesso" counts as saved. Any other reply shows a fixed error,
            ' and the form stays open so the user can try again.
            If EstadoImportarVenda = "Sucesso" Then

                Dim CodigoDaVenda As String = RespostaObjectoDeVenda.CodigoVenda
                Dim CodigoVendaAGT As String = RespostaObjectoDeVenda.CodigoVendaAGT

                ' The document type is taken as the first two characters of the AGT code ("FT" of
                ' "FT 2026/1"). Left returns a shorter code unchanged.
                Dim TipoDoDocumento As String = Microsoft.VisualBasic.Left(CodigoVendaAGT, 2)
                ' The sale is printed first, and the form closes only after the print call
                ' returns.
                ModuloImpirirFactura.IMPRIMIR_DOCUMENTO_DE_VENDA(CodigoDaVenda, CodigoVendaAGT, TipoDoDocumento)
                Me.Close()

            Else

                MessageBox.Show("FALHA AO GRAVAR OS DADOS", "Jalnevan/Notificação", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End If

        Else

            Dim MensagemDeErro As String =
                "ATENÇÃO!" & vbCrLf & vbCrLf

            Dim MensagemDeErro2 As String =
                "O VALOR ENTREGUE É ISUFICIENTE!"

            MessageBox.Show(MensagemDeErro & MensagemDeErro2, "Jalnevan/Notificação", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End If

    End Sub

    ''' <summary>
    ''' Called once from Load, so all three combo boxes are filled before the user can pick
    ''' anything.
    ''' </summary>
    Private Sub INICIALIZAR()

        LISTAR_TODOS_CLIENTES()
        LISTAR_TODOS_PRODUTOS()
        LISTAR_TODAS_FORMAS_DE_PAGAMENTO()

    End Sub

    Private Sub FrmTeleVendasSoftware_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        INICIALIZAR()
    End Sub

    ''' <summary>
    ''' Maps the chosen payment form to the account that receives the money, then recomputes the
    ''' cash/bank split of any amount already typed.
    ''' </summary>
    Private Sub comboFormaPagamento_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comboFormaPagamento.SelectedIndexChanged

        Dim NomeDaForma As String = comboFormaPagamento.Text
        Dim CodigoDaForma As String = BUSCAR_CODIGO_DA_FORMA(NomeDaForma)

        rodapeCodigoFormaPagamento.Text = CodigoDaForma

        Dim ContaDaForma As String = "Banco"

        ' Only code "NU" goes to the cash account. Every other code, including "Vazio", goes to
        ' the bank account.
        If CodigoDaForma = "NU" Then
            ContaDaForma = "Caixa"
        End If

        rodapeCodigoContaDaForma.Text = ContaDaForma

        CALCULAR()

    End Sub

    ''' <summary>
    ''' Prices the chosen product for a single unit and stores its total, module, code, service flag
    ''' and licence flag in the footer labels that gravar_dados reads.
    ''' </summary>
    Private Sub comboProduto_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comboProduto.SelectedIndexChanged

        Dim NomeDoProduto As String = comboProduto.Text

        Dim produto As New ProdutoResumoParaTelaDevenda
        produto = ProdutoResumoParaTelaDevenda.BUSCAR_PRODUTO_POR_NOME(NomeDoProduto, NomeDoProduto)

        Dim PrecoDoProduto As Double = produto.PrecoDeVendaActual
        Dim DescontoPromocional As Double = produto.DescontoDePromocaoDoProduto
        Dim TipoDeDesconto As String = UCase(produto.UnidadeDescontoDePromocao)
        Dim CodigoDoModuloDoProduto As String = produto.CodigoModuloNosProdutos
        Dim CodigoDoProduto As String = produto.CodigoProduto
        Dim EhServico As Boolean = produto.EsteEhUmServico
        Dim GeraLicenca As Integer = produto.GeraLicencaCydara

        'PROCESSO DE CALCULO DA TAXA
        'DEFINIÇÃO DE DESCONTOS
        Dim ValorDoDesconto As Double = 0
        If DescontoPromocional > 0 Then
            ' The unit is upper-cased first, so "kz" also counts as a flat amount in kwanza. Any
            ' other unit, or an empty one, makes the value a percentage.
            If TipoDeDesconto = "AOA" Or TipoDeDesconto = "KZ" Then
                ValorDoDesconto = DescontoPromocional
            Else
                ' Example: price 10000 with a discount of 10 in a percentage unit gives 1000 off
                ' and a subtotal of 9000. With a tax rate of 14 the tax is 1260 and the total is
                ' 10260. With unit "AOA", the same 10 would take only 10 off.
                ValorDoDesconto = (PrecoDoProduto * DescontoPromocional) / 100
            End If
        Else
            ValorDoDesconto = 0
        End If

        ' The licence length is fixed at 365 days and only shown in the legend; it is not written
        ' to any footer label.
        Dim DiasDeLicenciamento As String = CStr(365)
        Dim SubTotal As Double = PrecoDoProduto - ValorDoDesconto

        Dim TaxaDoImposto As Double = produto.TaxaDoImpostoDoProduto
        Dim Imposto As Double = (SubTotal * TaxaDoImposto) / 100
        Dim Total As Double = SubTotal + Imposto
        Dim Quantidade As Integer = 1
        Dim TotalDaLinha As Double = Total * Quantidade

        legendaValordaVenda.Text = CStr(TotalDaLinha)
        legendaTempoLicenca.Text = DiasDeLicenciamento

        ' This value is the net total that gravar_dados compares with the amount handed over.
        rodapeValorLiquido.Text = CStr(TotalDaLinha)
        rodapeCodigoModulo.Text = CodigoDoModuloDoProduto
        rodapeCodigoProduto.Text = CodigoDoProduto
        ' Boolean.ToString gives "True" or "False", and that text is sent as EhPrestacaoDeServico.
        rodapeEhServico.Text = EhServico.ToString
        rodapeGeraLicenca.Text = GeraLicenca.ToString()

    End Sub

    Private Sub botaoGravar_Click(sender As Object, e As EventArgs) Handles botaoGravar.Click
        gravar_dados()
    End Sub

    ''' <summary>
    ''' Stores the chosen client's code in the footer label that gravar_dados sends as
    ''' CodigoClienteNasvendas, and shows the client's taxpayer number.
    ''' </summary>
    Private Sub comboCliente_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comboCliente.SelectedIndexChanged

        Dim NomeDoCliente As String = comboCliente.Text

        Dim cliente As New ClienteResumoParaTelaDeVenda
        cliente = ClienteResumoParaTelaDeVenda.BUSCAR_CLIENTE_POR_NOME(NomeDoCliente, NomeDoCliente)

        legendaNifCliente.Text = cliente.ContribuinteCliente
        rodapeCodigoCliente.Text = cliente.CodigoCliente

    End Sub

    ''' <summary>
    ''' Puts the whole amount handed over into one account. It goes to cash when the account label
    ''' reads "CAIXA" in any letter case, and to the bank for any other text. Example: with form
    ''' "NU" and 5000 typed, cash is 5000, bank is 0 and the amount handed over is 5000.
    ''' </summary>
    Private Sub CALCULAR()

        Dim VALOR_ENTREGUE As String = textoValorEntregue.Text
        Dim valor_DOUBLE As Double = 0

        ' Text that is not numeric, such as an empty box, counts as 0, so all three footer amounts
        ' become "0".
        If IsNumeric(VALOR_ENTREGUE) Then
            valor_DOUBLE = CDbl(VALOR_ENTREGUE)
        End If

        Dim valorBanco As Double = 0
        Dim valorCaixa As Double = 0

        Select Case UCase(rodapeCodigoContaDaForma.Text)
            Case "CAIXA"
                valorBanco = 0
                valorCaixa = valor_DOUBLE
            Case Else
                valorBanco = valor_DOUBLE
                valorCaixa = 0
        End Select

        rodapeValorCaixa.Text = CStr(valorCaixa)
        rodapeValorBanco.Text = CStr(valorBanco)
        rodapeValorEntregue.Text = CStr(valor_DOUBLE)

    End Sub

    ''' <summary>
    ''' Runs on every keystroke, so the footer amounts always follow the text box.
    ''' </summary>
    Private Sub textoValorEntregue_TextChanged(sender As Object, e As EventArgs) Handles textoValorEntregue.TextChanged
        CALCULAR()
    End Sub

    ''' <summary>
    ''' Closes the form without sending anything.
    ''' </summary>
    Private Sub botaoCancelar_Click(sender As Object, e As EventArgs) Handles botaoCancelar.Click
        Me.Close()
    End Sub
End Class
