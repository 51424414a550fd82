' Sets up a form session on load by running initialization, then signing in with credentials taken
' from the application settings. It then builds the navigation state for the store code typed in
' textoCodigoLoja, writes those session values into a label, and places a customer menu in the
' central panel. The methods share state only through the Navegacao members. Load fixes the order:
' initialize, log in, initialize navigation, display, then show customers.
Imports VelnoRo

Public Class AAM00000_TERCEIROS_TERCEIROS_TERCEIROS


    ''' <summary>
    ''' Only delegates to INICIALIZAR_VARIAVEIS; Load runs it before any login step.
    ''' </summary>
    Private Sub LISTAR_DADOS_INICIAIS()

        INICIALIZAR_VARIAVEIS()

    End Sub

    ''' <summary>
    ''' Authenticates with the configured test user, converts the JSON reply to an object, and loads
    ''' navigation data and the display only when the reply marks the user as existing.
    ''' </summary>
    Private Sub ir_para_fazer_login()

        ' The developer screen's login comes from the settings (App.config), not from the code.
        Dim usernameTeste As String = Global.System.Configuration.ConfigurationManager.AppSettings("UtilizadorDosEcrasDeTeste")
        Dim passwordTeste As String = Global.System.Configuration.ConfigurationManager.AppSettings("SenhaDoEcraTerceiros")

        'AUTENTICAR O UTILIZADOR 
        Dim resposta As New UtilizadorEutenticaResposta
        Dim respostaJson As String = Utilizador.AUTENTICAR(usernameTeste, passwordTeste)

        ' The object created above is replaced by the converted result.
        resposta = Utilizador.CONVERTER_JSON_DE_RESPOSTA_PARA_OBJECTO(respostaJson)


        'verificar se existe o utilizador 
        Dim existePt As String = resposta.ExistePT
        Dim CodigoLojaPadraoNosutilizadores As String = resposta.CodigoLojaPadraoNosutilizadores

        ' Any other value, including an empty one, takes the message branch and leaves Navegacao
        ' without authentication data.
        If existePt = "Sim" Then


            'CARREGAR OS DADOS DO NAVEGADOR

            Navegacao.CARREGAR_DADOS_DE_AUTENTICACAO(usernameTeste, CodigoLojaPadraoNosutilizadores)
            MOSTRAR_DADOS_DO_UTILIZADOR()

        Else

            MessageBox.Show("Este usuário não existe!")
        End If


    End Sub

    Private Sub ir_para_carregar_tudo()

        ' The store code is read before login, so whatever the text box holds at call time is
        ' used.
        Dim codigoLoja As String = textoCodigoLoja.Text

        '  FACA O LOGIN 
        ir_para_fazer_login()

        ' use apenas o metodo que inicializa as variaveis de navegacao 
        Navegacao.INICIALIZAR_TUDO_MESMO(codigoLoja)

        ' Runs whether or not login succeeded, so the label is always refreshed from Navegacao.
        MOSTRAR_DADOS_DO_UTILIZADOR()

    End Sub

    ''' <summary>
    ''' Builds one labeled line per Navegacao value, each ending in vbNewLine, and joins them into a
    ''' single label text.
    ''' </summary>
    Private Sub MOSTRAR_DADOS_DO_UTILIZADOR()
        Dim codigoLoja As String = ""
        Dim idEmpresa As String = ""
        Dim NomeEmpresa As String = ""
        Dim CaixaInd As String = ""
        Dim CaixaGeral As String = ""
        Dim UsernameLogado As String = ""
        Dim NomeLogado As String = ""
        Dim DiarioLogado As String = ""
        Dim AnoFiscalCorrente As String = ""
        Dim ModuloCorrente As String = ""
        Dim CaeRendania As String = ""
        Dim CaeAgt As String = ""

        '----------COMECO  DAS VARIAVEIS NA TELA --------------

        '   'CREDENCIAIS E LOCALIZACAO DOUtilizador--LOGADO
        UsernameLogado = "USERNAME: " & Navegacao.Username & vbNewLine
        codigoLoja = "LOJA: " & Navegacao.CodigoLoja & vbNewLine
        idEmpresa = "ID EMPRESA: " & Navegacao.CodigoEmpresa & vbNewLine
        NomeEmpresa = "NOME EMPRESA: " & Navegacao.NomeEmpresa & vbNewLine
        DiarioLogado = "DIÁRIO: " & Navegacao.CodigoDiario & vbNewLine

        CaixaGeral = "CAIXA GERAL: " & Navegacao.Codigocaixa & vbNewLine
        CaixaInd = "CAIXA IND: " & Navegacao.CodigoCaixaIndividual & vbNewLine
        NomeLogado = "NOME: " & Navegacao.NomeDoUtilizador & vbNewLine


        AnoFiscalCorrente = "ANO FISCAL: " & Navegacao.CodigoAnoEconomico & vbNewLine
        ModuloCorrente = "MÓDULO: " & Navegacao.CodigoModulo & vbNewLine
        CaeRendania = "CAE RENDANIA: " & Navegacao.CaeRendania & vbNewLine
        CaeAgt = "CAE AGT: " & Navegacao.CaeAGT & vbNewLine

        ' The join order differs from the assignment order: for example, the label shows USERNAME,
        ' then NOME, then ID EMPRESA.
        Dim texto1 = UsernameLogado + NomeLogado + idEmpresa + NomeEmpresa + codigoLoja + DiarioLogado + CaixaGeral + CaixaInd

        Dim texto2 = AnoFiscalCorrente + ModuloCorrente + CaeRendania + CaeAgt

        Dim textoTotal As String = texto1 + texto2

        'IMPRIMIR TEXTO DE LEGENDA 
        legendaDadosDeLogin.Text = textoTotal
        '----------FIM  DAS VARIAVEIS NA TELA --------------

    End Sub

    Private Sub IR_PARA_GERIR_CLIENTES()

        ' Clear first so repeated clicks leave only one customer menu in the central panel; the
        ' menu taken out is disposed.
        For Each tela As Control In panelSalaCentral.Controls.Cast(Of Control).ToList() : tela.Dispose() : Next
        ' The loop above iterates over a ToList copy, since disposing a child control removes it
        ' from the collection being walked.
        panelSalaCentral.Controls.Clear()

        Dim telaDeClientes As New FzMenuClientes
        telaDeClientes.Dock = DockStyle.Fill
        panelSalaCentral.Controls.Add(telaDeClientes)

    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        IR_PARA_GERIR_CLIENTES()
    End Sub

    ''' <summary>
    ''' After a successful login the label is filled three times: in login, after navigation setup,
    ''' and here.
    ''' </summary>
    Private Sub AAM00000_TERCEIROS_TERCEIROS_TERCEIROS_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        '  FACA O LOGIN 
        LISTAR_DADOS_INICIAIS()
        ir_para_carregar_tudo()

        MOSTRAR_DADOS_DO_UTILIZADOR()

        IR_PARA_GERIR_CLIENTES()
    End Sub

    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        ' ShowDialog is modal, so this handler waits until the new form closes.
        Dim novoFrm As New FrmMenuVendaSoSftware
        novoFrm.ShowDialog()
    End Sub
End Class
