Imports Newtonsoft.Json

''' <summary>
''' What the sales screen needs to price a product: price, promotional discount and its unit, tax
''' rate, module, whether it is a service and whether it generates a licence.
''' </summary>
Public Class ProdutoResumoParaTelaDevenda

    Public Property CodigoProduto As String
    Public Property PrecoDeVendaActual As Double
    Public Property DescontoDePromocaoDoProduto As Double
    Public Property UnidadeDescontoDePromocao As String
    Public Property TaxaDoImpostoDoProduto As Double
    Public Property CodigoModuloNosProdutos As String
    Public Property EsteEhUmServico As Boolean
    Public Property GeraLicencaCydara As Integer

    ''' <summary>
    ''' The product named Nome50 in ModuloBancoDedados.Lista_de_Produtos, read from the back-end by
    ''' its code. An unknown name gives an empty product (price 0).
    ''' </summary>
    Public Shared Function BUSCAR_PRODUTO_POR_NOME(ByVal ProjectoFonte50 As String, ByVal Nome50 As String) As ProdutoResumoParaTelaDevenda
        Dim produto50 = ModuloBancoDedados.Lista_de_Produtos.FirstOrDefault(Function(p) p.NomeDoProduto = Nome50)
        If produto50 Is Nothing Then Return New ProdutoResumoParaTelaDevenda
        Return JsonConvert.DeserializeObject(Of ProdutoResumoParaTelaDevenda)(Navegacao.BUSCAR_PRODUTO_POR_CODIGO(produto50.CodigoProduto))
    End Function

End Class
