''' <summary>
''' Holds one series value each for FT, FR, NC and RC, plus request status and message.
''' </summary>
Public Class ApiRespostabuscaSeries

    Public Property FT As String

    Public Property FR As String
    Public Property NC As String

    Public Property RC As String

    Public Property EstadoRequisicao As String
    Public Property MensagemRequisicao As String
End Class
