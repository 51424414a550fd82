Imports Newtonsoft.Json
Imports VelnoRo

''' <summary>
''' One client as the lists show it, and the client calls to the back-end.
''' </summary>
Public Class Cliente

    Public Property CodigoCliente As String
    Public Property NomeCliente As String
    Public Property NifCliente As String
    Public Property TelefoneCliente1 As String
    Public Property TelefoneCliente2 As String
    Public Property EstadoDeActivoPT As String

    ''' <summary>
    ''' The clients of the logged-in company.
    ''' </summary>
    Public Shared Function LISTAR_CLIENTES_DA_API() As List(Of Cliente)
        Return JsonConvert.DeserializeObject(Of List(Of Cliente))(CHAMAR_API("clientes?empresa=" & Uri.EscapeDataString(Navegacao.CodigoEmpresa & "")))
    End Function

    Public Shared Function ConverterParaJson(ByVal Cliente50 As Clientecompleto) As String
        Return JsonConvert.SerializeObject(Cliente50)
    End Function

    ''' <summary>
    ''' Saves the client (code "Novo" for a new one); returns the back-end's JSON
    ''' (ClienteCadastroResposta).
    ''' </summary>
    Public Shared Function CADASTRAR_CLIENTE(ByVal Json50 As String) As String
        Return CHAMAR_API("clientes/gravar", Json50)
    End Function

    Public Shared Function CONVERTER_JSON_DE_RESPOSTA_PARA_OBJECTO(ByVal Json50 As String) As ClienteCadastroResposta
        Return JsonConvert.DeserializeObject(Of ClienteCadastroResposta)(Json50)
    End Function

End Class
