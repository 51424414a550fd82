''' <summary>
''' Holds shared settings. Caminho_do_Banco is an ACE OLE DB connection string to Escola.accdb in
''' the application's startup folder, and the others start empty.
''' </summary>
Module Module1
    Public Property Caminho_do_Banco As String = "Provider='Microsoft.ACE.OLEDB.12.0';Data Source='" & Application.StartupPath & "/Escola.accdb'"
    Public Property Nsabi As String = ""
    Public Property PastaDeFotos As String = ""
    Public Property PastaDeCopias As String = ""
    Public Property CaminhoDoBanco As String = ""
End Module
