' Reads and updates licence records for program modules in the table tb00Registos of an OLE DB
' database whose connection string each shared function receives; every function opens its own
' connection, runs one command and closes it. BUSCAR_POR_CODIGO_DO_MODULO is the central lookup:
' for a serial of 170 to 175 characters it decrypts the carried-over days stored in LastKeyTime
' with the private key, turns the serial into a Licencas object and derives the expiry date and
' remaining days; other serials go to LicencaControladorACC1111. APRESENTAR, LISTAR_MODULOS and
' BUSCAR_POR_SERIAL all build their results through that lookup. ACTUALIZAR_SERIAL_DE_UM_MODULO
' writes the carried-over days encrypted with the public key, and the lookup reads them back on
' later calls. Every OLE DB command uses positional "?" placeholders, so parameters must be added
' in the same order as the placeholders appear.
Imports System.Data.OleDb
Imports Torvalor.CriptoRendaniaEstatico
Imports iTextSharp.text.pdf
Public Class LicencaControladorACC
    Public Property NumeroOrdem As String
    Public Property Serial As String
    Public Property Codigo_Modulo As String
    Public Property NomeComputador As String
    Public Property Nome_Modulo As String
    Public Property CodigoDoParceiro As String
    Public Property DadosDoParceiro As String
    Public Property Data_Instalacao As DateTime
    Public Property Data_Ultimo_Uso As DateTime
    Public Property Data_Registo_Serial As DateTime
    Public Property Data_Expiracao As DateTime
    ''' <summary>
    ''' Days of the licence itself plus the carried-over days from TempoUltimaChave, filled only by
    ''' the RSA branch of BUSCAR_POR_CODIGO_DO_MODULO.
    ''' </summary>
    Public Property TempoDachave As Integer
    ''' <summary>
    ''' Days carried over from the previous key, decrypted from the LastKeyTime column; it stays 0
    ''' when that column holds a sentinel or a value that does not decrypt to a positive number.
    ''' </summary>
    Public Property TempoUltimaChave As Integer
    Public Property TempoTotal As Integer
    ''' <summary>
    ''' Days from today to the expiry date, plus TempoUltimaChave; APRESENTAR bases its label and
    ''' its return value on this number.
    ''' </summary>
    Public Property Tempo_Restante As Integer
    ''' <summary>
    ''' True only when the expiry date is today or later and Tempo_Restante is above zero.
    ''' </summary>
    Public Property Esta_em_dia As Boolean
    Public Property Activado As Boolean


    ''' <summary>
    ''' Returns the module's licence with its dates and day counts filled in. It assumes a row with
    ''' this module code exists: when Read finds none, reading column 0 throws. When several rows
    ''' match, only the first is used.
    ''' </summary>
    Public Shared Function BUSCAR_POR_CODIGO_DO_MODULO(ByVal St50 As String, ByVal Codigo_do_Modulo50 As String, ByVal ChavePrivada50 As String) As LicencaControladorACC
        'Esta funçao assume dois tipos de serial:
        '1. Serial protegido por RSA
        '2. Serial do método antigo

        Dim Conn1101 As OleDbConnection
        Dim Cmd1101 As OleDbCommand
        Dim Campos, outrasCOLUNAS, ToalCampos, sQLStrig As String
        Dim reader1101 As OleDbDataReader
        Dim Lista_C_Chave1101 As LicencaControladorACC
        Dim dataInst1101 As DateTime
        Dim tamaSerial As Integer


        Conn1101 = New OleDb.OleDbConnection
        Cmd1101 = New OleDb.OleDbCommand
        Conn1101.ConnectionString = St50
        Conn1101.Open()
        ' The trailing comma is needed because ToalCampos joins the two lists with no separator;
        ' the reader indexes 0 to 9 below follow this column order exactly.
        Campos = "Serial, DataInstalacao, DataUltimaActualizacao, DataRegisto,"
        outrasCOLUNAS = "CodigoDoModulo, NomeDoModulo, NomeDoComputador, EstadoDeActividade, LastKeyTime, ParceiroKey"
        ToalCampos = Campos & outrasCOLUNAS
        sQLStrig = "SELECT " & ToalCampos & " FROM tb00Registos where CodigoDoModulo = ?"
        sQLStrig = sQLStrig
        Cmd1101.CommandText = sQLStrig
        Cmd1101.Parameters.AddWithValue("@CodigoDoModulo", Codigo_do_Modulo50)
        Cmd1101.CommandType = CommandType.Text
        Cmd1101.Connection = Conn1101
        reader1101 = Cmd1101.ExecuteReader
        reader1101.Read()

        Lista_C_Chave1101 = New LicencaControladorACC
        'Campos
        Lista_C_Chave1101.Serial = reader1101(0)
        Lista_C_Chave1101.Data_Instalacao = reader1101(1)
        Lista_C_Chave1101.Data_Ultimo_Uso = reader1101(2)
        Lista_C_Chave1101.Data_Registo_Serial = reader1101(3)
        'outrasCOLUNAS 
        Lista_C_Chave1101.Codigo_Modulo = reader1101(4)
        Lista_C_Chave1101.Nome_Modulo = reader1101(5)
        Lista_C_Chave1101.NomeComputador = reader1101(6)
        Lista_C_Chave1101.Activado = reader1101(7)
        Dim SerialEncriptado As String
        SerialEncriptado = reader1101(8)
        Lista_C_Chave1101.CodigoDoParceiro = reader1101(9)
        ' Count on a String counts its characters, so this is the serial length, and the length
        ' alone chooses the branch.
        tamaSerial = Lista_C_Chave1101.Serial.Count
        ' Serials of 170 to 175 characters are handled as the RSA format here; any other length,
        ' such as the four-character 'Demo' written by INICIALIZAR_TODOS_MODULOS, takes the older
        ' path in the Else branch.
        If tamaSerial >= 170 And tamaSerial <= 175 Then
            'This is RSA Safe
            Lista_C_Chave1101.DadosDoParceiro = Lista_C_Chave1101.CodigoDoParceiro

            Dim TUCK As Integer = 0
            Dim strTUCK As String = UCase(SerialEncriptado)
            ' The comparison is case-insensitive because of UCase. "VAZIO", "0" and "DEMO" count
            ' as no carried-over time, so decryption is skipped and TUCK stays 0.
            If strTUCK <> "VAZIO" And strTUCK <> "0" And strTUCK <> "DEMO" Then
                'Se n vazio entao
                Dim CriptoClasse1101 = New CriptoRendaniaEstatico
                Dim IDKey As String = AssinaturaDIgital.DESENCRIPTAR_COM_CHAVE_PRIVADA(SerialEncriptado, ChavePrivada50)
                ' A decrypted value that is not numeric leaves TUCK at 0; only a value above zero
                ' is kept.
                If IsNumeric(IDKey) Then
                    'Is An ID 
                    Dim ID As String = CInt(IDKey)
                    If ID > 0 Then
                        TUCK = IDKey
                    Else
                        TUCK = 0
                    End If
                End If

            End If

            Lista_C_Chave1101.TempoUltimaChave = TUCK

            Dim Licencatext1101, LiggTexet1 As Licencas
            LiggTexet1 = New Licencas
            Licencatext1101 = New Licencas
            ' Decodes the stored serial with the same private key to get the licence length in
            ' days.
            Licencatext1101 = LiggTexet1.CONVERTER_DE_SERIAL_nao_DESCODIFICADO_PARA_CLASSE(Lista_C_Chave1101.Serial, ChavePrivada50)
            Dim Tempp As Integer
            ' Worked example: a 365-day licence with 30 carried-over days gives Tempp = 395, so
            ' the expiry date falls 395 days after the serial was registered.
            Tempp = Licencatext1101.TempoDaLicencaEmDias + Lista_C_Chave1101.TempoUltimaChave
            Dim Data_ExpiracaOO, HOJE As DateTime
            Dim resultadoEmDias As Integer
            ' Today at midnight, so DateDiff counts whole calendar days. With registration 100
            ' days ago and Tempp = 395, resultadoEmDias = 295, which can be negative after expiry.
            HOJE = Now.Date.Date
            Data_ExpiracaOO = Lista_C_Chave1101.Data_Registo_Serial.AddDays(Tempp)
            resultadoEmDias = DateDiff(DateInterval.Day, HOJE, Data_ExpiracaOO)

            Lista_C_Chave1101.Data_Expiracao = Data_ExpiracaOO
            Lista_C_Chave1101.TempoDachave = Tempp
            ' TempoDachave already includes the carried-over days, so in the example TempoTotal =
            ' 395 + 30 = 425 and Tempo_Restante = 295 + 30 = 325.
            Lista_C_Chave1101.TempoTotal = Lista_C_Chave1101.TempoDachave + Lista_C_Chave1101.TempoUltimaChave
            Lista_C_Chave1101.Tempo_Restante = resultadoEmDias + Lista_C_Chave1101.TempoUltimaChave
            Lista_C_Chave1101.Esta_em_dia = CBool(Data_ExpiracaOO >= HOJE And Lista_C_Chave1101.Tempo_Restante > 0)
            Conn1101.Close()
            Return Lista_C_Chave1101
        Else
            'This is not RSA Safe
            Dim RetornoDoMetodoAntigo As LicencaControladorACC
            RetornoDoMetodoAntigo = New LicencaControladorACC
            ' Serials that are not in the RSA format are returned exactly as the older lookup
            ' builds them, with no expiry calculation here.
            RetornoDoMetodoAntigo = LicencaControladorACC1111.BUSCAR_POR_CODIGO_DO_MODULO(St50, Codigo_do_Modulo50)
            Lista_C_Chave1101 = RetornoDoMetodoAntigo
            Return Lista_C_Chave1101
        End If


    End Function


    ''' <summary>
    ''' Writes the licence status of a module into the given Label and returns True while days
    ''' remain. It takes the same path as BUSCAR_POR_CODIGO_DO_MODULO, so a missing module row
    ''' throws before the label changes.
    ''' </summary>
    Public Shared Function APRESENTAR(ByVal S_LicencasT50 As String, ByVal CodigoModulo50 As String, ByVal Legenda50 As Label, ByVal EhModoFormacao50 As Boolean, ByVal Chaveprivada50 As String) As Boolean
        Dim CChave1011 As LicencaControladorACC
        CChave1011 = New LicencaControladorACC
        CChave1011 = BUSCAR_POR_CODIGO_DO_MODULO(S_LicencasT50, CodigoModulo50, Chaveprivada50)

        Dim Dias, tamaSerial As Integer
        Dim Legenda, ext As String
        Dim CorDl, FundoDL As Color

        Dias = CChave1011.Tempo_Restante
        Legenda = ""
        CorDl = Nothing
        FundoDL = Nothing
        FundoDL = Color.White
        tamaSerial = CChave1011.Serial.Count
        ext = ""
        ' Uses the same length rule as the lookup to add the "(RSA)" suffix to every caption.
        If tamaSerial >= 170 And tamaSerial <= 175 Then
            'This is RSA Safe
            ext = "(RSA)"
        End If
        ' Worked example: 399 days shows "(399) dias restantes" in green; 400 or more shows the
        ' unlimited caption in blue; 0 or fewer shows the expired caption in red.
        If Dias > 0 Then
            If Dias < 400 Then
                Legenda = "(" & Dias & ") dias restantes" & ext
                CorDl = Color.Green
            Else
                Legenda = "Licença Ilimitada!" & ext
                CorDl = Color.Blue
            End If
        Else
            Legenda = "A Licença expirou!" & ext
            CorDl = Color.Red
        End If
        ' Training mode replaces the text and the colours only; the returned value still depends
        ' on Dias.
        If EhModoFormacao50 = True Then
            FundoDL = Color.DimGray
            CorDl = Color.White
            Legenda = "Modo de Formação" & ext
        End If

        Legenda50.Text = Legenda
        Legenda50.ForeColor = CorDl
        Legenda50.BackColor = FundoDL

        Return CBool(Dias > 0)

    End Function


    ''' <summary>
    ''' Returns the name of every row in tb00Registos. No ORDER BY is used, so the order is whatever
    ''' the provider returns.
    ''' </summary>
    Public Shared Function LISTAR_TODOS_NOMES(ByVal S_LicencasT50 As String) As List(Of String)
        Dim CONEC0101 As OleDbConnection
        Dim CMMD0101 As OleDbCommand
        Dim Strg0101 As String
        Dim reader0101 As OleDbDataReader
        Dim listaaaaa As List(Of String)
        Dim Lista_C_Chave As LicencaControladorACC

        CONEC0101 = New OleDb.OleDbConnection
        CMMD0101 = New OleDb.OleDbCommand
        CONEC0101.ConnectionString = S_LicencasT50
        CONEC0101.Open()
        Strg0101 = "SELECT NomeDoModulo FROM tb00Registos"
        CMMD0101.CommandText = Strg0101
        CMMD0101.CommandType = CommandType.Text
        CMMD0101.Connection = CONEC0101
        reader0101 = CMMD0101.ExecuteReader
        listaaaaa = New List(Of String)
        While reader0101.Read
            listaaaaa.Add(reader0101(0))
        End While
        CONEC0101.Close()

        Return listaaaaa
    End Function

    ''' <summary>
    ''' Builds the full licence of every module by running BUSCAR_POR_CODIGO_DO_MODULO once per
    ''' code. Each call opens a second connection while this reader is still open on the first one.
    ''' </summary>
    Public Shared Function LISTAR_MODULOS(ByVal S_LicencasT50 As String, ByVal ChavePrivada50 As String) As List(Of LicencaControladorACC)
        Dim CONEC0101 As OleDbConnection
        Dim CMMD0101 As OleDbCommand
        Dim Strg0101 As String
        Dim reader0101 As OleDbDataReader
        Dim listaaaaa As List(Of LicencaControladorACC)
        Dim Lista_C_Chave, Licenca As LicencaControladorACC

        CONEC0101 = New OleDb.OleDbConnection
        CMMD0101 = New OleDb.OleDbCommand
        CONEC0101.ConnectionString = S_LicencasT50
        CONEC0101.Open()
        Strg0101 = "SELECT CodigoDoModulo FROM tb00Registos"
        CMMD0101.CommandText = Strg0101
        CMMD0101.CommandType = CommandType.Text
        CMMD0101.Connection = CONEC0101

        reader0101 = CMMD0101.ExecuteReader
        listaaaaa = New List(Of LicencaControladorACC)
        While reader0101.Read
            Lista_C_Chave = New LicencaControladorACC
            Licenca = BUSCAR_POR_CODIGO_DO_MODULO(S_LicencasT50, reader0101.GetString(0), ChavePrivada50)
            listaaaaa.Add(Licenca)
        End While
        CONEC0101.Close()

        Return listaaaaa
    End Function

    ''' <summary>
    ''' Looks up the module code of the first row holding this serial, then returns that module's
    ''' full licence. With no matching row, reading column 0 throws.
    ''' </summary>
    Public Shared Function BUSCAR_POR_SERIAL(ByVal S_LicencasT50 As String, ByVal Serial50 As String, ByVal ChavePrivada50 As String) As LicencaControladorACC
        Dim CONEC0101 As OleDbConnection
        Dim CMMD0101 As OleDbCommand
        Dim Strg0101 As String
        Dim reader0101 As OleDbDataReader
        Dim codigoModuloDset As String

        CONEC0101 = New OleDb.OleDbConnection
        CMMD0101 = New OleDb.OleDbCommand
        CONEC0101.ConnectionString = S_LicencasT50
        CONEC0101.Open()
        Strg0101 = "SELECT CodigoDoModulo FROM tb00Registos where Serial = ?"
        CMMD0101.CommandText = Strg0101
        CMMD0101.Parameters.AddWithValue("@Serial", Serial50)
        CMMD0101.CommandType = CommandType.Text
        CMMD0101.Connection = CONEC0101

        reader0101 = CMMD0101.ExecuteReader
        reader0101.Read()
        codigoModuloDset = reader0101(0)
        CONEC0101.Close()

        Dim Retorno As LicencaControladorACC
        Retorno = New LicencaControladorACC
        Retorno = BUSCAR_POR_CODIGO_DO_MODULO(S_LicencasT50, codigoModuloDset, ChavePrivada50)
        Return Retorno
    End Function
    ''' <summary>
    ''' Reads the activation flag of the first row for the module; GetBoolean needs the column to be
    ''' a boolean type.
    ''' </summary>
    Public Shared Function ESTE_MODULO_ESTA_ACTIVO1(ByVal S_LicencasT50 As String, ByVal Codigo_Modulo50 As String) As Boolean
        Dim CONEC0101 As OleDbConnection
        Dim CMMD0101 As OleDbCommand
        Dim Strg0101 As String
        Dim reader0101 As OleDbDataReader
        Dim state As Boolean

        CONEC0101 = New OleDb.OleDbConnection
        CMMD0101 = New OleDb.OleDbCommand
        CONEC0101.ConnectionString = S_LicencasT50
        CONEC0101.Open()
        Strg0101 = "SELECT EstadoDeActividade FROM tb00Registos where CodigoDoModulo = ?"
        CMMD0101.CommandText = Strg0101
        CMMD0101.Parameters.AddWithValue("@CodigoDoModulo", Codigo_Modulo50)
        CMMD0101.CommandType = CommandType.Text
        CMMD0101.Connection = CONEC0101

        reader0101 = CMMD0101.ExecuteReader
        reader0101.Read()
        state = reader0101.GetBoolean(0)
        CONEC0101.Close()



        Return state
    End Function
    ''' <summary>
    ''' Counts rows that match both the module code and the serial, and returns True only when that
    ''' count is 0, meaning the pair is not yet recorded.
    ''' </summary>
    Public Shared Function ESTA_LICENCA_AINDA_NAO_FOI_USADA_NESTE_MODULO(ByVal S_LicencasT50 As String, ByVal Codigo_Modulo50 As String, ByVal lICENCA50 As String) As Boolean
        Dim CONEC0101 As OleDbConnection
        Dim CMMD0101 As OleDbCommand
        Dim Strg0101 As String
        Dim reader0101 As OleDbDataReader
        Dim condições As String
        Dim linn As Integer

        CONEC0101 = New OleDb.OleDbConnection
        CMMD0101 = New OleDb.OleDbCommand
        CONEC0101.ConnectionString = S_LicencasT50
        CONEC0101.Open()
        condições = " where CodigoDoModulo = ? AND Serial = ?"
        Strg0101 = "SELECT CounT(CodigoDoModulo) FROM tb00Registos" & condições & ""
        CMMD0101.CommandText = Strg0101
        ' The parameters are added in the order of the two "?" placeholders: module code first,
        ' then serial.
        CMMD0101.Parameters.AddWithValue("@CodigoDoModulo", Codigo_Modulo50)
        CMMD0101.Parameters.AddWithValue("@Serial", lICENCA50)
        CMMD0101.CommandType = CommandType.Text
        CMMD0101.Connection = CONEC0101

        reader0101 = CMMD0101.ExecuteReader
        reader0101.Read()
        linn = reader0101(0)


        CONEC0101.Close()

        '0 = sim
        '>0 n NO
        Return CBool(linn <= 0)
    End Function
    ''' <summary>
    ''' Returns the module code of the first row whose name matches; with no match, reading column 0
    ''' throws.
    ''' </summary>
    Public Shared Function BUSCAR_CODIGO_POR_NOME(ByVal S_LicencasT50 As String, ByVal Nome_Modulo50 As String) As String
        Dim CONEC0101 As OleDbConnection
        Dim CMMD0101 As OleDbCommand
        Dim Strg0101 As String
        Dim reader0101 As OleDbDataReader
        Dim codigo As String

        CONEC0101 = New OleDb.OleDbConnection
        CMMD0101 = New OleDb.OleDbCommand
        CONEC0101.ConnectionString = S_LicencasT50
        CONEC0101.Open()
        Strg0101 = "SELECT CodigoDoModulo FROM tb00Registos where NomeDoModulo = ?"
        CMMD0101.CommandText = Strg0101
        CMMD0101.Parameters.AddWithValue("@NomeDoModulo", Nome_Modulo50)
        CMMD0101.CommandType = CommandType.Text
        CMMD0101.Connection = CONEC0101

        reader0101 = CMMD0101.ExecuteReader
        reader0101.Read()
        codigo = reader0101(0)
        CONEC0101.Close()

        Return codigo
    End Function
    ''' <summary>
    ''' The ascending order puts the earliest DataInstalacao first, so the date returned is the
    ''' earliest installation across all modules.
    ''' </summary>
    Public Shared Function BUSCAR_DATA_DE_INSTALACAO(ByVal S_LicencasT50 As String) As DateTime
        Dim CONEC0101 As OleDbConnection
        Dim CMMD0101 As OleDbCommand
        Dim Strg0101 As String
        Dim reader0101 As OleDbDataReader
        Dim Oderly As String
        Dim Datanstall As DateTime

        CONEC0101 = New OleDb.OleDbConnection
        CMMD0101 = New OleDb.OleDbCommand
        CONEC0101.ConnectionString = S_LicencasT50
        CONEC0101.Open()
        Oderly = " order by DataInstalacao ASC"
        Strg0101 = "SELECT DataInstalacao FROM tb00Registos" & Oderly & ""
        CMMD0101.CommandText = Strg0101
        CMMD0101.CommandType = CommandType.Text
        CMMD0101.Connection = CONEC0101

        reader0101 = CMMD0101.ExecuteReader
        reader0101.Read()
        Datanstall = reader0101(0)
        CONEC0101.Close()

        Return Datanstall
    End Function


    Public Shared Function BUSCAR_NOME_POR_CODIGO(ByVal S_LicencasT50 As String, ByVal Codigo_Modulo50 As String) As String
        Dim CONEC0101 As OleDbConnection
        Dim CMMD0101 As OleDbCommand
        Dim Strg0101 As String
        Dim reader0101 As OleDbDataReader
        Dim td As String

        CONEC0101 = New OleDb.OleDbConnection
        CMMD0101 = New OleDb.OleDbCommand
        CONEC0101.ConnectionString = S_LicencasT50
        CONEC0101.Open()
        Strg0101 = "SELECT NomeDoModulo FROM tb00Registos where CodigoDoModulo = ?"
        CMMD0101.CommandText = Strg0101
        CMMD0101.Parameters.AddWithValue("@CodigoDoModulo", Codigo_Modulo50)
        CMMD0101.CommandType = CommandType.Text
        CMMD0101.Connection = CONEC0101

        reader0101 = CMMD0101.ExecuteReader
        reader0101.Read()
        td = reader0101(0)
        CONEC0101.Close()



        Return td
    End Function

    ''' <summary>
    ''' Resets every row, since there is no WHERE clause: the serial becomes 'Demo', all three dates
    ''' are set to the given string and LastKeyTime is set to the encrypted "0". It returns how many
    ''' rows changed.
    ''' </summary>
    Public Shared Function INICIALIZAR_TODOS_MODULOS(ByVal S_LicencasT50 As String, ByVal Data_de_Inst5050 As String) As Integer
        Dim Quantos As Integer
        Dim CriptoClasse0 = New CriptoRendaniaEstatico

        ' The encrypted "0" is written to LastKeyTime for every row.
        Dim tempEmcriptado = CriptoClasse0.EXCRIPTAR_TEXTO("0")

        Dim CONEC0101 As OleDbConnection
        Dim CMMD0101 As OleDbCommand
        Dim Strg0101 As String
        Dim reader0101 As OleDbDataReader

        CONEC0101 = New OleDb.OleDbConnection
        CMMD0101 = New OleDb.OleDbCommand
        CONEC0101.ConnectionString = S_LicencasT50
        CONEC0101.Open()
        Dim SET00001, SET00002, SET00003 As String
        ' The four parameters below fill these placeholders in order, the same date string serving
        ' three of them.
        SET00001 = "Serial = 'Demo', DataInstalacao = ?, DataUltimaActualizacao = ?, DataRegisto = ?, LastKeyTime = ?"
        SET00002 = "UPDATE tb00Registos SET " & SET00001 & ""
        CMMD0101.CommandText = SET00002
        CMMD0101.Parameters.AddWithValue("@DataInstalacao", Data_de_Inst5050)
        CMMD0101.Parameters.AddWithValue("@DataUltimaActualizacao", Data_de_Inst5050)
        CMMD0101.Parameters.AddWithValue("@DataRegisto", Data_de_Inst5050)
        CMMD0101.Parameters.AddWithValue("@LastKeyTime", tempEmcriptado)
        CMMD0101.CommandType = CommandType.Text
        CMMD0101.Connection = CONEC0101
        reader0101 = CMMD0101.ExecuteReader

        Quantos = reader0101.RecordsAffected


        CONEC0101.Close()


        Return Quantos
    End Function

    ''' <summary>
    ''' Sets the activation flag of one module. It returns True only when exactly one row changed;
    ''' an unknown code gives False, and duplicate codes are all updated but still return False.
    ''' </summary>
    Public Shared Function Activar_ou_desactivar(ByVal S_LicencasT50 As String, ByVal CodigoDoModulo50 As String, ByVal Extado_Sim_ou_nao50 As Boolean) As Boolean
        Dim CONEC0101 As OleDbConnection
        Dim CMMD0101 As OleDbCommand
        Dim Strg0101, SET00001, SET00002, CONCON As String
        Dim reader0101 As OleDbDataReader
        Dim XX00 As Integer

        CONEC0101 = New OleDb.OleDbConnection
        CMMD0101 = New OleDb.OleDbCommand
        CONEC0101.ConnectionString = S_LicencasT50
        CONEC0101.Open()
        SET00001 = "EstadoDeActividade = ?"
        CONCON = " WHERE CodigoDoModulo = ?"
        SET00002 = "UPDATE tb00Registos SET " & SET00001 & "" & CONCON & ""
        CMMD0101.CommandText = SET00002
        CMMD0101.Parameters.AddWithValue("@EstadoDeActividade", CBool(Extado_Sim_ou_nao50))
        CMMD0101.Parameters.AddWithValue("@CodigoDoModulo", CodigoDoModulo50)
        CMMD0101.CommandType = CommandType.Text
        CMMD0101.Connection = CONEC0101
        reader0101 = CMMD0101.ExecuteReader

        XX00 = reader0101.RecordsAffected


        CONEC0101.Close()

        If XX00 = 1 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Writes the given date, converted to a string with CStr in the current culture format, into
    ''' DataUltimaActualizacao of every row, because there is no WHERE clause. It then shows a
    ''' confirmation box.
    ''' </summary>
    Public Shared Sub ACTUALIZAR_DATA_DO_ULTIMO_USO(ByVal S_LicencasT50 As String, ByVal Data_Instalacao50 As DateTime)
        Dim CONEC0101 As OleDbConnection
        Dim CMMD0101 As OleDbCommand
        Dim Strg0101, SET00001, SET00002, CONCON As String
        Dim reader0101 As OleDbDataReader

        CONEC0101 = New OleDb.OleDbConnection
        CMMD0101 = New OleDb.OleDbCommand
        CONEC0101.ConnectionString = S_LicencasT50
        CONEC0101.Open()
        SET00001 = "DataUltimaActualizacao = ?"

        SET00002 = "UPDATE tb00Registos SET " & SET00001 & ""
        CMMD0101.CommandText = SET00002
        CMMD0101.Parameters.AddWithValue("@DataUltimaActualizacao", CStr(Data_Instalacao50))
        CMMD0101.CommandType = CommandType.Text
        CMMD0101.Connection = CONEC0101
        reader0101 = CMMD0101.ExecuteReader

        MessageBox.Show("ACTUALIZADO COM SUCESSO")

        CONEC0101.Close()
    End Sub

    ''' <summary>
    ''' Replaces a module's serial, registration date, carried-over days and partner code, and
    ''' returns True only when exactly one row is updated. Any rejection is reported to the user in
    ''' a message box and returns False.
    ''' </summary>
    Public Shared Function ACTUALIZAR_SERIAL_DE_UM_MODULO(ByVal S_LicencasT50 As String, ByVal CodigoModulo50 As String, ByVal CodigoDePerceiro50 As String, ByVal Serial50 As String, ByVal TempoExistenteDaChaveAnterior50 As Integer, ByVal ChavePublica50 As String) As Boolean
        Dim Lic11 = New LicencaControladorACC
        Dim LastKeyTime, LastKeyTime2 As String
        Dim retorno1, serialExistente As Boolean
        Dim serialExistenteString As String

        ' The carried-over days are encrypted with the public key before any check runs;
        ' BUSCAR_POR_CODIGO_DO_MODULO later decrypts this value with the private key and uses it
        ' as TempoUltimaChave.
        Dim IDKey As String = AssinaturaDIgital.ENCRIPTAR_COM_CHAVE_PUBLICA(TempoExistenteDaChaveAnterior50, ChavePublica50)


        retorno1 = False

        ' BUSCAR_SERIAL returns the serial of the first row only, so the "already in use" check
        ' compares against that single row, whatever the module.
        serialExistenteString = BUSCAR_SERIAL(S_LicencasT50)
        If serialExistenteString <> Serial50 Then
            If ValidadordeSerial.ESTE_SERIAL_EH_VALIDO(Serial50) = True Then
                ' Today becomes the new DataRegisto, which is the base date that
                ' BUSCAR_POR_CODIGO_DO_MODULO uses for the expiry calculation.
                Dim DadooH As DateTime = DateAndTime.Now.Date
                Dim D_Instalacao As DateTime = DadooH.Date
                Dim CONEC0101 As OleDbConnection
                Dim CMMD0101 As OleDbCommand
                Dim Strg0101, SET00001, SET00002, SET00003, CONCON As String
                Dim reader0101 As OleDbDataReader
                Dim XX00 As Integer

                CONEC0101 = New OleDb.OleDbConnection
                CMMD0101 = New OleDb.OleDbCommand
                CONEC0101.ConnectionString = S_LicencasT50
                CONEC0101.Open()
                SET00001 = "Serial = ?, DataRegisto = ?,"
                LastKeyTime2 = "LastKeyTime = ?, ParceiroKey = ?"
                SET00003 = SET00001 & LastKeyTime2
                CONCON = " WHERE CodigoDoModulo = ?"
                SET00002 = "UPDATE tb00Registos SET " & SET00003 & "" & CONCON & ""
                CMMD0101.CommandText = SET00002
                ' The five parameters follow the placeholder order: Serial, DataRegisto,
                ' LastKeyTime, ParceiroKey, then the module code in the WHERE clause.
                CMMD0101.Parameters.AddWithValue("@Serial", Serial50)
                CMMD0101.Parameters.AddWithValue("@DataRegisto", CStr(D_Instalacao))
                CMMD0101.Parameters.AddWithValue("@LastKeyTime", IDKey)
                CMMD0101.Parameters.AddWithValue("@ParceiroKey", CodigoDePerceiro50)
                CMMD0101.Parameters.AddWithValue("@CodigoDoModulo", CodigoModulo50)
                CMMD0101.CommandType = CommandType.Text
                CMMD0101.Connection = CONEC0101
                reader0101 = CMMD0101.ExecuteReader


                XX00 = reader0101.RecordsAffected


                CONEC0101.Close()

                If XX00 = 1 Then
                    retorno1 = True
                Else
                    MessageBox.Show("Falha ao tentar Actualizar!")
                    retorno1 = False
                End If
            Else
                MessageBox.Show("O CÔDIGO INFORMADO NÃO ESTÁ CORRECTO!", "Validação", MessageBoxButtons.OK, MessageBoxIcon.Error)
                retorno1 = False
            End If
        Else
            MessageBox.Show("ESTA CHAVE JÁ ESTÁ EM USO!", "Validação de dados", MessageBoxButtons.OK, MessageBoxIcon.Error)
            retorno1 = False
        End If


        Return retorno1
    End Function

    ''' <summary>
    ''' Returns the serial of the first row the table yields. With no rows, or a null serial,
    ''' reading it throws.
    ''' </summary>
    Public Shared Function BUSCAR_SERIAL(ByVal S_LicencasT50 As String) As String
        Dim CONEC0101 As OleDbConnection
        Dim CMMD0101 As OleDbCommand
        Dim Strg0101 As String
        Dim reader0101 As OleDbDataReader
        Dim Serial As String
        CONEC0101 = New OleDb.OleDbConnection
        CMMD0101 = New OleDb.OleDbCommand
        CONEC0101.ConnectionString = S_LicencasT50
        CONEC0101.Open()
        Strg0101 = "SELECT Serial FROM tb00Registos"
        Strg0101 = Strg0101
        CMMD0101.CommandText = Strg0101
        CMMD0101.CommandType = CommandType.Text
        CMMD0101.Connection = CONEC0101
        reader0101 = CMMD0101.ExecuteReader
        reader0101.Read()
        Serial = reader0101.GetString(0)

        CONEC0101.Close()

        Return Serial
    End Function


End Class
