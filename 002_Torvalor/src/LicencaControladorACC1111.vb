Imports Torvalor.MSG

Public Class LicencaControladorACC1111
    ''' <summary>
    ''' Este modulo obtem o Serial corrspondente a partir da base de dados
    ''' Instancia um objecto da Licenca, popula e retorna
    ''' </summary>
    Public Shared Function BUSCAR_POR_CODIGO_DO_MODULO(ByVal S_LicencasT50 As String, ByVal Codigo_do_Modulo50 As String) As LicencaControladorACC
        'INSTAANCIANDO OS OBJECTOS DE ACESSO AOS DADOS
        Dim Conect As New OleDb.OleDbConnection ' Nova coneccao
        Dim Cmd As New OleDb.OleDbCommand ' Novo Comando

        'ABRINDO A COLLECCAO
        Conect.ConnectionString = S_LicencasT50 ' Cominicacao ' Deve ter sido definida pela tela do login
        Conect.Open()

        ' The trailing comma joins the two field lists. Without it the concatenated SELECT is
        ' invalid.
        Dim Campos_String As String = "Serial, DataInstalacao, DataUltimaActualizacao, DataRegisto,"
        Dim Campos_string2 As String = "CodigoDoModulo, NomeDoModulo, NomeDoComputador, EstadoDeActividade, LastKeyTime, ParceiroKey"
        Dim Campos_String_Total As String = Campos_String + Campos_string2


        Dim SQL_Comm3 As String

        ' The SELECT order sets the reader indexes 0 to 9 read below. Reordering the fields
        ' requires changing every DR_Registo(n) to match.
        SQL_Comm3 = ("SELECT " + Campos_String_Total + " FROM tb00Registos where CodigoDoModulo = ?")
        SQL_Comm3 = SQL_Comm3 ' Deve te sido definido pela tela do login

        Cmd.CommandText = SQL_Comm3
        Cmd.CommandType = CommandType.Text
        Cmd.Connection = Conect
        ' OleDb binds "?" parameters by position, not by name. The order of AddWithValue calls
        ' must match the order of the placeholders.
        Cmd.Parameters.AddWithValue("?", If(Codigo_do_Modulo50, ""))

        Dim DR_Registo As OleDb.OleDbDataReader = Cmd.ExecuteReader()

        ' If no row matches the module code, the Read result is ignored and the first
        ' DR_Registo(n) access throws. A NULL column throws on conversion too.
        DR_Registo.Read()

        'CLIENTE
        Dim l As New LicencaControladorACC
        l.Serial = (DR_Registo(0))
        l.Data_Instalacao = (DR_Registo(1))
        l.Data_Ultimo_Uso = (DR_Registo(2))
        l.Data_Registo_Serial = (DR_Registo(3))
        l.Codigo_Modulo = (DR_Registo(4))
        l.Nome_Modulo = (DR_Registo(5))
        l.NomeComputador = (DR_Registo(6))
        l.Activado = (DR_Registo(7))
        Dim TextoExcriptado As String = (DR_Registo(8))
        'Visula por seguranca resgatar a chave do parceiro
        l.CodigoDoParceiro = (DR_Registo(9))
        ' DadosDoParceiro is given the same value as the partner code.
        l.DadosDoParceiro = l.CodigoDoParceiro


        Dim dia_total As Integer = 0

        Dim Textere As String = UCase(l.Serial)

        ' UCase makes the test ignore case, so the 'Demo' written by INICIALIZAR_TODOS_MODULOS
        ' matches "DEMO" and that path is skipped.
        If Textere <> "VAZIO" And Textere <> "0" And Textere <> "DEMO" Then
            'TES DIAS DPOIS BUSCAR PELO DECRIP
            Dim Enc As New CriptoRendaniaEstatico
            Dim VariavelDecriptagem As String = Enc.DESENCRIPTAR(TextoExcriptado)
            If IsNumeric(VariavelDecriptagem) = True Then
                If dia_total > 0 Then
                    dia_total = VariavelDecriptagem
                Else
                    dia_total = 0
                End If
            End If
        End If

        l.TempoUltimaChave = dia_total

        Dim c_ligeiro As New CriptoRendaniaLicAccessDecode111
        c_ligeiro = CriptoRendaniaLicAccessDecode111.CONVERTER_DE_SERIAL_nao_DESCODIFICADO_PARA_CLASSE(l.Serial)

        Dim Dias_tempo As Integer = c_ligeiro.Tempo
        Dim DATAHOJE As Date = Now.Date
        ' The expiry is the serial's registration date plus the days the serial grants. For
        ' example, a serial registered 10 days ago that grants 30 days expires 20 days from today.
        Dim DATAEXPIRAO5099 As Date = (l.Data_Registo_Serial.AddDays(Dias_tempo))
        ' DateDiff counts whole days from today to the expiry date, so the result is negative once
        ' the expiry has passed and 0 on the expiry day itself.
        Dim dIAS_REST As Integer = DateDiff(DateInterval.Day, DATAHOJE, DATAEXPIRAO5099)

        'FECHAR ? TESTAR ? VER OS DIAS REMANESCENTES ? VER A DATA DE EXPIRACAO
        l.Data_Expiracao = DATAEXPIRAO5099
        l.TempoDachave = Dias_tempo
        l.TempoTotal = (l.TempoDachave + l.TempoUltimaChave)
        ' The remaining time adds TempoUltimaChave to the calendar days left. For example, 20 days
        ' left plus 5 gives 25.
        l.Tempo_Restante = (dIAS_REST + l.TempoUltimaChave)

        Dim EstaEmdia As New Boolean
        ' Both tests must pass. An expiry date of today gives 0 remaining days, so the licence is
        ' not current unless TempoUltimaChave adds at least one day.
        EstaEmdia = ((DATAEXPIRAO5099 >= DATAHOJE) And (l.Tempo_Restante > 0))
        l.Esta_em_dia = EstaEmdia
        Conect.Close()
        Return l
    End Function

    Public Shared Function APRESENTAR(ByVal S_LicencasT50 As String, ByVal CodigoModulo50 As String, ByVal Legenda50 As Label, ByVal EhModoFormacao50 As Boolean) As Boolean
        Dim Lic As New LicencaControladorACC
        Lic = LicencaControladorACC1111.BUSCAR_POR_CODIGO_DO_MODULO(S_LicencasT50, CodigoModulo50)
        Dim TempodisponivelComemRI As Integer = Lic.Tempo_Restante
        Dim Legenda As String = ("")
        Dim CorTexTO As New System.Drawing.Color
        Dim CorFundo As New System.Drawing.Color
        CorFundo = Color.White

        If TempodisponivelComemRI > 0 Then
            ' Below 400 days the screen shows the count, so 399 shows "(399) dias restantes kkkk".
            ' At 400 or more it shows the licence as unlimited.
            Dim assssssss As Boolean = (TempodisponivelComemRI < 400)
            If assssssss = True Then
                Legenda = "(" + CStr(TempodisponivelComemRI) + ") dias restantes kkkk"
                CorTexTO = Color.Green
            Else ' 400
                'avisar o cliente de que ultimo ano vai expitar qnd chegar a marca faraka 390
                Legenda = "Licença Ilimitada!kkkk"
                CorTexTO = Color.Blue
            End If
        Else ''EXPIRADO
            Legenda = "A Licença expirou! kkkk"
            CorTexTO = Color.Red
        End If

        ' Training mode replaces the text and colours only. The return value still depends on the
        ' remaining days.
        If EhModoFormacao50 = True Then
            CorFundo = Color.DimGray
            CorTexTO = Color.White
            Legenda = "Modo de Formação kkkk"
        End If

        Legenda50.Text = Legenda
        Legenda50.ForeColor = CorTexTO
        Legenda50.BackColor = CorFundo
        ' This is True only when days remain. 0 or a negative count counts as expired.
        Return (TempodisponivelComemRI > 0)
    End Function


    Public Shared Function LISTAR_TODOS_NOMES(ByVal S_LicencasT50 As String) As List(Of String)
        Dim Conect As New OleDb.OleDbConnection ' Nova coneccao
        Dim Cmd As New OleDb.OleDbCommand ' Novo Comando

        'ABRINDO A COLLECCAO
        Conect.ConnectionString = S_LicencasT50 ' Cominicacao ' Deve ter sido definida pela tela do login
        Conect.Open()

        Dim SQL_Comm3 As String
        SQL_Comm3 = ("SELECT NomeDoModulo FROM tb00Registos")
        Cmd.CommandText = SQL_Comm3
        Cmd.CommandType = CommandType.Text
        Cmd.Connection = Conect

        Dim DR_Registo As OleDb.OleDbDataReader = Cmd.ExecuteReader()
        Dim Lista As New List(Of String)

        While DR_Registo.Read()
            Lista.Add((DR_Registo(0)))
        End While

        Conect.Close()
        Return Lista
    End Function
    Public Shared Function LISTAR_MODULOS(ByVal S_LicencasT50 As String) As List(Of LicencaControladorACC)
        Dim Conect As New OleDb.OleDbConnection ' Nova coneccao
        Dim Cmd As New OleDb.OleDbCommand ' Novo Comando

        'ABRINDO A COLLECCAO
        Conect.ConnectionString = S_LicencasT50 ' Cominicacao ' Deve ter sido definida pela tela do login
        Conect.Open()

        Dim SQL_Comm3 As String
        SQL_Comm3 = ("SELECT CodigoDoModulo FROM tb00Registos")
        Cmd.CommandText = SQL_Comm3
        Cmd.CommandType = CommandType.Text
        Cmd.Connection = Conect

        Dim DR_Registo As OleDb.OleDbDataReader = Cmd.ExecuteReader()
        Dim Lista As New List(Of LicencaControladorACC)

        While DR_Registo.Read()
            Dim Lic As New LicencaControladorACC
            ' Each module is loaded through its own connection while this reader is still open on
            ' Conect.
            Lic = LicencaControladorACC1111.BUSCAR_POR_CODIGO_DO_MODULO(S_LicencasT50, (DR_Registo.GetString(0)))
            Lista.Add(Lic)
        End While
        Conect.Close()
        Return Lista
    End Function

    Public Shared Function BUSCAR_POR_SERIAL(ByVal S_LicencasT50 As String, ByVal Serial50 As String) As LicencaControladorACC
        'INSTAANCIANDO OS OBJECTOS DE ACESSO AOS DADOS
        Dim Conect As New OleDb.OleDbConnection ' Nova coneccao
        Dim Cmd As New OleDb.OleDbCommand ' Novo Comando

        'ABRINDO A COLLECCAO
        Conect.ConnectionString = S_LicencasT50 ' Cominicacao ' Deve ter sido definida pela tela do login
        Conect.Open()

        'CRIANDO A QUERY
        Dim SQL_Comm3 As String
        SQL_Comm3 = ("SELECT CodigoDoModulo FROM tb00Registos where Serial = ?")

        Cmd.CommandText = SQL_Comm3
        Cmd.CommandType = CommandType.Text
        Cmd.Connection = Conect
        Cmd.Parameters.AddWithValue("?", If(Serial50, ""))

        Dim DR_Registo As OleDb.OleDbDataReader = Cmd.ExecuteReader()
        DR_Registo.Read()
        ' A serial with no matching row throws here, before the module lookup.
        Dim modulocod As String = (DR_Registo(0))
        Conect.Close()
        Dim Lic As New LicencaControladorACC
        Lic = LicencaControladorACC1111.BUSCAR_POR_CODIGO_DO_MODULO(S_LicencasT50, modulocod)
        Return Lic
    End Function

    Public Shared Function ESTE_MODULO_ESTA_ACTIVO1(ByVal S_LicencasT50 As String, ByVal Codigo_Modulo50 As String) As Boolean
        'INSTAANCIANDO OS OBJECTOS DE ACESSO AOS DADOS
        Dim Conect As New OleDb.OleDbConnection ' Nova coneccao
        Dim Cmd As New OleDb.OleDbCommand ' Novo Comando

        'ABRINDO A COLLECCAO
        Conect.ConnectionString = S_LicencasT50 ' Cominicacao ' Deve ter sido definida pela tela do login
        Conect.Open()

        'CRIANDO A QUERY
        Dim SQL_Comm3 As String
        SQL_Comm3 = ("SELECT EstadoDeActividade FROM tb00Registos where CodigoDoModulo = ?")

        Cmd.CommandText = SQL_Comm3
        Cmd.CommandType = CommandType.Text
        Cmd.Connection = Conect
        Cmd.Parameters.AddWithValue("?", If(Codigo_Modulo50, ""))

        Dim DR_Registo As OleDb.OleDbDataReader = Cmd.ExecuteReader()

        Dim modulocod As Boolean

        DR_Registo.Read()
        ' GetBoolean needs a boolean (Yes/No) column and throws on NULL.
        modulocod = (DR_Registo.GetBoolean(0))


        Conect.Close()
        Return modulocod
    End Function

    Public Shared Function ESTA_LICENCA_AINDA_NAO_FOI_USADA_NESTE_MODULO(ByVal S_LicencasT50 As String, ByVal Codigo_Modulo50 As String, ByVal lICENCA50 As String) As Boolean

        Dim Conect As New OleDb.OleDbConnection ' Nova coneccao
        Dim Cmd As New OleDb.OleDbCommand ' Novo Comando
        Conect.ConnectionString = S_LicencasT50 ' Cominicacao ' Deve ter sido definida pela tela do login
        Conect.Open()
        Dim Campos_String2 As String = (" where CodigoDoModulo = ? AND Serial = ?")
        Dim SQL_Comm3 As String = ("SELECT CounT(CodigoDoModulo) FROM tb00Registos" + Campos_String2 + "")
        Cmd.CommandText = SQL_Comm3
        Cmd.CommandType = CommandType.Text
        Cmd.Connection = Conect
        Cmd.Parameters.AddWithValue("?", If(Codigo_Modulo50, ""))
        Cmd.Parameters.AddWithValue("?", If(lICENCA50, ""))
        Dim DR_Registo As OleDb.OleDbDataReader = Cmd.ExecuteReader()
        DR_Registo.Read()
        Dim Resultado As Integer = DR_Registo(0)
        Conect.Close()
        ' This is True when no row pairs this module with this serial, that is, when the count is
        ' 0.
        Dim Serial_kjaaaaa As Boolean = (Resultado <= 0)
        Return Serial_kjaaaaa
    End Function


    Public Shared Function BUSCAR_CODIGO_POR_NOME(ByVal S_LicencasT50 As String, ByVal Nome_Modulo50 As String) As String
        'INSTAANCIANDO OS OBJECTOS DE ACESSO AOS DADOS
        Dim Conect As New OleDb.OleDbConnection ' Nova coneccao
        Dim Cmd As New OleDb.OleDbCommand ' Novo Comando
        'ABRINDO A COLLECCAO
        Conect.ConnectionString = S_LicencasT50 ' Cominicacao ' Deve ter sido definida pela tela do login
        Conect.Open()
        'CRIANDO A QUERY
        Dim SQL_Comm3 As String
        SQL_Comm3 = ("SELECT CodigoDoModulo FROM tb00Registos where NomeDoModulo = ?")
        Cmd.CommandText = SQL_Comm3
        Cmd.CommandType = CommandType.Text
        Cmd.Connection = Conect
        Cmd.Parameters.AddWithValue("?", If(Nome_Modulo50, ""))
        Dim DR_Registo As OleDb.OleDbDataReader = Cmd.ExecuteReader()
        Dim modulocod As String
        DR_Registo.Read()
        modulocod = (DR_Registo(0))
        Conect.Close()
        Return modulocod
    End Function

    Public Shared Function BUSCAR_DATA_DE_INSTALACAO(ByVal S_LicencasT50 As String) As Date
        'INSTAANCIANDO OS OBJECTOS DE ACESSO AOS DADOS
        Dim Conect As New OleDb.OleDbConnection ' Nova coneccao
        Dim Cmd As New OleDb.OleDbCommand ' Novo Comando

        'ABRINDO A COLLECCAO
        Conect.ConnectionString = S_LicencasT50 ' Cominicacao ' Deve ter sido definida pela tela do login
        Conect.Open()

        'CRIANDO A QUERY
        Dim SQL_Comm3 As String
        ' The ascending order makes the first row read the earliest installation date. An empty
        ' table throws on the read below.
        Dim ordem5050 As String = " order by DataInstalacao ASC"
        SQL_Comm3 = ("SELECT DataInstalacao FROM tb00Registos" + ordem5050 + "")

        Cmd.CommandText = SQL_Comm3
        Cmd.CommandType = CommandType.Text
        Cmd.Connection = Conect

        Dim DR_Registo As OleDb.OleDbDataReader = Cmd.ExecuteReader()
        DR_Registo.Read()
        Dim modulocod As Date = (DR_Registo(0))
        Conect.Close()
        Return modulocod
    End Function

    Public Shared Function BUSCAR_NOME_POR_CODIGO(ByVal S_LicencasT50 As String, ByVal Codigo_Modulo50 As String) As String
        'INSTAANCIANDO OS OBJECTOS DE ACESSO AOS DADOS
        Dim Conect As New OleDb.OleDbConnection ' Nova coneccao
        Dim Cmd As New OleDb.OleDbCommand ' Novo Comando

        'ABRINDO A COLLECCAO
        Conect.ConnectionString = S_LicencasT50 ' Cominicacao ' Deve ter sido definida pela tela do login

        Conect.Open()

        'CRIANDO A QUERY
        Dim SQL_Comm3 As String
        SQL_Comm3 = ("SELECT NomeDoModulo FROM tb00Registos where CodigoDoModulo = ?")

        Cmd.CommandText = SQL_Comm3
        Cmd.CommandType = CommandType.Text
        Cmd.Connection = Conect
        Cmd.Parameters.AddWithValue("?", If(Codigo_Modulo50, ""))

        Dim DR_Registo As OleDb.OleDbDataReader = Cmd.ExecuteReader()
        Dim modulocod As String
        DR_Registo.Read()
        modulocod = (DR_Registo(0))
        Conect.Close()
        Return modulocod
    End Function

    ''' <summary>
    ''' Esta funcao serve para inicializar todas as licencas existentes
    ''' </summary>
    ''' <returns>Retorna o numero de registros actualizados com sucesso</returns>
    Public Shared Function INICIALIZAR_TODOS_MODULOS(ByVal S_LicencasT50 As String, ByVal Data_de_Inst5050 As String) As Integer
        'INICIALIZANDO COM O SERIAL DEMO
        Dim Enc As New CriptoRendaniaEstatico
        Dim DADO_EXCRIPTAR As String = ("0") ' INICIO DO CONTADOR E 0
        Dim TextoConvertido As String = Enc.EXCRIPTAR_TEXTO(DADO_EXCRIPTAR)

        'ACTUALIZANDO NA BD
        Dim Conect34 As New OleDb.OleDbConnection ' Nova coneccao
        Dim Cmd74 As New OleDb.OleDbCommand ' Novo Comando

        'ABRINDO A COLLECCAO
        Conect34.ConnectionString = S_LicencasT50 ' Cominicacao ' Deve ter sido definida pela tela do login
        Conect34.Open()

        'PREPARANDO OS DADOS

        'CRIANDO A QUERY
        Dim Actualizar34, ActualizarComando34 As String

        ' The UPDATE has no WHERE, so every module is reset to the 'Demo' serial with the same
        ' dates. LastKeyTime is set to the encrypted "0" counter.
        Actualizar34 = "Serial = 'Demo', DataInstalacao = ?, " & _
        "DataUltimaActualizacao = ?, " & _
         "DataRegisto = ?, LastKeyTime = ?"

        ActualizarComando34 = ("UPDATE tb00Registos SET " + Actualizar34 + "")

        Cmd74.CommandText = ActualizarComando34
        Cmd74.CommandType = CommandType.Text
        Cmd74.Connection = Conect34
        ' The three dates take the first three placeholders in order, and the encrypted counter
        ' takes the fourth.
        Cmd74.Parameters.AddWithValue("?", If(Data_de_Inst5050, ""))
        Cmd74.Parameters.AddWithValue("?", If(Data_de_Inst5050, ""))
        Cmd74.Parameters.AddWithValue("?", If(Data_de_Inst5050, ""))
        Cmd74.Parameters.AddWithValue("?", If(TextoConvertido, ""))

        Dim DR_Registo74 As OleDb.OleDbDataReader = Cmd74.ExecuteReader()
        ' For an UPDATE, RecordsAffected gives the number of rows changed. That number is the
        ' return value.
        Dim NUmeroDeRegistrosAfectados As Integer = DR_Registo74.RecordsAffected
        Conect34.Close()
        Return NUmeroDeRegistrosAfectados
    End Function

    Public Shared Function Activar_ou_desactivar(ByVal S_LicencasT50 As String, ByVal CodigoDoModulo50 As String, ByVal Extado_Sim_ou_nao50 As Boolean) As Boolean
        'ACTUALIZANDO NA BD
        Dim Conect34 As New OleDb.OleDbConnection ' Nova coneccao
        Dim Cmd74 As New OleDb.OleDbCommand ' Novo Comando

        'ABRINDO A COLLECCAO
        Conect34.ConnectionString = S_LicencasT50 ' Cominicacao ' Deve ter sido definida pela tela do login
        Conect34.Open()
        Dim Actualizar34, ActualizarComando34 As String
        ' CStr on a Boolean gives "True" or "False". That text is placed directly into the SQL as
        ' the new value.
        Actualizar34 = "EstadoDeActividade = " + CStr(Extado_Sim_ou_nao50) + ""
        Dim cond73 As String = " WHERE CodigoDoModulo = ?"
        ActualizarComando34 = ("UPDATE tb00Registos SET " + Actualizar34 + "" + cond73 + "")
        Cmd74.CommandText = ActualizarComando34
        Cmd74.CommandType = CommandType.Text
        Cmd74.Connection = Conect34
        Cmd74.Parameters.AddWithValue("?", If(CodigoDoModulo50, ""))
        Dim DR_Registo74 As OleDb.OleDbDataReader = Cmd74.ExecuteReader()
        Dim NUmeroDeRegistrosAfectados As Integer = DR_Registo74.RecordsAffected
        Conect34.Close()
        'RETORNO
        If NUmeroDeRegistrosAfectados = 1 Then Return True Else Return False
    End Function

    Public Shared Sub ACTUALIZAR_DATA_DO_ULTIMO_USO(ByVal S_LicencasT50 As String, ByVal Data_Instalacao50 As Date)
        Dim Conect34 As New OleDb.OleDbConnection ' Nova coneccao
        Dim Cmd74 As New OleDb.OleDbCommand ' Novo Comando
        'ABRINDO A COLLECCAO
        Conect34.ConnectionString = S_LicencasT50 ' Cominicacao ' Deve ter sido definida pela tela do login
        Conect34.Open()
        'PREPARANDO OS DADOS
        'CRIANDO A QUERY
        Dim Actualizar34 As String = "DataUltimaActualizacao = ?"
        ' The UPDATE has no WHERE, so every module row gets the same last-use date.
        Dim ActualizarComando34 As String = ("UPDATE tb00Registos SET " + Actualizar34 + "")
        Cmd74.CommandText = ActualizarComando34
        Cmd74.CommandType = CommandType.Text
        Cmd74.Connection = Conect34
        ' CStr formats the date using the current culture, so the stored text follows the
        ' machine's regional settings.
        Cmd74.Parameters.AddWithValue("?", CStr(Data_Instalacao50))
        Dim DR_Registo74 As OleDb.OleDbDataReader = Cmd74.ExecuteReader()
        ' The message box blocks before the connection is closed.
        MessageBox.Show("ACTUALIZADO COM SUCESSO")
        Conect34.Close()
    End Sub

    Public Shared Function ACTUALIZAR_SERIAL_DE_UM_MODULO(ByVal S_LicencasT50 As String, ByVal CodigoModulo50 As String, ByVal CodigoDePerceiro50 As String, ByVal Serial50 As String, ByVal TempoExistenteDaChaveAnterior50 As Integer) As Boolean
        Dim Enc As New CriptoRendaniaEstatico
        Dim Controlador As New LicencaControladorACC1111
        ' The Integer is converted to text here so it can be encrypted.
        Dim DADO_EXCRIPTAR As String = TempoExistenteDaChaveAnterior50
        Dim TextoConvertido As String = Enc.EXCRIPTAR_TEXTO(DADO_EXCRIPTAR)
        Dim TituloDaMensagem As String = ("Validação de dados")
        Dim Resultado89 As Boolean = False
        ' BUSCAR_SERIAL returns only the first row's serial. The "already in use" check compares
        ' the new serial against that one value.
        Dim SerialConstanteNaBD As String = BUSCAR_SERIAL(S_LicencasT50)
        If SerialConstanteNaBD <> Serial50 Then

            ' The serial is validated before any write, so an invalid serial leaves the database
            ' unchanged.
            If ValidadordeSerial.ESTE_SERIAL_EH_VALIDO(Serial50) = True Then

                Dim AgoraAgora As Date = Now
                Dim DtDtdataHOje As Date = (AgoraAgora.Date)

                'ACTUALIZANDO NA BD
                Dim Conect34 As New OleDb.OleDbConnection ' Nova coneccao
                Dim Cmd74 As New OleDb.OleDbCommand ' Novo Comando

                'ABRINDO A COLLECCAO
                Conect34.ConnectionString = S_LicencasT50 ' Cominicacao ' Deve ter sido definida pela tela do login
                Conect34.Open()

                'PREPARANDO OS DADOS

                'CRIANDO A QUERY
                Dim Parte_A As String = "Serial = ?, DataRegisto = ?," 'PARTE A NOVA
                Dim Parte_B As String = "LastKeyTime = ?, ParceiroKey = ?"
                Dim CompletoNovo As String = Parte_A + Parte_B
                Dim EstaCond As String = " WHERE CodigoDoModulo = ?"

                Dim ActualizarComando34 As String = ("UPDATE tb00Registos SET " + CompletoNovo + "" + EstaCond + "")

                Cmd74.CommandText = ActualizarComando34
                Cmd74.CommandType = CommandType.Text
                Cmd74.Connection = Conect34
                ' The parameter order must follow Serial, DataRegisto, LastKeyTime, ParceiroKey,
                ' and then the WHERE code.
                Cmd74.Parameters.AddWithValue("?", If(Serial50, ""))
                ' The registration date becomes today, so the expiry counting in
                ' BUSCAR_POR_CODIGO_DO_MODULO starts again from today.
                Cmd74.Parameters.AddWithValue("?", CStr(DtDtdataHOje))
                Cmd74.Parameters.AddWithValue("?", If(TextoConvertido, ""))
                Cmd74.Parameters.AddWithValue("?", If(CodigoDePerceiro50, ""))
                Cmd74.Parameters.AddWithValue("?", If(CodigoModulo50, ""))

                Dim DR_Registo74 As OleDb.OleDbDataReader = Cmd74.ExecuteReader()
                Dim NUmeroDeRegistrosAfectados As Integer = DR_Registo74.RecordsAffected
                Conect34.Close()
                ' Success means exactly one row was updated. A module code that is missing or
                ' duplicated shows the failure message.
                If NUmeroDeRegistrosAfectados = 1 Then
                    Resultado89 = True
                Else
                    MessageBox.Show("Falha ao tentar Actualizar!")
                    'FALHA AO TENTAR ACTUALIZAR
                    Resultado89 = False
                End If


            Else
                MessageBox.Show("O CÔDIGO INFORMADO NÃO ESTÁ CORRECTO!", "Validação", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Resultado89 = False
                'CODIGO INVALIDO
            End If

        Else
            MessageBox.Show("ESTA CHAVE JÁ ESTÁ EM USO!", TituloDaMensagem, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Resultado89 = False
            'CHAVE JA ESTA SENDO USADA
        End If
        Return Resultado89

    End Function

    Public Shared Function BUSCAR_SERIAL(ByVal S_LicencasT50 As String) As String
        'INSTAANCIANDO OS OBJECTOS DE ACESSO AOS DADOS
        Dim Conect As New OleDb.OleDbConnection ' Nova coneccao
        Dim Cmd As New OleDb.OleDbCommand ' Novo Comando

        'ABRINDO A COLLECCAO
        Conect.ConnectionString = S_LicencasT50 ' Cominicacao ' Deve ter sido definida pela tela do login
        Conect.Open()

        'CRIANDO A QUERY
        Dim SQL_Comm3 As String

        SQL_Comm3 = ("SELECT Serial FROM tb00Registos")
        SQL_Comm3 = SQL_Comm3 ' Deve te sido definido pela tela do login

        Cmd.CommandText = SQL_Comm3
        Cmd.CommandType = CommandType.Text
        Cmd.Connection = Conect

        Dim DR_Registo As OleDb.OleDbDataReader = Cmd.ExecuteReader()

        Dim Kakpalanko As String
        DR_Registo.Read()
        ' GetString throws on an empty table or a NULL serial.
        Kakpalanko = (DR_Registo.GetString(0))


        Conect.Close()

        Return Kakpalanko
    End Function

End Class
