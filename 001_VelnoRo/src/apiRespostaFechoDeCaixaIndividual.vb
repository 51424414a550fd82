''' <summary>
''' Reply to closing an individual cash register: status, message, register code, and open state in
''' two strings.
''' </summary>
Public Class apiRespostaFechoDeCaixaIndividual
    Public Property EstadoRequisicao As String
    Public Property MensagemRequisicao As String
    Public Property CodigoCaixaIndividual As String
    Public Property EstaAbertoPT As String
    Public Property EstaAbertoEN As String
End Class
