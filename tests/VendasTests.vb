Imports RenviRex
Imports VelnoRo

''' <summary>
''' Issue 3's jobs through RenviRex's own forms and client code against the VelnoApi stand-in: log
''' in, the sales menu, the sales list and its filter, new FT and FR, the clients dialog.
''' </summary>
<Collection("VelnoApi")>
Public Class VendasTests

    <Fact>
    Public Sub Entrar_com_utilizador_e_senha_certos_abre_o_menu_de_vendas()
        Dim menu As FrmMenuVendaSoSftware = Nothing
        NA_TELA(Sub()
                    Dim login As New FrmAutenticacao
                    login.Show()
                    login.textoUsername.Text = "vendedor"
                    login.textoSenha.Text = "vendas2026"
                    ' The second lambda is handed each window the login click opens. It keeps the
                    ' sales menu if that is the one, and closes every window it gets.
                    COM_DIALOGOS(Sub() CLICAR(login, "Button2_Click"),
                                 Sub(janela)
                                     If TypeOf janela Is FrmMenuVendaSoSftware Then menu = janela
                                     janela.Close()
                                 End Sub)
                End Sub)
        Assert.NotNull(menu)
        ' Login fills Navegacao's shared session fields with the user name and the full name.
        Assert.Equal("vendedor", Navegacao.Username)
        Assert.Equal("Maria Vendedora", Navegacao.NomeDoUtilizador)
    End Sub

    <Fact>
    Public Sub Utilizador_desconhecido_ou_senha_errada_mostram_a_mensagem_e_nao_entram()
        ' One pair has an unknown user, the other a known user with a wrong password.
        For Each par In {({"ninguem", "vendas2026"}), ({"vendedor", "errada"})}
            Dim mensagens As List(Of String) = Nothing
            Dim abriu As Boolean = False
            NA_TELA(Sub()
                        Dim login As New FrmAutenticacao
                        login.Show()
                        login.textoUsername.Text = par(0)
                        login.textoSenha.Text = par(1)
                        mensagens = COM_DIALOGOS(Sub() CLICAR(login, "Button2_Click"),
                                                 Sub(janela)
                                                     abriu = True
                                                     janela.Close()
                                                 End Sub)
                    End Sub)
            ' Both cases show the same single message, so its wording does not tell an unknown
            ' user from a wrong password.
            Assert.Equal({"Este usuário não existe!"}, mensagens)
            Assert.False(abriu)
        Next
    End Sub

    <Fact>
    Public Sub O_menu_mostra_a_sessao_e_a_lista_de_vendas()
        COM_CAIXA_ABERTO("admin")
        ' The sale is made before the menu is shown, so the list the menu loads already holds it.
        Dim vendida = VENDER("FT", "CL000002", UM("AG0000289"))
        NA_TELA(Sub()
                    Dim menu As New FrmMenuVendaSoSftware
                    menu.Show()
                    Assert.Equal("admin", menu.legendaUsername.Text)
                    Assert.Equal("Administrador do Sistema", menu.legendaNomeCompleto.Text)
                    Assert.Equal("EMP01", menu.legendaCodigoEmpresa.Text)
                    Assert.Equal("AG", menu.legendaCodigoLoja.Text)
                    Assert.Equal("Activo (127.0.0.1:5187)", menu.legendaInformacaoDecaixaIndividual.Text)
                    Dim lista = menu.panelSalaCentral.Controls.OfType(Of FzMinhaVendasDeAplicativo).Single()
                    ' Column 2 of the sales grid holds the sale code, and Single above fails
                    ' unless exactly one sales list sits in the central panel.
                    Assert.Contains(vendida.CodigoVendaAGT, LINHAS(lista.tabelaVendas, 2))
                    ' Another view takes the list's place, and the list is disposed.
                    CLICAR(menu, "botaoLicencas_Click")
                    Assert.True(lista.IsDisposed)
                End Sub)
    End Sub

    <Fact>
    Public Sub A_lista_de_vendas_filtra_por_datas_e_nome_ou_NIF_limpa_e_recarrega()
        COM_CAIXA_ABERTO("admin")
        ' The two sales go to different clients, so each filter below can keep one sale and drop
        ' the other.
        Dim escola = VENDER("FT", "CL000002", UM("AG0000289")).CodigoVendaAGT
        Dim kimbo = VENDER("FT", "CL000003", UM("AG0000289")).CodigoVendaAGT
        NA_TELA(Sub()
                    Dim lista = LISTA_DE_VENDAS()
                    Assert.Contains(escola, LINHAS(lista.tabelaVendas, 2))
                    Assert.Contains(kimbo, LINHAS(lista.tabelaVendas, 2))

                    ' The upper-case text matches a client whose name holds it in mixed case
                    ' inside a longer name. Column 5 holds the client name, and every remaining
                    ' row must carry it.
                    lista.textoNomeOuNif.Text = "KIMBO"
                    CLICAR(lista, "botaoPesquisar_Click")
                    Assert.Contains(kimbo, LINHAS(lista.tabelaVendas, 2))
                    Assert.All(LINHAS(lista.tabelaVendas, 5), Sub(nome) Assert.Equal("Comercial Kimbo, Lda", nome))

                    ' The same box also takes a NIF, which keeps the first client's sale and drops
                    ' the other.
                    lista.textoNomeOuNif.Text = "5400000021"
                    CLICAR(lista, "botaoPesquisar_Click")
                    Assert.Contains(escola, LINHAS(lista.tabelaVendas, 2))
                    Assert.DoesNotContain(kimbo, LINHAS(lista.tabelaVendas, 2))

                    ' The NIF is still in the box, so this search combines it with a window from
                    ' two days ago to yesterday. The sales made in this test fall outside that
                    ' window, so no row remains.
                    lista.textodata1.Value = Today.AddDays(-2)
                    lista.textoData2.Value = Today.AddDays(-1)
                    CLICAR(lista, "botaoPesquisar_Click")
                    Assert.Empty(LINHAS(lista.tabelaVendas, 2))

                    ' Both sales come back after clearing, so clearing resets the dates as well as
                    ' the name/NIF box.
                    CLICAR(lista, "botaoLimparFiltro_Click")
                    Assert.Contains(escola, LINHAS(lista.tabelaVendas, 2))
                    Assert.Contains(kimbo, LINHAS(lista.tabelaVendas, 2))

                    ' This sale is made while the list is already open. The reload must pick it
                    ' up, and the distinct-count check then makes sure reloading replaces rows
                    ' instead of appending duplicates.
                    Dim outra = VENDER("FT", "CL000001", UM("AG0000289")).CodigoVendaAGT
                    CLICAR(lista, "RecarregarTabelaToolStripMenuItem_Click")
                    Assert.Contains(outra, LINHAS(lista.tabelaVendas, 2))
                    Assert.Equal(LINHAS(lista.tabelaVendas, 2).Count, LINHAS(lista.tabelaVendas, 2).Distinct().Count)
                End Sub)
    End Sub

    ''' <summary>
    ''' The sales screen as a user fills it: client, product, payment method and amount handed over.
    ''' </summary>
    Private Shared Sub PREENCHER(ByVal Tela As Form, ByVal Cliente50 As String, ByVal Produto50 As String, ByVal Forma50 As String, ByVal Entregue50 As String)
        ' The cast throws InvalidCastException for any window other than the sales screen, so
        ' callers must pass only that form.
        Dim venda = DirectCast(Tela, FrmTeleVendasSoftware)
        venda.comboCliente.SelectedItem = Cliente50
        venda.comboProduto.SelectedItem = Produto50
        venda.comboFormaPagamento.SelectedItem = Forma50
        venda.textoValorEntregue.Text = Entregue50
    End Sub

    <Fact>
    Public Sub Nova_FT_e_nova_FR_ficam_registadas_e_uma_FR_mal_paga_nao()
        COM_CAIXA_ABERTO("admin")
        ' Each printed invoice is kept as type|AGT code|second code, read from the invoice footer.
        ' The checks below split on "|" to take the code at index 1 or 2.
        Dim impressas As New List(Of String)
        Dim valor As String = ""
        Dim codigos As List(Of String) = Nothing, tipos As List(Of String) = Nothing
        Dim mensagens As List(Of String) = Nothing
        Dim antes As Integer, depois As Integer
        NA_TELA(Sub()
                    Dim lista = LISTA_DE_VENDAS()
                    antes = lista.tabelaVendas.Rows.Count
                    ' One handler serves both the FT and the last FR. Invoice prints are recorded
                    ' and closed. A sales screen is told apart by whether any invoice has been
                    ' printed yet, so the first is treated as the FT and any later one as the FR.
                    Dim tratar = Sub(j As Form)
                                     If TypeOf j Is FrmFacturaA4 Then
                                         Dim factura = DirectCast(j, FrmFacturaA4)
                                         impressas.Add(factura.rodapeCodigoTipoDocumento.Text & "|" & factura.rodapeCodigoVendaAGT.Text & "|" & factura.rodapeCodigoVendaJalnevan.Text)
                                         j.Close()
                                     ElseIf impressas.Count = 0 Then
                                         ' An FT is recorded before any payment method or amount is chosen.
                                         Dim ft = DirectCast(j, FrmTeleVendasSoftware)
                                         ft.comboCliente.SelectedItem = "Comercial Kimbo, Lda"
                                         ft.comboProduto.SelectedItem = "Licença Gestão Escolar (1 ano)"
                                         ' The sale value is read once client and product are
                                         ' chosen, and it is asserted as "131100" after the UI
                                         ' block.
                                         valor = ft.legendaValordaVenda.Text
                                         Assert.Equal("Vazio", ft.rodapeValorCaixa.Text)
                                         CLICAR(j, "botaoGravar_Click")
                                     Else
                                         ' The amount is formatted with the current culture, so
                                         ' the screen parses it with the same decimal separator.
                                         PREENCHER(j, "Consumidor Final", "Instalação e formação", "Multicaixa", (28500.5).ToString())
                                         CLICAR(j, "botaoGravar_Click")
                                     End If
                                 End Sub
                    COM_DIALOGOS(Sub() CLICAR(lista, "botaoNovaFactura_Click"), tratar)
                    ' Cash of 1000 falls short of the amount due. The save gives one warning and
                    ' adds no row, and the lambda then closes the window itself.
                    mensagens = COM_DIALOGOS(Sub() CLICAR(lista, "botaoNovaFacturaRecibo_Click"),
                                             Sub(j)
                                                 PREENCHER(j, "Consumidor Final", "Instalação e formação", "Numerário", "1000")
                                                 CLICAR(j, "botaoGravar_Click")
                                                 j.Close()
                                             End Sub)
                    ' This count is taken after the short FR, so against antes it counts only the
                    ' FT's row.
                    depois = lista.tabelaVendas.Rows.Count
                    ' By now impressas holds one invoice, so the shared handler takes the Else
                    ' branch and pays with the second method, cents included.
                    COM_DIALOGOS(Sub() CLICAR(lista, "botaoNovaFacturaRecibo_Click"), tratar)
                    codigos = LINHAS(lista.tabelaVendas, 2)
                    tipos = LINHAS(lista.tabelaVendas, 7)
                End Sub)
        Assert.Equal("131100", valor)
        Assert.Single(mensagens)
        Assert.Contains("O VALOR ENTREGUE É ISUFICIENTE!", mensagens(0))
        Assert.Equal(antes + 1, depois)
        Assert.Equal(2, impressas.Count)
        Assert.StartsWith("FT|FT ", impressas(0))
        Assert.StartsWith("FR|FR ", impressas(1))
        Assert.Equal(antes + 2, codigos.Count)
        ' The printed AGT code is looked up in the code column, and the type column of that same
        ' row must match the printed type.
        Assert.Equal("FT", tipos(codigos.IndexOf(impressas(0).Split("|"c)(1))))
        Assert.Equal("FR", tipos(codigos.IndexOf(impressas(1).Split("|"c)(1))))
        ' The bank payment keeps its cents, as does the change.
        Dim fr = AgDocumento.CONVERTER_DE_JSON_PARA_DOCUMENTO(Venda.BUSCAR_JSON_DE_UMA_FACTURA("AG", impressas(1).Split("|"c)(2), impressas(1).Split("|"c)(1), "FR"))
        ' Both sides are strings formatted with the current culture, so 28500.5 and 0.5 must be
        ' stored with the current decimal separator.
        Assert.Equal({(28500.5).ToString(), (0.5).ToString()}, {fr.FormasdePagamento.Single().Valor, fr.TotaisDocumento.GlobalValorResidual})
    End Sub

    <Fact>
    Public Sub O_dialogo_de_clientes_lista_cria_e_edita_e_a_edicao_fica()
        ENTRAR("admin")
        ' Ticks make the name and NIF new on each run, so a save as new never meets an existing
        ' client. Mod 1000000000 keeps the NIF to at most nine digits.
        Dim nome As String = "Cliente do Diálogo " & Now.Ticks
        Dim nif As String = CStr(Now.Ticks Mod 1000000000)
        Dim mensagens As New List(Of String)
        NA_TELA(Sub()
                    Dim dialogo As New FrmClientes
                    dialogo.Show()
                    Assert.Contains("Consumidor Final", LINHAS(dialogo.tabelaDeClientes, 2))
                    CLICAR(dialogo, "botaoNovo_Click")
                    dialogo.textoNome.Text = nome
                    dialogo.textoNIF.Text = nif
                    dialogo.comboCategoria.SelectedItem = "Empresa"
                    dialogo.comboProvincias.SelectedItem = "Benguela"
                    dialogo.comboMunicipio.SelectedItem = "Viana"
                    ' An empty credit limit must still save: the final check expects three success
                    ' messages, one per save.
                    dialogo.textoLimiteCredito.Text = ""
                    mensagens.AddRange(COM_DIALOGOS(Sub() CLICAR(dialogo, "botaoGravar_Click_1")))
                    Assert.Contains(nome, LINHAS(dialogo.tabelaDeClientes, 2))

                    ' The row is found by the name in column 2, and Edit loads the selected client
                    ' back into the fields.
                    SELECCIONAR(dialogo.tabelaDeClientes, 2, nome)
                    CLICAR(dialogo, "botaoEditar_Click")
                    Assert.Equal(nif, dialogo.textoNIF.Text)
                    Assert.Equal("Viana", dialogo.comboMunicipio.Text)
                    Assert.Equal("CT01/BGL03", dialogo.rodapeCodigoCategoria.Text & "/" & dialogo.rodapeCodigoMunicipio.Text)
                    dialogo.textoNome.Text = nome & " (editado)"
                    dialogo.textoTelefone2.Text = "933111222"
                    mensagens.AddRange(COM_DIALOGOS(Sub() CLICAR(dialogo, "botaoGravar_Click_1")))
                    ' A fresh dialog is opened so the values below come from what was saved, not
                    ' from the first form's fields.
                    dialogo.Close()

                    Dim outro As New FrmClientes
                    outro.Show()
                    SELECCIONAR(outro.tabelaDeClientes, 2, nome & " (editado)")
                    CLICAR(outro, "botaoEditar_Click")
                    Assert.Equal("933111222", outro.textoTelefone2.Text)
                    Assert.Equal("Benguela", outro.comboProvincias.Text)
                    Assert.Equal("Viana", outro.comboMunicipio.Text)
                    Assert.Equal("Empresa", outro.comboCategoria.Text)

                    ' A client with purchases keeps them, and its registration date, when edited.
                    SELECCIONAR(outro.tabelaDeClientes, 2, "Colégio Boa Esperança")
                    ' Only the second phone is changed, so the check after the UI block can spot
                    ' any other field the save rewrites.
                    CLICAR(outro, "botaoEditar_Click")
                    outro.textoTelefone2.Text = "933000023"
                    mensagens.AddRange(COM_DIALOGOS(Sub() CLICAR(outro, "botaoGravar_Click_1")))
                End Sub)
        Assert.Equal({"DADOS GRAVADOS COM SUCESSO", "DADOS GRAVADOS COM SUCESSO", "DADOS GRAVADOS COM SUCESSO"}, mensagens)
        Dim colegio = ClientecompletoBusca.BUSCAR_CLIENTE_POR_CODIGO("CL000002")
        ' The new phone is stored, while the purchase count, volume, purchase dates, balance and
        ' registration date keep their earlier values.
        Assert.Equal({"933000023", "2", "398300", "2025-03-14", "2025-09-08", "267200", "2025-03-01"},
                     {colegio.TelefoneCliente2, colegio.NumeroComprasDeProdutos, colegio.VolumeDeComprasDeProdutos, colegio.DataDaPrimeiraCompraCliente,
                      colegio.DataDaUltimaCompraCliente, colegio.SaldoContacorrenteCliente, colegio.DataRegistoCliente})
    End Sub

End Class
