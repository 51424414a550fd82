Imports Newtonsoft.Json

''' <summary>
''' A licence made by the sale of a product that generates one: its serial, client, product and
''' validity.
''' </summary>
Public Class Licenca

    Public Property CodigoLicenca As String
    Public Property CodigoVenda As String
    Public Property CodigoVendaAGT As String
    Public Property NomeCliente As String
    Public Property NifCliente As String
    Public Property NomeDoProduto As String
    Public Property CodigoModulo As String
    Public Property DiasDeLicenca As Integer
    Public Property SerialDaLicenca As String
    Public Property DataEmissao As Date
    Public Property DataExpiracao As Date
    Public Property EstadoDaLicenca As String

    ''' <summary>
    ''' The licences of the logged-in company.
    ''' </summary>
    Public Shared Function LISTAR_LICENCAS_DA_API() As List(Of Licenca)
        Return JsonConvert.DeserializeObject(Of List(Of Licenca))(CHAMAR_API("licencas?empresa=" & Uri.EscapeDataString(Navegacao.CodigoEmpresa & "")))
    End Function

    ''' <summary>
    ''' The licence of that sale and code; Nothing when the back-end has none.
    ''' </summary>
    Public Shared Function BUSCAR_LICENCA(ByVal CodigoVenda50 As String, ByVal CodigoLicenca50 As String) As Licenca
        Dim resposta50 = JsonConvert.DeserializeObject(Of Licenca)(CHAMAR_API("licencas/detalhe?venda=" & Uri.EscapeDataString(CodigoVenda50 & "") & "&licenca=" & Uri.EscapeDataString(CodigoLicenca50 & "")))
        Return If(resposta50.CodigoLicenca Is Nothing, Nothing, resposta50)
    End Function

End Class
