' Shared, stateless file helpers. Two readers return a whole text file as one string, one helper
' strips a file name from a path to get its folder, and one writer replaces a file's contents. Two
' Windows Forms dialogs let the user pick a folder or a JSON save path. No method depends on
' another or on stored state, so they can be called in any order, and the dialog methods show
' message boxes to the user.
Imports System.IO

Public Class Ficheiro

    ''' <summary>
    ''' Lines are concatenated with no separator, so a file holding "a", "b" on two lines returns
    ''' "ab". The file must already exist because of FileMode.Open.
    ''' </summary>
    Public Shared Function LER_FICHEIRO(ByVal Caminho80 As String) As String

        Dim fs As New FileStream(Caminho80, FileMode.Open, FileAccess.Read)
        Dim r As New StreamReader(fs)
        r.BaseStream.Seek(0, SeekOrigin.Begin)
        Dim lineStr As String
        Dim Valor25 As String = ""
        lineStr = r.ReadLine()
        While Not (lineStr Is Nothing)

            Valor25 = Valor25 & lineStr
            lineStr = r.ReadLine()
        End While
        r.Close()
        Return Valor25

    End Function




    ''' <summary>
    ''' Every line, including the last, gets vbNewLine appended, so "a", "b" yields "a" &amp;
    ''' vbNewLine &amp; "b" &amp; vbNewLine and original line endings become CRLF; an empty file
    ''' returns "".
    ''' </summary>
    Public Shared Function LER_FICHEIRO_COM_QUEBRA_DE_LINHA(ByVal Caminho80 As String) As String
        Dim str As String = ""

        Using reader As StreamReader = New StreamReader(Caminho80)
            Dim line As String

            line = reader.ReadLine()

            While line IsNot Nothing
                str &= line & vbNewLine
                line = reader.ReadLine()
            End While

        End Using

        Return str
    End Function

    ''' <summary>
    ''' Replace removes every occurrence of "/name" or "\name", not only the trailing one; if
    ''' neither appears, the full path comes back unchanged. Example: "C:\Docs\TabelaAssinados.pdf"
    ''' with "TabelaAssinados.pdf" gives "C:\Docs".
    ''' </summary>
    Public Shared Function BUSCAR_COMPLETO_DA_PASTA_DESTE_FICHEIRO(ByVal CaminhoCompletoDoFicheiro80 As String, ByVal NomeComExtensaoDoFicheiro50 As String) As String

        '/TabelaAssinados.pdf

        Dim Str50 As String

        Dim Barra_e_Nome86 As String = "/" & NomeComExtensaoDoFicheiro50
        Dim Barra_Inversa_e_Nome86 As String = "\" & NomeComExtensaoDoFicheiro50
        Dim Pasta_pela_Barra86 As String = CaminhoCompletoDoFicheiro80.Replace(Barra_e_Nome86, "")
        Dim Pasta_pela_Barra_Inversa86 As String = CaminhoCompletoDoFicheiro80.Replace(Barra_Inversa_e_Nome86, "")

        ''Barra Normal "/"
        Str50 = Pasta_pela_Barra86

        ''Barra Inversa "\"
        If Pasta_pela_Barra_Inversa86 <> CaminhoCompletoDoFicheiro80 Then Str50 = Pasta_pela_Barra_Inversa86

        Return Str50

    End Function


    ''' <summary>
    ''' FileMode.Create truncates an existing file or creates a new one. WriteLine adds a line
    ''' terminator after the text. The result is True whenever execution reaches the end, and I/O
    ''' exceptions propagate instead of producing False.
    ''' </summary>
    Public Shared Function GRAVAR_FICHEIRO(ByVal Caminho80 As String, ByVal tEXTO_POR_GRAVAR50 As String) As Boolean
        '  ##### IDENTIFICAR O FILE STREM E OS RESPECTIVOS CAMINHOS ########
        Dim IsCreated2 As Boolean = False
        Dim FileStream1 As FileStream = New FileStream(Caminho80, FileMode.Create, FileAccess.ReadWrite)
        Dim FileWriter1 As StreamWriter = New StreamWriter(FileStream1)
        FileWriter1.Flush()
        FileWriter1.BaseStream.Seek(0, System.IO.SeekOrigin.Begin)


        FileWriter1.WriteLine(tEXTO_POR_GRAVAR50)


        ''ESVASIAR A MEMORIA
        FileWriter1.Flush()
        FileWriter1.Close()


        IsCreated2 = True

        Return IsCreated2

    End Function

    ''' <summary>
    ''' On cancel it shows a notice and returns the sentinel "Vazio" rather than an empty string, so
    ''' callers must compare against that text.
    ''' </summary>
    Public Shared Function BUSCAR_CAMINHO_DE_UMA_PASTA_NO_PC() As String

        Dim Resposta55 As String = "Vazio"

        Dim ff As New FolderBrowserDialog
        ff.ShowNewFolderButton = True
        ff.RootFolder = Environment.SpecialFolder.Desktop
        ff.Description = "Seleccione uma pasta"



        If ff.ShowDialog = System.Windows.Forms.DialogResult.OK Then

            Resposta55 = ff.SelectedPath
        Else

            MessageBox.Show("O utilizador cancelou a operação!", "JALNEVAN/Notificação", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Resposta55 = "Vazio"


        End If

        Return Resposta55

    End Function

    ''' <summary>
    ''' It returns True only after a successful write. Null or empty content, a cancelled dialog or
    ''' a write error each give False, with a message for empty content and errors. OverwritePrompt
    ''' makes the dialog ask before replacing an existing file.
    ''' </summary>
    Public Shared Function GRAVAR_FICHEIRO_JSON(ByVal jsonContent As String) As Boolean

        If String.IsNullOrEmpty(jsonContent) Then
            MessageBox.Show("Conteúdo JSON vazio.", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        Using sfd As New SaveFileDialog()
            sfd.Filter = "Arquivos JSON (*.json)|*.json|Todos os arquivos (*.*)|*.*"
            sfd.FilterIndex = 1
            sfd.DefaultExt = "json"
            sfd.Title = "Salvar Arquivo JSON"
            sfd.AddExtension = True
            sfd.OverwritePrompt = True

            If sfd.ShowDialog() = DialogResult.OK Then
                Try

                    System.IO.File.WriteAllText(sfd.FileName, jsonContent)
                    Return True

                Catch ex As Exception
                    MessageBox.Show("Erro ao salvar arquivo: " & ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)

                    Return False
                End Try
            End If
            Return False
        End Using
    End Function

End Class
