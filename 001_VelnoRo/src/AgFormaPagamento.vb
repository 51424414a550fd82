Imports Newtonsoft.Json

Public Class AgFormaPagamento
    Public Property Numeracao As String
    Public Property CodigoFormaPagamento As String
    Public Property Valor As String
    Public Property NomeForma As String
    ''' <summary>
    ''' Sample list whose two entries are one shared instance, so editing one edits the other and
    ''' the JSON repeats it.
    ''' </summary>
    Public Shared Function LISTAR() As List(Of AgFormaPagamento)
        Dim Lista50 As New List(Of AgFormaPagamento)
        Dim Area As New AgFormaPagamento
        Area.Numeracao = "1"
        Area.CodigoFormaPagamento = "NU"
        Area.Valor = "1000"
        Area.NomeForma = "Numerário"

        Lista50.Add(Area)
        Lista50.Add(Area)

        Return Lista50
    End Function

    ''' <summary>
    ''' Only the message survives in the rethrown exception. The original type and stack trace are
    ''' dropped.
    ''' </summary>
    Public Shared Function CONVERTER_LISTA_PARA_JSON(ByVal Lista50 As List(Of AgFormaPagamento)) As String
        Try
            Return JsonConvert.SerializeObject(Lista50, Formatting.None)
        Catch ex As Exception
            Throw New Exception($"Erro ao converter lista de formas de pagamento para JSON: {ex.Message}")
        End Try
    End Function

End Class
