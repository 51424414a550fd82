''' <summary>
''' Cancels the sale whose code the caller puts in rodapeCodigoVenda before showing the form.
''' </summary>
Public Class FrmAnulacaoVenda

    Private Sub botaoAnular_Click(sender As Object, e As EventArgs) Handles botaoAnular.Click
        Dim resposta As VelnoRo.vendaRespostaAnulacao = Venda.ANULAR_VENDA(rodapeCodigoVenda.Text)
        If resposta.EstadoRequisicao = "Sucesso" Then
            Me.Close()
        Else
            MessageBox.Show(resposta.MensagemRequisicao, "Jalnevan/Notificação", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub botaoCancelar_Click(sender As Object, e As EventArgs) Handles botaoCancelar.Click
        Me.Close()
    End Sub

End Class
