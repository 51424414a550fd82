' Loads one sales invoice as JSON, turns it into a list of ImprimirFactura rows and binds them to
' an embedded A4 RDLC report shown in print layout. Loading runs on form Load, which reads the two
' footer labels holding the sale codes, so those labels must be filled by then. One button renders
' the loaded report to a PDF at a fixed path, and another closes the form.
Imports Torvalor.OnLine
Imports Microsoft.Reporting.WinForms
Imports Newtonsoft.Json
Public Class FrmFacturaA4
    Private Sub CARREGAR_FACUTA_DE_VENDAS(IdVendaSige50 As String, Via50 As String, NumeroDaVia50 As String)
        'Via50 = Número de vias:1= Cliente; 2= Empresa; 3 = Consumidor
        'NumeroDaVia50 = Número de vias
        Dim Caminho As String = Navegacao.PastaDeDados80
        Dim codigoDaLoja As String = "AG"
        Dim Documento As String = "FT"
        Dim CodigoJalnevan = rodapeCodigoVendaJalnevan.Text
        Dim CodigoAGT = rodapeCodigoVendaAGT.Text

        ' Fetches the invoice using the fixed store code "AG", both footer codes and the document
        ' type "FT".
        Dim Json As String = Venda.BUSCAR_JSON_DE_UMA_FACTURA(codigoDaLoja, CodigoJalnevan, CodigoAGT, Documento)

        Dim TipoDocumento As String
        Dim TipoVia As String = "01"
        TipoDocumento = "FT"

        ' TipoDocumento is set to "FT" just above, so the report branch is the one taken here.
        If TipoDocumento = "FT" Or TipoDocumento = "FR" Then
            Dim rdlcFactura As String
            Dim nome_DataSet As String

            ' With "FT" and "01" this gives "RenviRex.FacturaA4FT01.rdlc" and
            ' "DsFacturaA4FT01"; both must match the embedded report's resource name and its
            ' dataset name.
            rdlcFactura = "RenviRex.FacturaA4" & TipoDocumento & TipoVia & ".rdlc"
            nome_DataSet = "DsFacturaA4" & TipoDocumento & TipoVia

            Dim importarFacturas As ImprimirFactura = New ImprimirFactura()
            Dim listaFacturas As List(Of ImprimirFactura) = New List(Of ImprimirFactura)()

            ' Caminho passes the data folder from Navegacao along with the JSON to the row
            ' builder.
            listaFacturas = importarFacturas.LISTAR_APARTIR_DO_JSON(Json, Caminho, 1, 1)

            ' Clearing first stops a data source from an earlier load staying bound next to the
            ' new one.
            ReportViewer1.LocalReport.DataSources.Clear()
            'Path of the rdlc file
            ReportViewer1.LocalReport.EnableExternalImages = True
            ReportViewer1.LocalReport.ReportEmbeddedResource = rdlcFactura

            ' The name must equal the dataset declared in the rdlc, or the report fails to find
            ' its data.
            Dim rptDataSource As ReportDataSource = New ReportDataSource(nome_DataSet, listaFacturas)

            ReportViewer1.SetDisplayMode(DisplayMode.PrintLayout)


            'Add datasource to report viewer
            ReportViewer1.LocalReport.DataSources.Add(rptDataSource)
            rptDataSource.Value = listaFacturas
            ReportViewer1.RefreshReport()
        ElseIf TipoDocumento = "RC" Or TipoDocumento = "RE" Then

        ElseIf TipoDocumento = "PP" Or TipoDocumento = "OR" Then

        Else
            MessageBox.Show("Tipo de documento não definido!")
        End If

    End Sub
    Private Sub CRIAR_PDF()
        ReportViewer1.RefreshReport()
        ' Renders the whole local report as PDF bytes in memory.
        Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF")
        Dim caminho As String = "C:\Temp\Factura.pdf"
        ' WriteAllBytes overwrites any existing file and throws if C:\Temp does not exist.
        System.IO.File.WriteAllBytes(caminho, bytes)

        MessageBox.Show("PDF gerado com sucesso!" & vbNewLine & caminho)
    End Sub
    Private Sub FrmFacturaA4_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Factura = False
        Dim IdVendas As String = rodapeCodigoVendaJalnevan.Text
        Dim CopiasDoOriginal As String = "1"
        Dim CopiasDaEmpresa As String = "1"
        ' The two "1" strings fill the Via50 and NumeroDaVia50 slots.
        CARREGAR_FACUTA_DE_VENDAS(IdVendas, CopiasDoOriginal, CopiasDaEmpresa)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        CRIAR_PDF()
    End Sub

    Private Sub botaoEditarComentario_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles botaoEditarComentario.LinkClicked
    End Sub
End Class
