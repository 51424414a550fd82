Imports System.Data.OleDb
Imports System.Data.SqlClient
''' <summary>
''' Holds one licence row from Tb00StaticLIC. Each shared function opens its own OleDb connection
''' from the connection string it receives.
''' </summary>
Public Class LicencasValidadorACC
    Public Property CodigoLicenca As String
    Public Property Serie As String
    Public Property Serial As String
    Public Property Tempo As Integer
    Public Property NumeroDePcMaximo As Integer
    Public Property NumeroDePcActivos As Integer
    Public Property CodigoDoModulo As String
    Public Property NomeDoModulo As String
    Public Property DataRegisto As String
    Public Property DataActivacao As String
    Public Property Username As String
    Public Property NifDoCliente As String
    Public Property Bloqueado As Boolean

    ''' <summary>
    ''' Joins each licence to its module through CodigoModulo, filters by serial and reads only the
    ''' first matching row. If no row matches, reading column 0 throws, and a Null in any read
    ''' column fails the conversion.
    ''' </summary>
    Shared Function BUSCAR(String_de_Conexao50 As String, Serial50 As String) As LicencasValidadorACC
        Dim cn As New OleDbConnection
        Dim cms As New OleDbCommand
        cn.ConnectionString = String_de_Conexao50
        cn.Open()

        Dim ParteUm, ParteDois, ParteQuatro, Campos, Consulta, Condicao As String
        ParteUm = "S.CodigoLicenca, S.SerieDeLicenca, S.Serial, S.TempoEmDias,"
        ParteDois = "S.ComputadoresMaximo, ComputadoresInstalados, S.Bloqueado, S.CodigoModulo,"
        ParteQuatro = "S.DataRegisto, S.DataActivacao, S.Username, S.NifDoCliente, M.Designacao"
        Campos = ParteUm & ParteDois & ParteQuatro
        Condicao = " WHERE S.CodigoModulo = M.CodigoModulo AND Serial = ?"
        Consulta = "SELECT " & Campos & " FROM Tb00StaticLIC as S, Tb00Modulos as M" & Condicao & ""
        cms.CommandText = Consulta
        cms.CommandType = CommandType.Text
        cms.Connection = cn
        ' OleDb binds "?" markers by position, so the parameter name is ignored. A Nothing serial
        ' is sent as an empty string.
        cms.Parameters.AddWithValue("@Serial", If(Serial50, ""))
        Dim Import_Reader As OleDb.OleDbDataReader = cms.ExecuteReader
        Import_Reader.Read()

        Dim Licenca As New LicencasValidadorACC
        Dim ClienteNome As String
        Dim ClienteNif As String
        ' The ordinals follow the order of Campos, so 10 is Username, 11 is NifDoCliente and 12 is
        ' the module's Designacao.
        Licenca.CodigoLicenca = Import_Reader(0)
        Licenca.Serie = Import_Reader(1)
        Licenca.Serial = Import_Reader(2)
        Licenca.Tempo = Import_Reader(3)
        Licenca.NumeroDePcMaximo = Import_Reader(4)
        Licenca.NumeroDePcActivos = Import_Reader(5)
        Licenca.Bloqueado = Import_Reader(6)
        Licenca.CodigoDoModulo = Import_Reader(7)
        Licenca.DataRegisto = Import_Reader(8)
        Licenca.DataActivacao = Import_Reader(9)
        ClienteNome = Import_Reader(10)
        Licenca.Username = ClienteNome
        ClienteNif = Import_Reader(11)
        Licenca.NomeDoModulo = Import_Reader(12)
        ' A NIF equal to VAZIO, compared case-insensitively, is stored as "Livre"; any other value
        ' is copied as it is.
        If UCase(ClienteNif) <> "VAZIO" Then
            Licenca.NifDoCliente = ClienteNif
        Else
            Licenca.NifDoCliente = "Livre"
        End If

        cn.Close()
        Return Licenca
    End Function
    ''' <summary>
    ''' Records the activation date, NIF and partner key for a serial. It returns True only when
    ''' exactly one row changed, so an unknown serial or a serial stored twice gives False.
    ''' </summary>
    Shared Function ACTUALIZAR_LICENCA_USADA(S_LicencasT50 As String, Serial50 As String, _
                                             DataActivacao50 As Date, Nif50 As String, _
                                             codigoParceiro50 As String) As Boolean

        Dim cn As New OleDbConnection
        Dim cms As New OleDbCommand
        cn.ConnectionString = S_LicencasT50
        cn.Open()

        Dim Parte1, Parte2, Campo, Condicao, Consulta As String
        Parte1 = "DataActivacao = ?, " & _
        "NifDoCliente = ?,"

        Parte2 = "ParceiroKey = ?"

        'Aqui juntamos pares
        Campo = Parte1 & Parte2

        Condicao = " WHERE Serial = ?"

        Consulta = "UPDATE Tb00StaticLIC SET " & Campo & "" & Condicao & ""

        Dim X1 As Integer
        cms.CommandText = Consulta
        cms.CommandType = CommandType.Text
        cms.Connection = cn
        ' Parameters must be added in the order of the markers: date, NIF, ParceiroKey, then
        ' Serial. CStr formats the date using the current culture.
        cms.Parameters.AddWithValue("@DataActivacao", CStr(DataActivacao50))
        cms.Parameters.AddWithValue("@NifDoCliente", If(Nif50, ""))
        cms.Parameters.AddWithValue("@ParceiroKey", If(codigoParceiro50, ""))
        cms.Parameters.AddWithValue("@Serial", If(Serial50, ""))
        Dim Import_Reader1 As OleDb.OleDbDataReader = cms.ExecuteReader
        ' Running the UPDATE through ExecuteReader still reports the number of changed rows in
        ' RecordsAffected.
        X1 = Import_Reader1.RecordsAffected
        cn.Close()

        If X1 = 1 Then
            Return True
        Else
            Return False
        End If
    End Function
    Shared Function ESTA_LICENCA_EXISTE(String_de_Conexao50 As String, Serial50 As String) As Boolean

        Dim cn As New OleDbConnection
        Dim cms As New OleDbCommand
        cn.ConnectionString = String_de_Conexao50
        cn.Open()

        Dim Consulta, Condicao As String

        Condicao = " where Serial = ?"
        Consulta = "SELECT CounT(CodigoLicenca)" & " FROM Tb00StaticLIC" & Condicao & ""

        cms.CommandText = Consulta
        cms.CommandType = CommandType.Text
        cms.Connection = cn
        cms.Parameters.AddWithValue("@Serial", If(Serial50, ""))
        Dim Import_Reader As OleDb.OleDbDataReader = cms.ExecuteReader
        Import_Reader.Read()
        Dim X As Integer
        ' COUNT always returns one row, so Read succeeds even for an unknown serial, and X is then
        ' 0.
        X = Import_Reader(0)

        cn.Close()

        If X > 0 Then Return True Else Return False
    End Function
    ''' <summary>
    ''' Any exception from Open, such as a bad string, a missing file or a missing provider, is
    ''' turned into False.
    ''' </summary>
    Shared Function A_CONEXAO_ESTA_BOA(String_de_Conexao50 As String) As Boolean
        Try
            Dim cn As New OleDbConnection
            cn.ConnectionString = String_de_Conexao50
            cn.Open()
            cn.Close()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
End Class
