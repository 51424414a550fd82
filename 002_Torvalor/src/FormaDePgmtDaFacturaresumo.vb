''' <summary>
''' Plain data holder: a text plus total, bank, cash and a_prazo amounts.
''' </summary>
Public Class FormaDePgmtDaFacturaresumo

    Property Texto As String
    Property Valor_Total As Double
    Property Valor_Banco As Double
    Property Valor_Caixa As Double
    Property Valor_a_prazo As Double

End Class
