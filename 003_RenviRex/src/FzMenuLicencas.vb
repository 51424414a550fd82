''' <summary>
''' The licences made by sales, for the central panel of the sales menu; the detail opens
''' FrmDetalheDaLicenca for the selected one.
''' </summary>
Public Class FzMenuLicencas

    ''' <summary>
    ''' Rebuilds the grid from a fresh back-end call each time. Column 0 is a running count given a
    ''' length of 3 by Torvalor's converter.
    ''' </summary>
    Private Sub LISTAR_TODAS_LICENCAS()
        ' Rows are cleared first so that a reload does not append duplicates.
        tabelaLicencas.Rows.Clear()
        Dim Contador As Integer = 0
        For Each MinhaLinha In Licenca.LISTAR_LICENCAS_DA_API()
            Contador += 1
            tabelaLicencas.Rows.Add(Torvalor.Converter.Converter_Numero_inteiro_em_String_e_definir_o_Comprimento(Contador, 3),
                                    MinhaLinha.CodigoVenda, MinhaLinha.CodigoLicenca, MinhaLinha.CodigoVendaAGT, MinhaLinha.NomeCliente,
                                    MinhaLinha.NomeDoProduto, MinhaLinha.SerialDaLicenca, MinhaLinha.DataExpiracao.ToShortDateString, MinhaLinha.EstadoDaLicenca)
        Next
        ' No row starts out selected, so the detail button works only after the user picks one.
        tabelaLicencas.ClearSelection()
    End Sub

    Private Sub FzMenuLicencas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LISTAR_TODAS_LICENCAS()
    End Sub

    Private Sub botaoDetalhe_Click(sender As Object, e As EventArgs) Handles botaoDetalhe.Click
        ' Exactly one row must be selected. Cells 1 and 2 hold the sale and licence codes in the
        ' order Rows.Add placed them, so reordering the columns would send the wrong codes to the
        ' detail.
        If tabelaLicencas.SelectedRows.Count = 1 Then
            Dim Detalhe As New FrmDetalheDaLicenca
            Detalhe.rodapeCodigoVenda.Text = tabelaLicencas.SelectedRows(0).Cells(1).Value
            Detalhe.rodapeCodigoLicenca.Text = tabelaLicencas.SelectedRows(0).Cells(2).Value
            ' The detail only reads the licence, so the list is not reloaded after it closes.
            Detalhe.ShowDialog()
        Else
            MessageBox.Show("Por favor seleccione uma licença!", "JALNEVAN/Notificação", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

End Class
