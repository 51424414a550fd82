Imports Newtonsoft.Json
Imports VelnoRo

''' <summary>
''' A whole client record with the names of its category, province and municipality.
''' </summary>
Public Class ClientecompletoBusca
    Inherits Clientecompleto

    Public Property NomeDaCategoria As String
    Public Property NomeDaProvincia As String
    Public Property NomeDoMunicipio As String

    Public Shared Function BUSCAR_CLIENTE_POR_CODIGO(ByVal Codigo50 As String) As ClientecompletoBusca
        Return JsonConvert.DeserializeObject(Of ClientecompletoBusca)(CHAMAR_API("clientes/buscar?codigo=" & Uri.EscapeDataString(Codigo50 & "")))
    End Function

End Class
