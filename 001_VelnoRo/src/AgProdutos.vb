''' <summary>
''' Describes one product line of a sale, with quantity, prices, tax and withholding all as text,
''' and provides a fixed sample list of such lines.
''' </summary>
Public Class AgProdutos
    Public Property CodigoProduto As String = "777"
    Public Property Descricao As String = "777"
    Public Property Quantidade As String = "777"
    Public Property PrecoUnitario As String = "777"
    Public Property DescontoUnitario As String = "777"
    Public Property TaxaIva As String = "777"
    Public Property ValorIVA As String = "777"

    Public Property TaxaRetencao As String = "777"
    Public Property ValorRetencao As String = "777"
    Public Property PrecoTotal As String = "777"

    Public Shared Function LISTAR() As List(Of AgProdutos)
        Dim Lista50 As New List(Of AgProdutos)
        Dim Produto As New AgProdutos
        Produto.CodigoProduto = "0001"
        Produto.Descricao = "Mandioca"
        Produto.Quantidade = "3"
        Produto.PrecoUnitario = "400"
        Produto.DescontoUnitario = "0"
        Produto.TaxaIva = "0"
        Produto.ValorIVA = "0"

        Produto.TaxaRetencao = "0"
        Produto.ValorRetencao = "0"
        ' PrecoTotal is stored, not computed. Here it matches Quantidade 3 times PrecoUnitario 400
        ' with no discount or tax, but nothing in the class keeps the fields in step.
        Produto.PrecoTotal = "1200"

        ' One instance is added twice, so both entries are the same object.
        Lista50.Add(Produto)
        Lista50.Add(Produto)

        Return Lista50
    End Function


End Class
