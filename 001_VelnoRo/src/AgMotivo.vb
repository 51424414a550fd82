' Holds one reason entry as text, with each field defaulting to "777", and serialises a list of
' them to compact JSON. A Json.NET failure is rethrown as a new Exception whose message keeps only
' the original message.
Imports Newtonsoft.Json

Public Class AgMotivo
    Public Property Numeros As String = "777"
    Public Property CodigosMotivo As String = "777"
    Public Property NomesMotivo As String = "777"
    Public Property ComentariosMotivo As String = "777"

    Public Shared Function CONVERTER_LISTA_PARA_JSON(ByVal Lista50 As List(Of AgMotivo)) As String
        Try
            Return JsonConvert.SerializeObject(Lista50, Formatting.None)
        Catch ex As Exception
            Throw New Exception($"Erro ao converter lista de motivos para JSON: {ex.Message}")
        End Try
    End Function
End Class
