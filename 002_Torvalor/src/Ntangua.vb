' Inserts one date as a new TabelaData row through OleDb. Each call opens its own connection from
' Caminho_do_Banco and closes it in a Finally block.
Imports System.Data.OleDb
Public Class Ntangua

    'Data: 22.01.2016
    'Finalidade: Definir as funcoes da data , mês ,dia , anos etc.

    Public Property Codigo As Integer
    Public Property Data As Date

    Private Sub INSERIR_DATA(ByVal Data50 As Date)

        Dim Ses As New OleDbConnection
        Dim Cmd As New OleDbCommand
        Dim Dtr As OleDbDataReader
        Dim Query As String


        Ses.ConnectionString = Caminho_do_Banco
        Ses.Open()


        Query = "INSERT INTO TabelaData (DataCompleta) Values (?)"


        Cmd.CommandText = Query
        Cmd.CommandType = CommandType.Text
        Cmd.Connection = Ses
        ' CStr formats the date by the current culture, so the stored text depends on the
        ' machine's settings.
        Cmd.Parameters.AddWithValue("?", CStr(Data50))


        Try
            Dtr = Cmd.ExecuteReader

            MessageBox.Show("ADICIONADO COM SUCESSO")

        Finally
            Ses.Close()
        End Try
    End Sub


End Class
