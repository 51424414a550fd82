''' <summary>
''' One product of the company as the sales screen lists it.
''' </summary>
Public Class Produto

    Public Property CodigoProduto As String
    Public Property NomeDoProduto As String
    Public Property ApelidoDoProduto As String
    Public Property PrecoDeVendaActual As Double
    Public Property DescontoDePromocaoDoProduto As Double
    Public Property TaxaDoImpostoDoProduto As Double

End Class
