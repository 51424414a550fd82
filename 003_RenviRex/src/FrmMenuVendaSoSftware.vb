''' <summary>
''' Main menu form that swaps the sales, licence and client views into the central panel and opens
''' modal dialogs to open or close the individual cash register. On load it refreshes session data
''' through Navegacao, shows the sales list, then opens the register-opening dialog when the
''' individual register code is "VAZIO". After each register dialog closes, CARREGAR_DADOS_INICIAIS
''' reloads Navegacao and redraws the labels, which also decides which of the open and close buttons
''' is enabled. Closing this form by any route ends the whole application.
''' </summary>
Public Class FrmMenuVendaSoSftware

    '=============METODOS PERMANENTES===============

#Region "METODOS PERMANENTES"
    Private Sub IR_PARA_LISTAR_VENDAS()
        ' The view taken out of the panel is disposed, so switching views frees its window handles.
        For Each tela As Control In panelSalaCentral.Controls.Cast(Of Control).ToList() : tela.Dispose() : Next
        panelSalaCentral.Controls.Clear()
        Dim tela_de_vendas As New FzMinhaVendasDeAplicativo
        ' Fill docking makes the new view take up the whole central panel.
        tela_de_vendas.Dock = DockStyle.Fill
        panelSalaCentral.Controls.Add(tela_de_vendas)
    End Sub

    Private Sub IR_PARA_ABRIR_CAIXA()
        Dim FCA As New FrmCaixaAbertura
        ' ShowDialog blocks until the dialog closes, so the reload below only runs after the user
        ' has finished with the register.
        FCA.ShowDialog()
        FCA.Dispose()
        ' Reloads the session so the labels and the open/close buttons match the register state
        ' the dialog may have changed.
        CARREGAR_DADOS_INICIAIS()
    End Sub

    Private Sub IR_PARA_FECHAR_CAIXA()
        Dim FCF As New FrmCaixaFecho
        FCF.ShowDialog()
        FCF.Dispose()
        CARREGAR_DADOS_INICIAIS()
    End Sub

    Private Sub IR_PARA_LISTAR_licencas()
        ' ToList copies the collection first, so disposing controls does not disturb the loop's
        ' enumeration.
        For Each tela As Control In panelSalaCentral.Controls.Cast(Of Control).ToList() : tela.Dispose() : Next
        panelSalaCentral.Controls.Clear()
        Dim tela_de_licencas As New FzMenuLicencas
        tela_de_licencas.Dock = DockStyle.Fill
        panelSalaCentral.Controls.Add(tela_de_licencas)
    End Sub

    Private Sub MOSTRAR_DADOS_DO_UTILIZADOR()
        legendaUsername.Text = Navegacao.Username
        legendaNomeCompleto.Text = Navegacao.NomeDoUtilizador
        legendaCodigoDiario.Text = Navegacao.CodigoDiario
        legendaCodigoCaixaGeral.Text = Navegacao.Codigocaixa
        legendaCodigoCaixaIndividual.Text = Navegacao.CodigoCaixaIndividual
        legendaCodigoEmpresa.Text = Navegacao.CodigoEmpresa
        legendaCodigoLoja.Text = Navegacao.CodigoLoja
        legendaCaeRendania.Text = Navegacao.CaeRendania
        legendaCaeAGT.Text = Navegacao.CaeAGT
        legendaCodigoAnoFisca.Text = Navegacao.CodigoAnoEconomico
        legendaSerieFactura.Text = Navegacao.SerieFactura

        Dim estado_caixa_actual As String = Navegacao.EstadoCaixaIndividual
        Dim Legenda_caixa As String = ""
        Dim cor As Color = Color.Black

        ' UCase makes the test case-insensitive, so "aberto" also counts as open. Any other value,
        ' including an empty string, falls into the closed branch.
        If UCase(estado_caixa_actual) = "ABERTO" Then
            Legenda_caixa = "Activo (" & Caminhos.LegendaLocalDoServidor & ")"
            cor = Color.Green
            ' Only the action that fits the current state stays enabled, so an open register
            ' cannot be opened again.
            botaoAbrirCaixaIndividual.Enabled = False
            botaoFecharCaixaIndividual.Enabled = True
        Else
            Legenda_caixa = "Fechado"
            cor = Color.Red
            botaoAbrirCaixaIndividual.Enabled = True
            botaoFecharCaixaIndividual.Enabled = False
        End If
        ' The raw state text goes in a second label with the same colour as the friendly caption.
        legendaInfoCaixaTeste.Text = estado_caixa_actual
        legendaInfoCaixaTeste.ForeColor = cor
        legendaInformacaoDecaixaIndividual.Text = Legenda_caixa
        legendaInformacaoDecaixaIndividual.ForeColor = cor
    End Sub

    Private Sub IR_PARA_GERIR_CLIENTES()
        For Each tela As Control In panelSalaCentral.Controls.Cast(Of Control).ToList() : tela.Dispose() : Next
        panelSalaCentral.Controls.Clear()
        Dim tela_de_clientes As New FzMenuClientes
        tela_de_clientes.Dock = DockStyle.Fill
        panelSalaCentral.Controls.Add(tela_de_clientes)
    End Sub

    Private Sub CONTROLO_DE_CAIXA()
        Dim CodigoDoCaixaIndividual As String = UCase(Navegacao.CodigoCaixaIndividual)
        ' Only the code "VAZIO", in any case, opens the dialog. Any other code, including an empty
        ' one, leaves the form as it is.
        If CodigoDoCaixaIndividual = "VAZIO" Then
            IR_PARA_ABRIR_CAIXA()
        End If
    End Sub

    Private Sub CARREGAR_DADOS_INICIAIS()
        ' Takes the store code from the text box. It must run before MOSTRAR_DADOS_DO_UTILIZADOR,
        ' because every label reads from Navegacao.
        Navegacao.INICIALIZAR_TUDO_MESMO(textoCodigoLoja.Text)
        MOSTRAR_DADOS_DO_UTILIZADOR()
        ' Makes the left container exactly as wide as the menu bar it holds.
        contentorSalaEsquerda.Width = barradeMenuEsquerdo.Width
    End Sub

#End Region

    Private Sub FrmMenuVendaSoSftware_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Data loads first so the labels are right. The register check runs last, so its dialog
        ' appears over the sales view, which is already in place.
        CARREGAR_DADOS_INICIAIS()
        IR_PARA_LISTAR_VENDAS()
        CONTROLO_DE_CAIXA()
    End Sub

    Private Sub botaFacturas_Click(sender As Object, e As EventArgs) Handles botaFacturas.Click
        IR_PARA_LISTAR_VENDAS()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim FC As New FrmClientes
        FC.ShowDialog()
        FC.Dispose()
    End Sub

    Private Sub botaoAbrirCaixaIndividual_Click(sender As Object, e As EventArgs) Handles botaoAbrirCaixaIndividual.Click
        IR_PARA_ABRIR_CAIXA()
    End Sub

    Private Sub botaoFecharCaixaIndividual_Click(sender As Object, e As EventArgs) Handles botaoFecharCaixaIndividual.Click
        IR_PARA_FECHAR_CAIXA()
    End Sub

    Private Sub botaoLicencas_Click(sender As Object, e As EventArgs) Handles botaoLicencas.Click
        IR_PARA_LISTAR_licencas()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        IR_PARA_LISTAR_licencas()
    End Sub

    Private Sub SairDaAplicaçãoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairDaAplicaçãoToolStripMenuItem.Click
        Application.Exit()
    End Sub

    Private Sub FrmMenuVendaSoSftware_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Application.Exit raises FormClosing again with ApplicationExitCall, and this check keeps
        ' Exit from being called a second time during that shutdown.
        If e.CloseReason <> CloseReason.ApplicationExitCall Then Application.Exit()
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        IR_PARA_GERIR_CLIENTES()
    End Sub

End Class
