' Stores and reads named text values in the VariaveisDeSistema table, one row per Nome holding its
' Valor. Both methods build the same connection string, open a connection for a single command and
' close it in a Finally, so a database error still releases the connection before it propagates.
Imports System.Data
Imports System.Data.OleDb
''' <summary>
''' These methods use TorvalorSystem.accdb in the executable's folder, not the database named by
''' Caminho_do_Banco.
''' </summary>
Public Class Aplicacao

#Region " VARIÁVEIS DE SISTEMA "
    Public Shared Sub ACTUALIZAR_UMA_VARIAVEL_STRING_DO_SISTEMA(Nome_da_Variavel50 As String, Valor50 As String)
        Dim Caminho_do_TorvalorSystem As String
        Dim StringDeConexao As String

        '############################################################

        Caminho_do_TorvalorSystem = Application.StartupPath & "/TorvalorSystem.accdb"

        StringDeConexao = "Provider='Microsoft.ACE.OLEDB.12.0';Data Source='" & Caminho_do_TorvalorSystem & "'"
        Dim Conecxao50 As New OleDbConnection
        Dim Comando50 As New OleDbCommand
        Dim Leitor50 As OleDbDataReader
        Dim Sintaxe_SQL50 As String

        Conecxao50.ConnectionString = StringDeConexao
        Conecxao50.Open()

        ' Parameters bind by position, so Valor is added before Nome to match the order of the ?
        ' marks.
        Sintaxe_SQL50 = "UPDATE VariaveisDeSistema SET Valor = ? WHERE Nome = ?"
        Comando50.CommandText = Sintaxe_SQL50
        Comando50.CommandType = CommandType.Text
        Comando50.Connection = Conecxao50
        Comando50.Parameters.AddWithValue("@Valor", If(Valor50, String.Empty))
        Comando50.Parameters.AddWithValue("@Nome", If(Nome_da_Variavel50, String.Empty))
        Try
            ' The confirmation appears once the command runs without an exception, whatever the
            ' number of rows changed, so an unknown Nome still shows it.
            Leitor50 = Comando50.ExecuteReader
            '################################################################
            MessageBox.Show("Acção bem sucedida!", "Actualização de variável do sistema")
        Finally
            Conecxao50.Close()
        End Try
    End Sub

    Public Shared Function BUSCAR_VALOR_DE_UMA_VARIAVEL_DO_SISTEMA(Nome_da_Variavel50 As String) As String
        Dim Caminho_do_TorvalorSystem As String
        Dim StringDeConexao As String
        Caminho_do_TorvalorSystem = Application.StartupPath & "/TorvalorSystem.accdb"

        StringDeConexao = "Provider='Microsoft.ACE.OLEDB.12.0';Data Source='" & Caminho_do_TorvalorSystem & "'"

        Dim Conecxao50 As New OleDbConnection
        Dim Comando50 As New OleDbCommand
        Dim Leitor50 As OleDbDataReader
        Dim Sintaxe_SQL50 As String
        Dim Valor50 As String

        Conecxao50.ConnectionString = StringDeConexao
        Conecxao50.Open()
        Sintaxe_SQL50 = "SELECT Valor FROM VariaveisDeSistema WHERE Nome = ?"
        Comando50.CommandText = Sintaxe_SQL50
        Comando50.CommandType = CommandType.Text
        Comando50.Connection = Conecxao50
        Comando50.Parameters.AddWithValue("@Nome", If(Nome_da_Variavel50, String.Empty))
        Leitor50 = Comando50.ExecuteReader
        ' The result of Read is not checked: when no row has this Nome, GetString throws, the
        ' Finally closes the connection and the exception reaches the caller; a NULL Valor does
        ' the same.
        Leitor50.Read()
        Try
            Valor50 = Leitor50.GetString(0)
        Finally
            Conecxao50.Close()
        End Try
        Return Valor50
    End Function
#End Region

End Class
