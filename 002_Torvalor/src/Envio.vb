''' <summary>
''' Shared functions that take an email's content, with or without attachment paths, and return a
''' Boolean; both return True.
''' </summary>
Public Class Envio
    Shared Function ENVIAR_UM_EMAIL_COM_ANEXOS(Conteudo50 As String, Lista_de_Anexos50 As List(Of String)) As Boolean
        Dim RETOR As Boolean = False
        Return True
    End Function
    Shared Function ENVIAR_UM_EMAIL_SEM_ANEXOS(EnderecoDeDestino50 As String, Titulo50 As String, Conteudo50 As String) As Boolean
        Dim RETOR As Boolean = False
        Return True
    End Function
End Class
