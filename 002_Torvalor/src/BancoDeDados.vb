Imports System.Data.OleDb
''' <summary>
''' Both functions run SELECT * on the named table and read only the reader's schema table, which
''' has one row per result column with its name in ColumnName; no data rows are read.
''' </summary>
Public Class BancoDeDados
    Public Shared Function ESTE_ATRIBUTO_EXISTE_NESTA_TABELA(StCon50 As String, Atributo50 As String, NomeTabela50 As String) As Boolean
        Using Conexao1 As New OleDb.OleDbConnection(StCon50)
            ' Open sits outside the Try, so a bad connection string throws to the caller instead
            ' of returning False.
            Conexao1.Open()

            Dim StSQL As String = "SELECT * FROM " & NomeTabela50 & ""
            Try
                Dim Command1 As New OleDb.OleDbCommand(StSQL, Conexao1)

                Dim DataReader1 As OleDb.OleDbDataReader = Command1.ExecuteReader()
                Dim AtributoExiste As Boolean = False

                Dim TabelaDeEsquema As DataTable = DataReader1.GetSchemaTable
                For Each LinhaDaTabelaDeEsquema As DataRow In TabelaDeEsquema.Rows()
                    ' Exact, case-sensitive comparison, so Nome does not match nome.
                    If LinhaDaTabelaDeEsquema("ColumnName").ToString = Atributo50 Then
                        AtributoExiste = True
                        Exit For
                    End If
                Next
                If AtributoExiste = True Then
                    Return True
                Else
                    Return False
                End If
            Catch ex As Exception
                ' Any failure running the query, such as a table that does not exist, returns
                ' False here, so False does not tell a missing column from a missing table.
                Return False
            End Try
        End Using
    End Function
    ''' <summary>
    ''' Infers that the table exists when the query succeeds and lists a column the caller knows it
    ''' has; a real table lacking that column still gives False.
    ''' </summary>
    Public Shared Function ESTA_TABELA_EXISTE(StCon50 As String, AtributoQueRealmenteExiste50 As String, NomeTabela50 As String) As Boolean
        Using Conexao1 As New OleDb.OleDbConnection(StCon50)
            Conexao1.Open()
            Dim StSQL As String = "SELECT * FROM " & NomeTabela50 & ""
            Dim Command1 As New OleDb.OleDbCommand(StSQL, Conexao1)
            Try
                Dim DataReader1 As OleDb.OleDbDataReader = Command1.ExecuteReader()
                Dim AtributoExiste As Boolean = False
                Dim TabelaDeEsquema As DataTable = DataReader1.GetSchemaTable
                For Each LinhaDaTabelaDeEsquema As DataRow In TabelaDeEsquema.Rows()
                    If LinhaDaTabelaDeEsquema("ColumnName").ToString = AtributoQueRealmenteExiste50 Then
                        AtributoExiste = True
                        Exit For
                    End If
                Next
                If AtributoExiste = True Then
                    Return True
                Else
                    Return False
                End If
            Catch ex As Exception
                Return False
            End Try
        End Using
    End Function
End Class
