Imports Newtonsoft.Json

''' <summary>
''' The whole invoice document the back-end returns for a sale: company, customer, general
''' information, totals, items and the tax, withholding, exemption, payment and bank tables.
''' </summary>
Public Class AgDocumento
    Public Property CodigoDocumento As String
    Public Property CodigoDocumentoAGT As String
    Public Property CodigoTipoDocumento As String
    Public Property EstadoDocumentoAGT As String
    Public Property CodigoRequisicao As String
    Public Property DataDocuemnto As String

    Public Property Empresa As AgEmpresa
    Public Property Cliente As AgCliente
    Public Property InformacaoGeral As AgInformacao
    Public Property TotaisDocumento As AgTotais

    Public Property Produtos As List(Of AgProdutos)
    Public Property Impostos As List(Of AgImposto)
    Public Property Retencoes As List(Of AgRetencao)
    Public Property MotivosIsencao As List(Of AgMotivo)
    Public Property FormasdePagamento As List(Of AgFormaPagamento)
    Public Property CoordenadasBancarias As List(Of AgBanco)

    Public Shared Function CONVERTER_DE_JSON_PARA_DOCUMENTO(ByVal Json50 As String) As AgDocumento
        Try
            Return JsonConvert.DeserializeObject(Of AgDocumento)(Json50)
        Catch ex As Exception
            Throw New Exception($"Erro ao converter JSON para documento: {ex.Message}")
        End Try
    End Function
End Class
