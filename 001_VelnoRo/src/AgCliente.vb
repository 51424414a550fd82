''' <summary>
''' The customer as the invoice document carries it.
''' </summary>
Public Class AgCliente
    Public Property CodigoCliente As String
    Public Property NomeCliente As String
    Public Property NifCliente As String
    Public Property TelefoneCliente As String
    Public Property EmailCliente As String
    Public Property NomePaisCliente As String
    Public Property NomeProvinciaCliente As String
    Public Property EnderecoCliente As String
End Class
