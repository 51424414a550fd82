''' <summary>
''' Holds the result of querying an individual cash register. It gives the user, company, store,
''' journal and register codes, the journal date, the opening time, the fiscal year code, and the
''' request status and message.
''' </summary>
Public Class ApiRespostaConsultarcaixaindividual

    Public Property CodigoEmpresaNasCaixasIndividuais As String
    Public Property NomeDeUsuarioNasCaxasIndividuais As String
    Public Property CodigoDiarioNascaixasIndividual As String
    Public Property CodigoLojaNasCaixasIndividuais As String
    Public Property CodigoCaixaNasCaixasIndividuais As String
    Public Property CodigoCaixaIndividual As String
    Public Property DataRegistoDiario As String
    Public Property DataHoraAbertura As String
    Public Property NomeEmpresa As String
    Public Property EstadoRequisicao As String
    Public Property MensagemRequisicao As String
    Public Property ComandoSQL As String

    ''' <summary>
    ''' The closed state is text like every other field, so callers must interpret its value
    ''' themselves.
    ''' </summary>
    Public Property CaixaIndividualFechado As String

    Public Property CodigoAnoFiscal As String
End Class
