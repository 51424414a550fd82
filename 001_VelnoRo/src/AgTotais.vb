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
    ''' Builds the totals from six amounts. Every property is a String, so each Double becomes text
    ''' in the current culture and is read back the same way.
    ''' </summary>
    Public Shared Function CRIAR(TotalBruto50 As Double, DescontoCom50 As Double, DescontoFin50 As Double, Iva50 As Double, Adiantamento50 As Double, Retencao50 As Double) As AgTotais
        Dim X As New AgTotais


        X.GlobalValorVendaBruta = TotalBruto50
        X.GlobalValorDescontoComercial = DescontoCom50

        'Preencher
        X.TotalSemIVA = X.GlobalValorVendaBruta - X.GlobalValorDescontoComercial

        X.GlobalValorImpostoIva = Iva50


        ' CDbl is required here because plus on two Strings joins the text instead of adding, e.g.
        ' 900 + 126 must give 1026.
        X.GlobalValorLiquidoComImposto = CDbl(X.TotalSemIVA) + CDbl(X.GlobalValorImpostoIva)

        X.GlobalValorDescontoFinanceiro = DescontoFin50
        X.Adiantamentos = Adiantamento50

        X.GlobalValorRetencaoNaFonte = Retencao50


        ' E.g. 1026 - 26 - 200 - 50 leaves 750 to pay.
        X.GlobalValorLiquidoPorPagar = X.GlobalValorLiquidoComImposto - X.GlobalValorDescontoFinanceiro - X.Adiantamentos - X.GlobalValorRetencaoNaFonte

        'Estes foram precisou ter uma simulação

        X.GlobalValorImpostoExtra = 777 : X.GlobalValorImpostoTotal = 777 : X.GlobalValorRetencaoExtra = 777 : X.GlobalValorRetencaoTotal = 777 : X.GlobalValorLiquidadoNaFactura = 777 : X.GlobalValorPorPagarDepois = 777 : X.GlobalValorResidual = 777 : X.GlobalValorLiquidoPorPagarExtrangeiro = 777 : X.GlobalValorLiquidoSemImposto = 777


        Return X
    End Function
End Class
