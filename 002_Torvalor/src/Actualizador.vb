' Sets one Boolean column on every row whose filter column equals the given text, and returns
' whether any row changed; only the filter value is a parameter.
Imports System.Data.OleDb
Public Class Actualizador
    Public Shared Function BOOLEANO_POR_STRING(Str_Conexao50 As String, Tabela50 As String, Nome_do_campo_por_Actualizar50 As String, Nome_do_campo_de_Filtro50 As String, Valor_do_Campo_de_filtro50 As String, Novo_Valor50 As Boolean) As Object
        Dim Conecxao50 As New OleDbConnection
        Dim Comando50 As New OleDbCommand
        Dim Leitor50 As OleDbDataReader
        Dim Sintaxe_SQL50 As String
        Dim Contador_de_Alteracoes50 As Integer
        Conecxao50.ConnectionString = Str_Conexao50
        Conecxao50.Open()
        ' The Boolean is concatenated as text, so for True the command reads "UPDATE <tabela> SET
        ' <campo> = True WHERE <filtro> = ?".
        Sintaxe_SQL50 = "UPDATE " & Tabela50 & " SET " & Nome_do_campo_por_Actualizar50 & " = " & Novo_Valor50 & " WHERE " & Nome_do_campo_de_Filtro50 & " = ?"
        Comando50.CommandText = Sintaxe_SQL50
        Comando50.CommandType = CommandType.Text
        Comando50.Connection = Conecxao50
        Comando50.Parameters.AddWithValue("@Filtro", If(Valor_do_Campo_de_filtro50, String.Empty))
        Leitor50 = Comando50.ExecuteReader

        ' RecordsAffected counts the changed rows, so a filter matching two rows gives 2 and True,
        ' and no match gives 0 and False.
        Contador_de_Alteracoes50 = Leitor50.RecordsAffected
        Conecxao50.Close()

        If Contador_de_Alteracoes50 >= 1 Then
            Return True
        Else
            Return False
        End If
    End Function

End Class
