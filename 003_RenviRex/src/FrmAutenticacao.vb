''' <summary>
''' A login window: the sign-in button sends the typed username and password to
''' Utilizador.AUTENTICAR, turns the returned JSON into a response object, and on success records
''' the session in Navegacao and opens the sales menu as a modal dialog. On load it initializes
''' variables and shows the API root in the footer.
''' </summary>
Public Class FrmAutenticacao
    Private Sub IR_PARA_AUTENTICACAO()

        Dim usr As String = textoUsername.Text
        Dim psw As String = textoSenha.Text

        Dim resposta As VelnoRo.UtilizadorEutenticaResposta
        resposta = New VelnoRo.UtilizadorEutenticaResposta

        Dim jsonResposta As String
        jsonResposta = Utilizador.AUTENTICAR(usr, psw) ' Retorna Json
        resposta = Utilizador.CONVERTER_JSON_DE_RESPOSTA_PARA_OBJECTO(jsonResposta)


        ' Only the exact text "Sim" counts as success, so any other value, including empty, shows
        ' the not-found message.
        Select Case resposta.ExistePT
            Case "Sim"
                Navegacao.CARREGAR_DADOS_DE_AUTENTICACAO(usr, resposta.CodigoLojaPadraoNosutilizadores)

                Dim frm As FrmMenuVendaSoSftware
                frm = New FrmMenuVendaSoSftware
                ' ShowDialog blocks here until the menu closes, and the login form stays open
                ' underneath.
                frm.ShowDialog()

            Case Else
                MessageBox.Show("Este usuário não existe!")

        End Select

    End Sub

    Private Sub FrmAutenticacao_Load(sender As Object, e As EventArgs) Handles Me.Load
        INICIALIZAR_VARIAVEIS()
        rodapeLocalServido.Text = LocalRaizDaAPI
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        IR_PARA_AUTENTICACAO()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If MessageBox.Show("Tem certeza de que deseja sair do aplicativo?", "Confirmação de saída!", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            Application.Exit()
        End If
    End Sub
End Class
