' A test form that, on load, reads invoice JSON from a fixed file, turns it through
' ImprimirFactura into a list, binds that list to an embedded RDLC report and shows it in print
' layout. One button exports the loaded report to a PDF at a fixed path, and another closes the
' form.
Imports Torvalor.OnLine
Imports Microsoft.Reporting.WinForms
Imports VelnoRo

Public Class FrmTesteFacturaJSON

    Private Sub CARREGAR_FACUTA_DE_VENDAS(ByVal IdVendaSige50 As String, Via50 As String, NumeroDaVia50 As String)

        Dim pastaPrincipal As String = PastaDeDados80()

        Dim codigoEmpresa As String = "AG"
        Dim codigoSerie As String = "FT"
        Dim conteudoJSON As String = Torvalor.Ficheiro.LER_FICHEIRO("C:\Wimdows/factura001.json")

        Dim prefixoTipoDocumento As String = "FT"
        Dim sufixoTipoDocumento As String = "01"

        ' The prefix is fixed to "FT" above, so only this branch runs, and the report resource
        ' becomes "RenviRex.FacturaA4FT01.rdlc".
        If prefixoTipoDocumento = "FT" Or prefixoTipoDocumento = "FR" Then

            'FACTURA - RECIBO
            Dim RelatorioCompome As String = "RenviRex.FacturaA4" & prefixoTipoDocumento & sufixoTipoDocumento & ".rdlc"
            ' This name must match the dataset declared inside the RDLC, here "DsFacturaA4FT01",
            ' or the report cannot find its data.
            Dim DataSetfatura As String = "DsFacturaA4" & prefixoTipoDocumento & sufixoTipoDocumento

            Dim classeImprimir As New ImprimirFactura
            Dim dataSource As New List(Of ImprimirFactura)

            ' The returned list replaces the empty one created above and becomes the report's
            ' rows.
            dataSource = classeImprimir.LISTAR_APARTIR_DO_JSON(conteudoJSON, pastaPrincipal, 1, 1)

            ReportViewer1.LocalReport.DataSources.Clear()
            ' Lets the report load images referenced by external path; without it such images are
            ' not shown.
            ReportViewer1.LocalReport.EnableExternalImages = True
            ReportViewer1.LocalReport.ReportEmbeddedResource = RelatorioCompome

            Dim ditaDataSource As New ReportDataSource(DataSetfatura, dataSource)

            ReportViewer1.SetDisplayMode(DisplayMode.PrintLayout)
            ReportViewer1.LocalReport.DataSources.Add(ditaDataSource)

            ditaDataSource.Value = dataSource
            Me.ReportViewer1.RefreshReport()

        ElseIf prefixoTipoDocumento = "RC" Or prefixoTipoDocumento = "RE" Then

            'RECIBO

        ElseIf prefixoTipoDocumento = "PP" Or prefixoTipoDocumento = "OR" Then

            'PROFORMA

        Else
            MessageBox.Show("Tipo de documento não definido!")
        End If

    End Sub

    Private Sub CRIAR_PDF()
        ReportViewer1.RefreshReport()
        ' Renders the whole report, as configured during load, into PDF bytes held in memory.
        Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF")

        ' Definir o caminho de saída
        Dim outputPath As String = "C:\Temp\Factura.pdf"

        ' Overwrites any existing file there, and throws if the folder does not exist.
        System.IO.File.WriteAllBytes(outputPath, bytes)
        ' Mensagem de conclusão
        MessageBox.Show("PDF gerado com sucesso!" & vbCrLf & outputPath)
    End Sub


    Private Sub FrmTesteFacturaJSON_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim loginOnline As Boolean = False

        ' The footer label's text is passed as the sale id, with via and via number both "1".
        CARREGAR_FACUTA_DE_VENDAS(rodapeCodigoVendaJalnevan.Text, "1", "1")

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        CRIAR_PDF()
    End Sub
End Class
