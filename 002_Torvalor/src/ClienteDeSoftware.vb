' Maps rows of the Tb00Licenciamentos table to ClienteDeSoftware objects and runs the table's
' operations through OleDb: create, look up, list, soft-delete, count installed machines and test
' existence. Each shared method opens its own connection from the given connection string and
' closes it before returning. Values stored by ADICIONAR are what the later calls search for: its
' returned string matches CodigoLicenca, and the serial it writes into Designacao is what
' REGISTAR_UMA_MAQUINA, BUSCAR_CODIGO_POR_DESIGNACAO and ESTA_LICENCA_EXISTE compare against.
' LISTAR builds its list by calling BUSCAR once per row.
Imports System.Data.OleDb

Public Class ClienteDeSoftware

    Public Property NumeroOrdem As Integer
    Public Property CodigoLicenca As String
    ''' <summary>
    ''' Holds the Designacao column, which ADICIONAR fills with the generated serial rather than a
    ''' free-text description.
    ''' </summary>
    Public Property Designaca As String
    Public Property Tempo_em_dias As Integer
    Public Property Maximo As Integer
    Public Property Instalados As Integer
    Public Property Bloqueado As Boolean
    Public Property Excluido As Boolean
    Public Property DataInstalacao As Date
    ''' <summary>
    ''' Filled by BUSCAR from the DataHoraLastUpDate column, not from a column of the same name.
    ''' </summary>
    Public Property DataActualizacao As Date
    Public Property DataREGISTO As Date
    Public Property DataHoraREGISTO As Date
    Public Property DataActivacao As Date
    Public Property Username As String
    Public Property NifDoCliente As String
    Public Property CodigoDoModulo As String
    Public Property NomeDoModulo As String

    Public Property NomeDeRegisto As String


    ''' <summary>
    ''' Loads one row whose CodigoLicenca or Designacao equals the given value, so either the code
    ''' returned by ADICIONAR or the serial finds the same row. A matching row must exist: if none
    ''' does, Read returns False and the first Item access raises an exception. Rows with Excluido
    ''' set are returned as well.
    ''' </summary>
    Public Shared Function BUSCAR(String_de_Conexao50 As String, CodigoLicenca50 As String) As ClienteDeSoftware

        Dim conn As New OleDbConnection
        Dim comm As New OleDbCommand

        conn.ConnectionString = (String_de_Conexao50)

        conn.Open()

        Const Nome_da_Tabela As String = "Tb00Licenciamentos"

        ' Each fragment ends with a comma, so joining them with no separator still gives a valid
        ' column list. The column order fixes the ordinals read below.
        Const campos_e_parametros101 As String =
        "Numeracao, CodigoLicenca, Designacao, NomeDeRegisto, TempoEmDias,"

        Const campos_e_parametros102 As String =
            "ComputadoresMaximo, ComputadoresInstalados, Bloqueado, NifDoCliente,"

        Const campos_e_parametros103 As String =
            "CodigoDoModulo, DataRegisto, DataHoraRegisto, DataHoraLastUpDate,"

        Const campos_e_parametros104 As String =
        "DataInstalacao, DataActivacao, Excluido, Username"

        Dim campos_e_parametros1 = String.Concat(campos_e_parametros101, campos_e_parametros102, campos_e_parametros103, campos_e_parametros104)

        Dim Condicao_a_testar As String

        Condicao_a_testar = " WHERE CodigoLicenca = ? or Designacao = ?"

        Dim sql As String = String.Concat("SELECT ", campos_e_parametros1, " FROM ", Nome_da_Tabela, Condicao_a_testar, "")

        sql = sql

        comm.CommandText() = (sql)
        comm.CommandType = CommandType.Text
        comm.Connection = conn
        ' OleDb binds "?" markers by position and ignores the names, so the same value is added
        ' twice: once for CodigoLicenca and once for Designacao.
        comm.Parameters.AddWithValue("?", If(CodigoLicenca50, ""))
        comm.Parameters.AddWithValue("?", If(CodigoLicenca50, ""))

        Dim dr As OleDbDataReader = comm.ExecuteReader
        dr.Read()

        Dim Cliente As New ClienteDeSoftware()

        ' Ordinals follow the SELECT list. For example, 12 is DataHoraLastUpDate and 13 is
        ' DataInstalacao. A NULL in any column fails the implicit conversion to the property type.
        Cliente.NumeroOrdem = dr.Item(0)
        Cliente.CodigoLicenca = dr.Item(1)
        Cliente.Designaca = dr.Item(2)
        Cliente.NomeDeRegisto = dr.Item(3)
        Cliente.Tempo_em_dias = dr.Item(4)
        Cliente.Maximo = dr.Item(5)
        Cliente.Instalados = dr.Item(6)
        Cliente.Bloqueado = dr.Item(7)
        Cliente.NifDoCliente = dr.Item(8)
        Cliente.CodigoDoModulo = dr.Item(9)
        Cliente.DataREGISTO = dr.Item(10)
        Cliente.DataHoraREGISTO = dr.Item(11)
        Cliente.DataActualizacao = dr.Item(12)
        Cliente.DataInstalacao = dr.Item(13)
        Cliente.DataActivacao = dr.Item(14)
        Cliente.Excluido = dr.Item(15)
        Cliente.Username = dr.Item(16)

        conn.Close()

        Return Cliente

    End Function


    ''' <summary>
    ''' Inserts a new license row and returns the string form of its Numeracao, which is stored as
    ''' CodigoLicenca. The serial generated from time, module and NIF goes into Designacao.
    ''' ComputadoresInstalados starts at 0, and Bloqueado and Excluido start at False.
    ''' </summary>
    Public Shared Function ADICIONAR(String_de_Conexao50 As String,
                                     Tempo50 As Integer,
                                     Maximo50 As Integer,
                                     NIF50 As String,
                                     NomeDeRegisto50 As String,
                                     IdModulo50 As String,
                                     Username50 As String) As String

        Dim SerialRendaniaSeedCodificador1 As New SerialRendaniaCodificador(Tempo50, IdModulo50, NIF50)

        Dim SerialLicenca As String = SerialRendaniaSeedCodificador1.Serial_final

        Dim Instalados As Integer = 0

        ' Both date-only values are today's date with no time part, while DataHoraDoRegisto keeps
        ' the current time. They are written into the SQL text as strings in the current culture's
        ' date format.
        Dim DataDoRegisto As Date = Now.Date

        Dim DataLastUp As Date = Now.Date

        Dim DataHoraDoRegisto As Date = Now

        ' The new number is fetched before the connection opens. Its string form, built with a
        ' length argument of 2, becomes CodigoLicenca.
        Dim Numeracao50 = Buscas.BUSCAR_NOVA_NUMERACAO(String_de_Conexao50, "Tb00Licenciamentos", "Numeracao")

        Dim Numeracao50_string = Converter.Converter_Numero_inteiro_em_String_e_definir_o_Comprimento(Numeracao50, 2)

        Dim conn As New OleDbConnection
        Dim comm As New OleDbCommand

        conn.ConnectionString = (String_de_Conexao50)

        conn.Open()



        Dim campos_e_parametros101 As String = "Numeracao, CodigoLicenca, Designacao, NomeDeRegisto, TempoEmDias,"

        Dim campos_e_parametros102 As String = "ComputadoresMaximo, ComputadoresInstalados,"

        Dim campos_e_parametros103 As String = "Bloqueado, NifDoCliente, CodigoDoModulo, DataRegisto, DataHoraRegisto,"

        Dim campos_e_parametros104 As String = "DataHoraLastUpDate, DataInstalacao, DataActivacao, Excluido, Username"

        Dim campos_e_parametros As String = String.Concat(campos_e_parametros101, campos_e_parametros102, campos_e_parametros103, campos_e_parametros104)

        ' The VALUES list mixes literals and four "?" markers. By position, those markers are
        ' NomeDeRegisto, NifDoCliente, CodigoDoModulo and Username, in the same order as the
        ' AddWithValue calls below.
        Dim parametros_1 As String = "" & Numeracao50 & ", '" & Numeracao50_string & "', '" & SerialLicenca & "', ?, " & Tempo50 & ","

        Dim parametros_2 As String = "" & Maximo50 & ", " & Instalados & ", "

        Dim parametros_3 As String = "False, ?, ?, '" & DataDoRegisto & "', '" & DataHoraDoRegisto & "',"

        ' DataHoraLastUpDate gets the registration timestamp. DataInstalacao and DataActivacao
        ' both get today's date.
        Dim parametros_4 As String = "'" & DataHoraDoRegisto & "', '" & DataLastUp & "', '" & DataLastUp & "', False, ?"

        Dim parametros As String = String.Concat(parametros_1, parametros_2, parametros_3, parametros_4)

        Dim sql As String = String.Concat("INSERT INTO Tb00Licenciamentos (", campos_e_parametros, ") VALUES (", parametros, ")")

        Dim sql_2 As String = sql


        comm.CommandText() = (sql_2)
        comm.CommandType = CommandType.Text
        comm.Connection = conn
        ' The order here must match the "?" positions in the VALUES list. Swapping two calls would
        ' store, for example, the NIF in NomeDeRegisto.
        comm.Parameters.AddWithValue("?", If(NomeDeRegisto50, ""))
        comm.Parameters.AddWithValue("?", If(NIF50, ""))
        comm.Parameters.AddWithValue("?", If(IdModulo50, ""))
        comm.Parameters.AddWithValue("?", If(Username50, ""))

        Dim DR As OleDbDataReader = comm.ExecuteReader

        conn.Close()

        Return Numeracao50_string

    End Function


    ''' <summary>
    ''' Reports only whether a connection can be opened with the string. Any exception, including a
    ''' malformed string, becomes False.
    ''' </summary>
    Public Shared Function existe_conexao(String_de_Conexao50 As String) As Boolean

        Dim conn As New OleDbConnection
        Dim comm As New OleDbCommand

        conn.ConnectionString = (String_de_Conexao50)

        Try

            conn.Open()
            conn.Close()
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Adds one to ComputadoresInstalados on rows matching the serial in Designacao, the client NIF
    ''' and NomeDeRegisto. The result is RecordsAffected, so 0 means nothing matched and nothing
    ''' changed. The statement itself does not compare the count with ComputadoresMaximo.
    ''' </summary>
    Public Shared Function REGISTAR_UMA_MAQUINA(String_de_Conexao50 As String,
                                                nif50 As String,
                                                Licenca50 As String,
                                                UsernameCliente50 As String) As Integer

        Dim conn As New OleDbConnection
        Dim comm As New OleDbCommand
        conn.ConnectionString = (String_de_Conexao50)

        conn.Open()


        Dim Campo_A_Selecionar_atualizar As String
        Campo_A_Selecionar_atualizar = "ComputadoresInstalados = ComputadoresInstalados + 1"

        Dim condicao1 As String = " WHERE Designacao = ? and NifDoCliente = ?"

        Dim condicao2 As String = " and NomeDeRegisto = ?"

        Dim Condicao_a_testar As String = String.Concat(condicao1, condicao2)

        Dim sql As String = String.Concat("UPDATE Tb00Licenciamentos SET ", Campo_A_Selecionar_atualizar, "", Condicao_a_testar, "")

        comm.CommandText() = (sql)
        comm.CommandType = CommandType.Text
        comm.Connection = conn
        ' Positional binding: serial, then NIF, then the registration name, following the WHERE
        ' clause order.
        comm.Parameters.AddWithValue("?", If(Licenca50, ""))
        comm.Parameters.AddWithValue("?", If(nif50, ""))
        comm.Parameters.AddWithValue("?", If(UsernameCliente50, ""))

        Dim DR As OleDbDataReader = comm.ExecuteReader
        Dim Linhas As Integer = DR.RecordsAffected

        conn.Close()

        Return Linhas

    End Function


    ''' <summary>
    ''' Soft delete: sets Excluido to True on rows with the given CodigoLicenca and leaves the row
    ''' in the table.
    ''' </summary>
    Public Shared Function EXCLUIR(String_de_Conexao50 As String,
                                   CodigoLicenca50 As String) As Boolean

        Dim conn As New OleDbConnection
        Dim comm As New OleDbCommand
        conn.ConnectionString = (String_de_Conexao50)
        conn.Open()

        Dim Condicao_a_testar = " WHERE CodigoLicenca = ?"
        Dim sql As String = String.Concat("UPDATE Tb00Licenciamentos SET Excluido = True", Condicao_a_testar, "")

        comm.CommandText() = (sql)
        comm.CommandType = CommandType.Text
        comm.Connection = conn
        comm.Parameters.AddWithValue("?", If(CodigoLicenca50, ""))

        Dim DR As OleDbDataReader = comm.ExecuteReader

        Dim Linhas As Integer = DR.RecordsAffected

        conn.Close()

        If Linhas = 1 Then

            Return True

        Else

            Return True

        End If

    End Function


    ''' <summary>
    ''' Reads every CodigoLicenca, including rows with Excluido set, and builds each full object
    ''' through BUSCAR. Each BUSCAR call opens a second connection while this reader is still open,
    ''' so one listing makes one query per row plus the initial one.
    ''' </summary>
    Public Shared Function LISTAR(String_de_Conexao50 As String) As List(Of ClienteDeSoftware)

        Dim conn As New OleDbConnection
        Dim comm As New OleDbCommand

        conn.ConnectionString = (String_de_Conexao50)

        conn.Open()


        Dim Campos_A_Selecionar1 = "CodigoLicenca"
        Dim sql As String = "SELECT " & Campos_A_Selecionar1 & " FROM Tb00Licenciamentos"

        Dim sql_2 As String = sql


        comm.CommandText() = (sql_2)
        comm.CommandType = CommandType.Text
        comm.Connection = conn


        Dim DR As OleDbDataReader = comm.ExecuteReader

        Dim List As New List(Of ClienteDeSoftware)()


        Do While DR.Read

            Dim mHolder As New ClienteDeSoftware()

            ' BUSCAR also matches on Designacao, so it returns the first row where either column
            ' equals this code.
            mHolder = BUSCAR(String_de_Conexao50, DR.Item(0))

            List.Add(mHolder)

        Loop

        conn.Close()

        Return List

    End Function


    Public Shared Function BUSCAR_CODIGO_POR_DESIGNACAO(String_de_Conexao50 As String,
                                                        Designacao50 As String) As String

        Dim conn As New OleDbConnection
        Dim comm As New OleDbCommand

        conn.ConnectionString = (String_de_Conexao50)

        conn.Open()

        Dim sql As String, DR As OleDbDataReader, String_a_retornar As String

        ' Concatenating the Boolean False yields the text "False", giving "Excluido = False" in
        ' the SQL. Only rows not soft-deleted can match.
        sql = "SELECT CodigoLicenca FROM Tb00Licenciamentos  WHERE Excluido = " & False & " and Designacao = ?"

        comm.CommandText() = (sql)
        comm.CommandType = CommandType.Text
        comm.Connection = conn
        comm.Parameters.AddWithValue("?", If(Designacao50, ""))


        DR = comm.ExecuteReader

        ' Returns the first matching row's CodigoLicenca. When no undeleted row has this
        ' Designacao, Read returns False and the Item access raises an exception.
        DR.Read()

        String_a_retornar = DR.Item(0)

        conn.Close()

        Return String_a_retornar

    End Function


    ''' <summary>
    ''' Counts rows whose Designacao equals the serial and whose NomeDeRegisto equals the name,
    ''' without filtering on Excluido. Any count of one or more gives True. Because COUNT always
    ''' returns one row, the Read below always succeeds.
    ''' </summary>
    Public Shared Function ESTA_LICENCA_EXISTE(String_de_Conexao50 As String,
                                               Serial50 As String,
                                               Nome50 As String) As Boolean


        Dim conn As New OleDbConnection
        Dim comm As New OleDbCommand

        conn.ConnectionString = (String_de_Conexao50)


        conn.Open()


        Dim Condicao_a_testar = "  WHERE Designacao = ? and NomeDeRegisto = ?"


        Dim sql As String = String.Concat("SELECT COUNT(CodigoLicenca) FROM Tb00Licenciamentos", Condicao_a_testar, "")


        comm.CommandText() = (sql)
        comm.CommandType = CommandType.Text
        comm.Connection = conn
        comm.Parameters.AddWithValue("?", If(Serial50, ""))
        comm.Parameters.AddWithValue("?", If(Nome50, ""))

        Dim DR As OleDbDataReader = comm.ExecuteReader

        DR.Read()


        Dim Quantos_ha_1 As Integer = DR.Item(0)

        conn.Close()

        Return Quantos_ha_1 > 0


    End Function


End Class
