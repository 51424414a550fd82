''' <summary>
''' Keeps four shared, writable numeric rates with defaults 3, 8, 1 and 3 for program-wide use.
''' </summary>
Public Class MinisterioDasFinancas
    Public Shared Property Taxa_INSS_Trabalhador As Double = 3
    Public Shared Property Taxa_INSS_Empresa As Double = 8
    Public Shared Property Taxa_Impost_Selo As Double = 1
    Public Shared Property Taxa_Imposto_Industrial As Double = 3
End Class
