' Compresses a single file or a whole folder into a .zip archive, optionally password-protected,
' and extracts an archive into a folder, using the DotNetZip library. Each shared method works
' alone: it creates or reads its own ZipFile, does one operation, then shows a success message.
' Callers pass the destination without an extension, because ".zip" is appended. A library
' exception skips the message box.
Imports Ionic.Zip

Public Class Zipando

    Public Shared Sub ZIPAR_UM_FICHEIRO_SEM_SENHA(ByVal Caminho_Completo_De_Origem50 As String, ByVal Nome_Completo_de_Destino_sem_Extensao50 As String)
        Dim zip1 As New Ionic.Zip.ZipFile()
        ' The empty second argument puts the file at the archive root rather than under its
        ' original folder path.
        zip1.AddFile(Caminho_Completo_De_Origem50, "")
        zip1.Save(Nome_Completo_de_Destino_sem_Extensao50 & ".zip")
        MessageBox.Show("Arquivos gerados com sucesso")
    End Sub

    Public Shared Sub ZIPAR_UMA_PASTA_SEM_SENHA(ByVal Nome_da_Pasta50 As String, ByVal Nome_Completo_de_Destino_sem_Extensao50 As String)
        Dim zip1 As New Ionic.Zip.ZipFile()
        ' The folder's contents, subfolders included, go at the archive root.
        zip1.AddDirectory(Nome_da_Pasta50)
        zip1.Save(Nome_Completo_de_Destino_sem_Extensao50 & ".zip")
        MessageBox.Show("Arquivos gerados com sucesso")
    End Sub

    Public Shared Sub ZIPAR_UM_FICHEIRO_COM_SENHA(ByVal Caminho_Completo_De_Origem50 As String, ByVal Nome_Completo_de_Destino_sem_Extensao50 As String, ByVal Senha50 As String)
        Dim zip1 As New Ionic.Zip.ZipFile()
        ' Assigned before AddFile because DotNetZip encrypts only entries added after the password
        ' is set.
        zip1.Password = Senha50
        zip1.AddFile(Caminho_Completo_De_Origem50, "")
        zip1.Save(Nome_Completo_de_Destino_sem_Extensao50 & ".zip")
        MessageBox.Show("Arquivos gerados com sucesso")
    End Sub

    Public Shared Sub ZIPAR_UMA_PASTA_COM_SENHA(ByVal Nome_da_Pasta50 As String, ByVal Nome_Completo_de_Destino_sem_Extensao50 As String, ByVal Senha50 As String)
        Dim zip1 As New Ionic.Zip.ZipFile()
        zip1.Password = Senha50
        zip1.AddDirectory(Nome_da_Pasta50)
        zip1.Save(Nome_Completo_de_Destino_sem_Extensao50 & ".zip")
        MessageBox.Show("Arquivos gerados com sucesso")
    End Sub

    Public Shared Sub extrair_sem_senha(ByVal Ficheiro_zip_de_Origem50 As String, ByVal Pasta_Nova50 As String)
        Using ZIP As Ionic.Zip.ZipFile = Ionic.Zip.ZipFile.Read(Ficheiro_zip_de_Origem50)
            ' Files with the same name already in the target folder are replaced without
            ' prompting.
            ZIP.ExtractAll(Pasta_Nova50, Ionic.Zip.ExtractExistingFileAction.OverwriteSilently)
        End Using
        MessageBox.Show("Arquivos gerados com sucesso")
    End Sub

    Public Shared Sub extrair_com_senha(ByVal Ficheiro_zip_de_Origem50 As String, ByVal Pasta_Nova50 As String, ByVal Password50 As String)
        Using ZIP As Ionic.Zip.ZipFile = Ionic.Zip.ZipFile.Read(Ficheiro_zip_de_Origem50)
            ' Set before ExtractAll so that encrypted entries can be decrypted.
            ZIP.Password = Password50
            ZIP.ExtractAll(Pasta_Nova50, Ionic.Zip.ExtractExistingFileAction.OverwriteSilently)
        End Using
        MessageBox.Show("Arquivos gerados com sucesso")
    End Sub


End Class
