''' <summary>
''' The issuing company as the invoice document carries it.
''' </summary>
Public Class AgEmpresa
    Public Property NomeEmpresa As String
    Public Property NifEmpresa As String
    Public Property TefoneEmpresa As String
    Public Property EmailEmpresa As String
    Public Property PaisEmpresa As String
    Public Property ProvinciaEmpresa As String
    Public Property EnderecoEmpresa As String
End Class
