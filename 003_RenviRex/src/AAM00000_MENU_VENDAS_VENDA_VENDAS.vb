' A sales menu form that logs in with credentials from the app settings, loads session data for a
' store code and shows that data as text in a label. It hosts one view at a time in panelSala,
' switching between the sales list and the licence list. Many handlers call a loading routine and
' then MOSTRAR_DADOS_DO_UTILIZADOR, because the label only changes when that method rebuilds it.
' Other buttons open modal forms, and some of them reload data or rebuild the sales list once the
' form closes.
Imports VelnoRo

Public Class AAM00000_MENU_VENDAS_VENDA_VENDAS
    Private Sub IR_PARA_LISTAR_VENDAS()
        ' ToList takes a snapshot first, because disposing a child control also removes it from
        ' the Controls collection being looped over; Clear then empties whatever is left.
        For Each USC_Antigo As Control In panelSala.Controls.Cast(Of Control).ToList() : USC_Antigo.Dispose() : Next
        panelSala.Controls.Clear() 'remover todos os usercontrol que podem estar dentro deste painel
        ' Docked to Fill, the new view takes the whole panel, so only one view is visible at a
        ' time.
        Dim USC As New FzMinhaVendasDeAplicativo
        USC.Dock = DockStyle.Fill
        panelSala.Controls.Add(USC)
    End Sub
    Private Sub IR_PARA_LISTAR_licencas()
        ' The same dispose-then-clear step as the sales view, so the two views never stack in the
        ' panel.
        For Each USC_Antigo As Control In panelSala.Controls.Cast(Of Control).ToList() : USC_Antigo.Dispose() : Next
        panelSala.Controls.Clear() 'remover todos os usercontrol que podem estar dentro deste painel
        Dim USC As New FzMenuLicencas
        USC.Dock = DockStyle.Fill
        panelSala.Controls.Add(USC)
    End Sub
    Private Sub LISTAR_DADOS_INICIAIS()
        Call INICIALIZAR_VARIAVEIS()
    End Sub
    Private Sub ir_para_carregar_tudo()
        ' The store code is read from the text box before the login runs, so the full load uses
        ' the typed code, while the login loads authentication with the store code the server
        ' returned.
        Dim cod_loja As String = textoCodigoLoja.Text
        ir_para_fazer_login()
        Call INICIALIZAR_TUDO_MESMO(cod_loja)
        Call MOSTRAR_DADOS_DO_UTILIZADOR()
    End Sub
    ''' <summary>
    ''' Order matters: variables are initialised first, then the login and full load run, and only
    ''' after that is the sales view built and the label refreshed.
    ''' </summary>
    Private Sub F0000MENU_VENDAS_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call LISTAR_DADOS_INICIAIS()
        Call ir_para_carregar_tudo()
        Call IR_PARA_LISTAR_VENDAS()
        Call MOSTRAR_DADOS_DO_UTILIZADOR()
    End Sub
    Private Sub IR_PARA_FECHAR_CAIXA()
        Dim form_fecho_caixa As New FrmCaixaFecho
        ' ShowDialog blocks until the closing form is dismissed, so the full reload runs only
        ' after the till has been handled.
        form_fecho_caixa.ShowDialog()
        Call ir_para_carregar_tudo()
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Call IR_PARA_LISTAR_VENDAS()
    End Sub

    ''' <summary>
    ''' Each piece ends with vbCrLf, so every value sits on its own line; lines appear in the order
    ''' of the concatenation below, not the order they are declared in.
    ''' </summary>
    Private Sub MOSTRAR_DADOS_DO_UTILIZADOR()
        Dim USER As String = "USERNAME: " & Username & vbCrLf
        Dim Loja As String = "LOJA: " & CodigoLoja & vbCrLf
        Dim Empresa_id As String = "ID EMPRESA: " & CodigoEmpresa & vbCrLf
        Dim Empresa As String = "NOME EMPRESA: " & NomeEmpresa & vbCrLf
        Dim Caixa_iND As String = "CAIXA IND: " & CodigoCaixaIndividual & vbCrLf
        Dim Caixa As String = "CAIXA GERAL: " & Codigocaixa & vbCrLf
        Dim Nome As String = "NOME: " & NomeDoUtilizador & vbCrLf
        Dim Diario As String = "DIÁRIO: " & CodigoDiario & vbCrLf
        Dim ANO As String = "ANO FISCAL: " & CodigoAnoEconomico & vbCrLf
        Dim MODULE_code As String = "MÓDULO: " & CodigoModulo & vbCrLf
        Dim CAE As String = "CAE RENDANIA: " & CaeRendania & vbCrLf
        Dim CAE_AGT As String = "CAE AGT: " & CaeAGT & vbCrLf

        Dim parte_1 As String
        Dim parte_2 As String

        ' For example, with Username "u1" and CodigoEmpresa "7", the label starts with "USERNAME:
        ' u1", then a line break, then "ID EMPRESA: 7".
        parte_1 = USER + Empresa_id + Empresa + Loja + Diario + Caixa + Caixa_iND
        parte_2 = ANO + MODULE_code + CAE + CAE_AGT

        Dim total As String
        total = parte_1 + parte_2

        legendaDadosDeLogin.Text = total
    End Sub


    Private Sub botaoBuscarCaixa_Click(sender As Object, e As EventArgs) Handles botaoBuscarCaixa.Click
        Dim cod_loja As String = textoCodigoLoja.Text
        Call CARREGAR_DADOS_DE_CAIXAS(cod_loja)
        Call MOSTRAR_DADOS_DO_UTILIZADOR()
    End Sub
    Private Sub IR_PARA_DETALHE_DA_LICENCA()
        Dim cod_venda As String = "xxxx"
        Dim cod_licenca As String = "xxxx"

        Dim DetalheDaLicenca As New FrmDetalheDaLicenca
        ' The codes reach the detail form by setting text on its footer labels before it is shown.
        DetalheDaLicenca.rodapeCodigoVenda.Text = cod_venda
        DetalheDaLicenca.rodapeCodigoLicenca.Text = cod_licenca
        DetalheDaLicenca.ShowDialog()
    End Sub
    Private Sub botaoAbrirCaixa_Click(sender As Object, e As EventArgs) Handles botaoAbrirCaixa.Click
        Dim cod_loja As String
        Dim Cod_user As String
        Dim resul As Boolean

        ' Opening the till uses the current session values, not the store code typed in the text
        ' box.
        cod_loja = CodigoLoja
        Cod_user = Username
        resul = ABRIR_CAIXA(cod_loja, Cod_user, 0)

    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim cod_loja As String = textoCodigoLoja.Text
        Dim user As String = "admin"
        ' This loads authentication data for the fixed user "admin" with the typed store code,
        ' then redraws the label.
        Call CARREGAR_DADOS_DE_AUTENTICACAO(user, cod_loja)
        Call MOSTRAR_DADOS_DO_UTILIZADOR()
    End Sub
    Private Sub IR_PARA_EMITIR_NOVA_FACTURA(IdTipo50 As String)

        Dim TeleVendaSoftware As New FrmTeleVendasSoftware
        ' The document type reaches the invoice form through its footer label text.
        TeleVendaSoftware.rodapeCodigoTipoDocumento.Text = IdTipo50

        TeleVendaSoftware.ShowDialog()
        ' The sales view is recreated after the dialog closes.
        Call IR_PARA_LISTAR_VENDAS()
    End Sub
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Dim cod_loja As String = textoCodigoLoja.Text
        ' Unlike the other loader buttons, this one does not refresh the label afterwards.
        Call CARREGAR_DADOS_DE_EXTRA()
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        Dim cod_loja As String = textoCodigoLoja.Text
        Call CARREGAR_DADOS_DE_series_de_documentos(cod_loja)
        Call MOSTRAR_DADOS_DO_UTILIZADOR()
    End Sub
    Private Sub ir_para_fazer_login()
        ' The developer screen's login comes from the settings (App.config), not from the code.
        Dim Username_user As String = Global.System.Configuration.ConfigurationManager.AppSettings("UtilizadorDosEcrasDeTeste")
        Dim Password_user As String = Global.System.Configuration.ConfigurationManager.AppSettings("SenhaDoEcraMenuVendas")

        Dim RESPOSTA_DO_SERVIDOR As New UtilizadorEutenticaResposta
        Dim JSON_RESPOSTA As String

        ' AUTENTICAR returns JSON text, and that text is turned into a response object.
        JSON_RESPOSTA = AUTENTICAR(Username_user, Password_user)
        RESPOSTA_DO_SERVIDOR = Utilizador.CONVERTER_JSON_DE_RESPOSTA_PARA_OBJECTO(JSON_RESPOSTA)

        Dim TemPermissao As String
        Dim cod_loja As String

        TemPermissao = RESPOSTA_DO_SERVIDOR.ExistePT
        cod_loja = RESPOSTA_DO_SERVIDOR.CodigoLojaPadraoNosutilizadores

        ' The check is an exact string comparison, so any value other than "Sim" counts as a
        ' missing user.
        If TemPermissao = "Sim" Then

            ' The store code here is the one from the server response.
            CARREGAR_DADOS_DE_AUTENTICACAO(Username_user, cod_loja)
            Call MOSTRAR_DADOS_DO_UTILIZADOR()
        Else
            ' In this case nothing is loaded and the label is not refreshed.
            MessageBox.Show("Este usuário não existe!")
        End If

    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Call ir_para_carregar_tudo()
    End Sub

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        Call IR_PARA_FECHAR_CAIXA()
    End Sub

    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        Call IR_PARA_LISTAR_licencas()
    End Sub

    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        Dim MenuVendas As New FrmMenuVendaSoSftware

        MenuVendas.ShowDialog()
    End Sub

    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click
        Dim IdTipo50 As String

        IdTipo50 = "FT" 'fatura
        Call IR_PARA_EMITIR_NOVA_FACTURA(IdTipo50)
    End Sub

    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        Call ir_para_fazer_login()
    End Sub

    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click

        Dim loja As String = "AG"
        Dim Cv As String = "AG0000003"
        Dim SERIE As String = "FT 2025/1"
        Dim Tipo_doc As String = "FT"
        Dim JSON_venda As String

        ' This fetches the JSON of one fixed document, identified by store, document code, series
        ' and type.
        JSON_venda = BUSCAR_JSON_DE_UMA_FACTURA(loja, Cv, SERIE, Tipo_doc)

        ' Putting the JSON in as the InputBox default shows it in an editable box, where it can be
        ' selected and copied; what the user types back is ignored.
        InputBox("RETORNO: ", , JSON_venda)

    End Sub

    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Button16.Click

        Dim TesteFactura As New FrmTesteFacturaJSON

        TesteFactura.ShowDialog()
    End Sub

    Private Sub Button18_Click(sender As Object, e As EventArgs) Handles Button18.Click

        Dim Codigo As String = "AG0000287"

        Dim resultado As String
        ' The product lookup uses a fixed code, and the result is shown twice: once in a message
        ' box and once in a copyable InputBox.
        resultado = BUSCAR_PRODUTO_POR_CODIGO(Codigo)
        MessageBox.Show(resultado)

        InputBox("", , resultado)

    End Sub

    Private Sub Button17_Click(sender As Object, e As EventArgs) Handles Button17.Click

    End Sub

    Private Sub Button19_Click(sender As Object, e As EventArgs) Handles Button19.Click

        ' This prints a fixed document, given by its code, series and document type.
        IMPRIMIR_DOCUMENTO_DE_VENDA("AG0000003", "FT 2025/1", "FT")

    End Sub

    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Button14.Click
        Call IR_PARA_DETALHE_DA_LICENCA()
    End Sub

End Class
