''' <summary>
''' The code and NIF of a client chosen by name on the sales screen.
''' </summary>
Public Class ClienteResumoParaTelaDeVenda

    Public Property CodigoCliente As String
    Public Property ContribuinteCliente As String

    ''' <summary>
    ''' The client named Nome50 in ModuloBancoDedados.Lista_de_Clientes; an unknown name gives the
    ''' codes "Vazio".
    ''' </summary>
    Public Shared Function BUSCAR_CLIENTE_POR_NOME(ByVal ProjectoFonte50 As String, ByVal Nome50 As String) As ClienteResumoParaTelaDeVenda
        Dim cliente50 = ModuloBancoDedados.Lista_de_Clientes.FirstOrDefault(Function(c) c.NomeCliente = Nome50)
        If cliente50 Is Nothing Then Return New ClienteResumoParaTelaDeVenda With {.CodigoCliente = "Vazio", .ContribuinteCliente = "Vazio"}
        Return New ClienteResumoParaTelaDeVenda With {.CodigoCliente = cliente50.CodigoCliente, .ContribuinteCliente = cliente50.NifCliente}
    End Function

End Class
