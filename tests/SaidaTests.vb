Imports RenviRex

''' <summary>
''' Job 11 through the program's own start (My.MyApplication): closing the sales menu ends the
''' application, under Mono too.
''' </summary>
<Collection("VelnoApi")>
Public Class SaidaTests

    <Fact>
    Public Sub Fechar_o_menu_de_vendas_termina_a_aplicacao()
        Dim terminou As Boolean = False
        NA_TELA(Sub()
                    COM_DIALOGOS(Sub()
                                     ' Run returns only when the application ends, so terminou
                                     ' turns true only if closing the windows ended it.
                                     Dim aplicacao As New RenviRex.My.MyApplication
                                     aplicacao.Run({})
                                     terminou = True
                                 End Sub,
                                 Sub(janela)
                                     Dim login = TryCast(janela, FrmAutenticacao)
                                     ' Any window other than the login, such as the sales menu it
                                     ' leads to, is closed; closing the menu is what must end the
                                     ' application.
                                     If login Is Nothing Then
                                         janela.Close()
                                         Return
                                     End If
                                     login.textoUsername.Text = "vendedor"
                                     login.textoSenha.Text = "vendas2026"
                                     ' Logs in with the vendedor credentials so the program moves
                                     ' past authentication.
                                     CLICAR(login, "Button2_Click")
                                 End Sub)
                End Sub)
        Assert.True(terminou)
    End Sub

End Class
