Imports System.Data.OleDb

''' <summary>
''' Each object mirrors one row of the BackUp table, and the shared functions read and write that
''' table over OleDb. Every query opens its own connection from AGORAMEMO.String_de_Conexao80 and
''' closes it before returning, so no connection or reader is kept between calls. A backup runs as
''' EXECTAR_UM_BACK_UP_DO_SERVIDOR copies the database file to a folder and then calls ADICIONAR,
''' which gets its number from Pegar_Numeracao_Nova as the current maximum plus one.
''' BUSCAR_DATA_PROXIMA_COPIA calls QUANTOS_BACK_UP_EXISTEM before it reads the newest row. Whether
''' a backup is in progress comes from a system variable, not from the table.
''' </summary>
Public Class CopiasSigenatica

    'PROPRIEDADES DA CLASSE
    Public Property Codigo As String
    Public Property Descricao As String
    Public Property Nome_do_Ficheiro As String
    Public Property DataRegisto As Date
    ''' <summary>
    ''' Hora and Minuto hold HoraCopia and MinutoCopia apart from DataRegisto, because the backup
    ''' routine stores DataCopia as the day only.
    ''' </summary>
    Public Property Hora As Integer
    Public Property Minuto As Integer
    Public Property Usuario As String
    Public Property NumeroRestauros As Integer
    ''' <summary>
    ''' Eh_Externo holds the EhCopiaExterna boolean after CInt, so in Visual Basic a true value
    ''' becomes -1 and a false one 0.
    ''' </summary>
    Public Property Eh_Externo As Integer


    'A FUNCAO QUE SE ENCARREGA DE PEGAR UM NUMERO RANDONICO QUE NAO SE REPETE
    Public Shared Function Pegar_Numeracao_Nova() As Integer

        Dim Sintaxe_SQL As String
        Dim Conexao As New OleDbConnection
        Dim ComandoSQL As New OleDbCommand

        Conexao.ConnectionString = AGORAMEMO.String_de_Conexao80
        Conexao.Open()

        Sintaxe_SQL = "SELECT MAX(Numeracao) FROM BackUp"

        ComandoSQL.CommandText = Sintaxe_SQL
        ComandoSQL.CommandType = CommandType.Text
        ComandoSQL.Connection = Conexao

        Dim resultRdr As OleDbDataReader = ComandoSQL.ExecuteReader()
        Dim Ultima_Numeracao As Integer
        ' An aggregate query returns one row even on an empty table, so Read is called once
        ' without checking its result.
        resultRdr.Read()
        Try
            ' On an empty table MAX gives NULL and GetInt32 throws, so the catch turns that into 0
            ' and the first copy gets number 1; with a maximum of 7 the function returns 8.
            Ultima_Numeracao = resultRdr.GetInt32(0)
        Catch
            Ultima_Numeracao = 0
        End Try

        Conexao.Close()

        Return Ultima_Numeracao + 1

    End Function

    'A FUNCAO QUE SE ENCARREGA DE ADICIONAR UMA NOVA COPIA
    Public Shared Function ADICIONAR(ByVal Descricao50 As String, ByVal Nome_do_Ficheiro50 As String, ByVal DataCompra50 As String, ByVal HoraCompra50 As Integer, ByVal Minuto50 As Integer, ByVal Username50 As String, ByVal Eh_Externo50 As Boolean) As Boolean

        Dim Sintaxe_SQL As String
        Dim Numeracao_da_Copia50 As Integer
        ' The number is taken over a separate connection before this one opens; number 12 gives
        ' the code "Cats012".
        Numeracao_da_Copia50 = Pegar_Numeracao_Nova()
        Dim Codigo_Copia As String = "Cats0" + Numeracao_da_Copia50.ToString
        Dim Conexao As New OleDbConnection
        Dim ComandoSQL As New OleDbCommand
        Conexao.ConnectionString = AGORAMEMO.String_de_Conexao80
        Conexao.Open()
        Dim Colunas As String = "Numeracao, CodigoCopia, Descricao, NomeFicheiro, DataCopia, HoraCopia, MinutoCopia, Username, EhCopiaExterna"
        Dim Valores1, Valores2, Valores3 As String
        ' Number, code, date, hour, minute and the external flag go into the SQL as text, while
        ' description, file name and user name are ? placeholders, which OleDb binds by position,
        ' so the three AddWithValue calls must stay in the order those placeholders appear.
        Valores1 = "" + Numeracao_da_Copia50.ToString + ", '" + Codigo_Copia + "', ?, ?,"
        Valores2 = "'" + DataCompra50 + "', " + HoraCompra50.ToString + ", "
        ' Eh_Externo50.ToString writes True or False as a literal into the statement.
        Valores3 = "" + Minuto50.ToString + ", ?, " + Eh_Externo50.ToString + ""
        Dim Valores As String = "" + Valores1 + Valores2 + Valores3 + ""
        Sintaxe_SQL = "INSERT INTO BackUp (" + Colunas + ") VALUES (" + Valores + ")"
        ComandoSQL.CommandText = Sintaxe_SQL
        ' A Nothing argument is stored as an empty string.
        ComandoSQL.Parameters.AddWithValue("?", If(Descricao50, ""))
        ComandoSQL.Parameters.AddWithValue("?", If(Nome_do_Ficheiro50, ""))
        ComandoSQL.Parameters.AddWithValue("?", If(Username50, ""))
        ComandoSQL.CommandType = CommandType.Text
        ComandoSQL.Connection = Conexao
        ' ExecuteReader runs the INSERT, and the reader is not used afterwards.
        Dim resultRdr As OleDbDataReader = ComandoSQL.ExecuteReader()

        Conexao.Close()

        ' The function reaches True only when the insert raised no exception; a failed insert
        ' reaches the caller as an exception rather than as False.
        Return True

    End Function

    'A FUNCAO QUE SE ENCARREGA DE ACTUALIZAR O NUMERO DEVEZES DA RESTAURACAO E A DESCRICAO DA COPIA
    Public Shared Function ACTUALIZAR_Numero_de_restauros(ByVal Codigo_Copia50 As String, ByVal Descricao50 As String) As Boolean


        Dim Sintaxe_SQL As String
        Dim Conexao As New OleDbConnection
        Dim ComandoSQL As New OleDbCommand

        Conexao.ConnectionString = AGORAMEMO.String_de_Conexao80
        Conexao.Open()

        ' Only Descricao is changed; NumeroRestauros is left as it is.
        Sintaxe_SQL = "UPDATE BackUp SET Descricao = ? WHERE CodigoCopia = ?"

        ComandoSQL.CommandText = Sintaxe_SQL
        ComandoSQL.Parameters.AddWithValue("?", If(Descricao50, ""))
        ComandoSQL.Parameters.AddWithValue("?", If(Codigo_Copia50, ""))
        ComandoSQL.CommandType = CommandType.Text
        ComandoSQL.Connection = Conexao

        Dim resultRdr As OleDbDataReader = ComandoSQL.ExecuteReader()

        Dim Actualizada As Integer
        ' RecordsAffected gives the number of rows the UPDATE touched. Exactly one counts as
        ' success, so an unknown code (0 rows) returns False, and so do several rows sharing a
        ' code, even though those rows were updated.
        Actualizada = resultRdr.RecordsAffected

        Conexao.Close()
        If Actualizada = 1 Then
            Return True
        Else
            Return False
        End If

    End Function

    'FUNCAO QUE SE ENCARREGA DE BUSCAR UM REGISTO COMPLETO DE UM BACK UP
    Public Shared Function Buscar_uma_copia(ByVal Id_Copia50 As String) As CopiasSigenatica

        Dim Sintaxe_SQL As String
        Dim Conexao As New OleDbConnection
        Dim ComandoSQL As New OleDbCommand

        Conexao.ConnectionString = AGORAMEMO.String_de_Conexao80
        Conexao.Open()

        Dim Colunas As String = "CodigoCopia, Descricao, NomeFicheiro, DataCopia, HoraCopia, MinutoCopia, Username, NumeroRestauros, EhCopiaExterna"
        Sintaxe_SQL = "SELECT " + Colunas + " FROM BackUp WHERE CodigoCopia = ?"
        ComandoSQL.CommandText = Sintaxe_SQL
        ComandoSQL.Parameters.AddWithValue("?", If(Id_Copia50, ""))
        ComandoSQL.CommandType = CommandType.Text
        ComandoSQL.Connection = Conexao

        Dim resultRdr As OleDbDataReader = ComandoSQL.ExecuteReader()
        Dim Registo As CopiasSigenatica

        ' No copy with this code gives Nothing.
        If Not resultRdr.Read() Then Conexao.Close() : Return Nothing

        Registo = New CopiasSigenatica()
        ' The Finally closes the connection even when a typed getter throws, for example GetString
        ' on a NULL column, and that exception then reaches the caller.
        Try
            Registo.Codigo = resultRdr.GetString(0)
            Registo.Descricao = resultRdr.GetString(1)
            Registo.Nome_do_Ficheiro = resultRdr.GetString(2)
            Registo.DataRegisto = resultRdr.GetDateTime(3)
            Registo.Hora = resultRdr.GetInt32(4)
            Registo.Minuto = resultRdr.GetInt32(5)
            Registo.Usuario = resultRdr.GetString(6)
            Registo.NumeroRestauros = resultRdr.GetInt32(7)
            ' Stored the same way as in the listing, so a true flag reads as -1.
            Registo.Eh_Externo = CInt(resultRdr.GetBoolean(8))
        Finally
            Conexao.Close()
        End Try

        Return Registo


    End Function


    'FUNCAO QUE SE ENCARREGA DE VER SE JA HOUVE OU NAO UM BACK UP
    Public Shared Function QUANTOS_BACK_UP_EXISTEM() As Integer

        Dim Sintaxe_SQL As String
        Dim Conexao As New OleDbConnection
        Dim ComandoSQL As New OleDbCommand

        Conexao.ConnectionString = AGORAMEMO.String_de_Conexao80
        Conexao.Open()

        Sintaxe_SQL = "SELECT COUNT(Numeracao) FROM BackUp"

        ComandoSQL.CommandText = Sintaxe_SQL
        ComandoSQL.CommandType = CommandType.Text
        ComandoSQL.Connection = Conexao

        Dim resultRdr As OleDbDataReader = ComandoSQL.ExecuteReader()
        Dim Quantidade_de_Copias As Integer
        resultRdr.Read()
        Try
            ' COUNT skips rows whose Numeracao is NULL. CInt converts whatever numeric type the
            ' provider returns for the count.
            Quantidade_de_Copias = CInt(resultRdr(0))
        Catch
            Quantidade_de_Copias = 0
        End Try

        Conexao.Close()

        Return Quantidade_de_Copias

    End Function

    'FUNCAO QUE SE ENCARREGA DE VER SE FOI FEITO UM BACK UP HOJE
    Public Shared Function ja_houve_back_up_hoje(ByVal Data50 As Date) As Boolean

        Dim Sintaxe_SQL As String
        Dim Conexao As New OleDbConnection
        Dim ComandoSQL As New OleDbCommand

        Conexao.ConnectionString = AGORAMEMO.String_de_Conexao80
        Conexao.Open()
        ' The date is turned into text with CStr under the current culture and placed in the SQL.
        ' Both sides pass through CDATE, so a DataCopia written as text by ADICIONAR is compared
        ' as a date.
        Sintaxe_SQL = "SELECT COUNT(Numeracao) FROM BackUp where CDATE(DataCopia) = CDATE('" + CStr(Data50) + "')"
        ComandoSQL.CommandText = Sintaxe_SQL
        ComandoSQL.CommandType = CommandType.Text
        ComandoSQL.Connection = Conexao

        Dim resultRdr As OleDbDataReader = ComandoSQL.ExecuteReader()
        Dim Ja_copiado_hoje As Integer
        resultRdr.Read()
        Try
            Ja_copiado_hoje = CInt(resultRdr(0))
        Catch
            Ja_copiado_hoje = 0
        End Try

        Conexao.Close()

        ' Any count above zero means at least one copy carries that date.
        If Ja_copiado_hoje <> 0 Then
            Return True
        Else
            Return False

        End If

    End Function

    'FUNCAO QUE ME DIZ QUANDO SERA FEITO UM BACK UP 
    Public Shared Function BUSCAR_DATA_PROXIMA_COPIA(ByVal Dias_para_Back_up50 As Integer) As Date

        ' With no rows, the subquery below would give NULL and Read would find nothing, so the
        ' count is checked first. In that case the function returns two days before today, a date
        ' already in the past.
        If QUANTOS_BACK_UP_EXISTEM() > 0 Then
            Dim Conexao As New OleDbConnection
            Dim ComandoSQL As New OleDbCommand


            Conexao.ConnectionString = AGORAMEMO.String_de_Conexao80
            Conexao.Open()

            ' The newest copy is the row with the highest Numeracao, not the latest DataCopia; a
            ' last copy on day D with 7 days gives D plus 7.
            Dim Condicao As String = " WHERE Numeracao = (SELECT MAX(Numeracao) FROM BackUp)"
            Dim ultimo_back_up As Date

            ComandoSQL.CommandText = "SELECT DataCopia FROM BackUp" + Condicao + ""
            ComandoSQL.CommandType = CommandType.Text
            ComandoSQL.Connection = Conexao

            Dim resultRdr As OleDbDataReader = ComandoSQL.ExecuteReader()
            resultRdr.Read()
            ' CDate accepts a date value or a date string, so a DataCopia stored either way
            ' converts.
            ultimo_back_up = CDate(resultRdr(0))

            Dim proximo_back_up As Date = ultimo_back_up.AddDays(Dias_para_Back_up50)

            Conexao.Close()

            Return proximo_back_up

        Else
            Return Now.Date.AddDays(-2)
        End If

    End Function

    'FUNCAO QUE LISTA AS COPIAS RESUMIDAMENTE
    Public Shared Function LISTAR_SUBSSIDIOS_RESUMIDAMENTE() As List(Of CopiasSigenatica)

        Dim Sintaxe_SQL As String
        Dim Conexao As New OleDbConnection
        Dim ComandoSQL As New OleDbCommand

        Conexao.ConnectionString = AGORAMEMO.String_de_Conexao80
        Conexao.Open()
        Dim Colunas As String = "CodigoCopia, Descricao, NomeFicheiro, DataCopia, HoraCopia, MinutoCopia, Username, NumeroRestauros, EhCopiaExterna"
        Sintaxe_SQL = "SELECT " + Colunas + " FROM BackUp"
        ComandoSQL.CommandText = Sintaxe_SQL
        ComandoSQL.CommandType = CommandType.Text
        ComandoSQL.Connection = Conexao

        Dim resultRdr As OleDbDataReader = ComandoSQL.ExecuteReader()
        Dim Registos As New List(Of CopiasSigenatica)
        Dim Registo As CopiasSigenatica

        ' Each row becomes one object. The query has no ORDER BY, so the list comes back in
        ' whatever order the provider returns the rows. A NULL in any column makes its typed
        ' getter throw, and this loop has no catch.
        While resultRdr.Read() = True

            Registo = New CopiasSigenatica()
            Registo.Codigo = resultRdr.GetString(0)
            Registo.Descricao = resultRdr.GetString(1)
            Registo.Nome_do_Ficheiro = resultRdr.GetString(2)
            Registo.DataRegisto = resultRdr.GetDateTime(3)
            Registo.Hora = resultRdr.GetInt32(4)
            Registo.Minuto = resultRdr.GetInt32(5)
            Registo.Usuario = resultRdr.GetString(6)
            Registo.NumeroRestauros = resultRdr.GetInt32(7)
            Registo.Eh_Externo = CInt(resultRdr.GetBoolean(8))
            Registos.Add(Registo)
        End While

        Conexao.Close()
        Return Registos

    End Function


    'FUNCAO PARA EMCOMENDAR UM BACK UP 
    Public Shared Function EMCOMENDAR_BACK_UP(ByVal Nome_do_ficheiro_pasta50 As String) As Boolean

    End Function

    'FUNCAO QUE DETECTA SE EXISTE UM BACK UP EM CURSO
    Public Shared Function exite_back_up_em_curso() As Boolean

        ' The value comes from the system variable "BacUpEmCurso" read through Aplicacao.
        Dim Ficheiro As String = Aplicacao.BUSCAR_VALOR_DE_UMA_VARIAVEL_DO_SISTEMA("BacUpEmCurso")

        ' The four values "Nenhum", "Vazio", an empty string and a single space all mean no backup
        ' is running. Any other value, such as a file name, returns True.
        If (Ficheiro = "Nenhum" Or Ficheiro = "Vazio" Or Ficheiro = "" Or Ficheiro = " ") Then
            Return False
        Else
            Return True
        End If

    End Function

    'FUNCAO QUE SE ENCARREGA DE EXECUTAR UMA BACUP PEDIDA PELO USUÁRIO
    Public Shared Sub EXECTAR_UM_BACK_UP_DO_SERVIDOR(ByVal Descricao50 As String, ByVal Eh_Copia_Externa50 As Boolean, ByVal Mostrar_Mensagem50 As Boolean, ByVal Username50 As String)

        Dim Pasta_onde_vai_salva As String
        ' For an external copy the user chooses the folder. The dialog result is not checked, so a
        ' cancel leaves SelectedPath empty, DirectoryExists rejects it, and the invalid-location
        ' message appears.
        If Eh_Copia_Externa50 = True Then
            Dim TalaoDePasta_Externa As FolderBrowserDialog = New FolderBrowserDialog()
            TalaoDePasta_Externa.ShowNewFolderButton = True
            TalaoDePasta_Externa.RootFolder = Environment.SpecialFolder.Desktop
            TalaoDePasta_Externa.Description = "Seleccione a pasta onde será salava a cópia de segurança"
            TalaoDePasta_Externa.ShowDialog()
            Pasta_onde_vai_salva = TalaoDePasta_Externa.SelectedPath
        Else
            ' Internal copies always go to Module1.PastaDeCopias.
            Pasta_onde_vai_salva = Module1.PastaDeCopias
        End If

        Dim Caminho_do_banco As String = Module1.CaminhoDoBanco

        If My.Computer.FileSystem.DirectoryExists(Pasta_onde_vai_salva) Then

            Dim Nome_do_ficheiro_pasta As String
            ' The hour and minute are read once and used for both the file name and the record.
            Dim Hora_copial As Integer = Now.Hour
            Dim Minuto_copial As Integer = Now.Minute
            Dim Segundos_copial As Integer = Now.Second
            Dim Hoje_e_mesmo_dia As Date = Now.Date
            Dim Data_copial As Date = Hoje_e_mesmo_dia.Date
            ' The parts are not zero-padded, so month 4, day 3 at 9:05:02 gives "_4_3_9_5_2" after
            ' the year; names therefore differ only from one second to the next.
            Dim Marca_de_tempo As String = "" + Now.Year.ToString + "_" + Now.Month.ToString + "_" + Now.Day.ToString + "_" + Hora_copial.ToString + "_" + Minuto_copial.ToString + "_" + Segundos_copial.ToString + ""
            Dim Extensao_local As String = AGORAMEMO.Extensao_do_ficheiro_de_Back_up
            Dim nome_do_ficheiro As String = "jalnevanCS_" + Marca_de_tempo + "." + Extensao_local + ""

            ' The folder and file name are joined with "/", which Windows file paths accept
            ' alongside "\".
            Nome_do_ficheiro_pasta = Pasta_onde_vai_salva + "/" + nome_do_ficheiro

            ' CopyFile is called without overwrite, so an existing file with the same name throws.
            ' If the copy throws, ADICIONAR is not reached and no row is added.
            My.Computer.FileSystem.CopyFile(Caminho_do_banco, Nome_do_ficheiro_pasta)

            ' Only the bare file name is stored, not the folder, and the Boolean returned by
            ' ADICIONAR is ignored.
            ADICIONAR(Descricao50, nome_do_ficheiro, CStr(Data_copial), Hora_copial, Minuto_copial, Username50, Eh_Copia_Externa50)

            ' The success message appears only when the caller asks for it; with False the copy
            ' finishes without any dialog.
            If Mostrar_Mensagem50 = True Then
                Dim Mensagem As String = ("" + "PARABÉNS!" + vbNewLine + "A CÓPIA SE SEGURANÇA CONCLUU COM ÊXITO.")
                MessageBox.Show(Mensagem, "JALNEVAN/Notificação", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Else
            MessageBox.Show("O local especificado é inválido!")
        End If


    End Sub

    'FUNCAO QUE SE ENCARREGA DE EXECUTAR UM RESTAURO PEDIDO PELO USUÁRIO
    Public Shared Function EXECUTAR_UM_RESTAURO_DO_SERVIDOR(ByVal Ficheiro_de_origem50 As String) As Boolean

    End Function

End Class
