' Reads and updates rows of the Alunos table through OleDb, using Caminho_do_Banco as the
' connection string, and maps each row onto an Aluno. The listing and the lookup select the same
' six columns in the same order and copy them by position into the properties, so the SELECT lists
' and the typed Get calls must change together. Each method opens its own connection, runs one
' command and closes it, and the calls share nothing but the connection string. The salary update
' reports success through a message box and returns nothing.
Imports System.Data.OleDb
Imports System.Runtime.CompilerServices

Public Class Aluno

#Region "Propriedades"
    Public Property Codigo As Integer
    Public Property Nome As String
    Public Property Idade As Integer
    Public Property Nome_do_Curso As String
    Public Property Salario As Double
    Public Property Eh_Efectivo As Boolean
#End Region

#Region "Metodos de classe"

    ''' <summary>
    ''' Id50 is a string, so the code is sent as a text parameter; Nothing is replaced by an empty
    ''' string before sending.
    ''' </summary>
    Public Shared Sub ACTUALIZAR_SALARIO(Id50 As String, Salario8050 As Double)
        Dim Comando50 As New OleDbCommand
        Dim Conecxao50 As New OleDbConnection
        Dim Leitor50 As OleDbDataReader
        Dim Sintaxe_SQL50 As String
        Conecxao50.ConnectionString = Caminho_do_Banco
        Conecxao50.Open()
        '################################################################

        Sintaxe_SQL50 = "UPDATE Alunos SET Salario = ? WHERE Codigo = ?"
        Comando50.CommandText = Sintaxe_SQL50
        Comando50.CommandType = CommandType.Text
        Comando50.Connection = Conecxao50
        ' OleDb ignores parameter names and binds by position, so Salario must be added before
        ' Codigo to match the order of the two ? marks.
        Comando50.Parameters.AddWithValue("@Salario", Salario8050)
        Comando50.Parameters.AddWithValue("@Codigo", If(Id50, String.Empty))
        ' The success message is shown only when a row has this code.
        Leitor50 = Comando50.ExecuteReader
        '################################################################
        If Leitor50.RecordsAffected > 0 Then MessageBox.Show("ACTUALIZADO COM SUCESSO")
        Conecxao50.Close()
    End Sub


    Public Shared Function LISTAR_ALUNOS() As List(Of Aluno)
        Dim Comando50 As New OleDbCommand
        Dim Conecxao50 As New OleDbConnection
        Dim Leitor50 As OleDbDataReader
        Dim Sintaxe_SQL50 As String
        Dim Aluno_Aux50 As Aluno
        Dim Lista_de_Alunos As List(Of Aluno)

        Conecxao50.ConnectionString = Caminho_do_Banco
        Conecxao50.Open()
        '################################################################

        '                     - O que vou buscar       - de onde
        Sintaxe_SQL50 = "SELECT Codigo, Nome, Curso, Idade, Salario, EhEfectivo FROM Alunos"  'SINTAXE SQL

        Sintaxe_SQL50 = Sintaxe_SQL50
        Comando50.CommandText = Sintaxe_SQL50
        Comando50.CommandType = CommandType.Text
        Comando50.Connection = Conecxao50
        Leitor50 = Comando50.ExecuteReader
        '################################################################
        Lista_de_Alunos = New List(Of Aluno)
        ' Read returns False after the last row, so an empty table yields an empty list, never
        ' Nothing.
        Do Until Leitor50.Read = False
            Aluno_Aux50 = New Aluno
            ' Ordinals follow the SELECT list: 0 Codigo, 1 Nome, 2 Curso, 3 Idade, 4 Salario, 5
            ' EhEfectivo; a NULL in any of them makes its typed Get call throw.
            Aluno_Aux50.Codigo = Leitor50.GetInt32(0)
            Aluno_Aux50.Nome = Leitor50.GetString(1)
            Aluno_Aux50.Nome_do_Curso = Leitor50.GetString(2)
            Aluno_Aux50.Idade = Leitor50.GetInt32(3)
            Aluno_Aux50.Salario = Leitor50.GetDouble(4)
            Aluno_Aux50.Eh_Efectivo = Leitor50.GetBoolean(5)
            '################################################################
            Lista_de_Alunos.Add(Aluno_Aux50)
            '################################################################
        Loop
        Conecxao50.Close()
        Return Lista_de_Alunos
    End Function

    ''' <summary>
    ''' The code is placed into the SQL text as digits; for example, 15 gives "WHERE cODIGO = 15".
    ''' When no row has the code, Nothing is returned.
    ''' </summary>
    Public Shared Function BUSCAR_POR_CODIGO(cODIGO_aLUNO50 As Integer) As Aluno
        Dim Comando50 As New OleDbCommand
        Dim Conecxao50 As New OleDbConnection
        Dim Leitor50 As OleDbDataReader
        Dim Sintaxe_SQL50 As String
        Dim Aluno50 As Aluno

        Conecxao50.ConnectionString = Caminho_do_Banco
        Conecxao50.Open()
        '################################################################

        'SINTAXE SQL
        '                     -         -   o que vou buscar          -     de onde       - Condição
        Sintaxe_SQL50 = "SELECT Codigo, Nome, Curso, Idade, Salario, EhEfectivo FROM Alunos WHERE cODIGO = " & cODIGO_aLUNO50 & ""


        Sintaxe_SQL50 = Sintaxe_SQL50
        Comando50.CommandText = Sintaxe_SQL50
        Comando50.CommandType = CommandType.Text
        Comando50.Connection = Conecxao50
        Leitor50 = Comando50.ExecuteReader

        '################################################################
        If Not Leitor50.Read() Then Conecxao50.Close() : Return Nothing
        Aluno50 = New Aluno
        ' The Finally closes the connection even when a typed Get fails, for example on a NULL
        ' Nome, and the exception then reaches the caller.
        Try
            Aluno50.Codigo = Leitor50.GetInt32(0)
            Aluno50.Nome = Leitor50.GetString(1)
            Aluno50.Nome_do_Curso = Leitor50.GetString(2)
            Aluno50.Idade = Leitor50.GetInt32(3)
            Aluno50.Salario = Leitor50.GetDouble(4)
            Aluno50.Eh_Efectivo = Leitor50.GetBoolean(5)
        Finally
            '################################################################
            Conecxao50.Close()
        End Try
        Return Aluno50
    End Function

#End Region

End Class
