''' <summary>
''' Reply to cancelling a sale: status, message, sale code, and cancelled state in two strings.
''' </summary>
Public Class vendaRespostaAnulacao

    Public Property EstadoRequisicao As String
    Public Property MensagemRequisicao As String
    Public Property CodigoVendaJalnevan As String
    Public Property EstaAnuladaPT As String
    Public Property EstaAnuladaEN As String
End Class
