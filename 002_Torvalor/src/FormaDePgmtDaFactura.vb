''' <summary>
''' Plain data holder: designation, CodigoAGT, amount and related account.
''' </summary>
Public Class FormaDePgmtDaFactura

    Property Designacao As String

    Property CodigoAGT As String

    Property Valor As Double

    Property ContaRelacionada As String


End Class
