' Holds one withholding line as text and supplies a fixed sample list plus a single-line JSON
' serialiser for lists of such lines.
Imports Newtonsoft.Json

Public Class AgRetencao
    Public Property DescricaoIpu As String = "777"
    Public Property TaxaIpu As String = "777"
    Public Property IncidenciaIpu As String = "777"
    Public Property ValorIpu As String = "777"

    Public Shared Function LISTAR() As List(Of AgRetencao)
        Dim Lista50 As New List(Of AgRetencao)
        Dim Retencao As New AgRetencao
        Retencao.DescricaoIpu = "Retenção na Fonte - NORMAL"
        Retencao.IncidenciaIpu = "1000"
        Retencao.TaxaIpu = "10"
        ' ValorIpu is given, not derived. The sample figures agree, since 10 percent of the 1000
        ' incidence is 100.
        Retencao.ValorIpu = "100"

        ' Both entries reference the one Retencao object.
        Lista50.Add(Retencao)
        Lista50.Add(Retencao)

        Return Lista50
    End Function

    Public Shared Function CONVERTER_LISTA_PARA_JSON(ByVal Lista50 As List(Of AgRetencao)) As String
        Try
            Return JsonConvert.SerializeObject(Lista50, Formatting.None)
        Catch ex As Exception
            Throw New Exception($"Erro ao converter lista de retenções para JSON: {ex.Message}")
        End Try
    End Function
End Class
