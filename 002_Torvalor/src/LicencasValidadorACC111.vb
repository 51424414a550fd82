' Reads, checks and updates software licence records kept in an OLE DB database, where each
' licence row is keyed by its serial and linked to a module table. Each shared method opens its
' own connection from the connection string it is given, runs one statement with positional
' parameters, and closes the connection, so no state is shared between calls. BUSCAR reads the
' first row without checking the result of Read, so it relies on a row matching the serial;
' ESTA_LICENCA_EXISTE answers whether such a row exists. ACTUALIZAR_LICENCA_USADA writes
' activation details for a serial, and A_CONEXAO_ESTA_BOA only tests that a connection opens.
Imports System.Data.OleDb

Public Class LicencasValidadorACC111
   Public Property CodigoLicenca() As String
   Public Property Serie() As String
   Public Property Serial() As String
   ''' <summary>
   ''' Filled from the TempoEmDias column, so it holds a number of days.
   ''' </summary>
   Public Property Tempo() As Integer
   Public Property NumeroDePcMaximo() As Integer
   ''' <summary>
   ''' Filled from the ComputadoresInstalados column.
   ''' </summary>
   Public Property NumeroDePcActivos() As Integer

   Public Property CodigoDoModulo() As String
   Public Property NomeDoModulo() As String
   Public Property DataRegisto() As String
   Public Property DataActivacao() As String
   Public Property Username() As String
   Public Property NifDoCliente() As String
   Public Property Bloqueado() As Boolean

   '#####################################################################################################################################################
   Public Shared Function BUSCAR(ByVal String_de_Conexao50 As String, ByVal Serial50 As String) As LicencasValidadorACC111
      Dim I_LicencasValidadorACC11 As LicencasValidadorACC111
      Dim S_CamposDaT1 As String
      Dim S_CamposDaT2 As String
      Dim S_CamposDaT3 As String
      Dim S_TodokslosCamos As String
      Dim S_Suficulas As String
      Dim S_SQLL As String

      Dim Obj_Conexao As New OleDb.OleDbConnection
      Dim Obj_Comando As New OleDb.OleDbCommand

      Obj_Conexao.ConnectionString = String_de_Conexao50
      Obj_Conexao.Open()

      ' The three pieces are joined with no separator, so every piece but the last must end with a
      ' comma.
      S_CamposDaT1 = "S.CodigoLicenca, S.SerieDeLicenca, S.Serial, S.TempoEmDias,"
      S_CamposDaT2 = "S.ComputadoresMaximo, ComputadoresInstalados, S.Bloqueado, S.CodigoModulo,"
      S_CamposDaT3 = "S.DataRegisto, S.DataActivacao, S.Username, S.NifDoCliente, M.Designacao"
      S_TodokslosCamos = S_CamposDaT1 & S_CamposDaT2 & S_CamposDaT3

      ' The join is written as a WHERE condition, and OLE DB binds each ? by position, so the
      ' parameter names given to AddWithValue play no part in matching.
      S_Suficulas = " WHERE S.CodigoModulo = M.CodigoModulo AND Serial = ?"
      S_SQLL = "SELECT " & S_TodokslosCamos & " FROM Tb00StaticLIC as S, Tb00Modulos as M" & S_Suficulas & ""

      Dim Str_username As String
      Dim Str_NifDoCliente As String

      Obj_Comando.CommandText = S_SQLL
      Obj_Comando.CommandType = CommandType.Text
      Obj_Comando.Connection = Obj_Conexao
      ' A Nothing serial is sent as an empty string, so it can only match rows whose serial is
      ' empty.
      Obj_Comando.Parameters.AddWithValue("@Serial", If(Serial50, String.Empty))

      Dim Objeto_Noves_Tabela = Obj_Comando.ExecuteReader

      Objeto_Noves_Tabela.Read()

      I_LicencasValidadorACC11 = New LicencasValidadorACC111
      ' Column indexes follow the SELECT order: 6 is Bloqueado, 7 CodigoModulo, 11 NifDoCliente
      ' and 12 the module Designacao; reordering the field lists means changing these indexes too.
      I_LicencasValidadorACC11.CodigoLicenca = Objeto_Noves_Tabela.Item(0)
      I_LicencasValidadorACC11.Serie = Objeto_Noves_Tabela.Item(1)
      I_LicencasValidadorACC11.Serial = Objeto_Noves_Tabela.Item(2)
      I_LicencasValidadorACC11.Tempo = Objeto_Noves_Tabela.Item(3)
      I_LicencasValidadorACC11.NumeroDePcMaximo = Objeto_Noves_Tabela.Item(4)
      I_LicencasValidadorACC11.NumeroDePcActivos = Objeto_Noves_Tabela.Item(5)
      I_LicencasValidadorACC11.Bloqueado = Objeto_Noves_Tabela.Item(6)
      I_LicencasValidadorACC11.CodigoDoModulo = Objeto_Noves_Tabela.Item(7)
      I_LicencasValidadorACC11.DataRegisto = Objeto_Noves_Tabela.Item(8)
      I_LicencasValidadorACC11.DataActivacao = Objeto_Noves_Tabela.Item(9)
      Str_username = Objeto_Noves_Tabela.Item(10)
      I_LicencasValidadorACC11.Username = Str_username
      Str_NifDoCliente = Objeto_Noves_Tabela.Item(11)
      I_LicencasValidadorACC11.NomeDoModulo = (Objeto_Noves_Tabela.Item(12))

      ' The comparison ignores case, so "vazio" or "VAZIO" both become "Livre", while a value such
      ' as "123456789" is copied as it is.
      If UCase(Str_NifDoCliente) <> "VAZIO" Then
         I_LicencasValidadorACC11.NifDoCliente = Str_NifDoCliente
      Else
         I_LicencasValidadorACC11.NifDoCliente = "Livre"
      End If

      Obj_Conexao.Close()

      Return I_LicencasValidadorACC11
   End Function
   '#####################################################################################################################################################
   Public Shared Function ACTUALIZAR_LICENCA_USADA(ByVal S_LicencasT50 As String,
                                                   ByVal Serial50 As String,
                                                   ByVal DataActivacao50 As Date,
                                                   ByVal Nif50 As String,
                                                   ByVal codigoParceiro50 As String) As Boolean
      Dim S_CamposSets As String
      Dim S_viragem As String
      Dim S_get As String

      Dim Obj_Conexao As New OleDb.OleDbConnection
      Dim Obj_Comando As New OleDb.OleDbCommand

      Obj_Conexao.ConnectionString = S_LicencasT50
      Obj_Conexao.Open()

      ' The placeholder order DataActivacao, NifDoCliente, ParceiroKey and then Serial must match
      ' the order of the AddWithValue calls below.
      S_CamposSets = "DataActivacao = ?, NifDoCliente = ?,"
      S_viragem = "ParceiroKey = ?"
      S_get = S_CamposSets & S_viragem
      Dim S_Suficulas As String = " WHERE Serial = ?"
      Dim S_SQLL As String = "UPDATE Tb00StaticLIC SET " & S_get & "" & S_Suficulas & ""

      Obj_Comando.CommandText = S_SQLL
      Obj_Comando.CommandType = CommandType.Text
      Obj_Comando.Connection = Obj_Conexao
      ' The date goes in as text in the current culture's format, so the stored value depends on
      ' the machine's regional settings.
      Obj_Comando.Parameters.AddWithValue("@DataActivacao", CStr(DataActivacao50))
      Obj_Comando.Parameters.AddWithValue("@NifDoCliente", If(Nif50, String.Empty))
      Obj_Comando.Parameters.AddWithValue("@ParceiroKey", If(codigoParceiro50, String.Empty))
      Obj_Comando.Parameters.AddWithValue("@Serial", If(Serial50, String.Empty))

      ' The UPDATE is run through ExecuteReader, and RecordsAffected gives the number of rows it
      ' changed.
      Dim Y_AdapterLicencias = Obj_Comando.ExecuteReader
      Dim i_nResult As Integer

      i_nResult = Y_AdapterLicencias.RecordsAffected

      Obj_Conexao.Close()

      ' True only when exactly one row changed: an unknown serial gives 0 and returns False, and
      ' duplicate serials give 2 or more, which also returns False even though those rows were
      ' updated.
      If i_nResult = 1 Then
         Return True
      Else
         Return False
      End If
   End Function
   '#####################################################################################################################################################
   Public Shared Function ESTA_LICENCA_EXISTE(ByVal String_de_Conexao50 As String,
                                              ByVal Serial50 As String) As Boolean
      Dim S_Suficulas As String
      Dim S_SQLL As String

      Dim Obj_Conexao As New OleDb.OleDbConnection
      Dim Obj_Comando As New OleDb.OleDbCommand

      Obj_Conexao.ConnectionString = String_de_Conexao50
      Obj_Conexao.Open()

      S_Suficulas = " where Serial = ?"
      ' COUNT always yields one row, so Read has a value even when no serial matches, and that
      ' value is then 0.
      S_SQLL = "SELECT " & "CounT(CodigoLicenca) FROM Tb00StaticLIC" & S_Suficulas & ""

      Obj_Comando.CommandText = S_SQLL
      Obj_Comando.CommandType = CommandType.Text
      Obj_Comando.Connection = Obj_Conexao
      Obj_Comando.Parameters.AddWithValue("@Serial", If(Serial50, String.Empty))

      Dim Objeto_Noves_Tabela = Obj_Comando.ExecuteReader

      Objeto_Noves_Tabela.Read()

      Dim MaiorQueZero As Integer

      MaiorQueZero = CInt((Objeto_Noves_Tabela.Item(0)))

      Obj_Conexao.Close()

      ' A count of 1 or more, duplicates included, gives True.
      Return MaiorQueZero > 0
   End Function
   '#####################################################################################################################################################
   Public Shared Function A_CONEXAO_ESTA_BOA(ByVal String_de_Conexao50 As String) As Boolean

         ' Any exception while opening, such as a malformed connection string or an unreachable
         ' database, is turned into False, and a connection that does open is closed straight
         ' away.
         Try
            Dim Obj_Conexao As New OleDb.OleDbConnection
            Obj_Conexao.ConnectionString = String_de_Conexao50
            Obj_Conexao.Open()
            Obj_Conexao.Close()

            Return True
         Catch ex As Exception
            Return False
         End Try
   End Function
End Class
