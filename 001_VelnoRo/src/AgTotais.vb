''' <summary>
''' Holds a document's totals as strings and builds them from six numbers in CRIAR. CRIAR stores the
''' gross sale, commercial discount and VAT, then derives the amount without VAT and the amount with
''' VAT. It then derives the net amount still payable after the financial discount, advances and
''' withholding. Each derived value reads properties set on earlier lines, so the assignment order
''' matters. Nine other totals get the fixed value 777, which comes from no argument.
''' </summary>
Public Class AgTotais
    Public Property GlobalValorVendaBruta As String
    Public Property GlobalValorDescontoComercial As String
    Public Property GlobalValorLiquidoSemImposto As String
    Public Property TotalSemIVA As String
    Public Property GlobalValorImpostoIva As String
    Public Property GlobalValorImpostoExtra As String
    Public Property GlobalValorImpostoTotal As String
    Public Property GlobalValorRetencaoExtra As String
    Public Property GlobalValorRetencaoTotal As String
    Public Property GlobalValorLiquidadoNaFactura As String
    Public Property GlobalValorPorPagarDepois As String
    Public Property GlobalValorResidual As String
    Public Property GlobalValorLiquidoPorPagarExtrangeiro As String
    Public Property GlobalValorLiquidoComImposto As String
    Public Property GlobalValorDescontoFinanceiro As String
    Public Property Adiantamentos As String
    Public Property GlobalValorRetencaoNaFonte As String
    Public Property GlobalValorLiquidoPorPagar As String

    ''' <summary>
    ''' Example: gross 1000 and commercial discount 100 store TotalSemIVA 900; VAT 126 then makes
    ''' the amount with VAT 1026.
    ''' </summary>
    Public Shared Function CRIAR(TotalBruto50 As Double, DescontoCom50 As Double, DescontoFin50 As Double, Iva50 As Double, Adiantamento50 As Double, Retencao50 As Double) As AgTotais
        Dim Totais As New AgTotais


        ' Each Double is turned into text when assigned, and each subtraction below turns that
        ' text back into a number.
        Totais.GlobalValorVendaBruta = TotalBruto50
        Totais.GlobalValorDescontoComercial = DescontoCom50

        'Preencher
        Totais.TotalSemIVA = Totais.GlobalValorVendaBruta - Totais.GlobalValorDescontoComercial

        Totais.GlobalValorImpostoIva = Iva50


        ' Both strings are converted explicitly before adding, because + on two strings would join
        ' the text instead of summing it.
        Totais.GlobalValorLiquidoComImposto = CDbl(Totais.TotalSemIVA) + CDbl(Totais.GlobalValorImpostoIva)

        Totais.GlobalValorDescontoFinanceiro = DescontoFin50
        Totais.Adiantamentos = Adiantamento50

        Totais.GlobalValorRetencaoNaFonte = Retencao50


        ' Example: 1026 - 20 financial discount - 200 advances - 50 withholding = 756 payable.
        Totais.GlobalValorLiquidoPorPagar = Totais.GlobalValorLiquidoComImposto - Totais.GlobalValorDescontoFinanceiro - Totais.Adiantamentos - Totais.GlobalValorRetencaoNaFonte

        'Estes foram precisou ter uma simulação

        Totais.GlobalValorImpostoExtra = 777 : Totais.GlobalValorImpostoTotal = 777 : Totais.GlobalValorRetencaoExtra = 777 : Totais.GlobalValorRetencaoTotal = 777 : Totais.GlobalValorLiquidadoNaFactura = 777 : Totais.GlobalValorPorPagarDepois = 777 : Totais.GlobalValorResidual = 777 : Totais.GlobalValorLiquidoPorPagarExtrangeiro = 777 : Totais.GlobalValorLiquidoSemImposto = 777


        Return Totais
    End Function
End Class
