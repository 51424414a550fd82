Imports System.Data.OleDb
''' <summary>
''' Each instance mirrors one row of the AtributosADD table, whose JaExiste flag marks whether an
''' attribute is already present. The shared functions read and update that table through the
''' connection string passed to each, and each call opens its own connection.
''' </summary>
Public Class ColunasUpDate
    Public Property CodigoColuna As String
    Public Property NomeTabela As String
    Public Property NomeColuna As String
    Public Property TipoDeDados As String
    Public Property LetraTipoDeDados As String
    Public Property TipoDeDadosDetalhe As String
    Public Property VersaoDoAplicativo As Integer
    Public Property ValorPadrao As String
    ''' <summary>
    ''' Returns the CodigoAributo of every row still flagged JaExiste = False, in the order the
    ''' database yields them; the list is empty when every row is flagged or the table is empty.
    ''' </summary>
    Public Shared Function LISTAR_CODIGO(StConecaoLocalDaRAIZ50 As String) As List(Of String)
        Dim Consulta As String
        Dim Conecao As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand
        Conecao.ConnectionString = StConecaoLocalDaRAIZ50
        Conecao.Open()
        Dim WhereConsulta As String
        WhereConsulta = " WHERE" & " " & "JaExiste = False"
        Consulta = " SELECT CodigoAributo FROM AtributosADD" & WhereConsulta & ""
        Consulta = Consulta
        Comando.CommandText = Consulta
        Comando.CommandType = System.Data.CommandType.Text
        Comando.Connection = Conecao
        Dim DataReader1 As OleDb.OleDbDataReader = Comando.ExecuteReader
        Dim CodigoColuna As String
        Dim Lista As New List(Of String)
        Dim Contador As Integer = 0
        While DataReader1.Read()
            CodigoColuna = DataReader1(0)
            Lista.Add(CodigoColuna)

        End While
        Conecao.Close()
        Return Lista
    End Function
    ''' <summary>
    ''' Sets JaExiste for the row whose code matches and returns True only when exactly one row
    ''' changed, so an unknown code, or a code present on two rows, gives False.
    ''' </summary>
    Public Shared Function ACTUALIZAR_EXISTENCIA1(StConecaoLocalDaRAIZ50 As String, CodigoAtributo50 As String, JaExiste50 As Boolean) As Boolean
        Dim Consulta As String
        Dim Conecao As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand
        Conecao.ConnectionString = StConecaoLocalDaRAIZ50
        Conecao.Open()
        Dim ColumaAlterar As String
        ' VB turns the Boolean into the text True or False, so the SQL reads, for example,
        ' JaExiste = True; only the code travels as a parameter.
        ColumaAlterar = "JaExiste" & " = " & JaExiste50 & ""
        Dim WhereConsulta As String
        WhereConsulta = " WHERE" & " " & "CodigoAributo = ?"
        Consulta = "UPDATE AtributosADD SET " & "" & ColumaAlterar & "" & "" & WhereConsulta & ""
        Consulta = Consulta

        Comando.CommandText = Consulta
        Comando.CommandType = System.Data.CommandType.Text
        Comando.Connection = Conecao
        ' OLE DB binds ? placeholders by position, so the parameter name has no effect; Nothing is
        ' swapped for an empty string so AddWithValue never receives a null.
        Comando.Parameters.AddWithValue("?", If(CodigoAtributo50, ""))
        Dim DataReader1 As OleDb.OleDbDataReader = Comando.ExecuteReader
        ' ExecuteReader runs the UPDATE, and RecordsAffected then holds the number of changed
        ' rows, read before the connection closes.
        Dim RegistosAfectados As Integer = DataReader1.RecordsAffected
        Conecao.Close()
        If RegistosAfectados = 1 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Resets the flag on every row because there is no WHERE clause, so afterwards LISTAR_CODIGO
    ''' and LISTAR_VARIAVEIS_ATRINUTO_INEXISTENTES return every attribute until
    ''' ACTUALIZAR_EXISTENCIA1 marks them again.
    ''' </summary>
    Public Shared Function DESACTUALIZAR_TODAS_EXISTENCIAS(StConecaoLocalDaRAIZ50 As String) As Boolean
        Dim Consulta As String
        Dim Conecao As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand
        Conecao.ConnectionString = StConecaoLocalDaRAIZ50
        Conecao.Open()
        Dim ColumaAlterar As String
        ColumaAlterar = "JaExiste = False"
        Consulta = "UPDATE AtributosADD SET " & "" & ColumaAlterar & "" & ""
        Consulta = Consulta
        Comando.CommandText = Consulta
        Comando.CommandType = System.Data.CommandType.Text
        Comando.Connection = Conecao
        Dim DataReader1 As OleDb.OleDbDataReader = Comando.ExecuteReader
        Dim RegistosAfectados As Integer = DataReader1.RecordsAffected
        Conecao.Close()
        ' Every row is updated, so this is True when AtributosADD holds at least one row.
        If RegistosAfectados >= 1 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Loads the eight stored fields of the row with the given code into a new instance; if no row
    ''' matches, or a field is null, it throws instead of returning an empty object.
    ''' </summary>
    Public Shared Function BUSCAR_UM_ATRIBUTO_POR_CODIGO(StConecaoLocalDaRAIZ50 As String, CodigoAtributo50 As String) As ColunasUpDate
        Dim Consulta As String
        Dim Conecao As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand
        Conecao.ConnectionString = StConecaoLocalDaRAIZ50
        Conecao.Open()
        ' Campo1 ends with a comma and Campo2 starts without a space, giving
        ' TipoDeDados,LetraTipoDados, which the SQL parser accepts.
        Dim Campo1 As String = "CodigoAributo, NomeTabela, NomeAtributo, TipoDeDados,"
        Dim Campo2 As String = "LetraTipoDados, TipoDeDadosDetalhe, VersaoDoAplicativo, ValorPadrao"
        Dim Campos As String = Campo1 & Campo2

        Dim WhereConsulta As String
        WhereConsulta = " WHERE" & " " & "CodigoAributo = ?"
        Consulta = "SELECT " & Campos & " FROM AtributosADD" & "" & WhereConsulta & ""
        Consulta = Consulta

        Comando.CommandText = Consulta
        Comando.CommandType = System.Data.CommandType.Text
        Comando.Connection = Conecao
        Comando.Parameters.AddWithValue("?", If(CodigoAtributo50, ""))
        Dim DataReader1 As OleDb.OleDbDataReader = Comando.ExecuteReader
        Dim ListaDeVariaveisNaoUPD As New List(Of ColunasUpDate)
        ' When no row matches, Read returns False and the first field read below throws, so the
        ' caller gets an exception.
        DataReader1.Read()
        Dim Atributo As New ColunasUpDate
        Try
            ' Ordinals follow the order of Campos, so adding or reordering a field means changing
            ' both. Each value is converted implicitly, so a DBNull field throws, and column 6
            ' must convert to Integer.
            Atributo.CodigoColuna = DataReader1(0)
            Atributo.NomeTabela = DataReader1(1)
            Atributo.NomeColuna = DataReader1(2)
            Atributo.TipoDeDados = DataReader1(3)
            Atributo.LetraTipoDeDados = DataReader1(4)
            Atributo.TipoDeDadosDetalhe = DataReader1(5)
            Atributo.VersaoDoAplicativo = DataReader1(6)
            Atributo.ValorPadrao = DataReader1(7)
        Finally
            ' Runs whether or not a conversion above throws, so the connection is closed before
            ' any exception reaches the caller.
            Conecao.Close()
        End Try

        Dim func As Boolean = True
        Return Atributo

    End Function
    ''' <summary>
    ''' Returns a fully loaded ColunasUpDate for every row, flagged or not, in the order the codes
    ''' are read.
    ''' </summary>
    Public Shared Function LISTAR_VARIAVEIS_TODAS_VARIAVEIS(StConecaoLocalDaRAIZ50 As String) As List(Of ColunasUpDate)
        Dim Consulta As String
        Dim Conecao As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand
        Conecao.ConnectionString = StConecaoLocalDaRAIZ50
        Conecao.Open()
        Dim WhereConsulta As String
        WhereConsulta = ""
        Consulta = "SELECT CodigoAributo FROM AtributosADD" & WhereConsulta & ""
        Consulta = Consulta
        Comando.CommandText = Consulta
        Comando.CommandType = System.Data.CommandType.Text
        Comando.Connection = Conecao
        Dim DataReader1 As OleDb.OleDbDataReader = Comando.ExecuteReader
        Dim ListaDeVariaveis As New List(Of ColunasUpDate)
        Dim Contador As Integer = 0
        While DataReader1.Read()
            Contador = Contador + 1
            Dim CodigoAtributo As String = DataReader1(0)
            Dim Atributo As New ColunasUpDate
            ' BUSCAR_UM_ATRIBUTO_POR_CODIGO opens its own connection while this reader is still
            ' open, so n codes cost n+1 queries. For example, 3 rows mean 1 code query plus 3
            ' lookups.
            Atributo = BUSCAR_UM_ATRIBUTO_POR_CODIGO(StConecaoLocalDaRAIZ50, CodigoAtributo)
            ListaDeVariaveis.Add(Atributo)
        End While
        Conecao.Close()
        Return ListaDeVariaveis
    End Function
    ''' <summary>
    ''' Same as LISTAR_VARIAVEIS_TODAS_VARIAVEIS but limited to rows with JaExiste = False, the same
    ''' codes LISTAR_CODIGO returns, each expanded into a full record.
    ''' </summary>
    Public Shared Function LISTAR_VARIAVEIS_ATRINUTO_INEXISTENTES(StConecaoLocalDaRAIZ50 As String) As List(Of ColunasUpDate)
        Dim Consulta As String
        Dim Conecao As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand
        Conecao.ConnectionString = StConecaoLocalDaRAIZ50
        Conecao.Open()
        Dim WhereConsulta As String
        WhereConsulta = " WHERE" & " " & "JaExiste = False"
        Consulta = "SELECT CodigoAributo FROM AtributosADD" & WhereConsulta & ""
        Consulta = Consulta
        Comando.CommandText = Consulta
        Comando.CommandType = System.Data.CommandType.Text
        Comando.Connection = Conecao
        Dim DataReader1 As OleDb.OleDbDataReader = Comando.ExecuteReader
        Dim ListaDeVariaveisNaoUPD As New List(Of ColunasUpDate)
        Dim Contador As Integer = 0
        While DataReader1.Read()
            Contador = Contador + 1
            Dim CodigoAtributo As String = DataReader1(0)
            Dim Atributo As New ColunasUpDate
            Atributo = BUSCAR_UM_ATRIBUTO_POR_CODIGO(StConecaoLocalDaRAIZ50, CodigoAtributo)
            ListaDeVariaveisNaoUPD.Add(Atributo)
        End While
        Conecao.Close()
        Return ListaDeVariaveisNaoUPD
    End Function
End Class
