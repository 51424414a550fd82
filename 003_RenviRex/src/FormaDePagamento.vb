''' <summary>
''' One payment method of the company; "NU" (cash) goes to the cash register, the others to the bank.
''' </summary>
Public Class FormaDePagamento

    Public Property CodigoFormaPagamento As String
    Public Property NomeFormaPagamento As String
    Public Property apelidoformapagamento As String
    Public Property TaxaDesconto As Double

End Class
