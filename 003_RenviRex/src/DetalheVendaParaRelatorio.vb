''' <summary>
''' One item line of the printed invoice, as MinhaVenda.CONVERTER fills it: the amounts as numbers
''' and, beside each, the text the report shows.
''' </summary>
Public Class DetalheVendaParaRelatorio

    Public Property CodigoItemVenda As String
    Public Property CodigoVenda As String
    Public Property CodigoProduto As String
    Public Property DesignacaoDoProduto As String
    Public Property NomeUnidadeProduto As String
    Public Property MotivoDaIsensao As String
    Public Property CodigoMotivo As String

    ''' <summary>
    ''' These are the numeric amounts. Each one except the withholding values has a paired Texto
    ''' property below that holds what the report prints.
    ''' </summary>
    Public Property PrecoUnitario As Double
    Public Property Quantidade As Double
    Public Property ImpostoDeConsumo As Double
    Public Property TaxaDoImpostoDeConsumo As Double
    Public Property DescontoComercial As Double
    Public Property TaxaDoDesconto As Double
    ''' <summary>
    ''' The withholding rate and unit amount have no text pair, so the report can only show them as
    ''' numbers.
    ''' </summary>
    Public Property TaxaRetencao As Double
    Public Property ValorUnitarioRetencao As Double
    Public Property PrecoTotal As Double
    Public Property TempoDeGarantia As Integer

    ''' <summary>
    ''' These texts must be filled along with their numbers, since the report prints these strings
    ''' and not the numeric values.
    ''' </summary>
    Public Property PrecoUnitarioTexto As String
    Public Property QuantidadeTexto As String
    Public Property ImpostoDeConsumoTexto As String
    Public Property TaxaDoImpostoDeConsumoTexto As String
    Public Property DescontoComercialTexto As String
    Public Property TaxaDoDescontoTexto As String
    Public Property PrecoTotalTexto As String
    ''' <summary>
    ''' The end-of-warranty date is shown only as text, beside TempoDeGarantia.
    ''' </summary>
    Public Property DataFimGarantiaTexto As String

End Class
