Imports Newtonsoft.Json

Public Class AgBanco
    Public Property Apelido As String
    Public Property ContaBancaria As String
    Public Property Iban As String

    ''' <summary>
    ''' Compact JSON keyed by property names, the form FacturaBancos reads.
    ''' </summary>
    Public Shared Function CONVERTER_LISTA_PARA_JSON(ByVal Lista50 As List(Of AgBanco)) As String
        Try
            Return JsonConvert.SerializeObject(Lista50, Formatting.None)
        Catch ex As Exception
            Throw New Exception($"Erro ao converter lista de bancos para JSON: {ex.Message}")
        End Try
    End Function
End Class
