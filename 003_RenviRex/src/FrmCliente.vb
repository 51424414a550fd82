' Edits or creates one customer record through a form whose combos show names while footer labels
' hold the matching codes. On load the category and province lists are filled, then, unless the
' footer customer code reads "NOVO", the customer is fetched and written into the fields and the
' footer. Choosing a category, province or municipality turns the shown name back into its code in
' the footer, and choosing a province reloads the municipalities filtered by it, so a province
' must be chosen before its municipality. Saving builds a full customer from the fields and footer
' codes, sends it as JSON, and closes the form only when the reply reports success.
Imports VelnoRo
Imports Newtonsoft
Imports Newtonsoft.Json
Imports Torvalor.OnLine

Public Class FrmCliente

    ' The customer read for editing (Nothing for a new one); its purchase history is kept on save.
    Private ClienteLido As ClientecompletoBusca

    ''' <summary>
    ''' Fills the province combo with names only, passing "Vazio" in both filter pairs, unlike the
    ''' municipality and category lists, which pass a real filter; codes are not kept in the combo,
    ''' so comboProvincias_SelectedIndexChanged turns a chosen name back into its code.
    ''' </summary>
    Private Sub LISTAR_PROVINCIAS()

        Dim _nomeDaTabela As String
        _nomeDaTabela = "tb00provincias"

        Dim _coluna As String
        _coluna = "NomeProvincia"

        Dim _colunaDoCodigo As String
        _colunaDoCodigo = "CodigoProvincia"

        Dim _coluna1 As String
        _coluna1 = "Vazio"

        Dim _valor1 As String
        _valor1 = "Vazio"

        Dim _coluna2 As String
        _coluna2 = "Vazio"

        Dim _valor2 As String
        _valor2 = "Vazio"

        Dim _lista As New List(Of ClasseParaComboBoxNivel1)
        _lista = ClasseParaComboBoxNivel1.LISTAR_NORMAL(_nomeDaTabela, _coluna, _colunaDoCodigo, _coluna1, _valor1, _coluna2, _valor2)

        ' Clearing first means a repeated call replaces the list rather than adding to it.
        comboProvincias.Items.Clear()

        'Apresentação dos nomes na lista1
        Dim i As Integer = 0

        For Each item In _lista

            i = i + 1
            Dim codigo As String
            Dim nome As String

            codigo = item.Codigo
            nome = item.Nome

            comboProvincias.Items.Add(nome)
        Next

    End Sub


    ''' <summary>
    ''' Fills the municipality combo with the municipalities whose province column equals
    ''' IdProvincia50, the code the province handler has just resolved; only names are added, and
    ''' comboMunicipio_SelectedIndexChanged turns a chosen one back into its code.
    ''' </summary>
    Private Sub LISTAR_MUNICIPIOS(IdProvincia50 As String)

        Dim _nomeDaTabela As String
        _nomeDaTabela = "tb00municipios"

        Dim _coluna As String
        _coluna = "NomeMunicipio"

        Dim _colunaDoCodigo As String
        _colunaDoCodigo = "CodigoMunicipio"

        Dim _coluna1 As String
        _coluna1 = "Vazio"

        Dim _valor1 As String
        _valor1 = "Vazio"

        Dim _coluna2 As String
        _coluna2 = "CodigoProvinciaNosMunicipios"

        Dim _valor2 As String
        _valor2 = IdProvincia50

        Dim _lista As New List(Of ClasseParaComboBoxNivel1)
        ' The province filter goes into the first filter pair and "Vazio" into the second, the
        ' reverse of the order in which the variables are declared.
        _lista = ClasseParaComboBoxNivel1.LISTAR_NORMAL(_nomeDaTabela, _coluna, _colunaDoCodigo, _coluna2, _valor2, _coluna1, _valor1)

        ' The previous province's municipalities are dropped each time a province is chosen; the
        ' footer municipality code keeps its old value until a municipality is chosen.
        comboMunicipio.Items.Clear()

        'Apresentação dos nomes na lista1
        Dim i As Integer = 0

        For Each item In _lista

            i = i + 1
            Dim codigo As String
            Dim nome As String

            codigo = item.Codigo
            nome = item.Nome

            comboMunicipio.Items.Add(nome)
        Next
    End Sub

    ''' <summary>
    ''' Called once on load, before the customer is read, so the category and province combos
    ''' already hold their names when the customer's values are written into them. Municipalities
    ''' are not listed here, since they depend on a chosen province.
    ''' </summary>
    Private Sub LISTAR_TODOS_COMBO()
        LISTAR_CATEGORIA_CLIENTES()
        LISTAR_PROVINCIAS()
    End Sub

    ''' <summary>
    ''' Lists only the categories of the company that is logged in, taking its code from
    ''' ModuloBancoDedados; as with the other combos, only names are added.
    ''' </summary>
    Private Sub LISTAR_CATEGORIA_CLIENTES()

        Dim _nomeDaTabela As String
        _nomeDaTabela = "tb01categoriascliente"

        Dim _coluna As String
        _coluna = "NomecategoriaCliente"

        Dim _colunaDoCodigo As String
        _colunaDoCodigo = "CodigoCategoriaCliente"

        Dim _coluna1 As String
        _coluna1 = "Vazio"

        Dim _valor1 As String
        _valor1 = "Vazio"

        Dim _coluna2 As String
        _coluna2 = "CodigoEmpresaNasCategoriasDeClientes "

        Dim _valor2 As String

        _valor2 = ModuloBancoDedados.CodigoEmpresaLogada


        Dim _lista As New List(Of ClasseParaComboBoxNivel1)
        _lista = ClasseParaComboBoxNivel1.LISTAR_NORMAL(_nomeDaTabela, _coluna, _colunaDoCodigo, _coluna1, _valor1, _coluna2, _valor2)

        comboCategoria.Items.Clear()


        'Apresentação dos nomes na lista1
        Dim i As Integer = 0

        For Each item In _lista

            i = i + 1
            Dim codigo As String
            Dim nome As String

            codigo = item.Codigo
            nome = item.Nome

            comboCategoria.Items.Add(nome)

        Next
    End Sub

    ''' <summary>
    ''' Reads the customer whose code is in the footer and writes it into the form. Any casing of
    ''' "NOVO" counts as a new customer, which leaves ClienteLido as Nothing, so gravar_dados starts
    ''' the counters and dates afresh.
    ''' </summary>
    Private Sub BUSCAR_EESCREVER_UM_CLIENTE()
        If UCase(rodapeCodigoCliente.Text) <> "NOVO" Then
            Dim _codigoDoCliente As String = rodapeCodigoCliente.Text
            Dim _clienteDoSistema As New ClientecompletoBusca
            _clienteDoSistema = ClientecompletoBusca.BUSCAR_CLIENTE_POR_CODIGO(_codigoDoCliente)
            ' Keeping the read record is what lets a later save carry over the purchase counters,
            ' balances and dates that the form does not show.
            ClienteLido = _clienteDoSistema

            Dim codigo As String
            Dim nome As String

            codigo = _clienteDoSistema.CodigoCliente
            nome = _clienteDoSistema.NomeDoCliente

            'CONVERSÃO DE NOMEs PARA CÓDIGOs
            rodapeCodigoCliente.Text = _clienteDoSistema.CodigoCliente

            ' The codes are copied into the footer from the record itself, so a save made without
            ' touching the combos still sends the stored category, province and municipality
            ' codes.
            rodapeCodigoCategoria.Text = _clienteDoSistema.CodigoCategoriaClienteNosClientes
            rodapeCodigoProvincia.Text = _clienteDoSistema.CodigoProvinciaNosClientes
            rodapeCodigoMunicipio.Text = _clienteDoSistema.CodigoMunicipioNosClientes

            'DADOS NAS TABELAS 
            textoNome.Text = _clienteDoSistema.NomeDoCliente
            ' Names go into the combos as text, matching the names listed on load.
            comboCategoria.Text = _clienteDoSistema.NomeDaCategoria
            comboProvincias.Text = _clienteDoSistema.NomeDaProvincia
            comboMunicipio.Text = _clienteDoSistema.NomeDoMunicipio
            textoNIF.Text = _clienteDoSistema.ContribuinteCliente
            textoRua.Text = _clienteDoSistema.NomeDaRuaCliente
            textoNumeroPorta.Text = _clienteDoSistema.NumeroDaPortaCliente
            textoLimiteCredito.Text = _clienteDoSistema.LimiteDeCredito

            textotelefone1.Text = _clienteDoSistema.TelefoneCliente1
            textoTelefone2.Text = _clienteDoSistema.TelefoneCliente2
            textoEmail.Text = _clienteDoSistema.EmailCliente
            textoSite.Text = _clienteDoSistema.SiteCliente
            textoCodigoPostal.Text = _clienteDoSistema.CodigoPostalCliente
            textoFax.Text = _clienteDoSistema.NumeroDoFaxCliente

            comboCanalNotificacao.Text = _clienteDoSistema.CanalDeNotificacaoCliente
            textoComentario.Text = _clienteDoSistema.ComentarioCliente
            textoCodigoDeContas.Text = _clienteDoSistema.CodigoDeContasCliente
        End If
    End Sub

    ''' <summary>
    ''' Builds a complete customer from the fields, the footer codes and the logged-in company and
    ''' user, sends it through Cliente as JSON, and reads back the reply. The same call serves new
    ''' and edited customers, which are told apart only by the code in the footer and by
    ''' ClienteLido.
    ''' </summary>
    Private Sub gravar_dados()

        'CONSOLIDAÇÃO DOS VALORES PARA O CLIENTE

        Dim _codigoEmpresaNosClientes As String = ModuloBancoDedados.CodigoEmpresaLogada
        ' The category, province and municipality codes come from the footer labels filled by the
        ' combo handlers or by the read; the combo texts are used only for the address and city
        ' name.
        Dim _codigoCategoriaClienteNosClientes As String = rodapeCodigoCategoria.Text
        Dim codigoMunicipioNosClientes As String = rodapeCodigoMunicipio.Text
        Dim codigoProvinciaNosClientes As String = rodapeCodigoProvincia.Text
        ' Every customer is saved with the country code "AO".
        Dim codigoPaisNosClientes As String = "AO"

        Dim NomeDeUsuarioNosClientes As String = ModuloBancoDedados.UsernameLogado
        Dim nomeDoCliente As String = textoNome.Text
        ' Visual Basic's implicit conversion turns Now() into a string, so its format follows the
        ' current culture settings.
        Dim dataAtual As String = Now()
        ' A non-numeric entry gives a limit of 0 instead of an error: "1500" gives 1500, while ""
        ' or "abc" give 0.
        Dim limiteDeCredito As Double = If(IsNumeric(textoLimiteCredito.Text), CDbl(textoLimiteCredito.Text), 0)
        Dim nomeDaRua As String = textoRua.Text
        Dim numeroPorta As String = textoNumeroPorta.Text
        Dim nomeDoMunicipio As String = comboMunicipio.Text
        Dim nomeDaProvincia As String = comboProvincias.Text

        ' Joins municipality, street and door number with commas; for example "Viana", "Rua A" and
        ' "12" give "Viana, Rua A, 12". The same text is also sent as the billing address.
        Dim enderecoCliente As String = nomeDoMunicipio + ", " + nomeDaRua + ", " + numeroPorta

        Dim contaCorrentDoCliente As String = textoCodigoDeContas.Text


        ' FUNÇÃO DE CADASTRO
        Dim clienteDoSistema As New Clientecompleto
        clienteDoSistema.CodigoEmpresaNosClientes = _codigoEmpresaNosClientes
        clienteDoSistema.CodigoCategoriaClienteNosClientes = _codigoCategoriaClienteNosClientes
        clienteDoSistema.CodigoProvinciaNosClientes = codigoProvinciaNosClientes
        clienteDoSistema.CodigoMunicipioNosClientes = codigoMunicipioNosClientes
        clienteDoSistema.CodigoPaisNosClientes = codigoPaisNosClientes

        clienteDoSistema.NomeDeUsuarioNosClientes = NomeDeUsuarioNosClientes

        ' For a new customer this sends the footer text as it stands, the "NOVO" marker.
        clienteDoSistema.CodigoCliente = rodapeCodigoCliente.Text
        clienteDoSistema.NomeDoCliente = nomeDoCliente
        clienteDoSistema.EnderecoCliente = enderecoCliente
        clienteDoSistema.TelefoneCliente1 = textotelefone1.Text
        clienteDoSistema.TelefoneCliente2 = textoTelefone2.Text
        clienteDoSistema.EmailCliente = textoEmail.Text
        clienteDoSistema.SiteCliente = textoSite.Text
        clienteDoSistema.ContribuinteCliente = textoNIF.Text
        clienteDoSistema.ComentarioCliente = textoComentario.Text
        ' Fields the form has no input for are sent with the placeholder "Vazio", and the deleted
        ' flag is sent as the string "False".
        clienteDoSistema.CaminhoFotoCliente = "Vazio"
        clienteDoSistema.ClienteExcluido = "False"
        clienteDoSistema.CodigoDeContasCliente = contaCorrentDoCliente
        clienteDoSistema.NomeCidadeCliente = nomeDoMunicipio
        clienteDoSistema.CodigoPostalCliente = textoCodigoPostal.Text
        clienteDoSistema.NumeroDoFaxCliente = textoFax.Text
        clienteDoSistema.IdAutoFacturacaoCliente = "Vazio"
        clienteDoSistema.EnderecoDeExpedicaoCliente = "Vazio"
        clienteDoSistema.EnderecoDeFacturacao = enderecoCliente
        clienteDoSistema.NomeDaRuaCliente = nomeDaRua
        clienteDoSistema.NumeroDaPortaCliente = numeroPorta
        ' The customer name also fills the contact name and company name fields.
        clienteDoSistema.NomeDeContactoNaEmpresaCliente = textoNome.Text
        clienteDoSistema.LimiteDeCredito = limiteDeCredito
        clienteDoSistema.CompanyNameCliente = textoNome.Text
        clienteDoSistema.EnderecoPadraoXML = "Vazio"
        ' A new customer starts with these counters and balances at "0"; an edited one keeps its
        ' own, and its registration date. Every save sends the status as "Activo".
        clienteDoSistema.NumeroComprasDeProdutos = If(ClienteLido Is Nothing, "0", ClienteLido.NumeroComprasDeProdutos)
        clienteDoSistema.NumeroComprasDeServicos = If(ClienteLido Is Nothing, "0", ClienteLido.NumeroComprasDeServicos)
        clienteDoSistema.VolumeDeComprasDeProdutos = If(ClienteLido Is Nothing, "0", ClienteLido.VolumeDeComprasDeProdutos)
        clienteDoSistema.VolumeDeComprasDeServicos = If(ClienteLido Is Nothing, "0", ClienteLido.VolumeDeComprasDeServicos)
        clienteDoSistema.DataDaPrimeiraCompraCliente = If(ClienteLido Is Nothing, dataAtual, ClienteLido.DataDaPrimeiraCompraCliente)
        clienteDoSistema.DataDaUltimaCompraCliente = If(ClienteLido Is Nothing, "0", ClienteLido.DataDaUltimaCompraCliente)
        clienteDoSistema.SaldoContacorrenteCliente = If(ClienteLido Is Nothing, "0", ClienteLido.SaldoContacorrenteCliente)
        clienteDoSistema.CanalDeNotificacaoCliente = comboCanalNotificacao.Text
        clienteDoSistema.DataRegistoCliente = If(ClienteLido Is Nothing, dataAtual, ClienteLido.DataRegistoCliente)
        clienteDoSistema.EstadoDeActivoDocliente = "Activo"

        Dim _clienteEmJson As Object
        ' The object goes out as JSON and the reply comes back as JSON, which is converted into
        ' ClienteCadastroResposta before its state is checked.
        _clienteEmJson = Cliente.ConverterParaJson(clienteDoSistema)
        Dim _respostaEmJson As Object

        _respostaEmJson = Cliente.CADASTRAR_CLIENTE(_clienteEmJson)

        ' CONVERSÃO DOS DADOS PARA OBJECTO
        Dim _resposta As New ClienteCadastroResposta
        _resposta = Cliente.CONVERTER_JSON_DE_RESPOSTA_PARA_OBJECTO(_respostaEmJson)

        Dim _estado As String = _resposta.EstadoDaOperacao
        Dim _msg As String = _resposta.MensagemResultante


        ' VERIFICAR  SE FOI GRAVADO COM SUCESSO

        If _estado = "Sucesso" Then

            ' Only the exact state "Sucesso" counts as saved and closes the form; any other state
            ' keeps the form open with the entered data, so the user can try again.
            MessageBox.Show("DADOS GRAVADOS COM SUCESSO", "Jalnevan/Notificação", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()

        Else

            MessageBox.Show("FALHA AO GRAVAR OS DADOS", "Jalnevan/Notificação", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End If

        Exit Sub

    End Sub

    Private Sub FrmCliente_Load(sender As Object, e As EventArgs) Handles Me.Load
        LISTAR_TODOS_COMBO()
        BUSCAR_EESCREVER_UM_CLIENTE()
    End Sub

    Private Sub botaoCancelar_Click(sender As Object, e As EventArgs) Handles botaoCancelar.Click
        Me.Close()
    End Sub

    Private Sub botaoGravar_Click(sender As Object, e As EventArgs) Handles botaoGravar.Click
        gravar_dados()
    End Sub

    ''' <summary>
    ''' Turns the chosen category name into its code, passing the logged-in company as the filter
    ''' just as LISTAR_CATEGORIA_CLIENTES does, and stores the code in the footer for the save.
    ''' </summary>
    Private Sub comboCategoria_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comboCategoria.SelectedIndexChanged


        Dim _nomeDaTabela As String
        _nomeDaTabela = "tb01categoriascliente"

        Dim _coluna As String
        _coluna = "NomecategoriaCliente"

        Dim _colunaDoCodigo As String
        _colunaDoCodigo = "CodigoCategoriaCliente"
        Dim _valorDoNome As String = comboCategoria.Text

        Dim _coluna2 As String
        _coluna2 = "CodigoEmpresaNasCategoriasDeClientes"
        Dim _valor2 As String
        _valor2 = ModuloBancoDedados.CodigoEmpresaLogada

        'CONVERSÃO DA CATEGORIA (DA EMPRESA LOGADA)
        Dim valorDoCodigo As String
        valorDoCodigo = ClasseParaComboBoxNivel1.BUSCAR_CODIGO_POR_NOME(_nomeDaTabela, _coluna, _valorDoNome, _colunaDoCodigo, _coluna2, _valor2)

        rodapeCodigoCategoria.Text = valorDoCodigo

    End Sub

    ''' <summary>
    ''' Turns the chosen province name into its code with no filter, stores it in the footer, and
    ''' reloads the municipalities for that code, so the municipality list always follows the last
    ''' province chosen.
    ''' </summary>
    Private Sub comboProvincias_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comboProvincias.SelectedIndexChanged

        Dim _nomeDaTabela As String
        _nomeDaTabela = "tb00provincias"

        Dim _coluna As String
        _coluna = "NomeProvincia"

        Dim _colunaDoCodigo As String
        _colunaDoCodigo = "CodigoProvincia"

        Dim _coluna1 As String
        _coluna1 = "Vazio"

        Dim _valor1 As String
        _valor1 = "Vazio"


        Dim _valorDoNome As String = comboProvincias.Text

        'CONVERSÃO DA PROVINCIA
        Dim valorDoCodigo As String
        valorDoCodigo = ClasseParaComboBoxNivel1.BUSCAR_CODIGO_POR_NOME(_nomeDaTabela, _coluna, _valorDoNome, _colunaDoCodigo)
        rodapeCodigoProvincia.Text = valorDoCodigo
        LISTAR_MUNICIPIOS(valorDoCodigo)

    End Sub

    ''' <summary>
    ''' Stores the code of the chosen municipality, of the chosen province, in the footer, and the
    ''' save sends it from there.
    ''' </summary>
    Private Sub comboMunicipio_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comboMunicipio.SelectedIndexChanged

        Dim _nomeDaTabela As String
        _nomeDaTabela = "tb00municipios"

        Dim _coluna As String
        _coluna = "NomeMunicipio"

        Dim _colunaDoCodigo As String
        _colunaDoCodigo = "CodigoMunicipio"

        Dim _coluna1 As String
        _coluna1 = "CodigoProvinciaNosMunicipios"

        Dim _valor1 As String
        ' The lookup is limited to the province code in the footer, so it depends on
        ' comboProvincias_SelectedIndexChanged having already run for the current province.
        _valor1 = rodapeCodigoProvincia.Text


        Dim _valorDoNomeMunicipio As String = comboMunicipio.Text

        'CONVERSÃO DO MUNICIPIO
        Dim valorDoCodigo As String = ClasseParaComboBoxNivel1.BUSCAR_CODIGO_POR_NOME(_nomeDaTabela, _coluna, _valorDoNomeMunicipio, _colunaDoCodigo, _coluna1, _valor1)

        rodapeCodigoMunicipio.Text = valorDoCodigo

    End Sub
End Class
