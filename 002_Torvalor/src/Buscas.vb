Imports System.Data.OleDb
''' <summary>
''' Gives the next number for a numeric column as its largest value plus one, with a new connection
''' opened and closed for each call.
''' </summary>
Public Class Buscas

    'DEVOLVE O MAIOR NUMERO DA COLUNA MAIS UM (1 QUANDO A TABELA ESTA VAZIA)
    Public Shared Function BUSCAR_NOVA_NUMERACAO(ByVal String_de_Conexao50 As String, ByVal Tabela50 As String, ByVal Coluna50 As String) As Integer

        Using Conexao As New OleDbConnection(String_de_Conexao50)
            Conexao.Open()
            ' Coluna50 and Tabela50 go into the SQL text exactly as given, so they must be real
            ' column and table names for the OLE DB provider.
            Dim ComandoSQL As New OleDbCommand("SELECT MAX(" & Coluna50 & ") FROM " & Tabela50, Conexao)
            Dim Ultima_Numeracao As Object = ComandoSQL.ExecuteScalar()
            ' MAX on an empty table yields DBNull, so numbering starts at 1; if the column's
            ' largest value is 41, the result is 42.
            If Ultima_Numeracao Is Nothing OrElse IsDBNull(Ultima_Numeracao) Then
                Return 1
            End If
            Return CInt(Ultima_Numeracao) + 1
        End Using

    End Function

End Class
