''' <summary>
''' Turns a Double amount into Portuguese words in kwanzas and cêntimos. The public function formats
''' the amount to two decimals with the current culture and splits it at the decimal mark.
''' ADICIONAR_PONTOS_NO_NUMERO_inteiro_em_string then regroups the whole part into dot-separated
''' thousands. Each group is spelled by CONVERT_3_ALGARISMOS with a scale word chosen by its
''' distance from the last group, and the groups are joined with commas before the cents phrase is
''' appended. All members are Shared and keep no state between calls; amounts at or above the size
''' limit return a fixed message instead of words.
''' </summary>
Public Class NumeroPorExtensoAntigo
    ''' <summary>
    ''' Builds the full wording. Example: 1234.5 splits into "1,234" or "1 234" and "50", is
    ''' regrouped to "1.234", and reads "Um Mil " then "Duzentos e Trinta e Quatro Kwanzas", giving
    ''' "Um Mil Duzentos e Trinta e Quatro Kwanzas e Cinquenta Cêntimos".
    ''' </summary>
    Public Shared Function CONVERTER_ESTE_NUMERO_PARA_ESTENSAO(Numero50 As Double) As String

        ' Any amount below this limit has at most 14 integer digits, so it splits into at most
        ' five groups, the most that the scale names below (up to Trilhão) can cover.
        If Numero50 < 99999999999999.0 Then
            'FORMATAR PARA INCLUIR 2 DIGITOS DECIMAIS
            Dim NumeroFormatado60 As String = FormatNumber(Numero50, 2, , , TriState.UseDefault)
            ' FormatNumber follows the current culture, so the split is on that culture's decimal
            ' mark; the group separators left in the kwanza part are removed below.
            Dim array_objectos As Array = NumeroFormatado60.Split(Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)

            'TIRAR OS PONTOS DO NUMERO CASO TENHA. (ESPERO QUE ESTE SEJA O ULTIMO PONTO DO NUMERO !!)
            Dim numero_em_kwanzas As String = array_objectos(0).ToString.Replace(".", "")
            ' With two decimals requested, the cents part is always two digits, such as "05" or
            ' "50".
            Dim Numero_centimos As String = array_objectos(1)

            ' Some cultures group thousands with spaces (plain or no-break) instead of dots. They are
            ' removed so only digits reach the regrouping step.
            numero_em_kwanzas = numero_em_kwanzas.Replace(" ", "").Replace(ChrW(160), "")
            Numero_centimos = Numero_centimos.Replace(" ", "")


            ' Commas left by cultures that group with commas are stripped inside this call, so the
            ' result holds only digits and the dots it inserts.
            Dim NumeroString70 As String = ADICIONAR_PONTOS_NO_NUMERO_inteiro_em_string(numero_em_kwanzas)
            ' This placeholder never reaches the result, because both branches below overwrite it.
            Dim NumeroCentimos As String = "Em teste"

            ' Cents are spelled as a number under 100, so "05" becomes " e Cinco Cêntimos"; zero
            ' cents leave the phrase empty.
            If CInt(Numero_centimos) > 0 Then
                NumeroCentimos = " e " & CONVERT_3_ALGARISMOS(Numero_centimos, "Cêntimos")
            Else
                NumeroCentimos = ""
            End If


            Dim Resultado As String = ""
            ' Splits on the dots inserted above; only the first group can have fewer than three
            ' digits, e.g. "12.345" gives "12" and "345".
            Dim array_objectos60 As Array = NumeroString70.Split(".")
            Dim conta As Integer = 0
            For Each _Objecto In array_objectos60
                Dim Numero_dentro_do_objecto As String = _Objecto
                Dim Nome_de_Escala As String = "Erro"
                ' Index of the kwanza group, used to measure how far each group sits from the end.
                Dim indice_ultimo_objecto = array_objectos60.Length - 1

                ' The scale word depends only on the distance from the last group: 0 is Kwanzas, 1
                ' Mil, 2 Milhão, 3 Bilhão, 4 Trilhão.
                If conta = indice_ultimo_objecto Then
                    Nome_de_Escala = "Kwanzas"
                ElseIf conta = indice_ultimo_objecto - 1 Then
                    Nome_de_Escala = "Mil " 'Quando era mil apareciam duas palavras
                ElseIf conta = indice_ultimo_objecto - 2 Then
                    ' The group text is compared numerically with 1, so "1" and "001" take the
                    ' singular while "2" or "010" take the plural.
                    If Numero_dentro_do_objecto > 1 = True Then
                        Nome_de_Escala = "Milhões"
                    Else
                        Nome_de_Escala = "Milhão"
                    End If
                ElseIf conta = indice_ultimo_objecto - 3 Then
                    If Numero_dentro_do_objecto > 1 = True Then
                        Nome_de_Escala = "Bilhões"
                    Else
                        Nome_de_Escala = "Bilhão"
                    End If
                ElseIf conta = indice_ultimo_objecto - 4 Then
                    If Numero_dentro_do_objecto > 1 = True Then
                        Nome_de_Escala = "Trilhões"
                    Else
                        Nome_de_Escala = "Trilhão"
                    End If
                End If
                Dim NumeroConvertido As String = CONVERT_3_ALGARISMOS(Numero_dentro_do_objecto, Nome_de_Escala)
                ' Groups after the first are separated by a comma, unless one of the two rules
                ' below clears it.
                Dim Virgula = ", "
                If Resultado = "" Then Virgula = ""
                ' The kwanza group is appended without a comma after "Mil ", and alone when it is
                ' all zeros; after a skipped group it takes the comma.
                If conta = indice_ultimo_objecto And (Resultado.EndsWith(" ") Or CInt(Numero_dentro_do_objecto) = 0) Then Virgula = ""
                ' An all-zero group below the highest names no scale: 1000000 reads "Um Milhão
                ' Kwanzas", not "Um Milhão, Mil Kwanzas".
                If CInt(Numero_dentro_do_objecto) = 0 And conta < indice_ultimo_objecto Then NumeroConvertido = "" : Virgula = ""
                ' Collapses the double space left when "Mil " meets an empty kwanza group's "
                ' Kwanzas": 1001000 gives "Um Milhão, Um Mil  Kwanzas", which becomes "Um Milhão,
                ' Um Mil Kwanzas".
                Resultado = (Resultado & Virgula & NumeroConvertido).Replace("  ", " ")

                conta = conta + 1

            Next


            ' For "00" nothing is added, so 0 yields just " Kwanzas" (with its leading space) and
            ' 5 yields "Cinco Kwanzas".
            If Numero_centimos <> "00" Then Resultado = Resultado & NumeroCentimos

          Return Resultado
        Else
            ' Amounts at or above the limit get this message in place of words.
            Return ("O número é muito longo, não foi convertido!")
        End If

    End Function
    ''' <summary>
    ''' Strips dots, commas and spaces, then rebuilds the digits right to left, putting a dot before
    ''' every third digit from the right. Example: "1234567" becomes "1.234.567". An empty string
    ''' skips the loop and returns "".
    ''' </summary>
    Private Shared Function ADICIONAR_PONTOS_NO_NUMERO_inteiro_em_string(Numero500 As String) As String
        Dim Numero_a_tratar = Numero500.Replace(".", "")
        Numero_a_tratar = Numero_a_tratar.Replace(",", "")
        Numero_a_tratar = Numero_a_tratar.Replace(" ", "")
        Dim tamanho_do_numero As Integer = Numero_a_tratar.Length - 1
        Dim NumeroTratado As String = ""
        For N0 = tamanho_do_numero To 0 Step -1
            Dim Algarismo As String = Numero_a_tratar(N0)




            ' These six offsets mark the left edge of each three-digit group, covering up to 19
            ' digits, more than the caller's 14-digit limit.
            If N0 = tamanho_do_numero - 2 Or N0 = tamanho_do_numero - 5 Or N0 = tamanho_do_numero - 8 Or N0 = tamanho_do_numero - 11 Or N0 = tamanho_do_numero - 14 Or N0 = tamanho_do_numero - 17 Then
                ' The leftmost digit never gets a dot, so "123456" gives "123.456" and not
                ' ".123.456".
                If N0 <> 0 Then
                    Algarismo = "." & Algarismo
                End If
            End If

            NumeroTratado = Algarismo & NumeroTratado

        Next

        Return NumeroTratado


    End Function
    ''' <summary>
    ''' Spells a number from 0 to 999 and appends the unit. Example: 105 with "Kwanzas" gives "Cento
    ''' e Cinco Kwanzas", while 0 gives " Kwanzas". Callers pass digit strings, which are converted
    ''' to Integer on the way in, so "007" arrives as 7.
    ''' </summary>
    Private Shared Function CONVERT_3_ALGARISMOS(Numero50 As Integer, Unidade50 As String) As String

        Dim IntegerConvertidoEmString As String = Numero50.ToString
        ' Left-pads to three digits so that 7 becomes "007" and the hundreds and tens positions
        ' below always exist.
        While IntegerConvertidoEmString.Length < 3
            IntegerConvertidoEmString = "0" & IntegerConvertidoEmString
        End While
        ' Only the first three characters are read, so callers must keep values at or below 999,
        ' as the three-digit groups and two-digit cents do.
        Dim DEZENAS As String = IntegerConvertidoEmString(1).ToString & IntegerConvertidoEmString(2).ToString
        Dim NUMERO_DE_CENTENAS As Integer = IntegerConvertidoEmString(0).ToString
        Dim TITULO_CENTENA As String
        Dim TITULO_DEZENA As String

        ' Every value from 01 to 99 has its own branch: 1 to 19 are irregular words, and 21 to 99
        ' join the tens word and the unit word with " e ".
        If DEZENAS = "00" Then
            TITULO_DEZENA = ""
        ElseIf DEZENAS = "01" Then
            TITULO_DEZENA = "Um"
        ElseIf DEZENAS = "02" Then
            TITULO_DEZENA = "Dois"
        ElseIf DEZENAS = "03" Then
            TITULO_DEZENA = "Três"
        ElseIf DEZENAS = "04" Then
            TITULO_DEZENA = "Quatro"
        ElseIf DEZENAS = "05" Then
            TITULO_DEZENA = "Cinco"
        ElseIf DEZENAS = "06" Then
            TITULO_DEZENA = "Seis"
        ElseIf DEZENAS = "07" Then
            TITULO_DEZENA = "Sete"
        ElseIf DEZENAS = "08" Then
            TITULO_DEZENA = "Oito"
        ElseIf DEZENAS = "09" Then
            TITULO_DEZENA = "Nove"
        ElseIf DEZENAS = "10" Then
            TITULO_DEZENA = "Dez"
        ElseIf DEZENAS = "11" Then
            TITULO_DEZENA = "Onze"
        ElseIf DEZENAS = "12" Then
            TITULO_DEZENA = "Doze"
        ElseIf DEZENAS = "13" Then
            TITULO_DEZENA = "Treze"
        ElseIf DEZENAS = "14" Then
            TITULO_DEZENA = "Catorze"
        ElseIf DEZENAS = "15" Then
            TITULO_DEZENA = "Quinze"
        ElseIf DEZENAS = "16" Then
            TITULO_DEZENA = "Dezasseis"
        ElseIf DEZENAS = "17" Then
            TITULO_DEZENA = "Dezassete"
        ElseIf DEZENAS = "18" Then
            TITULO_DEZENA = "Dezoito"
        ElseIf DEZENAS = "19" Then
            TITULO_DEZENA = "Dezanove"
        ElseIf DEZENAS = "20" Then
            TITULO_DEZENA = "Vinte"
        ElseIf DEZENAS = "21" Then
            TITULO_DEZENA = "Vinte e Um"
        ElseIf DEZENAS = "22" Then
            TITULO_DEZENA = "Vinte e Dois"
        ElseIf DEZENAS = "23" Then
            TITULO_DEZENA = "Vinte e Três"
        ElseIf DEZENAS = "24" Then
            TITULO_DEZENA = "Vinte e Quatro"
        ElseIf DEZENAS = "25" Then
            TITULO_DEZENA = "Vinte e Cinco"
        ElseIf DEZENAS = "26" Then
            TITULO_DEZENA = "Vinte e Seis"
        ElseIf DEZENAS = "27" Then
            TITULO_DEZENA = "Vinte e Sete"
        ElseIf DEZENAS = "28" Then
            TITULO_DEZENA = "Vinte e Oito"
        ElseIf DEZENAS = "29" Then
            TITULO_DEZENA = "Vinte e Nove"
        ElseIf DEZENAS = "30" Then
            TITULO_DEZENA = "Trinta"
        ElseIf DEZENAS = "31" Then
            TITULO_DEZENA = "Trinta e Um"
        ElseIf DEZENAS = "32" Then
            TITULO_DEZENA = "Trinta e Dois"
        ElseIf DEZENAS = "33" Then
            TITULO_DEZENA = "Trinta e Três"
        ElseIf DEZENAS = "34" Then
            TITULO_DEZENA = "Trinta e Quatro"
        ElseIf DEZENAS = "35" Then
            TITULO_DEZENA = "Trinta e Cinco"
        ElseIf DEZENAS = "36" Then
            TITULO_DEZENA = "Trinta e Seis"
        ElseIf DEZENAS = "37" Then
            TITULO_DEZENA = "Trinta e Sete"
        ElseIf DEZENAS = "38" Then
            TITULO_DEZENA = "Trinta e Oito"
        ElseIf DEZENAS = "39" Then
            TITULO_DEZENA = "Trinta e Nove"
        ElseIf DEZENAS = "40" Then
            TITULO_DEZENA = "Quarenta"
        ElseIf DEZENAS = "41" Then
            TITULO_DEZENA = "Quarenta e Um"
        ElseIf DEZENAS = "42" Then
            TITULO_DEZENA = "Quarenta e Dois"
        ElseIf DEZENAS = "43" Then
            TITULO_DEZENA = "Quarenta e Três"
        ElseIf DEZENAS = "44" Then
            TITULO_DEZENA = "Quarenta e Quatro"
        ElseIf DEZENAS = "45" Then
            TITULO_DEZENA = "Quarenta e Cinco"
        ElseIf DEZENAS = "46" Then
            TITULO_DEZENA = "Quarenta e Seis"
        ElseIf DEZENAS = "47" Then
            TITULO_DEZENA = "Quarenta e Sete"
        ElseIf DEZENAS = "48" Then
            TITULO_DEZENA = "Quarenta e Oito"
        ElseIf DEZENAS = "49" Then
            TITULO_DEZENA = "Quarenta e Nove"
        ElseIf DEZENAS = "50" Then
            TITULO_DEZENA = "Cinquenta"
        ElseIf DEZENAS = "51" Then
            TITULO_DEZENA = "Cinquenta e Um"
        ElseIf DEZENAS = "52" Then
            TITULO_DEZENA = "Cinquenta e Dois"
        ElseIf DEZENAS = "53" Then
            TITULO_DEZENA = "Cinquenta e Três"
        ElseIf DEZENAS = "54" Then
            TITULO_DEZENA = "Cinquenta e Quatro"
        ElseIf DEZENAS = "55" Then
            TITULO_DEZENA = "Cinquenta e Cinco"
        ElseIf DEZENAS = "56" Then
            TITULO_DEZENA = "Cinquenta e Seis"
        ElseIf DEZENAS = "57" Then
            TITULO_DEZENA = "Cinquenta e Sete"
        ElseIf DEZENAS = "58" Then
            TITULO_DEZENA = "Cinquenta e Oito"
        ElseIf DEZENAS = "59" Then
            TITULO_DEZENA = "Cinquenta e Nove"
        ElseIf DEZENAS = "60" Then
            TITULO_DEZENA = "Sessenta"
        ElseIf DEZENAS = "61" Then
            TITULO_DEZENA = "Sessenta e Um"
        ElseIf DEZENAS = "62" Then
            TITULO_DEZENA = "Sessenta e Dois"
        ElseIf DEZENAS = "63" Then
            TITULO_DEZENA = "Sessenta e Três"
        ElseIf DEZENAS = "64" Then
            TITULO_DEZENA = "Sessenta e Quatro"
        ElseIf DEZENAS = "65" Then
            TITULO_DEZENA = "Sessenta e Cinco"
        ElseIf DEZENAS = "66" Then
            TITULO_DEZENA = "Sessenta e Seis"
        ElseIf DEZENAS = "67" Then
            TITULO_DEZENA = "Sessenta e Sete"
        ElseIf DEZENAS = "68" Then
            TITULO_DEZENA = "Sessenta e Oito"
        ElseIf DEZENAS = "69" Then
            TITULO_DEZENA = "Sessenta e Nove"
        ElseIf DEZENAS = "70" Then
            TITULO_DEZENA = "Setenta"
        ElseIf DEZENAS = "71" Then
            TITULO_DEZENA = "Setenta e Um"
        ElseIf DEZENAS = "72" Then
            TITULO_DEZENA = "Setenta e Dois"
        ElseIf DEZENAS = "73" Then
            TITULO_DEZENA = "Setenta e Três"
        ElseIf DEZENAS = "74" Then
            TITULO_DEZENA = "Setenta e Quatro"
        ElseIf DEZENAS = "75" Then
            TITULO_DEZENA = "Setenta e Cinco"
        ElseIf DEZENAS = "76" Then
            TITULO_DEZENA = "Setenta e Seis"
        ElseIf DEZENAS = "77" Then
            TITULO_DEZENA = "Setenta e Sete"
        ElseIf DEZENAS = "78" Then
            TITULO_DEZENA = "Setenta e Oito"
        ElseIf DEZENAS = "79" Then
            TITULO_DEZENA = "Setenta e Nove"
        ElseIf DEZENAS = "80" Then
            TITULO_DEZENA = "Oitenta"
        ElseIf DEZENAS = "81" Then
            TITULO_DEZENA = "Oitenta e Um"
        ElseIf DEZENAS = "82" Then
            TITULO_DEZENA = "Oitenta e Dois"
        ElseIf DEZENAS = "83" Then
            TITULO_DEZENA = "Oitenta e Três"
        ElseIf DEZENAS = "84" Then
            TITULO_DEZENA = "Oitenta e Quatro"
        ElseIf DEZENAS = "85" Then
            TITULO_DEZENA = "Oitenta e Cinco"
        ElseIf DEZENAS = "86" Then
            TITULO_DEZENA = "Oitenta e Seis"
        ElseIf DEZENAS = "87" Then
            TITULO_DEZENA = "Oitenta e Sete"
        ElseIf DEZENAS = "88" Then
            TITULO_DEZENA = "Oitenta e Oito"
        ElseIf DEZENAS = "89" Then
            TITULO_DEZENA = "Oitenta e Nove"
        ElseIf DEZENAS = "90" Then
            TITULO_DEZENA = "Noventa"
        ElseIf DEZENAS = "91" Then
            TITULO_DEZENA = "Noventa e Um"
        ElseIf DEZENAS = "92" Then
            TITULO_DEZENA = "Noventa e Dois"
        ElseIf DEZENAS = "93" Then
            TITULO_DEZENA = "Noventa e Três"
        ElseIf DEZENAS = "94" Then
            TITULO_DEZENA = "Noventa e Quatro"
        ElseIf DEZENAS = "95" Then
            TITULO_DEZENA = "Noventa e Cinco"
        ElseIf DEZENAS = "96" Then
            TITULO_DEZENA = "Noventa e Seis"
        ElseIf DEZENAS = "97" Then
            TITULO_DEZENA = "Noventa e Sete"
        ElseIf DEZENAS = "98" Then
            TITULO_DEZENA = "Noventa e Oito"
        ElseIf DEZENAS = "99" Then
            TITULO_DEZENA = "Noventa e Nove"
        Else
            ' Each two-digit string from 00 to 99 is matched above, so this is reached only when
            ' the two characters are not both digits.
            TITULO_DEZENA = "-----"
        End If

        If NUMERO_DE_CENTENAS = 0 Then
            TITULO_CENTENA = ""
        ElseIf NUMERO_DE_CENTENAS = 1 Then
            ' A bare hundred is "Cem", but with a remainder it becomes "Cento": 100 gives "Cem"
            ' and 101 gives "Cento e Um".
            If DEZENAS = "00" Then
                TITULO_CENTENA = "Cem"
            Else
                TITULO_CENTENA = "Cento"
            End If
        ElseIf NUMERO_DE_CENTENAS = 2 Then
            TITULO_CENTENA = "Duzentos"
        ElseIf NUMERO_DE_CENTENAS = 3 Then
            TITULO_CENTENA = "Trezentos"
        ElseIf NUMERO_DE_CENTENAS = 4 Then
            TITULO_CENTENA = "Quatrocentos"
        ElseIf NUMERO_DE_CENTENAS = 5 Then
            TITULO_CENTENA = "Quinhentos"
        ElseIf NUMERO_DE_CENTENAS = 6 Then
            TITULO_CENTENA = "Seiscentos"
        ElseIf NUMERO_DE_CENTENAS = 7 Then
            TITULO_CENTENA = "Setecentos"
        ElseIf NUMERO_DE_CENTENAS = 8 Then
            TITULO_CENTENA = "Oitocentos"
        ElseIf NUMERO_DE_CENTENAS = 9 Then
            TITULO_CENTENA = "Novecentos"
        Else
            TITULO_CENTENA = "Erro"
        End If

        Dim Extenso As String = ""
        ' Hundreds and tens are joined with " e " only when both are present: 300 gives
        ' "Trezentos", 45 gives "Quarenta e Cinco", and 345 gives "Trezentos e Quarenta e Cinco".
        If NUMERO_DE_CENTENAS = 0 Then
            Extenso = TITULO_DEZENA
        ElseIf DEZENAS = "00" Then
            Extenso = TITULO_CENTENA
        Else
            Extenso = TITULO_CENTENA & " e " & TITULO_DEZENA
        End If

        ' The unit is appended after a space even when the number part is empty. The caller
        ' depends on this, blanking all-zero groups and collapsing the double spaces that result.
        Extenso = Extenso & " " & Unidade50
        Return Extenso

    End Function
End Class
