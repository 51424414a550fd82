' Runs a client maintenance screen that lists clients from an API in a grid and edits or creates
' one client in a panel that swaps with the top panel. The category, province and municipality
' combos show only names, and their change handlers look up each name's code and write it into the
' footer labels. gravar_dados builds the record from those footer labels and the inputs. The
' ClienteLido field links loading and saving: editar fills it through BUSCAR_EESCREVER_UM_CLIENTE,
' PREPARAR_PARA_NOVO_REGISTO clears it, and gravar_dados reads it to decide which values a new
' client gets. After a successful save the panel hides and the grid reloads.
Imports VelnoRo
Public Class FrmClientes

    ' The client loaded for editing (Nothing for a new one); its purchase history is kept on save.
    Private ClienteLido As ClientecompletoBusca

    ''' <summary>
    ''' Fills the province combo with names only, in the order LISTAR_NORMAL returns them; the codes
    ''' are found again by name in comboProvincias_SelectedIndexChanged.
    ''' </summary>
    Private Sub LISTAR_PROVINCIAS()
        Dim NomeTabela As String = "tb00provincias"
        Dim NomeColunaParaOCombobBox As String = "NomeProvincia"
        Dim NomeColunaParaPesquisa As String = "CodigoProvincia"
        Dim CriterioOpcional1 As String = "Vazio"
        Dim CriterioOpcional2 As String = "Vazio"
        Dim CriterioOpcional3 As String = "Vazio"
        Dim CriterioOpcional4 As String = "Vazio"

        Dim MinhaListaDeProvincias As New List(Of ClasseParaComboBoxNivel1)
        MinhaListaDeProvincias = ClasseParaComboBoxNivel1.LISTAR_NORMAL(NomeTabela, NomeColunaParaOCombobBox, NomeColunaParaPesquisa, CriterioOpcional1, CriterioOpcional2, CriterioOpcional3, CriterioOpcional4)
        comboProvincias.Items.Clear()
        Dim contador As Integer = 0
        For Each Provincia In MinhaListaDeProvincias
            contador += 1
            Dim codigoDaProvincia As String = Provincia.Codigo
            Dim NomeDaProvincia As String = Provincia.Nome
            comboProvincias.Items.Add(NomeDaProvincia)
        Next
    End Sub
    ''' <summary>
    ''' Reloads the municipality combo with the municipalities whose province column equals
    ''' IdProvincia50, passed as the fourth and fifth arguments; the old items are cleared first, so
    ''' a province change never leaves another province's municipalities behind.
    ''' </summary>
    Private Sub LISTAR_MUNICIPIOS(ByVal IdProvincia50 As String)
        Dim NomeTabela As String = "tb00municipios"
        Dim NomeColunaParaOCombobBox As String = "NomeMunicipio"
        Dim NomeColunaParaPesquisa As String = "CodigoMunicipio"

        Dim NomeColunaParaPesquisaOpcional As String = "CodigoProvinciaNosMunicipios"
        Dim CriterioOpcionalDePesquisa As String = IdProvincia50
        Dim CriterioOpcional2 As String = "Vazio"

        Dim MinhaListaDeMunicipios As New List(Of ClasseParaComboBoxNivel1)
        MinhaListaDeMunicipios = ClasseParaComboBoxNivel1.LISTAR_NORMAL(NomeTabela, NomeColunaParaOCombobBox, NomeColunaParaPesquisa, NomeColunaParaPesquisaOpcional, CriterioOpcionalDePesquisa, CriterioOpcional2, CriterioOpcional2)
        comboMunicipio.Items.Clear()
        Dim contador As Integer = 0
        For Each Municipio In MinhaListaDeMunicipios
            contador += 1
            Dim codigoDoMunicipio As String = Municipio.Codigo
            Dim NomeDoMunicipio As String = Municipio.Nome
            comboMunicipio.Items.Add(NomeDoMunicipio)
        Next
    End Sub
    ''' <summary>
    ''' Fills the category combo from the company-scoped category table, passing the logged company
    ''' code as the seventh argument, so only that company's categories appear.
    ''' </summary>
    Private Sub LISTAR_CATEGORIA_CLIENTES()
        Dim NomeTabela As String = "tb01categoriascliente"
        Dim NomeColunaParaOCombobBox As String = "NomecategoriaCliente"
        Dim NomeColunaParaPesquisa As String = "CodigoCategoriaCliente"
        Dim NomeColunaParaPesquisaOpcional As String = "Vazio"
        Dim CriterioOpcionalDePesquisa As String = "Vazio"
        Dim NomeColunaParaPesquisaOpcional2 As String = "CodigoEmpresaNasCategoriasDeClientes "
        Dim CriterioOpcional200 As String = CodigoEmpresaLogada

        Dim MinhaListaDeCategorias As New List(Of ClasseParaComboBoxNivel1)
        MinhaListaDeCategorias = ClasseParaComboBoxNivel1.LISTAR_NORMAL(NomeTabela, NomeColunaParaOCombobBox, NomeColunaParaPesquisa, NomeColunaParaPesquisaOpcional, CriterioOpcionalDePesquisa, NomeColunaParaPesquisaOpcional2, CriterioOpcional200)
        comboCategoria.Items.Clear()
        Dim contador As Integer = 0
        For Each Categoria In MinhaListaDeCategorias
            contador += 1
            Dim codigoDaCategoria As String = Categoria.Codigo
            Dim NomeDaCategoria As String = Categoria.Nome
            comboCategoria.Items.Add(NomeDaCategoria)
        Next
    End Sub
    ''' <summary>
    ''' Rebuilds the grid from the API list: a running number of length 3, code, name, NIF, phone
    ''' and state; column 1 holds the code that editar reads back.
    ''' </summary>
    Private Sub LISTAR_TODOS_CLIENTES()
        Dim MinhaListaDeClientes As New List(Of Cliente)
        MinhaListaDeClientes = Cliente.LISTAR_CLIENTES_DA_API()
        tabelaDeClientes.Rows.Clear()
        Dim Contador As Integer = 0
        For Each MinhaLinha In MinhaListaDeClientes
            Contador += 1
            Dim ContadorString As String = Torvalor.Converter.Converter_Numero_inteiro_em_String_e_definir_o_Comprimento(Contador, 3)
            Dim codigoDocliente As String = MinhaLinha.CodigoCliente
            Dim Nome As String = MinhaLinha.NomeCliente
            Dim NIF As String = MinhaLinha.NifCliente
            Dim Telefone As String = MinhaLinha.TelefoneCliente1
            ' The second phone is appended only when it is longer than 5 characters, e.g.
            ' "923000111" and "222333444" show as "923000111/222333444", while a short or empty
            ' second phone shows the first alone.
            If (MinhaLinha.TelefoneCliente2.Length > 5) Then
                Telefone = MinhaLinha.TelefoneCliente1 + "/" + MinhaLinha.TelefoneCliente2
            End If
            Dim eSTADO As String = MinhaLinha.EstadoDeActivoPT
            tabelaDeClientes.Rows.Add(ContadorString, codigoDocliente, Nome, NIF, Telefone, eSTADO)
        Next
        ' Leaves no row selected after a reload, so editar does nothing until the user picks a
        ' row.
        tabelaDeClientes.ClearSelection()
    End Sub
    ''' <summary>
    ''' Loads one client by code, keeps it in ClienteLido for gravar_dados, and copies its fields
    ''' into the edit panel before showing it.
    ''' </summary>
    Private Sub BUSCAR_EESCREVER_UM_CLIENTE(ByVal IdCliente50 As String)
        Dim ClienteB As New ClientecompletoBusca
        ClienteB = ClientecompletoBusca.BUSCAR_CLIENTE_POR_CODIGO(IdCliente50)
        ClienteLido = ClienteB
        Dim Codigo As String = ClienteB.CodigoCliente
        Dim Nome As String = ClienteB.NomeDoCliente
        ' The footer codes are written before the combo texts; setting a combo's Text to a name in
        ' its items changes SelectedIndex, which fires the lookup handlers and overwrites these
        ' codes with the ones found by name.
        rodapeCodigoCliente.Text = ClienteB.CodigoCliente
        rodapeCodigoCategoria.Text = ClienteB.CodigoCategoriaClienteNosClientes
        rodapeCodigoProvincia.Text = ClienteB.CodigoProvinciaNosClientes
        rodapeCodigoMunicipio.Text = ClienteB.CodigoMunicipioNosClientes
        textoNome.Text = ClienteB.NomeDoCliente
        comboCategoria.Text = ClienteB.NomeDaCategoria
        ' Province is set before municipality because its change handler reloads comboMunicipio
        ' with that province's municipalities, so the municipality name can then match an item.
        comboProvincias.Text = ClienteB.NomeDaProvincia
        comboMunicipio.Text = ClienteB.NomeDoMunicipio
        textoNIF.Text = ClienteB.ContribuinteCliente
        textoRua.Text = ClienteB.NomeDaRuaCliente
        textoNumeroPorta.Text = ClienteB.NumeroDaPortaCliente
        textoLimiteCredito.Text = ClienteB.LimiteDeCredito
        textotelefone1.Text = ClienteB.TelefoneCliente1
        textoTelefone2.Text = ClienteB.TelefoneCliente2
        textoEmail.Text = ClienteB.EmailCliente
        textoSite.Text = ClienteB.SiteCliente
        textoCodigoPostal.Text = ClienteB.CodigoPostalCliente
        textoFax.Text = ClienteB.NumeroDoFaxCliente
        comboCanalNotificacao.Text = ClienteB.CanalDeNotificacaoCliente
        textoComentario.Text = ClienteB.ComentarioCliente
        textoCodigoDeContas.Text = ClienteB.CodigoDeContasCliente
        MOSTRAR_ESCONDER_FORMULARIO(True)
    End Sub


    ''' <summary>
    ''' Builds a full client record from the panel and sends it through the same registration call
    ''' for new and edited clients; the footer code is "Novo" for a new client and the stored code
    ''' for an edited one.
    ''' </summary>
    Private Sub gravar_dados()
        ' The three location codes come from the footer labels filled by the combo handlers, not
        ' from the combo texts.
        Dim CodigoDaEmpresaNosClientes As String = CodigoEmpresaLogada
        Dim CodigoCategoriaClienteNosClientes As String = rodapeCodigoCategoria.Text
        Dim CodigoMunicipioNosClientes As String = rodapeCodigoMunicipio.Text
        Dim CodigoProvinciaNosClientes As String = rodapeCodigoProvincia.Text
        Dim CodigoPaisNosClientes As String = "AO"
        Dim UsernameLogado As String = ModuloBancoDedados.UsernameLogado
        Dim Nome As String = textoNome.Text
        ' Now() is turned into a string here, so the saved dates follow the current culture's date
        ' format.
        Dim DataAtual As String = Now()
        ' Empty or non-numeric credit limit text counts as 0, as in FrmCliente.
        Dim LimitedeCredito As Double = If(IsNumeric(textoLimiteCredito.Text), CDbl(textoLimiteCredito.Text), 0)
        Dim RuaCliente As String = textoRua.Text
        Dim NumeroDaPorta As String = textoNumeroPorta.Text
        Dim CidadeCliente As String = comboMunicipio.Text
        Dim Provincia As String = comboProvincias.Text
        ' Joins city, street and door in that order, e.g. "Luanda", "Rua A", "12" give "Luanda,
        ' Rua A, 12"; it is used for both the address and the billing address.
        Dim EnderecoGrande As String = CidadeCliente & ", " & RuaCliente & ", " & NumeroDaPorta
        Dim CodigoDeContas As String = textoCodigoDeContas.Text

        Dim NovoCliente As New Clientecompleto
        NovoCliente.CodigoEmpresaNosClientes = CodigoDaEmpresaNosClientes
        NovoCliente.CodigoCategoriaClienteNosClientes = CodigoCategoriaClienteNosClientes
        NovoCliente.CodigoProvinciaNosClientes = CodigoProvinciaNosClientes
        NovoCliente.CodigoMunicipioNosClientes = CodigoMunicipioNosClientes
        NovoCliente.CodigoPaisNosClientes = CodigoPaisNosClientes
        NovoCliente.NomeDeUsuarioNosClientes = UsernameLogado
        NovoCliente.CodigoCliente = rodapeCodigoCliente.Text
        NovoCliente.NomeDoCliente = Nome
        NovoCliente.EnderecoCliente = EnderecoGrande
        NovoCliente.TelefoneCliente1 = textotelefone1.Text
        NovoCliente.TelefoneCliente2 = textoTelefone2.Text
        NovoCliente.EmailCliente = textoEmail.Text
        NovoCliente.SiteCliente = textoSite.Text
        NovoCliente.ContribuinteCliente = textoNIF.Text
        NovoCliente.ComentarioCliente = textoComentario.Text
        NovoCliente.CaminhoFotoCliente = "Vazio"
        NovoCliente.ClienteExcluido = "False"
        NovoCliente.CodigoDeContasCliente = CodigoDeContas
        NovoCliente.NomeCidadeCliente = CidadeCliente
        NovoCliente.CodigoPostalCliente = textoCodigoPostal.Text
        NovoCliente.NumeroDoFaxCliente = textoFax.Text
        NovoCliente.IdAutoFacturacaoCliente = "Vazio"
        NovoCliente.EnderecoDeExpedicaoCliente = "Vazio"
        NovoCliente.EnderecoDeFacturacao = EnderecoGrande
        NovoCliente.NomeDaRuaCliente = RuaCliente
        NovoCliente.NumeroDaPortaCliente = NumeroDaPorta
        ' The client name also fills the contact name and company name fields.
        NovoCliente.NomeDeContactoNaEmpresaCliente = textoNome.Text
        NovoCliente.LimiteDeCredito = LimitedeCredito
        NovoCliente.CompanyNameCliente = textoNome.Text
        NovoCliente.EnderecoPadraoXML = "Vazio"
        'Numeros de compras e volumes: zero for a new client, kept for an edited one
        NovoCliente.NumeroComprasDeProdutos = If(ClienteLido Is Nothing, "0", ClienteLido.NumeroComprasDeProdutos)
        NovoCliente.NumeroComprasDeServicos = If(ClienteLido Is Nothing, "0", ClienteLido.NumeroComprasDeServicos)
        NovoCliente.VolumeDeComprasDeProdutos = If(ClienteLido Is Nothing, "0", ClienteLido.VolumeDeComprasDeProdutos)
        NovoCliente.VolumeDeComprasDeServicos = If(ClienteLido Is Nothing, "0", ClienteLido.VolumeDeComprasDeServicos)
        NovoCliente.DataDaPrimeiraCompraCliente = If(ClienteLido Is Nothing, DataAtual, ClienteLido.DataDaPrimeiraCompraCliente)
        NovoCliente.DataDaUltimaCompraCliente = If(ClienteLido Is Nothing, "0", ClienteLido.DataDaUltimaCompraCliente)
        NovoCliente.SaldoContacorrenteCliente = If(ClienteLido Is Nothing, "0", ClienteLido.SaldoContacorrenteCliente)
        NovoCliente.CanalDeNotificacaoCliente = comboCanalNotificacao.Text
        NovoCliente.DataRegistoCliente = If(ClienteLido Is Nothing, DataAtual, ClienteLido.DataRegistoCliente)
        NovoCliente.EstadoDeActivoDocliente = "Activo"

        'Envio por API
        Dim CliteJson = Cliente.ConverterParaJson(NovoCliente)
        Dim RespostaDaAPI = Cliente.CADASTRAR_CLIENTE(CliteJson)
        Dim ObjectoRespostoNormal As New ClienteCadastroResposta
        ObjectoRespostoNormal = Cliente.CONVERTER_JSON_DE_RESPOSTA_PARA_OBJECTO(RespostaDaAPI)
        'Capturar a resposta
        Dim EstadoDaOperacao As String = ObjectoRespostoNormal.EstadoDaOperacao
        Dim Mensagem As String = ObjectoRespostoNormal.MensagemResultante
        ' Success means the status text is exactly "Sucesso"; anything else keeps the panel open
        ' with its data so the user can try again.
        If (EstadoDaOperacao = "Sucesso") Then
            Dim MensagemFinal As String = "DADOS GRAVADOS COM SUCESSO"
            Dim Titulo As String = "Jalnevan/Notificação"
            MessageBox.Show(MensagemFinal, Titulo, MessageBoxButtons.OK, MessageBoxIcon.Information)
            MOSTRAR_ESCONDER_FORMULARIO(False)
            ' Reloads the shared client list in ModuloBancoDedados as well as this form's grid.
            ModuloBancoDedados.LISTAR_TODOS_CLIENTES()
            LISTAR_TODOS_CLIENTES()
            MOSTRAR_ESCONDER_FORMULARIO(False)
        Else
            Dim MensagemFinal As String = "FALHA AO GRAVAR OS DADOS"
            Dim Titulo As String = "Jalnevan/Notificação"
            MessageBox.Show(MensagemFinal, Titulo, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub


    ''' <summary>
    ''' Categories and provinces are loaded here; municipalities load only when a province is
    ''' chosen.
    ''' </summary>
    Private Sub LISTAR_TODOS_COMBO()
        LISTAR_CATEGORIA_CLIENTES()
        LISTAR_PROVINCIAS()
    End Sub
    ''' <summary>
    ''' Combos are filled before the grid so editing can match names against their items.
    ''' </summary>
    Private Sub FrmClientes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LISTAR_TODOS_COMBO()
        LISTAR_TODOS_CLIENTES()

    End Sub

    Private Sub botaoGravar_Click(sender As Object, e As EventArgs)
        gravar_dados()
    End Sub
    ''' <summary>
    ''' Shows the edit panel and hides the top panel, or the reverse; both are always set together,
    ''' so exactly one is visible.
    ''' </summary>
    Private Sub MOSTRAR_ESCONDER_FORMULARIO(ByVal Mostrar50 As Boolean)
        painelTabelacadastro.Visible = Mostrar50
        painelTopo.Visible = Not Mostrar50
    End Sub
    ''' <summary>
    ''' Only name and NIF are cleared; the other inputs and the footer codes keep whatever they held
    ''' and are saved as they stand unless changed. Clearing ClienteLido makes gravar_dados use the
    ''' new-client starting values.
    ''' </summary>
    Private Sub PREPARAR_PARA_NOVO_REGISTO()
        MOSTRAR_ESCONDER_FORMULARIO(True)
        textoNome.Text = ""
        textoNIF.Text = ""
        rodapeCodigoCliente.Text = "Novo"
        ClienteLido = Nothing
    End Sub
    Private Sub botaoNovo_Click(sender As Object, e As EventArgs) Handles botaoNovo.Click
        PREPARAR_PARA_NOVO_REGISTO()
    End Sub
    ''' <summary>
    ''' Hides the panel without saving; ClienteLido stays as it was until the next edit or new
    ''' record.
    ''' </summary>
    Private Sub botaoCancelar_Click(sender As Object, e As EventArgs) Handles botaoCancelar.Click
        MOSTRAR_ESCONDER_FORMULARIO(False)
        tabelaDeClientes.ClearSelection()
    End Sub

    Private Sub botaoGravar_Click_1(sender As Object, e As EventArgs) Handles botaoGravar.Click
        gravar_dados()
    End Sub

    ''' <summary>
    ''' Maps the chosen category name back to its code, looking only at categories of the logged
    ''' company.
    ''' </summary>
    Private Sub comboCategoria_SelectedIndexChanged_1(sender As Object, e As EventArgs) Handles comboCategoria.SelectedIndexChanged
        Dim NomeTabela As String = "tb01categoriascliente"
        Dim NomeColuna1 As String = "NomecategoriaCliente"
        Dim NomeColuna2 As String = "CodigoCategoriaCliente"
        Dim Nome As String = comboCategoria.Text
        Dim CamposAdicionais1 As String = "CodigoEmpresaNasCategoriasDeClientes"
        Dim CamposAdicionais2 As String = CodigoEmpresaLogada

        Dim codigoDaOperacao As String = ClasseParaComboBoxNivel1.BUSCAR_CODIGO_POR_NOME(NomeTabela, NomeColuna1, Nome, NomeColuna2, CamposAdicionais1, CamposAdicionais2)
        rodapeCodigoCategoria.Text = codigoDaOperacao
    End Sub

    ''' <summary>
    ''' Writes the province code before reloading municipalities, since the municipality handler
    ''' reads that footer label to scope its lookup.
    ''' </summary>
    Private Sub comboProvincias_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comboProvincias.SelectedIndexChanged
        Dim NomeTabela As String = "tb00provincias"
        Dim NomeColuna1 As String = "NomeProvincia"
        Dim NomeColuna2 As String = "CodigoProvincia"
        Dim CamposAdicionais1 As String = "Vazio"
        Dim CamposAdicionais2 As String = "Vazio"
        Dim Nome As String = comboProvincias.Text
        Dim codigoDaOperacao As String = ClasseParaComboBoxNivel1.BUSCAR_CODIGO_POR_NOME(NomeTabela, NomeColuna1, Nome, NomeColuna2)
        rodapeCodigoProvincia.Text = codigoDaOperacao
        LISTAR_MUNICIPIOS(codigoDaOperacao)
    End Sub

    ''' <summary>
    ''' Maps the chosen municipality name, within the chosen province, back to its code for saving.
    ''' </summary>
    Private Sub comboMunicipio_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comboMunicipio.SelectedIndexChanged
        Dim NomeTabela As String = "tb00municipios"
        Dim NomeColuna1 As String = "NomeMunicipio"
        Dim NomeColuna2 As String = "CodigoMunicipio"
        Dim CamposAdicionais1 As String = "CodigoProvinciaNosMunicipios"
        ' Depends on the province handler having run first; with no province code the lookup has
        ' no province to search within.
        Dim CamposAdicionais2 As String = rodapeCodigoProvincia.Text
        Dim Nome As String = comboMunicipio.Text
        Dim codigoDaOperacao As String = ClasseParaComboBoxNivel1.BUSCAR_CODIGO_POR_NOME(NomeTabela, NomeColuna1, Nome, NomeColuna2, CamposAdicionais1, CamposAdicionais2)
        rodapeCodigoMunicipio.Text = codigoDaOperacao
    End Sub
    ''' <summary>
    ''' Uses the first selected row's column 1, the client code written by LISTAR_TODOS_CLIENTES;
    ''' with no row selected it returns without loading.
    ''' </summary>
    Private Sub editar()
        If tabelaDeClientes.SelectedRows.Count = 0 Then
            Exit Sub
        End If
        Dim Conteudo As String = tabelaDeClientes.SelectedRows(0).Cells(1).Value
        BUSCAR_EESCREVER_UM_CLIENTE(Conteudo)
    End Sub
    Private Sub botaoEditar_Click(sender As Object, e As EventArgs) Handles botaoEditar.Click
        editar()
    End Sub
    Private Sub tabelaDeClientes_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles tabelaDeClientes.CellDoubleClick
        editar()
    End Sub

    ''' <summary>
    ''' Deleting is not implemented; the button only shows a notice.
    ''' </summary>
    Private Sub botaoExcluir_Click(sender As Object, e As EventArgs) Handles botaoExcluir.Click
        MessageBox.Show("Função indisponível!")
    End Sub

    Private Sub botaoCancelarTudo_Click(sender As Object, e As EventArgs) Handles botaoCancelarTudo.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reloads the grid only; the combos keep their current items.
    ''' </summary>
    Private Sub RecarregarTabelaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RecarregarTabelaToolStripMenuItem.Click
        LISTAR_TODOS_CLIENTES()
    End Sub
End Class
