''' <summary>
''' Shows the licence whose sale and licence codes the caller puts in rodapeCodigoVenda and
''' rodapeCodigoLicenca before showing the form.
''' </summary>
Public Class FrmDetalheDaLicenca

    Private Sub FrmDetalheDaLicenca_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' FzMenuLicencas fills both footer codes before ShowDialog, so they are already set when
        ' Load runs.
        Dim licenca As Licenca = Licenca.BUSCAR_LICENCA(rodapeCodigoVenda.Text, rodapeCodigoLicenca.Text)
        ' BUSCAR_LICENCA returns Nothing when the reply carries no licence code. The detail is
        ' then cleared and the method stops, so no line of empty fields is shown.
        If licenca Is Nothing Then
            legendaDetalhe.Text = ""
            MessageBox.Show("Licença não encontrada!", "Jalnevan/Notificação", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Builds one "TITULO: valor" line per field. The document line puts the AGT code first
        ' with the internal sale code in brackets, and the dates print as short dates in the
        ' current culture.
        legendaDetalhe.Text = "LICENÇA: " & licenca.CodigoLicenca & vbNewLine &
            "DOCUMENTO: " & licenca.CodigoVendaAGT & " (" & licenca.CodigoVenda & ")" & vbNewLine &
            "CLIENTE: " & licenca.NomeCliente & vbNewLine &
            "NIF: " & licenca.NifCliente & vbNewLine &
            "PRODUTO: " & licenca.NomeDoProduto & vbNewLine &
            "MÓDULO: " & licenca.CodigoModulo & vbNewLine &
            "SERIAL: " & licenca.SerialDaLicenca & vbNewLine &
            "DIAS: " & licenca.DiasDeLicenca & vbNewLine &
            "EMITIDA EM: " & licenca.DataEmissao.ToShortDateString & vbNewLine &
            "VÁLIDA ATÉ: " & licenca.DataExpiracao.ToShortDateString & vbNewLine &
            "ESTADO: " & licenca.EstadoDaLicenca
    End Sub

    Private Sub botaoFechar_Click(sender As Object, e As EventArgs) Handles botaoFechar.Click
        Me.Close()
    End Sub

End Class
