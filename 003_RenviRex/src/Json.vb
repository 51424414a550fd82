Imports Newtonsoft.Json

Public Class Json

    ''' <summary>
    ''' The sales-list filter of the logged-in company: from Data150 to Data250 (whole days, taken as
    ''' dates in the current culture and sent as "yyyy-MM-dd") and a part of the client's name or
    ''' NIF (empty for all).
    ''' </summary>
    Public Shared Function CRIAR_JSON_PARA_FILTRO_DE_VENDAS(ByVal Data150 As String, ByVal Data250 As String, ByVal NomeOuNif50 As String) As String
        Return JsonConvert.SerializeObject(New With {
            .CodigoEmpresa = Navegacao.CodigoEmpresa,
            .DataInicio = CDate(Data150).ToString("yyyy-MM-dd"),
            .DataFim = CDate(Data250).ToString("yyyy-MM-dd"),
            .NomeOuNif = NomeOuNif50})
    End Function

End Class
