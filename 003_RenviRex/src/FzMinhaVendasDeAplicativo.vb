' Windows Forms screen that lists software sales and runs follow-up actions on a selected sale.
' LISTAR_TODAS_VENDAS builds a filter from the two date pickers and the name-or-NIF box, fetches
' the matching sales and refills the grid. The invoice, cancellation and reprint actions each call
' it again once they finish, so the grid stays current. The actions that need a document read
' fixed grid columns: 1 holds the internal code, 2 the AGT code and 7 the document type. Those
' indexes depend on the column order written by Rows.Add.
Imports System.Data.SqlClient
Imports System.Windows.Forms

Imports Torvalor.Numeros
Imports Torvalor.Converter
Public Class FzMinhaVendasDeAplicativo
    Sub LISTAR_TODAS_VENDAS()

        Dim data1 As String = textodata1.Value
        Dim data2 As String = textoData2.Value
        Dim NomeOuNif As String = textoNomeOuNif.Text
        ' Both picker values are turned into strings by implicit conversion before they are passed
        ' to the filter builder.
        Dim JSON_FITRO = Json.CRIAR_JSON_PARA_FILTRO_DE_VENDAS(data1, data2, NomeOuNif)

        Dim listaVendaSoftware As New List(Of VendaSoftware)
        listaVendaSoftware = VendaSoftware.LISTAR_VENDAS_DA_API(JSON_FITRO)

        ' The grid is cleared before it is refilled, so repeated searches replace the rows instead
        ' of adding to them.
        tabelaVendas.Rows.Clear()

        Dim contador As Integer = 0
        For Each ITEM_da_venda As VendaSoftware In listaVendaSoftware
            contador += 1
            ' The row counter is passed to the helper with a length of 3, giving the number shown
            ' in the first column.
            Dim textoContador = Torvalor.Converter.Converter_Numero_inteiro_em_String_e_definir_o_Comprimento(contador, 3)
            Dim codigoVEndaSige As String = ITEM_da_venda.CodigoVendaSige

            Dim IdSAFTPT_30 As String = ITEM_da_venda.CodigoVendaAGT

            Dim codigoTipoModulo As String = ITEM_da_venda.CodigoModuloDaActividade
            Dim codigoCliente As String = ITEM_da_venda.CodigoCliente
            Dim nifCliente As String = ITEM_da_venda.NifCliente
            Dim nomeCliente As String = ITEM_da_venda.NomeCliente
            Dim dataVenda As Date = ITEM_da_venda.DataHoraVenda
            Dim tipoDocumento As String = ITEM_da_venda.CodigoTipoDocumento


            Dim totalVendaTexto As String = Torvalor.Converter.COLOCAR_NO_FORMATO_CLIENTE(ITEM_da_venda.ValorLiquido, False, "AOA", 4)
            Dim dataHoraVendaTexto As String = "" & dataVenda

            ' Only the state code "A" is shown as Anulado. Any other code, including an empty one,
            ' is shown as Normal.
            Dim EstadoVenda As String = "Normal"

            If (ITEM_da_venda.EstadoDoDocumento = "A") Then
                EstadoVenda = "Anulado"
            End If


            ' This column order must match the cell indexes read by the reprint, cancel and lookup
            ' actions (1, 2 and 7).
            tabelaVendas.Rows.Add(textoContador, codigoVEndaSige, IdSAFTPT_30, dataHoraVendaTexto, totalVendaTexto, nomeCliente, EstadoVenda, tipoDocumento)

        Next

        ' No row is left selected after a refill, so every per-document action requires the user
        ' to pick a row first.
        tabelaVendas.ClearSelection()

    End Sub

    Private Sub IR_PARA_EMITIR_NOVA_FACTURA(IdTipo50 As String)

        ' The document type reaches the dialog through its footer text box. ShowDialog blocks, so
        ' the grid reloads only after the dialog closes.
        Dim vendaDeSoftware As New FrmTeleVendasSoftware
        vendaDeSoftware.rodapeCodigoTipoDocumento.Text = IdTipo50
        vendaDeSoftware.ShowDialog()
        LISTAR_TODAS_VENDAS()

    End Sub
    Private Sub IR_PARA_ANULAR_FACTURA()

        Dim totalItems As Integer = tabelaVendas.SelectedRows.Count
        ' The action runs only when exactly one row is selected. Zero rows or several rows show
        ' the same error.
        If (totalItems = 1) Then
            ' Column 1 holds the internal sale code written by LISTAR_TODAS_VENDAS.
            Dim codigoDOcumento As String = tabelaVendas.SelectedRows(0).Cells(1).Value

            Dim telaAnulacao As New FrmAnulacaoVenda
            telaAnulacao.rodapeCodigoVenda.Text = codigoDOcumento


            telaAnulacao.ShowDialog()
            LISTAR_TODAS_VENDAS()

        Else
            Dim mensagemErro As String = "Por favor seleccione um documento!"
            MessageBox.Show(mensagemErro, "JALNEVAN/Notificação", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End If


    End Sub
    Private Sub IR_PARA_EMITIR_SEGUNDA_VIA()

        Dim totalItems As Integer = tabelaVendas.SelectedRows.Count
        If (totalItems = 1) Then
            Dim IdInterno As String = tabelaVendas.SelectedRows(0).Cells(1).Value
            Dim IdDocAGT As String = tabelaVendas.SelectedRows(0).Cells(2).Value
            ' Column 7 holds the document type, so the print routine receives all three
            ' identifiers of the sale.
            Dim IdTipoDoc As String = tabelaVendas.SelectedRows(0).Cells(7).Value


            ModuloImpirirFactura.IMPRIMIR_DOCUMENTO_DE_VENDA(IdInterno, IdDocAGT, IdTipoDoc)
            LISTAR_TODAS_VENDAS()

        Else
            Dim mensagemErro As String = "Por favor seleccione um documento!"
            MessageBox.Show(mensagemErro, "JALNEVAN/Notificação", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End If


    End Sub
    Private Sub IR_PARA_EMITIR_NOVO_RECIBO()

        ' No receipt is issued here; the user only sees a message.
        MessageBox.Show("Esta versão ainda não emite recibos!")

    End Sub
    Private Sub FzMinhaVendasDeAplicativo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LISTAR_TODAS_VENDAS()

    End Sub

    Private Sub botaoNovaFactura_Click(sender As Object, e As EventArgs) Handles botaoNovaFactura.Click

        ' "FT" is the type code sent to the sale dialog for a plain invoice, while the next
        ' handler sends "FR".
        Dim idTipo50 As String = "FT"
        IR_PARA_EMITIR_NOVA_FACTURA(idTipo50)

    End Sub

    Private Sub botaoNovaFacturaRecibo_Click(sender As Object, e As EventArgs) Handles botaoNovaFacturaRecibo.Click

        Dim idTipo50 As String = "FR"
        IR_PARA_EMITIR_NOVA_FACTURA(idTipo50)

    End Sub

    Private Sub notaoAnular_Click(sender As Object, e As EventArgs) Handles notaoAnular.Click
        IR_PARA_ANULAR_FACTURA()

    End Sub

    Private Sub botaoNovoRecibo_Click(sender As Object, e As EventArgs) Handles botaoNovoRecibo.Click

        IR_PARA_EMITIR_NOVO_RECIBO()

    End Sub

    Private Sub RecarregarTabelaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RecarregarTabelaToolStripMenuItem.Click

        LISTAR_TODAS_VENDAS()

    End Sub

    Private Sub botaoPesquisar_Click(sender As Object, e As EventArgs) Handles botaoPesquisar.Click


        LISTAR_TODAS_VENDAS()

    End Sub


    Private Sub botaoLimparFiltro_Click(sender As Object, e As EventArgs) Handles botaoLimparFiltro.Click

        textoNomeOuNif.Text = ""
        ' Both dates are reset to today and the text is cleared, so the reload that follows shows
        ' only today's sales.
        textodata1.Value = Now.Date
        textoData2.Value = Now.Date

        LISTAR_TODAS_VENDAS()
    End Sub


    Private Sub botaoSegundaVia_Click(sender As Object, e As EventArgs) Handles botaoSegundaVia.Click

        IR_PARA_EMITIR_SEGUNDA_VIA()

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click


        Dim totalItems As Integer = tabelaVendas.SelectedRows.Count
        If (totalItems = 1) Then
            Dim IdInterno As String = tabelaVendas.SelectedRows(0).Cells(1).Value
            Dim IdDocAGT As String = tabelaVendas.SelectedRows(0).Cells(2).Value
            Dim IdTipoDoc As String = tabelaVendas.SelectedRows(0).Cells(7).Value

            ' A fixed store code is sent to the lookup. The IDs are shown first, then the returned
            ' JSON is placed in an InputBox where it can be read or copied; the box's return value
            ' is ignored.
            Dim codigoDaLoja As String = "AG"
            MessageBox.Show("ID VENDA: " & IdInterno & vbNewLine & vbNewLine & "DOC AGT: " & IdDocAGT)
            Dim jSON_DE_RETORNO As String = Venda.BUSCAR_JSON_DE_UMA_FACTURA(codigoDaLoja, IdInterno, IdDocAGT, IdTipoDoc)
            InputBox("RETORNO: ", "", jSON_DE_RETORNO, -1, -1)
        Else
            Dim mensagemErro As String = "Por favor seleccione um documento!"
            MessageBox.Show(mensagemErro, "JALNEVAN/Notificação", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End If

    End Sub
End Class
