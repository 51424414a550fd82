''' <summary>
''' Holds the reply to opening an individual cash register: request status, message, register state
''' and identifying codes, all as strings.
''' </summary>
Public Class ApiRespostaAbrircaixaindividual
    Public Property EstadoRequisicao As String
    Public Property Mensagem As String
    Public Property EstadoCaixaIndividual As String
    Public Property CodigoEmpresa As String
    Public Property CodigoLoja As String
    Public Property CodigoDiario As String
    Public Property CodigoCaixaGeral As String




    Public Property CodigoCaixaIndividual As String
End Class
