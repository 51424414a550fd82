' Looks up the printer size and model for a document type, and only when the size is "A4" opens an
' A4 invoice form with both sale identifiers, the model, the size and the document type written
' into its footer fields.
Imports Torvalor

Module ModuloImpirirFactura

    Public Sub IMPRIMIR_DOCUMENTO_DE_VENDA(ByVal IdVendaJalnevan50 As String, ByVal IdVendaAGT50 As String, ByVal TipoDoc50 As String)
        Dim Impressora As New Impressora
        ' The looked-up object replaces the instance created just above, and only its Tamanho and
        ' Modelo are read afterwards.
        Impressora = Impressora.BUSCAR_TAMANHO_E_MODELO(TipoDoc50)
        If Impressora.Tamanho = "A4" Then
            Dim FacturaA4 As New FrmFacturaA4
            FacturaA4.rodapeCodigoVendaJalnevan.Text = IdVendaJalnevan50
            FacturaA4.rodapeModelo.Text = Impressora.Modelo
            FacturaA4.rodapeCodigoTamanho.Text = Impressora.Tamanho
            FacturaA4.rodapeCodigoTipoDocumento.Text = TipoDoc50
            FacturaA4.rodapeCodigoVendaAGT.Text = IdVendaAGT50
            ' Modal: this call returns only after the invoice form closes, then it is disposed.
            FacturaA4.ShowDialog()
            FacturaA4.Dispose()
        Else
        End If

    End Sub


    Public Sub IMPRIMIR_RECIBO(ByVal Conexao50 As String, ByVal IdVendaJalnevan50 As String, ByVal IdVendaAGT50 As String, ByVal IdCli50 As String, ByVal PastaQR50 As String, ByVal TipoDoc50 As String, ByVal EstamosEmTeste50 As Boolean, ByVal Username50 As String)


    End Sub


End Module
