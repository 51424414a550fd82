' Holds one VAT line as text fields and serialises a list of them to single-line JSON with
' Json.NET. Any serialisation failure is rethrown as a plain Exception whose message carries only
' the original message.
Imports Newtonsoft.Json

Public Class AgImposto
    Public Property DescricaoIva As String
    Public Property TaxaIva As String
    Public Property IncidenciaIva As String
    Public Property ValorIva As String


    Public Shared Function CONVERTER_LISTA_PARA_JSON(ByVal Lista50 As List(Of AgImposto)) As String
        Try
            Return JsonConvert.SerializeObject(Lista50, Formatting.None)
        Catch ex As Exception
            Throw New Exception($"Erro ao converter lista de impostos para JSON: {ex.Message}")
        End Try
    End Function

End Class
