Imports RenviRex

''' <summary>
''' Issue 4's screens through RenviRex's own forms against the VelnoApi stand-in: the register
''' opened on first login and closed from the menu, cancelling a sale, the clients panel, the
''' licences panel and detail, and the developer screens from their start.
''' </summary>
<Collection("VelnoApi")>
Public Class EcrasTests

    ''' <summary>
    ''' Closes the register for this user before the login, so the opening prompt is expected
    ''' whatever state earlier tests of the shared collection left behind. It then follows one login
    ''' through opening the register, then closing it from the menu.
    ''' </summary>
    <Fact>
    Public Sub O_primeiro_login_pede_para_abrir_o_caixa_e_o_fecho_volta_a_permitir_abrir()
        ENTRAR("vendedor")
        Navegacao.FECHAR_CAIXA("AG", "vendedor")
        ' Each handler runs on a form's own message loop, so it only records values into these
        ' locals. The asserts run after NA_TELA has joined its thread.
        Dim pediu As Boolean = False
        Dim aberto As String = "", fechado As String = ""
        Dim botoesAberto As String = "", botoesFechado As String = ""
        NA_TELA(Sub()
                    Dim login As New FrmAutenticacao
                    ' The login is shown before COM_DIALOGOS starts. This puts it in the set of
                    ' already-open forms, so only windows opened by the click reach the handler.
                    login.Show()
                    login.textoUsername.Text = "vendedor"
                    login.textoSenha.Text = "vendas2026"
                    COM_DIALOGOS(Sub() CLICAR(login, "Button2_Click"),
                                 Sub(j)
                                     ' Seeing FrmCaixaAbertura is itself the thing under test.
                                     ' pediu records that it appeared before it is answered.
                                     If TypeOf j Is FrmCaixaAbertura Then
                                         pediu = True
                                         CLICAR(j, "botaoAbrir_Click")
                                     ElseIf TypeOf j Is FrmCaixaFecho Then
                                         ' Answers the FrmCaixaFecho window that the menu's close
                                         ' button opens. The timer hands it here because it opens
                                         ' on top of the menu.
                                         CLICAR(j, "botaoFechar_Click")
                                     Else
                                         ' Any other window is taken to be the menu. A window of
                                         ' another type fails the cast, and COM_DIALOGOS rethrows
                                         ' that error after the click.
                                         Dim menu = DirectCast(j, FrmMenuVendaSoSftware)
                                         aberto = menu.legendaInformacaoDecaixaIndividual.Text
                                         ' Boolean & String gives text such as "False/True". This
                                         ' means the open button is disabled and the close button
                                         ' enabled while the register is active.
                                         botoesAberto = menu.botaoAbrirCaixaIndividual.Enabled & "/" & menu.botaoFecharCaixaIndividual.Enabled
                                         ' The close window this click opens is answered by the
                                         ' branch above. The label and buttons are read again only
                                         ' after this call returns.
                                         CLICAR(menu, "botaoFecharCaixaIndividual_Click")
                                         fechado = menu.legendaInformacaoDecaixaIndividual.Text
                                         botoesFechado = menu.botaoAbrirCaixaIndividual.Enabled & "/" & menu.botaoFecharCaixaIndividual.Enabled
                                         menu.Close()
                                     End If
                                 End Sub)
                End Sub)
        Assert.True(pediu)
        Assert.Equal("Activo (127.0.0.1:5187)", aberto)
        ' Once the register is closed, the pair flips to "True/False" below.
        Assert.Equal("False/True", botoesAberto)
        Assert.Equal("Fechado", fechado)
        Assert.Equal("True/False", botoesFechado)
    End Sub

    ''' <summary>
    ''' Sells one item, then cancels the sale from the sales list and checks the status column
    ''' before and after.
    ''' </summary>
    <Fact>
    Public Sub Uma_venda_anulada_lista_como_Anulado()
        COM_CAIXA_ABERTO("admin")
        Dim vendida = VENDER("FT", "CL000001", UM("AG0000289"))
        Dim naAnulacao As String = ""
        NA_TELA(Sub()
                    Dim lista = LISTA_DE_VENDAS()
                    ' Column 1 holds the sale code and column 6 the status. SELECCIONAR uses
                    ' First, so it throws if the new sale is not listed.
                    SELECCIONAR(lista.tabelaVendas, 1, vendida.CodigoVenda)
                    Assert.Equal("Normal", lista.tabelaVendas.SelectedRows(0).Cells(6).Value)
                    COM_DIALOGOS(Sub() CLICAR(lista, "notaoAnular_Click"),
                                 Sub(j)
                                     ' The cancel window's footer must show the code of the
                                     ' selected sale; this is compared after the screen closes.
                                     naAnulacao = DirectCast(j, FrmAnulacaoVenda).rodapeCodigoVenda.Text
                                     CLICAR(j, "botaoAnular_Click")
                                 End Sub)
                    ' The row is looked up again by code after cancelling, instead of relying on
                    ' the earlier selection.
                    SELECCIONAR(lista.tabelaVendas, 1, vendida.CodigoVenda)
                    Assert.Equal("Anulado", lista.tabelaVendas.SelectedRows(0).Cells(6).Value)
                End Sub)
        Assert.Equal(vendida.CodigoVenda, naAnulacao)
    End Sub

    ''' <summary>
    ''' Creates a client from the panel, edits it, and edits an existing client. It checks that each
    ''' save reports success and that the stored record keeps its data.
    ''' </summary>
    <Fact>
    Public Sub O_painel_de_clientes_cria_e_edita_pelo_FrmCliente()
        ENTRAR("admin")
        ' The ticks make the name unique per run, so the Contains and DoesNotContain checks cannot
        ' match a row left by an earlier run.
        Dim nome As String = "Cliente do Painel " & Now.Ticks
        Dim codigoNoNovo As String = "", nomeNaEdicao As String = "", provinciaNaEdicao As String = "", codigosNaEdicao As String = ""
        Dim mensagens As New List(Of String)
        NA_TELA(Sub()
                    Dim painel As New FzMenuClientes With {.Dock = DockStyle.Fill}
                    Dim janela As New Form
                    janela.Controls.Add(painel)
                    janela.Show()
                    ' The save message box that each FrmCliente raises is closed by COM_DIALOGOS.
                    ' Its text is collected here, three texts in all for the three saves.
                    mensagens.AddRange(COM_DIALOGOS(Sub() CLICAR(painel, "botaoNovo_Click"),
                                 Sub(j)
                                     Dim ficha = DirectCast(j, FrmCliente)
                                     ' Before saving, a new client's footer reads "NOVO" rather
                                     ' than a code.
                                     codigoNoNovo = ficha.rodapeCodigoCliente.Text
                                     ficha.textoNome.Text = nome
                                     ficha.comboCategoria.SelectedItem = "Empresa"
                                     ficha.comboProvincias.SelectedItem = "Benguela"
                                     ficha.comboMunicipio.SelectedItem = "Viana"
                                     CLICAR(ficha, "botaoGravar_Click")
                                 End Sub))
                    ' Column 2 of the clients grid holds the name.
                    Assert.Contains(nome, LINHAS(painel.tabelaDeClientes, 2))
                    SELECCIONAR(painel.tabelaDeClientes, 2, nome)
                    mensagens.AddRange(COM_DIALOGOS(Sub() CLICAR(painel, "botaoEditar_Click"),
                                 Sub(j)
                                     Dim ficha = DirectCast(j, FrmCliente)
                                     nomeNaEdicao = ficha.textoNome.Text
                                     ' Reopening the record must restore the province and
                                     ' municipality chosen above, along with their codes checked
                                     ' after the screen closes.
                                     provinciaNaEdicao = ficha.comboProvincias.Text & "/" & ficha.comboMunicipio.Text
                                     codigosNaEdicao = ficha.rodapeCodigoCategoria.Text & "/" & ficha.rodapeCodigoMunicipio.Text
                                     ficha.textoNome.Text = nome & " (editado)"
                                     CLICAR(ficha, "botaoGravar_Click")
                                 End Sub))
                    Assert.Contains(nome & " (editado)", LINHAS(painel.tabelaDeClientes, 2))
                    ' List.Contains compares whole cell texts. So the edited name "X (editado)"
                    ' does not count as the plain name X, which must be gone.
                    Assert.DoesNotContain(nome, LINHAS(painel.tabelaDeClientes, 2))
                    ' A client with purchases keeps them, and its registration date, when edited.
                    SELECCIONAR(painel.tabelaDeClientes, 2, "Colégio Boa Esperança")
                    ' Only the second phone is changed on this existing client. The asserts on
                    ' CL000002 below check that purchase counts, volume, dates, balance and
                    ' registration date survive the save.
                    mensagens.AddRange(COM_DIALOGOS(Sub() CLICAR(painel, "botaoEditar_Click"),
                                 Sub(j)
                                     DirectCast(j, FrmCliente).textoTelefone2.Text = "933000022"
                                     CLICAR(j, "botaoGravar_Click")
                                 End Sub))
                End Sub)
        Assert.Equal("NOVO", codigoNoNovo)
        Assert.Equal(nome, nomeNaEdicao)
        Assert.Equal("Benguela/Viana", provinciaNaEdicao)
        Assert.Equal("CT01/BGL03", codigosNaEdicao)
        Assert.Equal({"DADOS GRAVADOS COM SUCESSO", "DADOS GRAVADOS COM SUCESSO", "DADOS GRAVADOS COM SUCESSO"}, mensagens)
        Dim colegio = ClientecompletoBusca.BUSCAR_CLIENTE_POR_CODIGO("CL000002")
        Assert.Equal({"933000022", "2", "398300", "2025-03-14", "2025-09-08", "267200", "2025-03-01"},
                     {colegio.TelefoneCliente2, colegio.NumeroComprasDeProdutos, colegio.VolumeDeComprasDeProdutos, colegio.DataDaPrimeiraCompraCliente,
                      colegio.DataDaUltimaCompraCliente, colegio.SaldoContacorrenteCliente, colegio.DataRegistoCliente})
        ' The edited name must also reach ModuloBancoDedados' client list, not only the grid.
        Assert.Contains(nome & " (editado)", ModuloBancoDedados.Lista_de_Clientes.Select(Function(c) c.NomeCliente))
    End Sub

    ''' <summary>
    ''' Sells a product that carries a licence and checks the licences grid and the detail window
    ''' against the sale.
    ''' </summary>
    <Fact>
    Public Sub A_venda_de_um_produto_com_licenca_aparece_nas_licencas_e_no_detalhe()
        COM_CAIXA_ABERTO("admin")
        Dim vendida = VENDER("FT", "CL000003", UM("AG0000287", "1", 1))
        Dim serial As String = "", detalhe As String = ""
        NA_TELA(Sub()
                    Dim painel As New FzMenuLicencas With {.Dock = DockStyle.Fill}
                    Dim janela As New Form
                    janela.Controls.Add(painel)
                    janela.Show()
                    ' Column 1 holds the sale code and column 6 the serial.
                    SELECCIONAR(painel.tabelaLicencas, 1, vendida.CodigoVenda)
                    serial = painel.tabelaLicencas.SelectedRows(0).Cells(6).Value
                    COM_DIALOGOS(Sub() CLICAR(painel, "botaoDetalhe_Click"),
                                 Sub(j)
                                     detalhe = DirectCast(j, FrmDetalheDaLicenca).legendaDetalhe.Text
                                     ' COM_DIALOGOS leaves closing to the handler once one is
                                     ' given, so the detail window is closed here.
                                     j.Close()
                                 End Sub)
                End Sub)
        ' Four word characters, a dash, four more, a dash, then at least one; for example
        ' "AB12-CD34-E" matches.
        Assert.Matches("^\w{4}-\w{4}-\w+$", serial)
        Assert.Contains("SERIAL: " & serial, detalhe)
        ' The detail names the document by CodigoVendaAGT, not by the internal CodigoVenda.
        Assert.Contains("DOCUMENTO: " & vendida.CodigoVendaAGT, detalhe)
        Assert.Contains("CLIENTE: Comercial Kimbo, Lda", detalhe)
        Assert.Contains("MÓDULO: GC", detalhe)
    End Sub

    ''' <summary>
    ''' Opens both development screens, records the message box each raises while it starts, and
    ''' checks which panel each button puts in the central area.
    ''' </summary>
    <Fact>
    Public Sub Os_ecras_de_desenvolvimento_arrancam_e_os_botoes_fazem_o_que_dizem()
        Dim mensagensVendas As List(Of String) = Nothing, mensagensTerceiros As List(Of String) = Nothing
        Dim dados As String = ""
        Dim paineis As String = ""
        NA_TELA(Sub()
                    Dim vendas As New AAM00000_MENU_VENDAS_VENDA_VENDAS
                    ' Show runs inside COM_DIALOGOS because the screen raises a message box while
                    ' starting. With no handler given, any other window it opens is simply closed.
                    mensagensVendas = COM_DIALOGOS(Sub() vendas.Show())
                    CLICAR(vendas, "Button5_Click")
                    dados = vendas.legendaDadosDeLogin.Text
                    ' panelSala.Controls(0) is the panel currently shown; the three names build
                    ' the "A/B/C" text asserted at the end.
                    paineis = vendas.panelSala.Controls(0).GetType().Name
                    CLICAR(vendas, "Button11_Click")
                    paineis &= "/" & vendas.panelSala.Controls(0).GetType().Name
                    ' The first screen is closed before the second opens. The second is left to
                    ' NA_TELA, which closes every open form when its action ends.
                    vendas.Close()

                    Dim terceiros As New AAM00000_TERCEIROS_TERCEIROS_TERCEIROS
                    mensagensTerceiros = COM_DIALOGOS(Sub() terceiros.Show())
                    paineis &= "/" & terceiros.panelSalaCentral.Controls(0).GetType().Name
                End Sub)
        Assert.Equal({"Este usuário não existe!"}, mensagensVendas)
        Assert.Equal({"Este usuário não existe!"}, mensagensTerceiros)
        Assert.Contains("USERNAME: admin", dados)
        Assert.Contains("NOME EMPRESA: Empresa Demonstração, Lda", dados)
        Assert.Equal("FzMinhaVendasDeAplicativo/FzMenuLicencas/FzMenuClientes", paineis)
    End Sub

End Class
