''' <summary>
''' Holds four String properties with no logic; each stays Nothing until assigned.
''' </summary>
Public Class ClienteCadastroResposta

    Public Property CodigoCliente As String
    Public Property EstadoDaOperacao As String
    Public Property NifDoCliente As String
    Public Property MensagemResultante As String

End Class
