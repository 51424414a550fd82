Imports Newtonsoft.Json

''' <summary>
''' One line of a sale as it travels to the back-end in VendaCadastroEnvio.ListaDeprodutosXML. The
''' back-end prices it from the product.
''' </summary>
Public Class ProdutoParaVendaJson

    Public Property CodigoProduto As String
    Public Property CodigoModulo As String
    Public Property Quantidade As String
    Public Property GeraLicenca As Integer

    Public Shared Function CRIAR_LISTA_COM_APENAS_UM_PRODUTO(ByVal CodigoProduto50 As String, ByVal CodigoModulo50 As String, ByVal Quantidade50 As String, ByVal GeraLicenca50 As Integer) As List(Of ProdutoParaVendaJson)
        Return New List(Of ProdutoParaVendaJson) From {
            New ProdutoParaVendaJson With {.CodigoProduto = CodigoProduto50, .CodigoModulo = CodigoModulo50, .Quantidade = Quantidade50, .GeraLicenca = GeraLicenca50}}
    End Function

    Public Shared Function ConverterListaParaJson(ByVal Lista50 As List(Of ProdutoParaVendaJson)) As String
        Return JsonConvert.SerializeObject(Lista50)
    End Function

End Class
