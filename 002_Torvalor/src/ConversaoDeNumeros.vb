Imports System.Data.OleDb
Public Class ConversaoDeNumeros
    ''' <summary>
    ''' ToString follows the current culture. Under Portuguese settings, 1234.5 becomes "1234,5",
    ''' not "1234.5".
    ''' </summary>
    Public Shared Function NUMERO_DECIMAL_DO_CLIENTE_PARA_NUMERO_DO_ACCESS(Numero_Decimal50 As Double) As String
        Dim Convertido50 As String

        '################################################################
        Convertido50 = Numero_Decimal50.ToString
        '################################################################

        Return Convertido50
    End Function
End Class
