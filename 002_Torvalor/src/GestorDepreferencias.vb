Imports System.Data.OleDb
Imports System.Data
Imports System.IO.Directory
Imports System.IO.Path
''' <summary>
''' Shared helpers that read or write one preference value by name in a local Access database. Each
''' value type has its own table, and every call opens its own connection from the connection string
''' it is given.
''' </summary>
Public Class GestorDepreferencias

    ''' <summary>
    ''' Esta função devolve o Valor da Prefência que quizermos em FORMATO DOUBLE na Base de Dados. Deve passer o  [String_de_conexao_local50]  e o [Nome_da_Preferencia50]
    ''' </summary>
    ''' <param name="String_de_conexao_local50"></param>
    ''' <param name="Nome_da_Preferencia50"></param>
    Public Shared Function BUSCAR_VALO_DE_UMA_PREFERENCIA_DOUBLE(ByVal String_de_conexao_local50 As String, ByVal Nome_da_Preferencia50 As String) As Double
        ' Reads Valor from tb00PreferenciasGerais for the given Nome. The name must exist: if no
        ' row matches, Read finds nothing and GetDouble throws.
        Dim vSql As String
        Dim ObjConexao As New OleDbConnection
        Dim ObjComando As New OleDbCommand
        Dim Resultado As OleDbDataReader
        Dim Registo_final As Double
        Dim Numero_Registros1 As Integer
        ObjConexao.ConnectionString = String_de_conexao_local50
        ObjConexao.Open()
        vSql = "SELECT Valor FROM tb00PreferenciasGerais where Nome = ?"
        vSql = vSql
        ObjComando.CommandText = vSql
        ObjComando.CommandType = CommandType.Text
        ObjComando.Connection = ObjConexao
        ' OleDb parameters are positional, so the "?" name is ignored and the order of
        ' AddWithValue must match the order of the placeholders. Appending "" turns Nothing into
        ' an empty string.
        ObjComando.Parameters.AddWithValue("?", Nome_da_Preferencia50 & "")
        Resultado = ObjComando.ExecuteReader
        ' Only the first matching row is read; any other rows with the same Nome are ignored.
        Resultado.Read()
        ' GetDouble does not convert, so the Valor field must be stored as a Double.
        Try
            Registo_final = Resultado.GetDouble(0)
        Finally
            ObjConexao.Close()
        End Try
        Return Registo_final

    End Function



    ''' <summary>
    ''' Esta função actualiza o Valor da Prefência que quizermos no FORMATO SEGUINTE NUMEROS {0,1,2,3,0.52,2.54}  na Base de Dados. Deve passer a  [String_de_conexao_local50]  , [Nome_da_Preferencia50]  e o [ Novo_Valor50 ]
    ''' </summary>
    ''' <param name="String_de_conexao_local50"></param>
    ''' <param name="Nome_da_Constante50"></param>
    ''' <param name="Novo_Valor50"></param>
    Public Shared Function ACTUALIZAR_PREFERENCIA_double(ByVal String_de_conexao_local50 As String, ByVal Nome_da_Constante50 As String, ByVal Novo_Valor50 As Double) As Boolean
        ' Writes to tb00PreferenciasGerais, the same table the Double reader uses. It returns True
        ' when at least one row changed and False when no row has that name; no new row is
        ' created.
        Dim vSql As String
        Dim Resultado As OleDbDataReader
        Dim ObjConexao As New OleDbConnection
        Dim ObjComando As New OleDbCommand
        Dim Registos_Alterados As Integer
        Dim resultado1 As Boolean = False

        ObjConexao.ConnectionString = String_de_conexao_local50
        ObjConexao.Open()
        vSql = "UPDATE tb00PreferenciasGerais SET Valor= ? where Nome = ?"
        ObjComando.CommandText = vSql
        ObjComando.CommandType = CommandType.Text
        ObjComando.Connection = ObjConexao
        ' The value goes first and the name second, matching SET before WHERE in the SQL.
        ObjComando.Parameters.AddWithValue("?", Novo_Valor50)
        ObjComando.Parameters.AddWithValue("?", Nome_da_Constante50 & "")
        ' The reader returns no rows for an UPDATE; RecordsAffected carries the count of changed
        ' rows.
        Resultado = ObjComando.ExecuteReader
        Registos_Alterados = Resultado.RecordsAffected
        ObjConexao.Close()
        If Registos_Alterados >= 1 Then
            resultado1 = True
        End If
        Return resultado1

    End Function
    ''' <summary>
    ''' Esta função actualiza o Valor da Prefência que quizermos no FORMATO SEGUINTE NUMEROS {0,1,2,3,2,5,7}  na Base de Dados. Deve passer a  [String_de_conexao_local50]  , [Nome_da_Preferencia50]  e o [ Novo_Valor50 ]
    ''' </summary>
    ''' <param name="String_de_conexao_local50"></param>
    ''' <param name="Nome_da_Constante50"></param>
    ''' <param name="Novo_Valor50"></param>
    Public Shared Function ACTUALIZAR_PREFERENCIA_Inteiras(ByVal String_de_conexao_local50 As String, ByVal Nome_da_Constante50 As String, ByVal Novo_Valor50 As Integer) As Boolean
        ' Writes to tbConfVariveisInteiras, the table BUSCAR_VALO_DE_UMA_PREFERENCIA_INTEIRAS
        ' reads. It returns True only if at least one row with that Nome was changed.
        Dim vSql As String
        Dim Resultado As OleDbDataReader
        Dim ObjConexao As New OleDbConnection
        Dim ObjComando As New OleDbCommand
        Dim Registos_Alterados As Integer
        Dim resultado1 As Boolean = False

        ObjConexao.ConnectionString = String_de_conexao_local50
        ObjConexao.Open()
        vSql = "UPDATE tbConfVariveisInteiras SET Valor= ? where Nome = ?"
        ObjComando.CommandText = vSql
        ObjComando.CommandType = CommandType.Text
        ObjComando.Connection = ObjConexao
        ObjComando.Parameters.AddWithValue("?", Novo_Valor50)
        ObjComando.Parameters.AddWithValue("?", Nome_da_Constante50 & "")
        Resultado = ObjComando.ExecuteReader
        Registos_Alterados = Resultado.RecordsAffected
        ObjConexao.Close()
        If Registos_Alterados >= 1 Then
            resultado1 = True
        End If
        Return resultado1

    End Function
    ''' <summary>
    ''' Esta função busca o Valor da Prefência que quizermos em FORMATO BOOLEANO na Base de Dados. Deve passer a  [String_de_conexao_local50]  e o [Nome_da_Preferencia50]
    ''' </summary>
    ''' <param name="String_de_conexao_local50"></param>
    ''' <param name="Nome_da_Preferencia50"></param>
    Public Shared Function BUSCAR_VALO_DE_UMA_PREFERENCIA_Booleana(ByVal String_de_conexao_local50 As String, ByVal Nome_da_Preferencia50 As String) As Boolean
        ' Reads from tbConfVariveisBoleanas, the table ACTUALIZAR_PREFERENCIA_booleana writes. The
        ' name must exist, or GetBoolean throws after an empty Read.
        Dim vSql As String
        Dim ObjConexao As New OleDbConnection
        Dim ObjComando As New OleDbCommand
        Dim Resultado As OleDbDataReader
        Dim Registo_final As String
        Dim Numero_Registros1 As Integer
        ObjConexao.ConnectionString = String_de_conexao_local50
        ObjConexao.Open()
        vSql = "SELECT Valor FROM tbConfVariveisBoleanas where Nome = ?"
        vSql = vSql
        ObjComando.CommandText = vSql
        ObjComando.CommandType = CommandType.Text
        ObjComando.Connection = ObjConexao
        ObjComando.Parameters.AddWithValue("?", Nome_da_Preferencia50 & "")
        Resultado = ObjComando.ExecuteReader
        Resultado.Read()
        Try
            Registo_final = Resultado.GetBoolean(0)
        Finally
            ObjConexao.Close()
        End Try
        Return Registo_final

    End Function


    ''' <summary>
    ''' Esta função busca o Valor da Prefência que quizermos em FORMATO TEXTO na Base de Dados. Deve passer a  [String_de_conexao_local50]  e o [Nome_da_Preferencia50]
    ''' </summary>
    ''' <param name="String_de_conexao_local50"></param>
    ''' <param name="Nome_da_Preferencia50"></param>
    Public Shared Function BUSCAR_VALO_DE_UMA_PREFERENCIA_STRING(ByVal String_de_conexao_local50 As String, ByVal Nome_da_Preferencia50 As String) As String
        ' Reads from tbConfVariaveisstring. The row must exist and its Valor must not be Null,
        ' because GetString throws on DBNull.
        Dim vSql As String
        Dim ObjConexao As New OleDbConnection
        Dim ObjComando As New OleDbCommand
        Dim Resultado As OleDbDataReader
        Dim Registo_final As String
        Dim Numero_Registros1 As Integer
        ObjConexao.ConnectionString = String_de_conexao_local50
        ObjConexao.Open()
        vSql = "SELECT Valor FROM tbConfVariaveisstring where Nome = ?"
        vSql = vSql
        ObjComando.CommandText = vSql
        ObjComando.CommandType = CommandType.Text
        ObjComando.Connection = ObjConexao
        ObjComando.Parameters.AddWithValue("?", Nome_da_Preferencia50 & "")
        Resultado = ObjComando.ExecuteReader
        Resultado.Read()
        Try
            Registo_final = Resultado.GetString(0)
        Finally
            ObjConexao.Close()
        End Try
        Return Registo_final

    End Function
    ''' <summary>
    ''' Esta função busca o Valor da Prefência que quizermos em FORMATO OBJECTO na Base de Dados. Deve passer a  [String_de_conexao_local50]  e o [Nome_da_Preferencia50]
    ''' </summary>
    ''' <param name="String_de_conexao_local50"></param>
    ''' <param name="Nome_da_Preferencia50"></param>
    Public Shared Function BUSCAR_VALO_DE_UMA_PREFERENCIA_OBJECTO(ByVal String_de_conexao_local50 As String, ByVal Nome_da_Preferencia50 As String) As Object
        ' Reads from tbConfVariaveisStringRich, the table ACTUALIZAR_PREFERENCIA_STRING_BIG
        ' writes. The raw field is returned unconverted, so a Null Valor comes back as
        ' DBNull.Value and callers must check for it.
        Dim vSql As String
        Dim ObjConexao As New OleDbConnection
        Dim ObjComando As New OleDbCommand
        Dim Resultado As OleDbDataReader
        Dim Registo_final As System.Object
        Dim Numero_Registros1 As Integer
        ObjConexao.ConnectionString = String_de_conexao_local50
        ObjConexao.Open()
        vSql = "SELECT Valor FROM tbConfVariaveisStringRich where Nome = ?"
        vSql = vSql
        ObjComando.CommandText = vSql
        ObjComando.CommandType = CommandType.Text
        ObjComando.Connection = ObjConexao
        ObjComando.Parameters.AddWithValue("?", Nome_da_Preferencia50 & "")
        Resultado = ObjComando.ExecuteReader
        Resultado.Read()
        Try
            Registo_final = Resultado(0)
        Finally
            ObjConexao.Close()
        End Try
        Return Registo_final

    End Function
    ''' <summary>
    ''' Esta função busca o Valor da Prefência que quizermos em FORMATO INTEIRAS na Base de Dados. Deve passer a  [String_de_conexao_local50]  e o [Nome_da_Preferencia50]
    ''' </summary>
    ''' <param name="String_de_conexao_local50"></param>
    ''' <param name="Nome_da_Preferencia50"></param>
    Public Shared Function BUSCAR_VALO_DE_UMA_PREFERENCIA_INTEIRAS(ByVal String_de_conexao_local50 As String, ByVal Nome_da_Preferencia50 As String) As Integer
        ' Reads from tbConfVariveisInteiras. GetInt32 does not convert, so Valor must be a 32-bit
        ' (Access Long Integer) field.
        Dim vSql As String
        Dim ObjConexao As New OleDbConnection
        Dim ObjComando As New OleDbCommand
        Dim Resultado As OleDbDataReader
        Dim Registo_final As Integer
        Dim Numero_Registros1 As Integer
        ObjConexao.ConnectionString = String_de_conexao_local50
        ObjConexao.Open()
        vSql = "SELECT Valor FROM tbConfVariveisInteiras where Nome = ?"
        vSql = vSql
        ObjComando.CommandText = vSql
        ObjComando.CommandType = CommandType.Text
        ObjComando.Connection = ObjConexao
        ObjComando.Parameters.AddWithValue("?", Nome_da_Preferencia50 & "")
        Resultado = ObjComando.ExecuteReader
        Resultado.Read()
        Try
            Registo_final = Resultado.GetInt32(0)
        Finally
            ObjConexao.Close()
        End Try
        Return Registo_final

    End Function


    ''' <summary>
    ''' Esta função actualiza o Valor da Prefência que quizermos no FORMATO BOOLEANO na Base de Dados. Deve passer a  [String_de_conexao_local50]  , [Nome_da_Preferencia50]  e o [ Novo_Valor50 ]
    ''' </summary>
    ''' <param name="String_de_conexao_local50"></param>
    ''' <param name="Nome_da_Constante50"></param>
    ''' <param name="Novo_Valor50"></param>
    Public Shared Function ACTUALIZAR_PREFERENCIA_booleana(ByVal String_de_conexao_local50 As String, ByVal Nome_da_Constante50 As String, ByVal Novo_Valor50 As Boolean) As Boolean
        ' Writes to tbConfVariveisBoleanas. It returns True when at least one row with that Nome
        ' changed and False otherwise.
        Dim vSql As String
        Dim Resultado As OleDbDataReader
        Dim ObjConexao As New OleDbConnection
        Dim ObjComando As New OleDbCommand
        Dim Registos_Alterados As Integer
        ObjConexao.ConnectionString = String_de_conexao_local50
        ObjConexao.Open()
        vSql = "UPDATE tbConfVariveisBoleanas SET Valor= ? where Nome = ?"
        ObjComando.CommandText = vSql
        ObjComando.CommandType = CommandType.Text
        ObjComando.Connection = ObjConexao
        ObjComando.Parameters.AddWithValue("?", Novo_Valor50)
        ObjComando.Parameters.AddWithValue("?", Nome_da_Constante50 & "")
        Resultado = ObjComando.ExecuteReader
        Registos_Alterados = Resultado.RecordsAffected
        ObjConexao.Close()
        If Registos_Alterados >= 1 Then
            Return True
        Else
            Return False
        End If
    End Function


    ''' <summary>
    ''' Esta função actualiza o Valor da Prefência que quizermos no FORMATO TEXTO na Base de Dados. Deve passer a  [String_de_conexao_local50]  , [Nome_da_Preferencia50]  e o [ Novo_Valor50 ]
    ''' </summary>
    ''' <param name="String_de_conexao_local50"></param>
    ''' <param name="Nome_da_Constante50"></param>
    ''' <param name="Novo_Valor50"></param>
    Public Shared Function ACTUALIZAR_PREFERENCIA_STRING(ByVal String_de_conexao_local50 As String, ByVal Nome_da_Constante50 As String, ByVal Novo_Valor50 As String) As Boolean
        ' Writes one named row of tbConfVariaveisstring. It returns False when the name is not
        ' present.
        Dim vSql As String
        Dim Resultado As OleDbDataReader
        Dim ObjConexao As New OleDbConnection
        Dim ObjComando As New OleDbCommand
        Dim Registos_Alterados As Integer
        Dim resultado1 As Boolean = False

        ObjConexao.ConnectionString = String_de_conexao_local50
        ObjConexao.Open()
        vSql = "UPDATE tbConfVariaveisstring SET Valor= ? where Nome = ?"
        ObjComando.CommandText = vSql
        ObjComando.CommandType = CommandType.Text
        ObjComando.Connection = ObjConexao
        ' Appending "" sends Nothing as an empty text, so the field is set to "" rather than Null.
        ObjComando.Parameters.AddWithValue("?", Novo_Valor50 & "")
        ObjComando.Parameters.AddWithValue("?", Nome_da_Constante50 & "")
        Resultado = ObjComando.ExecuteReader
        Registos_Alterados = Resultado.RecordsAffected
        ObjConexao.Close()
        If Registos_Alterados >= 1 Then
            resultado1 = True
        End If
        Return resultado1

    End Function
    ''' <summary>
    ''' Esta função actualiza o Valor da Prefência que quizermos no FORMATO TEXTO na Base de Dados. Deve passar a [ string_de_conexao_local50 ] [ Nome_grupo50 ]  e o [ Novo_Valor50 ]
    ''' </summary>
    ''' <param name="String_de_conexao_local50"></param>
    ''' <param name="Nome_grupo50"></param>
    ''' <param name="Novo_Valor50"></param>
    Public Shared Function ZERRAR_GRUPO_DE_PREFERENCIAS_STRING(ByVal String_de_conexao_local50 As String, ByVal Nome_grupo50 As String, ByVal Novo_Valor50 As String) As Boolean
        ' Sets every row of tbConfVariaveisstring whose Grupo matches, keyed by Grupo instead of
        ' Nome. An unknown group changes nothing and returns False.
        Dim vSql As String
        Dim Resultado As OleDbDataReader
        Dim ObjConexao As New OleDbConnection
        Dim ObjComando As New OleDbCommand
        Dim Registos_Alterados As Integer
        Dim resultado1 As Boolean = False

        ObjConexao.ConnectionString = String_de_conexao_local50
        ObjConexao.Open()
        vSql = "UPDATE tbConfVariaveisstring SET Valor= ? where Grupo = ?"
        ObjComando.CommandText = vSql
        ObjComando.CommandType = CommandType.Text
        ObjComando.Connection = ObjConexao
        ObjComando.Parameters.AddWithValue("?", Novo_Valor50 & "")
        ObjComando.Parameters.AddWithValue("?", Nome_grupo50 & "")
        Resultado = ObjComando.ExecuteReader
        Registos_Alterados = Resultado.RecordsAffected
        ObjConexao.Close()
        If Registos_Alterados >= 1 Then
            resultado1 = True
        End If
        Return resultado1

    End Function


    ''' <summary>
    ''' Esta função actualiza o Valor da Prefência que quizermos no FORMATO TEXTO na Base de Dados. Deve passar a  [String_de_conexao_local50]  , [Nome_da_Preferencia50]  e o [ Novo_Valor50 ]
    ''' </summary>
    ''' <param name="String_de_conexao_local50"></param>
    ''' <param name="Nome_da_Constante50"></param>
    ''' <param name="Novo_Valor50"></param>
    Public Shared Function ACTUALIZAR_PREFERENCIA_STRING_BIG(ByVal String_de_conexao_local50 As String, ByVal Nome_da_Constante50 As String, ByVal Novo_Valor50 As Object) As Boolean
        ' Stores any object as text in tbConfVariaveisStringRich. The & "" conversion uses the
        ' current culture, so a Double 2.5 is stored as "2,5" under a Portuguese locale, and
        ' Nothing becomes "".
        Dim vSql As String
        Dim Resultado As OleDbDataReader
        Dim ObjConexao As New OleDbConnection
        Dim ObjComando As New OleDbCommand
        Dim Registos_Alterados As Integer
        Dim resultado1 As Boolean = False

        ObjConexao.ConnectionString = String_de_conexao_local50
        ObjConexao.Open()
        vSql = "UPDATE tbConfVariaveisStringRich SET Valor= ? where Nome = ?"
        ObjComando.CommandText = vSql
        ObjComando.CommandType = CommandType.Text
        ObjComando.Connection = ObjConexao
        ObjComando.Parameters.AddWithValue("?", CStr(Novo_Valor50 & ""))
        ObjComando.Parameters.AddWithValue("?", Nome_da_Constante50 & "")
        Resultado = ObjComando.ExecuteReader
        Registos_Alterados = Resultado.RecordsAffected
        ObjConexao.Close()
        If Registos_Alterados >= 1 Then
            resultado1 = True
        End If
        Return resultado1

    End Function
    ''' <summary>
    ''' Esta função actualiza o Valor das Prefências de um grupo no FORMATO TEXTO na Base de Dados. Deve passar a  [String_de_conexao_local50] , [ Nome_grupo50 ] e o [ Novo_Valor50 ]
    ''' </summary>
    ''' <param name="String_de_conexao_local50"></param>
    ''' <param name="Nome_grupo50"></param>
    ''' <param name="Novo_Valor50"></param>
    Public Shared Function ZERRAR_PREFERENCIAS_BIG(ByVal String_de_conexao_local50 As String, ByVal Nome_grupo50 As String, ByVal Novo_Valor50 As Object) As Boolean
        ' Group form of ACTUALIZAR_PREFERENCIA_STRING_BIG: every row of tbConfVariaveisStringRich
        ' whose Grupo matches gets the same text value.
        Dim vSql As String
        Dim Resultado As OleDbDataReader
        Dim ObjConexao As New OleDbConnection
        Dim ObjComando As New OleDbCommand
        Dim Registos_Alterados As Integer
        Dim resultado1 As Boolean = False

        ObjConexao.ConnectionString = String_de_conexao_local50
        ObjConexao.Open()
        vSql = "UPDATE tbConfVariaveisStringRich SET Valor= ? where Grupo = ?"
        ObjComando.CommandText = vSql
        ObjComando.CommandType = CommandType.Text
        ObjComando.Connection = ObjConexao
        ObjComando.Parameters.AddWithValue("?", CStr(Novo_Valor50 & ""))
        ObjComando.Parameters.AddWithValue("?", Nome_grupo50 & "")
        Resultado = ObjComando.ExecuteReader
        Registos_Alterados = Resultado.RecordsAffected
        ObjConexao.Close()
        If Registos_Alterados >= 1 Then
            resultado1 = True
        End If
        Return resultado1

    End Function


    ''' <summary>
    ''' Esta função põe a Falso as Prefências BOOLEANAS do grupo de inicialização na Base de Dados. Deve passar a  [String_de_conexao_local50]
    ''' </summary>
    ''' <param name="String_de_conexao_local50"></param>
    Public Shared Function ZERRAR_PREFERENCIAS_BOOLEANAS(ByVal String_de_conexao_local50 As String) As Boolean
        ' The group name is fixed in the SQL, so only rows of group 'Inicializacao' are set to
        ' False. It returns True if any row was changed.
        Dim vSql As String
        Dim Resultado As OleDbDataReader
        Dim ObjConexao As New OleDbConnection
        Dim ObjComando As New OleDbCommand
        Dim Registos_Alterados As Integer
        Dim resultado1 As Boolean = False

        ObjConexao.ConnectionString = String_de_conexao_local50
        ObjConexao.Open()
        vSql = "UPDATE tbConfVariveisBoleanas SET Valor= False where Grupo = 'Inicializacao'"
        ObjComando.CommandText = vSql
        ObjComando.CommandType = CommandType.Text
        ObjComando.Connection = ObjConexao
        Resultado = ObjComando.ExecuteReader
        Registos_Alterados = Resultado.RecordsAffected
        ObjConexao.Close()
        If Registos_Alterados >= 1 Then
            resultado1 = True
        End If
        Return resultado1
    End Function

    ''' <summary>
    ''' Sets every Boolean preference of group 'AutoActivas' to True. It returns True if any row was
    ''' changed.
    ''' </summary>
    Public Shared Function ZERRAR_PREFERENCIAS_BOOLEANAS_ACTIVAS1(ByVal String_de_conexao_local50 As String) As Boolean
        Dim vSql As String
        Dim Resultado As OleDbDataReader
        Dim ObjConexao As New OleDbConnection
        Dim ObjComando As New OleDbCommand
        Dim Registos_Alterados As Integer
        Dim resultado1 As Boolean = False

        ObjConexao.ConnectionString = String_de_conexao_local50
        ObjConexao.Open()
        vSql = "UPDATE tbConfVariveisBoleanas SET Valor= True where Grupo = 'AutoActivas'"
        ObjComando.CommandText = vSql
        ObjComando.CommandType = CommandType.Text
        ObjComando.Connection = ObjConexao
        Resultado = ObjComando.ExecuteReader
        Registos_Alterados = Resultado.RecordsAffected
        ObjConexao.Close()
        If Registos_Alterados >= 1 Then
            resultado1 = True
        End If
        Return resultado1
    End Function


    ''' <summary>
    ''' Esta função actualiza o Prefência das datas No FORMATO DATAS na Base de Dados. Deve passar a  [String_de_conexao_local50]
    ''' </summary>
    ''' <param name="String_de_conexao_local50"></param>
    ''' <returns>Devolve verdadeiro caso seja acionado algum campo, Falso caso Naum seja</returns>
    Public Shared Function ZERRAR_PREFERENCIAS_DATAS(ByVal String_de_conexao_local50 As String) As Boolean
        ' Stamps the current date and time into every date preference of group 'Inicializacao'.
        Dim Mconn, vSql, parametros_sql As String
        Dim ObjConexao As New OleDbConnection
        Dim ObjComando As New OleDbCommand
        ' Taken once, so every row updated below receives the same moment.
        Dim data As DateTime = Now()
        Dim Resultado As OleDbDataReader
        Dim ResultadoStr As Integer
        Dim resultado1 As Boolean = False

        Mconn = String_de_conexao_local50

        ObjConexao.ConnectionString = (Mconn)
        ObjConexao.Open()
        parametros_sql = " where Grupo = 'Inicializacao'"

        ' The date is written into the SQL text as the current culture's DateTime string and
        ' parsed back by Access CDATE.
        vSql = "UPDATE tbConfVariveisDatas SET Valor= CDATE('" & data & "')" & parametros_sql + ""

        ObjComando.CommandText = vSql
        ObjComando.CommandType = CommandType.Text
        ObjComando.Connection = ObjConexao
        Try
            Resultado = ObjComando.ExecuteReader
            ResultadoStr = Resultado.RecordsAffected
        Finally
            ObjConexao.Close()
        End Try
        If ResultadoStr >= 1 Then
            resultado1 = True
        End If
        Return resultado1

    End Function

End Class
