''' <summary>
''' Four public String fields with no logic, Nothing until assigned.
''' </summary>
Public Class VendaCadastroResposta

    Public Estado As String
    Public Mensagem As String
    Public CodigoVenda As String
    Public CodigoVendaAGT As String

End Class
