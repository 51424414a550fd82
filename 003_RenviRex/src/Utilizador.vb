Imports Newtonsoft.Json
Imports VelnoRo

''' <summary>
''' Login against the back-end.
''' </summary>
Public Module Utilizador

    ''' <summary>
    ''' Checks the user name and password; returns the back-end's JSON (UtilizadorEutenticaResposta).
    ''' </summary>
    Public Function AUTENTICAR(ByVal Username50 As String, ByVal Senha50 As String) As String
        Return CHAMAR_API("utilizadores/autenticar", JsonConvert.SerializeObject(New With {.Username = Username50, .Password = Senha50}))
    End Function

    Public Function CONVERTER_JSON_DE_RESPOSTA_PARA_OBJECTO(ByVal Json50 As String) As UtilizadorEutenticaResposta
        Return JsonConvert.DeserializeObject(Of UtilizadorEutenticaResposta)(Json50)
    End Function

End Module
