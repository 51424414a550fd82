''' <summary>
''' The lists the sales screen picks from, loaded by Navegacao.CARREGAR_DADOS_DE_EXTRA, and the
''' logged-in company and user under the names the client screens read.
''' </summary>
Public Module ModuloBancoDedados

    Public Lista_de_Clientes As New List(Of Cliente)
    Public Lista_de_Produtos As New List(Of Produto)
    Public Lista_de_Formas_de_Pagamento As New List(Of FormaDePagamento)

    Public ReadOnly Property CodigoEmpresaLogada As String
        Get
            Return Navegacao.CodigoEmpresa
        End Get
    End Property

    Public ReadOnly Property UsernameLogado As String
        Get
            Return Navegacao.Username
        End Get
    End Property

    Public Sub LISTAR_TODOS_CLIENTES()
        Lista_de_Clientes = Cliente.LISTAR_CLIENTES_DA_API()
    End Sub

End Module
