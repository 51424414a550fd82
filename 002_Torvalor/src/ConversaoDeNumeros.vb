Imports System.Data.OleDb
Public Class ConversaoDeNumeros
    ''' <summary>
    ''' Access SQL reads a dot as the decimal mark, so 1234.5 becomes "1234.5" whatever the culture.
    ''' </summary>
    Public Shared Function NUMERO_DECIMAL_DO_CLIENTE_PARA_NUMERO_DO_ACCESS(Numero_Decimal50 As Double) As String
        Dim Convertido50 As String

        '################################################################
        Convertido50 = Numero_Decimal50.ToString(Globalization.CultureInfo.InvariantCulture)
        '################################################################

        Return Convertido50
    End Function
End Class
