Imports System.Math
''' <summary>
''' The public currency fields are used only by CONVERTER_PARA_EXTENSO_AOA; the multi-currency
''' version declares locals with the same names.
''' </summary>
Public Class NumeroPorExtenso
    'Finalidade: defini funçoes que convertem um valor numerico em uma valor alfabetico.
    '            Que tem aplicabilidade em documentos de cheques
    'Usado no documento de de CQFInterbancario

    'DATE: 31.07.2015


    Public Moeda_principal_singular80 As String = "Kwanza"
    Public Moeda_principal_Plural80 As String = "Kwanzas"

    Public Moeda_pequena_singular80 As String = "Cêntimo"
    Public Moeda_pequena_plural80 As String = "Cêntimos"

    '''<summary>
    ''' Função que converte um numero (decimal) para um valor por extenso em Português-Angola, moeda Kwanza(s) e Cêntimo(s).
    '''</summary>
    '''<param name="Numero_Decimal50 "> Número decimal a converter.</param>
    '''<returns>Devolve em string o número por extenso </returns>

    Public Function CONVERTER_PARA_EXTENSO_AOA(ByVal Numero_Decimal50 As Decimal) As String 'artigo extenso

        Try

            ' Zero is handled before the split, so it always reads as the plural "Zero Kwanzas".
            If Numero_Decimal50 = 0 Then
                'Se o numero for zero, então devolve Zero kwanza(s)
                Return "Zero " & Moeda_principal_Plural80
            End If

            ' The amount is first rounded to cents, halves to even: 1250.345 gives 34 cents,
            ' 1250.355 gives 36, and a fraction of .995 or more carries into the kwanzas.
            Numero_Decimal50 = Round(Numero_Decimal50, 2)
            Dim NumeroCentimo = Convert.ToInt32((Numero_Decimal50 - Int(Numero_Decimal50)) * 100) 'retorna cêntimo
            Numero_Decimal50 = Int(Numero_Decimal50) 'retorna se kwanza.
            ' One cent takes the singular name.
            Dim Moeda_pequena_desta_quantia80 As String = If(NumeroCentimo = 1, Moeda_pequena_singular80, Moeda_pequena_plural80)

            ' An integer part of exactly 1 takes the singular currency name; an integer part of 0
            ' writes only the cents, e.g. 0.50 gives "Cinquenta Cêntimos".
            If (NumeroCentimo > 0) Then
                If Numero_Decimal50 = 1 Then
                    Return "Um " & Moeda_principal_singular80 & " e " & Me.getDecimal(NumeroCentimo) & " " & Moeda_pequena_desta_quantia80
                ElseIf Numero_Decimal50 = 0 Then
                    Return Me.getDecimal(NumeroCentimo) & " " & Moeda_pequena_desta_quantia80
                End If
                ' getDecimal output already ends in a space, so the empty separator still leaves a
                ' gap before the cents name.
                Return Me.getInteger(Numero_Decimal50) & " " & Moeda_principal_Plural80 & " e " & Me.getDecimal(NumeroCentimo) & "" & Moeda_pequena_desta_quantia80
            Else
                If Numero_Decimal50 = 1 Then
                    Return "Um " & Moeda_principal_singular80
                End If
                Return Me.getInteger(Numero_Decimal50) & " " & Moeda_principal_Plural80
            End If
        Catch ex As Exception
            ' Any failure comes back as an empty string, not an exception.
            Return ""
        End Try

    End Function

    '''<summary>
    ''' Função que converte um numero (decimal) para um valor por extenso em Português-Angola, moeda (Kwanza(s)/Dólar(es)/Euro(s))) e Cêntimo(s).
    '''</summary>
    '''<param name="Numero_Decimal50 "> Número decimal a converter.</param>
    '''<param name="Moeda50 "> Moeda a estar por extenso </param>
    '''<returns>Devolve em string o número por extenso </returns>


    Public Function CONVERTER_PARA_EXTENSO_AOA_USD_EUR(ByVal Numero_Decimal50 As Decimal, ByVal Moeda50 As String) As String 'artigo extenso

        ' These locals shadow the instance fields, so changing the fields has no effect here.
        Dim Moeda_principal_singular80 As String = "Kwanza"
        Dim Moeda_principal_Plural80 As String = "Kwanzas"

        Dim Moeda_pequena_singular80 As String = "Cêntimo"
        Dim Moeda_pequena_plural80 As String = "Cêntimos"

        ' The comparison is case-sensitive; any code other than exactly "USD" or "EUR" is written
        ' in kwanzas.
        If Moeda50 = "USD" Then
            Moeda_principal_singular80 = "Dólar"
            Moeda_principal_Plural80 = "Dólares"

            Moeda_pequena_singular80 = "Centavo"
            Moeda_pequena_plural80 = "Centavos"
        ElseIf Moeda50 = "EUR" Then
            Moeda_principal_singular80 = "Euro"
            Moeda_principal_Plural80 = "Euros"

            Moeda_pequena_singular80 = "Centavo"
            Moeda_pequena_plural80 = "Centavos"

        Else
            Moeda_principal_singular80 = "Kwanza"
            Moeda_principal_Plural80 = "Kwanzas"

            Moeda_pequena_singular80 = "Cêntimo"
            Moeda_pequena_plural80 = "Cêntimos"
        End If

        Try

            If Numero_Decimal50 = 0 Then
                'Se o numero for zero, então devolve Zero kwanza(s)
                Return "Zero " & Moeda_principal_Plural80
            End If

            Numero_Decimal50 = Round(Numero_Decimal50, 2)
            Dim NumeroCentimo = Convert.ToInt32((Numero_Decimal50 - Int(Numero_Decimal50)) * 100) 'retorna cêntimo
            Numero_Decimal50 = Int(Numero_Decimal50) 'retorna se kwanza.
            ' One cent takes the singular name.
            Dim Moeda_pequena_desta_quantia80 As String = If(NumeroCentimo = 1, Moeda_pequena_singular80, Moeda_pequena_plural80)

            If (NumeroCentimo > 0) Then
                If Numero_Decimal50 = 1 Then
                    Return "Um " & Moeda_principal_singular80 & " e " & Me.getDecimal(NumeroCentimo) & " " & Moeda_pequena_desta_quantia80
                ElseIf Numero_Decimal50 = 0 Then
                    Return Me.getDecimal(NumeroCentimo) & " " & Moeda_pequena_desta_quantia80
                End If
                Return Me.getInteger(Numero_Decimal50) & " " & Moeda_principal_Plural80 & " e " & Me.getDecimal(NumeroCentimo) & "" & Moeda_pequena_desta_quantia80
            Else
                If Numero_Decimal50 = 1 Then
                    Return "Um " & Moeda_principal_singular80
                End If
                Return Me.getInteger(Numero_Decimal50) & " " & Moeda_principal_Plural80
            End If


        Catch ex As Exception
        End Try


        ' Reached only when an exception was caught above.
        Return ""

    End Function

    '''<summary>
    ''' Funcao que converte um numero (decimal) pequeno para um valor pot Extenso. Tem aplisabilidade quando se trata de Cêntimos
    '''</summary>
    '''<param name="number "> Número pequeno</param>
    '''<returns>Devolve em string o número por extenso </returns>

    Public Function getDecimal(ByVal number As Byte) As String
        Try

            Select Case number
                Case 0
                    Return ""
                Case 1 To 19 'numero pequeno
                    Dim difDecimalStrings As String() = New String() {"Um", "Dois", "Três", "Quatro", "Cinco",
                        "Seis", "Sete", "Oito", "Nove", "Dez", "Onze", "Doze", "Treze",
                        "Quatorze", "Quinze", "Dezesseis", "Dezessete", "Dezoito",
                        "Dezenove"}
                    ' The array starts at "Um", so the index is number - 1; every result from this
                    ' method ends with a space.
                    Return difDecimalStrings(number - 1) & " "

                Case 20 To 99
                    Dim decimalStrings As String() = New String() {"Vinte", "Trinta", "Quarenta", "Cinquenta",
                        "Sessenta", "Setenta", "Oitenta", "Noventa"}
                    ' The tens array starts at "Vinte", so 47 gives index 47 \ 10 - 2 = 2,
                    ' "Quarenta", then " e " and "Sete".
                    If (number Mod 10) = 0 Then Return (decimalStrings((number \ 10) - 2)) & " "
                    Return decimalStrings((number \ 10) - 2) & " e " & Me.getDecimal(number Mod 10) & " "
                Case Else
                    Return ""
            End Select

        Catch ex As Exception
            Return ""
        End Try

    End Function

    '''<summary>
    ''' Funcao que converte um numero (decimal) grande um valor pot Extenso
    '''</summary>
    '''<param name="number "> Número grande</param>
    '''<returns>Devolve em string o número por extenso </returns>

    Public Function getInteger(ByVal number As Decimal) As String

        Try

            ' Int drops the fraction, so cents never reach this method; after this the integer
            ' ranges below leave no gaps.
            number = Int(number)

            Select Case number
                Case Is < 0
                    ' Negatives are written as "-" followed by the spelled magnitude.
                    Return "-" & Me.getInteger(-number)
                Case 0
                    Return ""

                Case 1 To 19
                    Dim difDecimalStrings As String() = New String() {"Um", "Dois", "Três", "Quatro", "Cinco",
                        "Seis", "Sete", "Oito", "Nove", "Dez", "Onze", "Doze", "Treze",
                        "Quatorze", "Quinze", "Dezesseis", "Dezessete", "Dezoito",
                        "Dezenove"}
                    Return (difDecimalStrings(number - 1) & " ")

                Case 20 To 99
                    Dim decimalStrings As String() = New String() {"Vinte", "Trinta", "Quarenta", "Cinquenta",
                        "Sessenta", "Setenta", "Oitenta", "Noventa"}
                    If (number Mod 10) = 0 Then Return (decimalStrings(number \ 10 - 2))
                    Return (decimalStrings(number \ 10 - 2) & " e " & Me.getInteger(number Mod 10))

                ' 100 alone is "Cem"; 101 to 199 use "Cento", e.g. 150 gives "Cento e Cinquenta".
                Case 100
                    Return ("Cem")
                Case 101 To 999
                    Dim intStrings As String() = {"Cento", "Duzentos", "Trezentos",
                                                  "Quatrocentos", "Quinhentos", "Seiscentos", "Setecentos",
                                                  "Oitocentos", "Novecentos"}

                    If (number Mod 100) = 0 Then Return (intStrings(number \ 100 - 1) & " ")
                    Return (intStrings(number \ 100 - 1) & " e " & Me.getInteger(number Mod 100))

                ' Thousands from 1000 to 1999 are written "Mil" without "Um", e.g. 1250 gives "Mil
                ' e Duzentos e Cinquenta".
                Case 1000 To 1999

                    Dim remainder As Decimal = number Mod 1000

                    If remainder = 0 Then Return ("Mil")

                    Select Case remainder
                        Case Is <= 100
                            Return ("Mil e " & Me.getInteger(number Mod 1000))
                        Case Else
                            Return ("Mil e " & Me.getInteger(number Mod 1000))
                    End Select
                ' The count of thousands is spelled by recursion: 25300 splits into 25 and
                ' remainder 300.
                Case 2000 To 999999
                    Dim remainder As Decimal = number Mod 1000

                    If remainder = 0 Then Return (Me.getInteger(number \ 1000) & " Mil")

                    Select Case remainder
                        Case Is <= 100
                            Return (Me.getInteger(number \ 1000) & " Mil e " & Me.getInteger(number Mod 1000))
                        Case Else
                            Return (Me.getInteger(number \ 1000) & " Mil e " & Me.getInteger(number Mod 1000))
                    End Select

                Case 1000000 To 1999999
                    Dim remainder As Decimal = number Mod 1000000

                    ' Exact millions end in "de" so the currency name can follow, as in "Um Milhão
                    ' de Kwanzas".
                    If remainder = 0 Then Return ("Um Milhão de")

                    ' A remainder of 100 or less is joined with "e", a larger one with a comma:
                    ' 1000050 gives "Milhão e Cinquenta", 1250000 gives "Milhão, Duzentos e
                    ' Cinquenta Mil".
                    Select Case remainder
                        Case Is <= 100
                            Return (Me.getInteger(number \ 1000000) & " Milhão e " & Me.getInteger(number Mod 1000000))
                        Case Else
                            Return (Me.getInteger(number \ 1000000) & " Milhão, " & Me.getInteger(number Mod 1000000))
                    End Select

                Case 2000000 To 999999999
                    Dim remainder As Decimal = number Mod 1000000

                    If remainder = 0 Then Return (Me.getInteger(number \ 1000000) & " Milhões de ")

                    Select Case remainder
                        Case Is <= 100
                            Return (Me.getInteger(number \ 1000000) & " Milhões e " & Me.getInteger(number Mod 1000000))
                        Case Else
                            Return (Me.getInteger(number \ 1000000) & " Milhões, " & Me.getInteger(number Mod 1000000))
                    End Select

                Case 1000000000 To 1999999999
                    Dim remainder As Decimal = number Mod 1000000000

                    If remainder = 0 Then Return ("Um Bilhão de")

                    Select Case remainder
                        Case Is <= 100
                            Return (Me.getInteger(number \ 1000000000) & " Bilhão e " & Me.getInteger(number Mod 1000000000))
                        Case Else
                            Return (Me.getInteger(number \ 1000000000) & " Bilhão, " & Me.getInteger(number Mod 1000000000))
                    End Select

                ' From 2 000 000 000 upward the count of billions is spelled by this same method,
                ' so the input size is bounded only by Decimal.
                Case Else
                    Dim remainder As Decimal = number Mod 1000000000

                    If remainder = 0 Then Return (Me.getInteger(number \ 1000000000) & " Bilhões de ")

                    Select Case remainder
                        Case Is <= 100
                            Return (Me.getInteger(number \ 1000000000) & " Bilhões e " & Me.getInteger(number Mod 1000000000))
                        Case Else
                            Return (Me.getInteger(number \ 1000000000) & " Bilhões, " & Me.getInteger(number Mod 1000000000))
                    End Select


            End Select
        Catch ex As Exception
            ' Any failure during recursion yields an empty string for the whole number.
            Return ""
        End Try

    End Function

End Class
