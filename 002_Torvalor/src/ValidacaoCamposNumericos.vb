''' <summary>
''' Checks and parses a number typed with a comma as the decimal mark and dots as thousands marks,
''' storing the outcome in its properties. The text is split at commas; dots are removed from the
''' integer part, which is joined to the decimal part with a dot and read by Val. Dot groups pass
''' when each has three characters, except a first group of one or two. So "1.234,5" is valid, black
''' and 1234.5, while "12.34" is invalid and red, yet Valor_real is 1234. More than one comma, or a
''' trailing comma, gives a message, red text and value 0. Esta_correcto holds the text "True" or
''' "False".
''' </summary>
Public Class ValidacaoCamposNumericos
    Property Mensagem As String
    Property Usou_Separador_de_milhares As Boolean
    Property Esta_correcto As String
    Property Valor_real As Double
    Property Usou_Separador_de_Decimal As Boolean
    Property Cor_do_texto As Color

    Public Sub New(tEXTO50 As String)

        Dim Falha = "Falha"
        Dim TemVirgula As Boolean = False
        Dim TemPonto As Boolean = False

        TemVirgula = tEXTO50.Contains(",")
        TemPonto = tEXTO50.Contains(".")

        Dim Parte1 As String = ""
        Dim Parte2 As String = ""
        Dim vaio_passar As Boolean
        Dim Resultado As Double = 0
        If TemVirgula Then
            Dim Partes_Pela_Virgula As Array = tEXTO50.Split(",")
            Parte1 = Partes_Pela_Virgula(0)
            Parte2 = Partes_Pela_Virgula(1)
            vaio_passar = Partes_Pela_Virgula.Length > 2
        Else
            Parte1 = tEXTO50
            Parte2 = "0"
            vaio_passar = False
        End If
        Usou_Separador_de_Decimal = TemVirgula
        ' Val reads a dot as the decimal mark, whatever the culture: "1.234,56" gives 1234.56.
        Resultado = Val(Parte1.Replace(".", "") & "." & Parte2)
        Dim Resultado_da_Analise = ""
        If TemPonto Then
            Dim Grupos_Pelo_Ponto As Array = Parte1.Split(".")
            Dim Total_de_pontos = 0
            Dim Total_de_pontos_Aceites = Grupos_Pelo_Ponto.Length
            Dim Total_de_intrusos_aceites = 0
            For Each item As String In Grupos_Pelo_Ponto
                Total_de_pontos = Total_de_pontos + 1
                If item.Length <> 3 Then
                    If Total_de_pontos = 1 And (item.Length = 1 Or item.Length = 2) Then

                        Total_de_intrusos_aceites = Total_de_intrusos_aceites + 0
                    Else

                        Total_de_intrusos_aceites = Total_de_intrusos_aceites + 1
                    End If
                End If
            Next

            If Total_de_intrusos_aceites <= 0 Then
                Cor_do_texto = Color.Black
                Resultado_da_Analise = True
            Else
                Cor_do_texto = Color.Red
                Resultado_da_Analise = False
            End If
        Else
            Cor_do_texto = Color.Black
            Resultado_da_Analise = True
        End If

        If vaio_passar Then
            Resultado_da_Analise = False
            Mensagem = "Não deve conter mais de uma vírgula"
            Cor_do_texto = Color.Red
            Resultado = 0
        End If
        If (TemVirgula) And (Parte2.Length <= 0) Then
            Resultado_da_Analise = False
            Mensagem = "O Último dígito não pode ser uma vírgula"
            Cor_do_texto = Color.Red
            Resultado = 0
        End If
        Usou_Separador_de_Decimal = TemVirgula
        Usou_Separador_de_milhares = TemPonto
        Cor_do_texto = Cor_do_texto
        Esta_correcto = Resultado_da_Analise
        Valor_real = Resultado
        Mensagem = Mensagem
    End Sub

    Public Shared Function Desmascarar_Numero(Numero_Em_String50 As String) As Double
        Return CDbl(Numero_Em_String50.Replace(".", "").Replace(" ", ""))
    End Function

End Class
