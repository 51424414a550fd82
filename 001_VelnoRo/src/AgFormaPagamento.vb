' Holds one payment-method row with every value kept as text, and offers a fixed sample list plus
' a compact JSON serialiser for such lists. LISTAR builds the rows, and CONVERTER_LISTA_PARA_JSON
' turns any list, including that one, into a single-line JSON array.
Imports Newtonsoft.Json

Public Class AgFormaPagamento
    Public Property Numeracao As String
    Public Property CodigoFormaPagamento As String
    Public Property Valor As String
    Public Property NomeForma As String
    Public Shared Function LISTAR() As List(Of AgFormaPagamento)
        Dim Lista50 As New List(Of AgFormaPagamento)
        Dim FormaPagamento As New AgFormaPagamento
        FormaPagamento.Numeracao = "1"
        FormaPagamento.CodigoFormaPagamento = "NU"
        FormaPagamento.Valor = "1000"
        FormaPagamento.NomeForma = "Numerário"

        ' The same instance is added twice, so the list has two entries that are one object, and
        ' editing either one edits both.
        Lista50.Add(FormaPagamento)
        Lista50.Add(FormaPagamento)

        Return Lista50
    End Function

    Public Shared Function CONVERTER_LISTA_PARA_JSON(ByVal Lista50 As List(Of AgFormaPagamento)) As String
        Try
            Return JsonConvert.SerializeObject(Lista50, Formatting.None)
        Catch ex As Exception
            ' Only the inner message text is carried into the new exception.
            Throw New Exception($"Erro ao converter lista de formas de pagamento para JSON: {ex.Message}")
        End Try
    End Function

End Class
