''' <summary>
''' Holds eight String properties with no logic; every value is Nothing until assigned.
''' </summary>
Public Class UtilizadorEutenticaResposta

    ''' <summary>
    ''' A String rather than Boolean, so any text is accepted here.
    ''' </summary>
    Public Property ExistePT As String
    Public Property CodigoEmpresaNosUtilizadores As String
    Public Property NomeCompletoDoUtilizador As String
    Public Property ApelidoDoUtilizaor As String
    Public Property TelefoneDoUtilizador As String
    Public Property EmailDoUtilizador As String
    Public Property CodigoLojaPadraoNosutilizadores As String
    Public Property NomeEmpresa As String

End Class
