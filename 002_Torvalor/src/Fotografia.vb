''' <summary>
''' File-based photo helpers. Paths are joined with "/", which Windows accepts as a separator.
''' </summary>
Public Class Fotografia

    ''' <summary>
    ''' A imagem tem que o Nome de PNG, 
    ''' Neste momento Nome significa o Caminho_Completo_Sem_Extensao
    ''' </summary>
    ''' <param name="Caminho_Completo_Sem_Extensao50"></param>
    ''' <param name="Quadro50"></param>
    ''' <remarks></remarks>
    Public Shared Sub CARREGAR_UMA_IMAGEM_DO_COMPUTADOR_no_PICTURE02(Caminho_Completo_Sem_Extensao50 As String, Quadro50 As PictureBox)
        ' The ".png" extension is always added. For example, "C:\Fotos\15" loads
        ' "C:\Fotos\15.png". If that file is missing, 100Foto.png beside the executable is used.
        ' If neither exists, the box is cleared.
        Dim Novo_Caminho50 As String
        Dim Bitmap50 As Bitmap
        '############################################################PROCESSAMENTO
        'Neste momento, Nome é igual ao caminho, pois devera ter indicado já o directório 
        'O comando abaixo cria uma imagem a partir do nome que lhe for fornecido. 
        Novo_Caminho50 = Caminho_Completo_Sem_Extensao50 & ".png"

        If My.Computer.FileSystem.FileExists(Novo_Caminho50) = True Then
            ' The Bitmap is built from the file's bytes, so the file is not kept locked and
            ' EXCLUIR_FOTO can delete it while it is shown.
            Bitmap50 = New Bitmap(New IO.MemoryStream(My.Computer.FileSystem.ReadAllBytes(Novo_Caminho50)))
            Quadro50.Image = Bitmap50
        Else 'Se o ficheiro indicado não existir, usamos Application.StartupPath & "/100Foto.png"
            If My.Computer.FileSystem.FileExists(Application.StartupPath & "/100Foto.png") = True Then 'Caso o ficheiro "100" exists
                Bitmap50 = New Bitmap(Application.StartupPath & "/100Foto.png")
                Quadro50.Image = Bitmap50
            Else 'Caso o elemento "Caminho_Completo" não esteja presente, atribuimos valor vazio
                Quadro50.Image = Nothing
            End If
        End If
        '############################################################
    End Sub

    ''' <summary>
    ''' This has no fallback: Load throws if the chosen PNG is not in the executable's folder.
    ''' </summary>
    Public Shared Sub CARREGAR_IMAGEM_DA_CONEXAO(A_conexao_esta_Boa As Boolean, Quadro50 As PictureBox)
        Dim Novo_Caminho50 As String
        If A_conexao_esta_Boa = True Then
            Novo_Caminho50 = Application.StartupPath & "/FotoComConexao.png"
            Quadro50.Load(Novo_Caminho50)
        Else
            Novo_Caminho50 = Application.StartupPath & "/FotoSemConexao.png"
            Quadro50.Load(Novo_Caminho50)
        End If
    End Sub

    Public Shared Sub PROCURAR_E_CARREGAR_UMA_IMAGEM_NO_PC(Quadro As PictureBox)
        Dim Janela As OpenFileDialog
        'Antes de mais, preparamos a classe abaixo para que seja
        'manipulada na forma que pretendo
        '#####################################################
        Janela = New OpenFileDialog
        ' Only these extensions are offered in the dialog.
        Janela.Filter = "Arquivos de Imagem|*.jpg; *.jpeg; *.png; *.gif; *.tif"
        '#####################################################
        If Janela.ShowDialog = Windows.Forms.DialogResult.OK Then
            Quadro.Image = New Bitmap(Janela.FileName())
        Else
            MessageBox.Show("A operação foi cancelada!", "Relato: Operação cancelada pelo usuário")
        End If
    End Sub

    ''' <summary>
    ''' Grava a imagem do quadro como PNG na pasta indicada
    ''' </summary>
    ''' <param name="Quadro"></param>
    ''' <remarks></remarks>
    Public Shared Sub SALVAR_UMA_IMAGEM_PNG_A_PARTIR_DE_UM_PICTURBOX(Quadro As PictureBox, Pasta As String, Nome_Sem_Extensao50 As String)
        ' The file is always written as PNG, whatever the source format. For example, Pasta
        ' "C:\Fotos" and name "15" give "C:\Fotos/15.png". An existing file is never overwritten,
        ' so EXCLUIR_FOTO must run first. An empty box throws on New Bitmap.
        Dim MapaDeBits50 As Bitmap
        Dim Caminho50 As String
        '############################################################

        'Quando se tratar de caminho absoluto:
        Caminho50 = Pasta & "/" & Nome_Sem_Extensao50 & ".png"
        MapaDeBits50 = New Bitmap(Quadro.Image)
        If My.Computer.FileSystem.FileExists(Caminho50) = True Then
            MessageBox.Show("Esta pessoa já tem foto." & vbNewLine & "Para alterar, exclua primero a foto e depoia adicione uma nova!")
        Else
            MapaDeBits50.Save(Caminho50, System.Drawing.Imaging.ImageFormat.Png)
            MessageBox.Show("Foto gravada com sucesso!")
        End If
    End Sub

    ''' <summary>
    ''' Exclui a foto PNG com o nome indicado, dentro da pasta indicada
    ''' '''</summary>
    ''' <param name="Nome_Sem_Extensao50"></param>
    ''' <remarks></remarks>
    Public Shared Sub EXCLUIR_FOTO(Pasta As String, Nome_Sem_Extensao50 As String)
        ' Builds the same path as SALVAR_UMA_IMAGEM_PNG_A_PARTIR_DE_UM_PICTURBOX, so both must
        ' keep the same naming.
        Dim Caminho_Absoluto50 As String
        '############################################################

        Caminho_Absoluto50 = Pasta & "/" & Nome_Sem_Extensao50 & ".png"

        If My.Computer.FileSystem.FileExists(Caminho_Absoluto50) = True Then
            Kill(Caminho_Absoluto50)
            MessageBox.Show("Foto Excluída com sucesso!")
        Else
            MessageBox.Show("Esta foto não existe!")

        End If
    End Sub

    ''' <summary>
    ''' Renomea o logotipo alternativo para Logotipo, e reborna se funcionou
    ''' </summary>
    ''' <param name="PastadEfOTOS"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function RENOMEAR_A_LOGO_ALTERNATIVA(PastadEfOTOS As String) As Boolean
        ' Replaces Logo.png with Logo2.png in the given folder. The old logo is deleted before the
        ' rename because RenameFile throws when the target name already exists, and only when
        ' Logo2.png is there to replace it. A missing Logo.png only shows a message, and the rename
        ' still runs.
        Dim Sucesso50 As Boolean
        Dim Exist_2_50, Exist_1_50 As Boolean
        Dim Mensagem50 As String
        Dim LogoX_50 As String = "Logo"
        Dim Caminho1 As String
        Caminho1 = PastadEfOTOS & "/" & LogoX_50 & ".png"
        Dim Caminho2 As String
        Caminho2 = PastadEfOTOS & "/" & LogoX_50 & "2.png"

        '############################################################

        'Verificamos se existe a logo 1
        If My.Computer.FileSystem.FileExists(Caminho1) = True Then
            If My.Computer.FileSystem.FileExists(Caminho2) = True Then Kill(Caminho1) 'Se existir, e houver a nova, apagamos
        Else
            Mensagem50 = String.Concat("Erro: O logotipo antigo não foi encontrado!")
            MessageBox.Show(Mensagem50, "ANGOGESTÃO/Notificação", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If


        'Agora temos que renomear a logo 2, para logo 1
        Dim Logo1 As String = "Logo.png"
        If My.Computer.FileSystem.FileExists(Caminho2) = True Then
            ' RenameFile takes a bare file name, not a path, for the new name.
            My.Computer.FileSystem.RenameFile(Caminho2, Logo1) 'Renomeamos o Ficheiro 2 para Logo.png
        Else
            Mensagem50 = String.Concat("Erro: O logotipo antigo não foi encontrado!")
            MessageBox.Show(Mensagem50, "ANGOGESTÃO/Notificação", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        'Verificamos se existe mesmo a Logo Nova:
        Exist_1_50 = My.Computer.FileSystem.FileExists(Caminho1)
        Exist_2_50 = My.Computer.FileSystem.FileExists(Caminho2)
        ' True only when Logo.png now exists and Logo2.png is gone. If Logo2.png was missing, the
        ' old logo is kept and False was returned above.
        If Exist_1_50 = True And Exist_2_50 = False Then 'Assim no final efectivamente Logo.png existe, e Logo2.png não existe.
            Sucesso50 = True
        Else
            Sucesso50 = False
        End If
        '############################################################
        Return Sucesso50
    End Function
End Class
