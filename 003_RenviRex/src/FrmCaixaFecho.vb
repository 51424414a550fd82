''' <summary>
''' Closes the logged-in user's open individual register at the session's store.
''' </summary>
Public Class FrmCaixaFecho

    Private Sub FrmCaixaFecho_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Shows the register code Navegacao holds for the session, which CARREGAR_DADOS_DE_CAIXAS
        ' sets to "VAZIO" when no register is open.
        legendaCaixa.Text = "CAIXA: " & Navegacao.CodigoCaixaIndividual & vbNewLine & Navegacao.NomeDoUtilizador & " - LOJA " & Navegacao.CodigoLoja
    End Sub

    Private Sub botaoFechar_Click(sender As Object, e As EventArgs) Handles botaoFechar.Click
        ' On success, FECHAR_CAIXA sets the session's code to "VAZIO" and its state to "FECHADO";
        ' on failure both stay unchanged.
        If FECHAR_CAIXA(Navegacao.CodigoLoja, Navegacao.Username) Then
            Me.Close()
        Else
            MessageBox.Show("FALHA AO FECHAR O CAIXA", "Jalnevan/Notificação", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub botaoCancelar_Click(sender As Object, e As EventArgs) Handles botaoCancelar.Click
        Me.Close()
    End Sub

End Class
