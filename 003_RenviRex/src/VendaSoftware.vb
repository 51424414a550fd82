Imports Newtonsoft.Json

''' <summary>
''' One sale as the sales list shows it.
''' </summary>
Public Class VendaSoftware

    Public Property CodigoVendaSige As String
    Public Property CodigoVendaAGT As String
    Public Property CodigoModuloDaActividade As String
    Public Property CodigoCliente As String
    Public Property NifCliente As String
    Public Property NomeCliente As String
    Public Property DataHoraVenda As Date
    Public Property CodigoTipoDocumento As String
    Public Property ValorLiquido As Double
    Public Property EstadoDoDocumento As String

    ''' <summary>
    ''' The sales that pass the filter made by Json.CRIAR_JSON_PARA_FILTRO_DE_VENDAS.
    ''' </summary>
    Public Shared Function LISTAR_VENDAS_DA_API(ByVal JsonFiltro50 As String) As List(Of VendaSoftware)
        Return JsonConvert.DeserializeObject(Of List(Of VendaSoftware))(CHAMAR_API("vendas/listar", JsonFiltro50))
    End Function

End Class
