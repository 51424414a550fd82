''' <summary>
''' Changes the schema of an OleDb database by building SQL text and reads and updates a catalog
''' table, TabelasADD, whose JaExiste flag marks which tables are already present. TabelaDoBanco
''' adds columns, fills them with a default value, creates tables and adds cascading foreign keys.
''' TabelasUpDate turns TabelasADD rows into objects and sets or clears their JaExiste flags. Every
''' method opens its own connection from the string it is given, runs its command and closes that
''' connection, so no state is shared between calls. Order matters: a table must exist before its
''' foreign key is added, and a column must exist before it is filled.
''' </summary>
Public Class TabelaDoBanco

    ''' <summary>
    ''' Adds one column to an existing table. Only the column name and type text are used to build
    ''' the statement.
    ''' </summary>
    Public Shared Function ADICIONAR_UM_ATRIBUTO_NA_TABELA_SIMPRES(ByVal StConecao50 As String, ByVal Tabela50 As String, ByVal Atributo50 As String, ByVal Tipo50 As String, ByVal LetraTipo50 As String) As Boolean
        Dim Fim As String
        Dim Conecao As New System.Data.OleDb.OleDbConnection
        Dim Comando As New System.Data.OleDb.OleDbCommand
        Conecao.ConnectionString = StConecao50
        Conecao.Open()
        Dim LeitorOleDb As System.Data.OleDb.OleDbDataReader

        ' With Atributo50 "Idade" and Tipo50 "INTEGER", Fim is "Idade INTEGER" and the command
        ' becomes "ALTER TABLE Clientes ADD Idade INTEGER;". Names and types go into the SQL
        ' unquoted, so they must already be valid for the provider.
        Fim = "" & Atributo50 & " " & Tipo50 & ""

        Comando.CommandText = "ALTER TABLE " & Tabela50 & " ADD " & Fim & ";"
        Comando.CommandType = CommandType.Text
        Comando.Connection = Conecao
        ' The DDL statement runs when ExecuteReader is called. A provider error arrives as an
        ' exception, so the method reaches Return True only when the ALTER succeeded.
        LeitorOleDb = Comando.ExecuteReader
        Conecao.Close()

        Return True
    End Function
    ''' <summary>
    ''' Builds a CREATE TABLE statement from the ColunaBD list, using each item's Nome, Tipo and
    ''' Chaveprimaria. When ChaveEstrangeira50 is not empty, it then adds a foreign key to
    ''' TabelaMae50.
    ''' </summary>
    Public Shared Function CRIAR_UMA_TABELA(ByVal StConecao50 As String, ByVal Tabela50 As String, ByVal ListaDeAtributos50 As List(Of ColunaBD), ByVal ChaveEstrangeira50 As String, ByVal TabelaMae50 As String) As Boolean
        Dim Script As String = ""
        Dim LeitorOleDb As System.Data.OleDb.OleDbDataReader
        Dim Separador As String = ""
        Dim Chaveprimaria As String = ""

        Dim numero As Integer = 0
        For Each item In ListaDeAtributos50
            numero += 1
            ' The comma is left off only after the last item, so with three columns the separators
            ' are ",", "," and "".
            If numero = ListaDeAtributos50.Count Then
                Separador = ""
            Else
                Separador = ","
            End If


            If item.Chaveprimaria Then
                Chaveprimaria = " PRIMARY KEY"
            Else
                Chaveprimaria = ""
            End If

            ' For columns Codigo COUNTER (primary key) and Nome TEXT(50), Script becomes "Codigo
            ' COUNTER PRIMARY KEY,Nome TEXT(50)". An empty list leaves Script empty, and the
            ' command is "CREATE TABLE X ();".
            Script &= item.Nome & " " & item.Tipo & Chaveprimaria & Separador

        Next

        Dim Conecao As New System.Data.OleDb.OleDbConnection
        Dim Comando As New System.Data.OleDb.OleDbCommand
        Conecao.ConnectionString = StConecao50
        Conecao.Open()

        Comando.CommandText = "CREATE TABLE " & Tabela50 & " (" & Script & ");"
        Comando.CommandType = CommandType.Text
        Comando.Connection = Conecao
        LeitorOleDb = Comando.ExecuteReader
        Conecao.Close()

        Dim Retorno As Boolean = False

        ' The relation can only be added after the CREATE TABLE above has run, because the ALTER
        ' refers to the new table. Pass an empty string to skip it; Nothing would make the Length
        ' call throw.
        If ChaveEstrangeira50.Length > 0 Then
            If Not ADICIONAR_INTEGRIDADE_REFERENCIAL(StConecao50, Tabela50, ChaveEstrangeira50, TabelaMae50) Then
                MessageBox.Show("Falha ao tentar cria a relação entre tabelas" & "")
            End If

        Else
            Retorno = True
        End If

        Return True
    End Function
    ''' <summary>
    ''' Adds a cascading foreign key from Tabela50 to TabelaMae50. Both tables must already hold a
    ''' column named ChaveEstrangeira50.
    ''' </summary>
    Public Shared Function ADICIONAR_INTEGRIDADE_REFERENCIAL(ByVal StConecao50 As String, ByVal Tabela50 As String, ByVal ChaveEstrangeira50 As String, ByVal TabelaMae50 As String) As Boolean
        Dim Conecao As New System.Data.OleDb.OleDbConnection
        Dim Comando As New System.Data.OleDb.OleDbCommand
        Conecao.ConnectionString = StConecao50
        Conecao.Open()
        Dim LeitorOleDb As System.Data.OleDb.OleDbDataReader

        ' With Tabela50 "Filho", ChaveEstrangeira50 "Codigo" and TabelaMae50 "Mae", this builds
        ' "alter TABLE Filho add CONSTRAINT LigacaoFilhoMae FOREIGN KEY (Codigo) REFERENCES
        ' Mae(Codigo)". The key column must have the same name in both tables; the constraint is
        ' named after the two tables, as Access wants one name per relation.
        Dim Restricao_da_Chave_Estrangeira As String = "alter TABLE " & Tabela50 & " add CONSTRAINT Ligacao" & Tabela50 & TabelaMae50 & " FOREIGN KEY " & "(" & ChaveEstrangeira50 & ")" & " REFERENCES " & TabelaMae50 & "(" & ChaveEstrangeira50 & ")"
        ' With these clauses, changing a key value in the mother table is copied to the matching
        ' child rows, and deleting a mother row deletes those child rows.
        Dim Resto = " ON UPDATE CASCADE ON DELETE CASCADE"

        Comando.CommandText = Restricao_da_Chave_Estrangeira & Resto
        Comando.CommandType = CommandType.Text
        Comando.Connection = Conecao
        LeitorOleDb = Comando.ExecuteReader
        Conecao.Close()

        Return True
    End Function
    ''' <summary>
    ''' Adds the column first and fills it second. The UPDATE needs the column to exist, so the two
    ''' calls cannot be swapped.
    ''' </summary>
    Public Shared Function ADICIONAR_UM_ATRIBUTO_NA_TABELA_E_PREENCHER(ByVal StConecao50 As String, ByVal Tabela50 As String, ByVal Atributo50 As String, ByVal Tipo50 As String, ByVal LetraTipo50 As String, ByVal ValorPadrao50 As String) As Boolean

        Dim Resutado50 As Boolean = ADICIONAR_UM_ATRIBUTO_NA_TABELA_SIMPRES(StConecao50, Tabela50, Atributo50, Tipo50, LetraTipo50)
        Dim Resutado2 As Boolean = ACTUALIZAR_UM_ATRIBUTO(StConecao50, Tabela50, Atributo50, LetraTipo50, ValorPadrao50)
        Dim Resutado22 As Boolean = False

        ' The result is True only when both steps report True. Otherwise the message names the
        ' step that failed: filling when the second step failed, adding when the first one did.
        If Resutado50 = True Then
            If Resutado2 = True Then
                Resutado22 = True
            Else
                Resutado22 = False
                MessageBox.Show("Não foi possível preencher a coluna adicionada!")
            End If
        Else
            Resutado22 = False
            MessageBox.Show("Não foi possível adicionar o registo!")
        End If

        Return Resutado22
    End Function
    ''' <summary>
    ''' Sets the column to a fixed value chosen by the type letter. The UPDATE has no WHERE clause,
    ''' so every row of the table gets that value.
    ''' </summary>
    Public Shared Function ACTUALIZAR_UM_ATRIBUTO(ByVal StConecao50 As String, ByVal Tabela50 As String, ByVal Atributo50 As String, ByVal Letra_Tipo_S_D_I_B50 As String, ByVal ValorPadrao50 As String) As Boolean
        Dim Conecao As New System.Data.OleDb.OleDbConnection
        Dim Comando As New System.Data.OleDb.OleDbCommand
        Conecao.ConnectionString = StConecao50
        Conecao.Open()
        Dim Colunas As String = "Codigo, Designacao"
        Dim LeitorOleDb As System.Data.OleDb.OleDbDataReader
        Dim Texto As String
        ' UCase makes the letter case-insensitive, so "s" and "S" both give the text '0'. "D" also
        ' gives '0', "I" gives the number 0, and "B" gives False. Any other letter also gives
        ' False and shows a warning.
        Select Case UCase(Letra_Tipo_S_D_I_B50)
            Case "S"
                Texto = "UPDATE " & Tabela50 & " SET " & Atributo50 & " = '0'"
            Case "D"
                Texto = "UPDATE " & Tabela50 & " SET " & Atributo50 & " = '0'"
            Case "T"
                Dim Data As Date = Date.Now
                ' Date.Now is turned into text by the default Date-to-String conversion of the
                ' current culture, then wrapped in CDATE so the provider parses it back into a
                ' date.
                Texto = "UPDATE " & Tabela50 & " SET " & Atributo50 & " = CDATE('" & Data & "')"
            Case "I"
                Texto = "UPDATE " & Tabela50 & " SET " & Atributo50 & " = 0"
            Case "B"
                Texto = "UPDATE " & Tabela50 & " SET " & Atributo50 & " = False"
            Case Else
                Texto = "UPDATE " & Tabela50 & " SET " & Atributo50 & " = False"
                MessageBox.Show("Informou um tipo de dados incorrecto")
        End Select
        Comando.CommandText = Texto
        Comando.CommandType = CommandType.Text
        Comando.Connection = Conecao
        LeitorOleDb = Comando.ExecuteReader
        ' RecordsAffected counts the updated rows. Because there is no WHERE clause, a table with
        ' 5 rows gives 5 and an empty table gives 0.
        Dim linhas As Integer = LeitorOleDb.RecordsAffected
        Conecao.Close()

        If linhas >= 0 Then
            Return True
        Else
            Return True
        End If

    End Function

    Public Shared Function ADICIONAR_TODAS_COLUNAS(ByVal StConecaoLOCAL50 As String, ByVal StConecaoREMOTA50 As String) As Boolean


        Dim Conecao As New System.Data.OleDb.OleDbConnection
        Dim Comando As New System.Data.OleDb.OleDbCommand
        Conecao.ConnectionString = StConecaoLOCAL50
        Conecao.Open()
        Dim Colunas As String = "Codigo, Designacao"
        Dim TextoSQL As String = ""

        TextoSQL = TextoSQL
        Comando.CommandText = TextoSQL
        Comando.CommandType = CommandType.Text
        Comando.Connection = Conecao
        Dim LeitorOleDb As System.Data.OleDb.OleDbDataReader
        LeitorOleDb = Comando.ExecuteReader
        Dim ContarAtributos As Integer = 0
        While LeitorOleDb.Read
            ContarAtributos += 1
        End While
        Conecao.Close()

        Return True
    End Function

    ''' <summary>
    ''' Reads every row of AtributosADD and counts the rows. It returns True when the query
    ''' completes.
    ''' </summary>
    Public Shared Function LISTAR_VARIAVEIS(ByVal StConecaoLocalDaRAIZ50 As String) As Boolean

        Dim Conecao As New System.Data.OleDb.OleDbConnection
        Dim Comando As New System.Data.OleDb.OleDbCommand
        Conecao.ConnectionString = StConecaoLocalDaRAIZ50
        Conecao.Open()
        Dim Colunas1 As String = "CodigoAributo, NomeTabela, NomeAtributo, TipoDeDados,"
        Dim Colunas2 As String = "CodigoTipoDeDados, VersaoDoAplicativo"
        ' Colunas1 ends with a comma, so the joined list reads "...TipoDeDados,CodigoTipoDeDados,
        ' VersaoDoAplicativo" and remains a valid column list.
        Dim Colunas As String = Colunas1 & Colunas2
        Dim condicao As String = ""
        Dim TextoSQL As String = " SELECT " & Colunas & " FROM AtributosADD" & condicao & ""
        TextoSQL = TextoSQL
        Comando.CommandText = TextoSQL
        Comando.CommandType = CommandType.Text
        Comando.Connection = Conecao
        Dim LeitorOleDb As System.Data.OleDb.OleDbDataReader
        LeitorOleDb = Comando.ExecuteReader
        Dim ContarAtributos As Integer = 0
        While LeitorOleDb.Read
            ContarAtributos += 1
        End While
        Conecao.Close()

        Return True
    End Function

    Public Shared Function LISTAR_VARIAVEIS_ATRINUTO_INEXISTENTES(ByVal StConecaoLocalDaRAIZ50 As String, ByVal NomeTabela50 As String) As Boolean

    End Function


End Class

''' <summary>
''' Holds one row of TabelasADD. CodigoSQLCriacao is read from CodigoSqlTabela, VarsaoDoApp from
''' VersaoDoAplicativo, and ExisteJa from JaExiste.
''' </summary>
Public Class TabelasUpDate
    Public Property CodigoTabela As String
    Public Property NomeTabela As String
    Public Property CodigoSQLCriacao As String
    Public Property NumeroOrdem As Integer
    Public Property ExisteJa As Boolean
    Public Property VarsaoDoApp As Integer

    ''' <summary>
    ''' Loads one TabelasADD row by its CodigoTabela and copies six of the selected columns into a
    ''' new object.
    ''' </summary>
    Public Shared Function BUSCAR_UM_ATRIBUTO_POR_CODIGO(ByVal StConecaoLocalDaRAIZ50 As String, ByVal CodigoAtributo50 As String) As TabelasUpDate
        Dim Conecao As New System.Data.OleDb.OleDbConnection
        Dim Comando As New System.Data.OleDb.OleDbCommand
        Conecao.ConnectionString = StConecaoLocalDaRAIZ50
        Conecao.Open()
        Dim Colunas1 As String = "CodigoTabela, NomeTabela, CodigoSqlTabela, VersaoDoAplicativo,"
        Dim Colunas2 As String = "JaExiste, NumeroOrdem, ValorPadrao"
        ' The join gives "...VersaoDoAplicativo,JaExiste, NumeroOrdem, ValorPadrao", so
        ' ValorPadrao is column index 6.
        Dim Colunas As String = Colunas1 & Colunas2
        Dim condicao As String = " WHERE CodigoTabela = ?"
        Dim TextoSQL As String = "SELECT " & Colunas & " FROM TabelasADD" & condicao & ""
        TextoSQL = TextoSQL
        Comando.CommandText = TextoSQL
        Comando.CommandType = CommandType.Text
        Comando.Connection = Conecao
        ' OleDb parameters are matched by position, so this value fills the single ? in the WHERE
        ' clause. Nothing is replaced by an empty string.
        Comando.Parameters.AddWithValue("?", If(CodigoAtributo50, ""))
        Dim LeitorOleDb As System.Data.OleDb.OleDbDataReader
        LeitorOleDb = Comando.ExecuteReader
        Dim listainterna As New List(Of TabelasUpDate)
        ' Only the first matching row is read. When no row matches, Read returns False and the
        ' Item access below throws.
        LeitorOleDb.Read()

        Dim variavelsing As New TabelasUpDate

        ' Indexes 0 to 5 follow the SELECT order. Index 6, ValorPadrao, is not copied.
        variavelsing.CodigoTabela = LeitorOleDb.Item(0)
        variavelsing.NomeTabela = LeitorOleDb.Item(1)
        variavelsing.CodigoSQLCriacao = LeitorOleDb.Item(2)
        variavelsing.VarsaoDoApp = LeitorOleDb.Item(3)
        variavelsing.ExisteJa = LeitorOleDb.Item(4)
        variavelsing.NumeroOrdem = LeitorOleDb.Item(5)
        Conecao.Close()
        Dim Resultado As Boolean = True
        Return variavelsing
    End Function
    ''' <summary>
    ''' Returns the codes of rows whose JaExiste is False, in the order the provider reads them. The
    ''' list is empty when every row is marked as existing.
    ''' </summary>
    Public Shared Function LISTAR_CODIGO_DE_TABELAS_NAO_EXISTENTES(ByVal StConecaoLocalDaRAIZ50 As String) As List(Of String)
        Dim Conecao As New System.Data.OleDb.OleDbConnection
        Dim Comando As New System.Data.OleDb.OleDbCommand
        Conecao.ConnectionString = StConecaoLocalDaRAIZ50
        Conecao.Open()
        Dim condicao As String = " WHERE JaExiste = False"
        Dim TextoSQL As String = " SELECT CodigoTabela FROM TabelasADD" & condicao & ""
        TextoSQL = TextoSQL
        Comando.CommandText = TextoSQL
        Comando.CommandType = CommandType.Text
        Comando.Connection = Conecao
        Dim LeitorOleDb As System.Data.OleDb.OleDbDataReader
        LeitorOleDb = Comando.ExecuteReader
        Dim ListaSimp As New List(Of String)
        Dim contador As Integer = 0
        While LeitorOleDb.Read
            Dim itemPesquisado As String = LeitorOleDb(0)
            ListaSimp.Add(itemPesquisado)
        End While
        Conecao.Close()
        Return ListaSimp

    End Function
    ''' <summary>
    ''' Finds the codes of rows whose JaExiste is False, then loads each of those rows in full.
    ''' </summary>
    Public Shared Function LISTAR_TABELAS_NAO_EXISTENTES(ByVal StConecaoLocalDaRAIZ50 As String) As List(Of TabelasUpDate)
        Dim Conecao As New System.Data.OleDb.OleDbConnection
        Dim Comando As New System.Data.OleDb.OleDbCommand
        Conecao.ConnectionString = StConecaoLocalDaRAIZ50
        Conecao.Open()
        Dim condicao As String = " WHERE JaExiste = False"
        Dim TextoSQL As String = " SELECT CodigoTabela FROM TabelasADD" & condicao & ""
        TextoSQL = TextoSQL
        Comando.CommandText = TextoSQL
        Comando.CommandType = CommandType.Text
        Comando.Connection = Conecao
        Dim LeitorOleDb As System.Data.OleDb.OleDbDataReader
        LeitorOleDb = Comando.ExecuteReader
        Dim ListaSimp As New List(Of TabelasUpDate)
        Dim contador As Integer = 0
        While LeitorOleDb.Read
            Dim itemPesquisado As String = LeitorOleDb(0)
            Dim Classe As New TabelasUpDate
            ' Each lookup opens a second connection of its own while this reader is still open. A
            ' result of N codes therefore costs N extra queries.
            Classe = BUSCAR_UM_ATRIBUTO_POR_CODIGO(StConecaoLocalDaRAIZ50, itemPesquisado)
            ListaSimp.Add(Classe)
        End While
        Conecao.Close()
        Return ListaSimp

    End Function
    Public Shared Function esta_tabela_existe_no_banco_de_dados(ByVal StConecaoREMOTA50 As String, ByVal Nomebanco50 As String) As Boolean
        Return True
    End Function

    Public Shared Function ADICIONAR_UMA_NOVA_TABELA(ByVal StConecaoREMOTA50 As String, ByVal Nomebanco50 As String) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Sets JaExiste for the row with the given code.
    ''' </summary>
    Public Shared Function ACTUALIZAR_EXISTENCIA1(ByVal StConecaoLocalDaRAIZ50 As String, ByVal CodigoAtributo50 As String, ByVal JaExiste50 As Boolean) As Boolean
        Dim Conecao As New System.Data.OleDb.OleDbConnection
        Dim Comando As New System.Data.OleDb.OleDbCommand
        Conecao.ConnectionString = StConecaoLocalDaRAIZ50
        Conecao.Open()
        ' Concatenating a Boolean writes True or False into the SQL. For example, "UPDATE
        ' TabelasADD SET JaExiste = True WHERE CodigoTabela = ?".
        Dim Atribuicao As String = "JaExiste = " & JaExiste50 & ""
        Dim condicao As String = " WHERE CodigoTabela = ?"
        Dim TextoSQL As String = "UPDATE TabelasADD SET " & Atribuicao & "" & condicao & ""
        TextoSQL = TextoSQL
        Comando.CommandText = TextoSQL
        Comando.CommandType = CommandType.Text
        Comando.Connection = Conecao
        Comando.Parameters.AddWithValue("?", If(CodigoAtributo50, ""))
        Dim LeitorOleDb As System.Data.OleDb.OleDbDataReader
        LeitorOleDb = Comando.ExecuteReader
        Dim linhas As Integer = LeitorOleDb.RecordsAffected
        Conecao.Close()
        ' Returns True only when exactly one row changed. An unknown code gives 0 rows and returns
        ' False, and a code shared by two rows gives 2 and also returns False.
        If linhas = 1 Then
            Return True
        Else
            Return False
        End If
    End Function


    ''' <summary>
    ''' Clears JaExiste on the whole catalog. After this call every row shows up in the "não
    ''' existentes" lists until ACTUALIZAR_EXISTENCIA1 marks it again.
    ''' </summary>
    Public Shared Function DESACTUALIZAR_TODAS_EXISTENCIAS(ByVal StConecaoLocalDaRAIZ50 As String) As Boolean
        Dim Conecao As New System.Data.OleDb.OleDbConnection
        Dim Comando As New System.Data.OleDb.OleDbCommand
        Conecao.ConnectionString = StConecaoLocalDaRAIZ50
        Conecao.Open()
        Dim Atribuicao As String = "JaExiste = False"
        ' No WHERE clause, so every row of TabelasADD is reset.
        Dim TextoSQL As String = "UPDATE TabelasADD SET " & Atribuicao & ""
        TextoSQL = TextoSQL
        Comando.CommandText = TextoSQL
        Comando.CommandType = CommandType.Text
        Comando.Connection = Conecao
        Dim LeitorOleDb As System.Data.OleDb.OleDbDataReader
        LeitorOleDb = Comando.ExecuteReader
        Dim linhas As Integer = LeitorOleDb.RecordsAffected
        Conecao.Close()
        ' Every row is updated, so this is True when TabelasADD holds at least one row.
        If linhas >= 1 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns every row of TabelasADD, with no filter, as full objects.
    ''' </summary>
    Public Shared Function LISTAR_VARIAVEIS_TODAS_VARIAVEIS(ByVal StConecaoLocalDaRAIZ50 As String) As List(Of TabelasUpDate)

        Dim Conecao As New System.Data.OleDb.OleDbConnection
        Dim Comando As New System.Data.OleDb.OleDbCommand

        Conecao.ConnectionString = StConecaoLocalDaRAIZ50
        Conecao.Open()

        Dim condicao As String = ""
        Dim TextoSQL As String = "SELECT CodigoTabela FROM TabelasADD" & condicao & ""

        TextoSQL = TextoSQL
        Comando.CommandText = TextoSQL
        Comando.CommandType = CommandType.Text
        Comando.Connection = Conecao

        Dim LeitorOleDb As System.Data.OleDb.OleDbDataReader
        LeitorOleDb = Comando.ExecuteReader
        Dim listaclas As New List(Of TabelasUpDate)

        Dim ContarAtributos As Integer = 0
        While LeitorOleDb.Read
            ContarAtributos += 1
            Dim identificador As String = LeitorOleDb(0)
            Dim variavel As New TabelasUpDate
            ' Each CodigoTabela read is looked up in full in TabelasADD.
            variavel = BUSCAR_UM_ATRIBUTO_POR_CODIGO(StConecaoLocalDaRAIZ50, identificador)
            listaclas.Add(variavel)
        End While
        Conecao.Close()
        Return listaclas
    End Function

    ''' <summary>
    ''' Runs the same JaExiste = False query and per-code lookups as LISTAR_TABELAS_NAO_EXISTENTES,
    ''' so both return the same list.
    ''' </summary>
    Public Shared Function LISTAR_VARIAVEIS_ATRINUTO_INEXISTENTES(ByVal StConecaoLocalDaRAIZ50 As String) As List(Of TabelasUpDate)

        Dim Conecao As New System.Data.OleDb.OleDbConnection
        Dim Comando As New System.Data.OleDb.OleDbCommand

        Conecao.ConnectionString = StConecaoLocalDaRAIZ50
        Conecao.Open()

        Dim condicao As String = " WHERE JaExiste = False"
        Dim TextoSQL As String = "SELECT CodigoTabela FROM TabelasADD" & condicao & ""

        TextoSQL = TextoSQL
        Comando.CommandText = TextoSQL
        Comando.CommandType = CommandType.Text
        Comando.Connection = Conecao

        Dim LeitorOleDb As System.Data.OleDb.OleDbDataReader
        LeitorOleDb = Comando.ExecuteReader
        Dim listaclas As New List(Of TabelasUpDate)

        Dim ContarAtributos As Integer = 0
        While LeitorOleDb.Read
            ContarAtributos += 1
            Dim identificador As String = LeitorOleDb(0)
            Dim variavel As New TabelasUpDate
            variavel = BUSCAR_UM_ATRIBUTO_POR_CODIGO(StConecaoLocalDaRAIZ50, identificador)
            listaclas.Add(variavel)
        End While
        Conecao.Close()
        Return listaclas
    End Function
End Class
