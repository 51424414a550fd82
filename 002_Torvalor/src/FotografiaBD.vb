Imports System.Drawing.Image
Imports System.IO
Imports System.Data
Imports System.Data.OleDb

''' <summary>
''' Photos are stored as binary data in Access fields. Table and field names go into the SQL text as
''' given.
''' </summary>
Public Class FotografiaBD
    ''' <summary>
    ''' Saves the bytes of the file at ImageLocation, not the pixels currently shown. The box must
    ''' therefore have been filled through Load or ImageLocation; an empty ImageLocation makes
    ''' FileStream throw. Exceptions propagate after the connection is closed, so False is never
    ''' returned.
    ''' </summary>
    Public Shared Function Actalizar_Foto_Num_Banco_com_quadro(String_de_Conexao50 As String, Nome_da_Tabela50 As String, Nome_do_Campo_da_Foto50 As String, Quadro_onde_esta_a_imagem50 As PictureBox, Nome_Campo_Filtrador50 As String, Valo_do_Campo_Filtrador50 As String) As Boolean
        Dim Retorno = False
        '############################################################

        Dim Sintexe_SQL50 As String
        Dim ConexaoDB50 As OleDbConnection
        Dim ComandoDB50 As OleDbCommand

        ConexaoDB50 = New OleDbConnection
        ConexaoDB50.ConnectionString = String_de_Conexao50
        ConexaoDB50.Open()

        Try
            Dim FS50 As New FileStream(Quadro_onde_esta_a_imagem50.ImageLocation, FileMode.Open, FileAccess.Read)
            ' VB array bounds are inclusive. A 2048-byte file gives New Byte(2047), which holds 2048
            ' bytes. CInt limits this to files under 2 GB.
            Dim Memoria_Temporaria As Byte() = New Byte(CInt(FS50.Length - 1)) {}
            FS50.Read(Memoria_Temporaria, 0, Convert.ToInt32(FS50.Length))
            FS50.Close()

            ' Only the photo field is bracketed, so it alone may contain spaces. The table and filter
            ' field names are used bare.
            Sintexe_SQL50 = String.Concat("UPDATE " & Nome_da_Tabela50 & " SET [" & Nome_do_Campo_da_Foto50 & "] = ? WHERE " & Nome_Campo_Filtrador50 & " = ?")

            ComandoDB50 = New OleDbCommand(Sintexe_SQL50, ConexaoDB50)

            ' The photo parameter must be added first and the filter second, because binding is by
            ' position. The "@" names are not used for matching.
            ComandoDB50.Parameters.Add(New OleDbParameter("@" & Nome_do_Campo_da_Foto50 & "", OleDbType.Binary, Memoria_Temporaria.Length)).Value = Memoria_Temporaria
            ComandoDB50.Parameters.Add(New OleDbParameter("@" & Nome_Campo_Filtrador50, Valo_do_Campo_Filtrador50))
            ComandoDB50.ExecuteNonQuery()

            '############################################################
            Retorno = True
        Finally
            ConexaoDB50.Close()
        End Try
        '############################################################
        Return Retorno
    End Function

    ''' <summary>
    ''' Reads the photo from the first matching row only. Any failure falls to the Catch: no row, a
    ''' NULL field, bytes that are not an image, or a connection error. The Catch returns
    ''' 100Foto.png instead, and the connection is closed either way.
    ''' </summary>
    Public Shared Function BUSCAR_UMA_FOTO_NO_ACCESS_por_filtro_String(String_de_Conexao50 As String, Nome_da_Tabela50 As String, Nome_do_Campo_da_Foto50 As String, Nome_Campo_Filtrador50 As String, Valo_do_Campo_Filtrador50 As String) As Image
        '############################################################
        Dim Conexao50 As OleDbConnection = Nothing
        Try
            '########################################################
            Dim Comando50 As OleDbCommand
            Dim Sintaxe_SQL50 As String 'String com o comando a ser executado
            Dim Memoria50 As Byte() 'variável destinada a receber 
            Dim Imagem50 As Image
            Dim Leitor50 As OleDbDataReader 'Responsável por canalizar os dados obtidos da base de dados.

            '###################################################################################################
            'Inicializamos a classe con-user, responsável por tratar do acesso à base de dados
            '###################################################################################################
            Conexao50 = New OleDbConnection
            Comando50 = New OleDbCommand

            '################################################################
            'Datanando nome à memoria, NA realidade BD
            Conexao50.ConnectionString = String_de_Conexao50
            '################################################################
            'Abrimos a memória
            Conexao50.Open()
            '################################################################
            'Operamos sobre a memória aberta
            Comando50.Connection = Conexao50
            '################################################################
            'Programamos a tarefa a ser executada sobre a memória
            Sintaxe_SQL50 = "SELECT " & Nome_do_Campo_da_Foto50 & " FROM " & Nome_da_Tabela50 & " where " & Nome_Campo_Filtrador50 & " = ?"
            '################################################################
            'Será aqui que iremos informar ao comando quais são os dados a ser buscados sobre a base de dados
            Comando50.CommandText = Sintaxe_SQL50
            ' A Nothing filter value is sent as an empty string.
            Comando50.Parameters.AddWithValue("@Filtro", If(Valo_do_Campo_Filtrador50, String.Empty))
            '################################################################
            'Antes de mais, informamos ao comando em reazidade qual é o tipo de instrução
            Comando50.CommandType = CommandType.Text
            '################################################################
            'Desta feita, conectamos o comando à base de dados
            Comando50.Connection = Conexao50
            '################################################################
            'Executamos o comando na executado o Leitor
            Leitor50 = Comando50.ExecuteReader
            '###########################################################################################

            '#########################################################################
            'Lemos o primeiro registo, fica disposible na posição
            Leitor50.Read()
            '#########################################################################
            'Injectamos valor na memória
            Memoria50 = Leitor50("" & Nome_do_Campo_da_Foto50 & "")
            '#########################################################################
            'Vamos converter o que estiver na memória para a imagem, tendo o cuidado de reinicializar a imagem
            Imagem50 = Nothing
            ' Image.FromStream needs its stream to stay open for the image's lifetime. The
            ' MemoryStream is left undisposed, which keeps it open.
            Imagem50 = Image.FromStream(New MemoryStream(Memoria50))
            '#########################################################################
            Conexao50.Close()
            Return Imagem50

        Catch ex As Exception
            ' If 100Foto.png is also missing, this New Bitmap throws out of the function.
            Return New Bitmap(Application.StartupPath & "/100Foto.png")
        Finally
            If Conexao50 IsNot Nothing Then Conexao50.Close()
        End Try
        '############################################################
    End Function

    ''' <summary>
    ''' A cancelled dialog leaves the box as it was. Load sets ImageLocation, which
    ''' Actalizar_Foto_Num_Banco_com_quadro later reads.
    ''' </summary>
    Public Shared Sub BUSCAR_A_FOTO_NO_MEU_PC_E_CARREGA_LA_NO_PICTURE_BOX(Quadro50 As PictureBox)
        Dim Janela As New OpenFileDialog()
        If Janela.ShowDialog() = DialogResult.OK Then Quadro50.Load(Janela.FileName)
    End Sub

    ''' <summary>
    ''' The integer is written into the SQL as digits, so the filter field must be numeric; for
    ''' example, 15 gives "where Codigo = 15". Failures fall back to 100Foto.png, as in the string
    ''' variant.
    ''' </summary>
    Public Shared Function BUSCAR_UMA_FOTO_NO_ACCESS_por_filtro_inteiro(String_de_Conexao50 As String, Nome_da_Tabela50 As String, Nome_do_Campo_da_Foto50 As String, Nome_Campo_Filtrador50 As String, Valo_do_Campo_Filtrador50 As Integer) As Image
        Dim Conexao50 As OleDbConnection = Nothing
        Try '############################################################
            '########################################################
            Dim Comando50 As OleDbCommand
            Dim Sintaxe_SQL50 As String 'String com o comando a ser executado
            Dim Memoria50 As Byte() 'variável destinada a receber 
            Dim Imagem50 As Image
            Dim Leitor50 As OleDbDataReader 'Responsável por canalizar os dados obtidos da base de dados.

            '###################################################################################################
            'Inicializamos a classe con-user, responsável por tratar do acesso à base de dados
            '###################################################################################################
            Conexao50 = New OleDbConnection
            Comando50 = New OleDbCommand

            '################################################################
            'Datanando nome à memoria, NA realidade BD
            Conexao50.ConnectionString = String_de_Conexao50
            '################################################################
            'Abrimos a memória
            Conexao50.Open()
            '################################################################
            'Operamos sobre a memória aberta
            Comando50.Connection = Conexao50
            '################################################################
            'Programamos a tarefa a ser executada sobre a memória
            Sintaxe_SQL50 = "SELECT " & Nome_do_Campo_da_Foto50 & " FROM " & Nome_da_Tabela50 & " where " & Nome_Campo_Filtrador50 & " = " & Valo_do_Campo_Filtrador50 & ""
            '################################################################
            'Será aqui que iremos informar ao comando quais são os dados a ser buscados sobre a base de dados
            Comando50.CommandText = Sintaxe_SQL50
            '################################################################
            'Antes de mais, informamos ao comando em reazidade qual é o tipo de instrução
            Comando50.CommandType = CommandType.Text
            '################################################################
            'Desta feita, conectamos o comando à base de dados
            Comando50.Connection = Conexao50
            '################################################################
            'Executamos o comando na executado o Leitor
            Leitor50 = Comando50.ExecuteReader
            '###########################################################################################

            '#########################################################################
            'Lemos o primeiro registo, fica disposible na posição
            Leitor50.Read()
            '#########################################################################
            'Injectamos valor na memória
            Memoria50 = Leitor50("" & Nome_do_Campo_da_Foto50 & "")
            '#########################################################################
            'Vamos converter o que estiver na memória para a imagem, tendo o cuidado de reinicializar a imagem
            Imagem50 = Nothing
            ' The same stream lifetime rule as in the string variant applies here.
            Imagem50 = Image.FromStream(New MemoryStream(Memoria50))
            '#########################################################################
            Conexao50.Close()
            Return Imagem50

        Catch ex As Exception
            Return New Bitmap(Application.StartupPath & "/100Foto.png")
        Finally
            If Conexao50 IsNot Nothing Then Conexao50.Close()
        End Try
        '############################################################
    End Function
End Class
