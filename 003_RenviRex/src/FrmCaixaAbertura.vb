''' <summary>
''' Opens the logged-in user's individual register at the session's store, with an opening amount.
''' </summary>
Public Class FrmCaixaAbertura

    Private Sub FrmCaixaAbertura_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        legendaUtilizador.Text = Navegacao.NomeDoUtilizador & " (" & Navegacao.Username & ") - LOJA " & Navegacao.CodigoLoja
    End Sub

    Private Sub botaoAbrir_Click(sender As Object, e As EventArgs) Handles botaoAbrir.Click
        ' Any entry IsNumeric rejects, a blank one included, opens the register with 0. Both
        ' IsNumeric and CDbl read the text in the current culture.
        Dim ValorInicial As Double = If(IsNumeric(textoValorInicial.Text), CDbl(textoValorInicial.Text), 0)
        ' On success, ABRIR_CAIXA has already stored the new register's code and state in
        ' Navegacao, so the form only needs to close.
        If ABRIR_CAIXA(Navegacao.CodigoLoja, Navegacao.Username, ValorInicial) Then
            Me.Close()
        Else
            MessageBox.Show("FALHA AO ABRIR O CAIXA", "Jalnevan/Notificação", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub botaoCancelar_Click(sender As Object, e As EventArgs) Handles botaoCancelar.Click
        Me.Close()
    End Sub

End Class
