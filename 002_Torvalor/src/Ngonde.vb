''' <summary>
''' Converts between month numbers 1 to 12 and Portuguese month names, in both directions. Two
''' functions turn a number into a name, one in full capitals and one with only the first letter
''' capitalised; both return "Indefinido" for any number outside 1 to 12. The third function turns a
''' name back into its number. It uppercases the name before matching, so the output of either
''' number-to-name function maps back to its original number, and "Indefinido" maps to 0.
''' </summary>
Public Class Ngonde

    'Finalidade: Definir as funcoes da data , mês ,dia , anos etc.

    '**************************************************************
    '                          Funçoes
    '*************************************************************
    Public Shared Function BUSCAR_NOME_APARTIR_DO_NUMERO(ByVal NumeroDiaMes50 As Integer) As String
        ' The checks run in order and stop at the first match, so at most one name is returned;
        ' for example, 3 returns "MARÇO".
        If NumeroDiaMes50 = 1 Then
            Return "JANEIRO"
        ElseIf NumeroDiaMes50 = 2 Then
            Return "FEVEREIRO"
        ElseIf NumeroDiaMes50 = 3 Then
            Return "MARÇO"
        ElseIf NumeroDiaMes50 = 4 Then
            Return "ABRIL"
        ElseIf NumeroDiaMes50 = 5 Then
            Return "MAIO"
        ElseIf NumeroDiaMes50 = 6 Then
            Return "JUNHO"
        ElseIf NumeroDiaMes50 = 7 Then
            Return "JULHO"
        ElseIf NumeroDiaMes50 = 8 Then
            Return "AGOSTO"
        ElseIf NumeroDiaMes50 = 9 Then
            Return "SETEMBRO"
        ElseIf NumeroDiaMes50 = 10 Then
            Return "OUTUBRO"
        ElseIf NumeroDiaMes50 = 11 Then
            Return "NOVEMBRO"
        ElseIf NumeroDiaMes50 = 12 Then
            Return "DEZEMBRO"
        Else
            ' Zero, negative numbers and values above 12 fall through to this text instead of
            ' raising an error.
            Return "Indefinido"
        End If


    End Function

    ''' <summary>
    ''' The parameter has no declared type, so it is an Object and each comparison with a number is
    ''' resolved at run time.
    ''' </summary>
    Public Shared Function BUSCAR_NOME_APARTIR_DO_NUMERO_InicialMaiuscula(ByVal NumeroDiaMes50) As String
        If NumeroDiaMes50 = 1 Then
            Return "Janeiro"
        ElseIf NumeroDiaMes50 = 2 Then
            Return "Fevereiro"
        ElseIf NumeroDiaMes50 = 3 Then
            Return "Março"
        ElseIf NumeroDiaMes50 = 4 Then
            Return "Abril"
        ElseIf NumeroDiaMes50 = 5 Then
            Return "Maio"
        ElseIf NumeroDiaMes50 = 6 Then
            Return "Junho"
        ElseIf NumeroDiaMes50 = 7 Then
            Return "Julho"
        ElseIf NumeroDiaMes50 = 8 Then
            Return "Agosto"
        ElseIf NumeroDiaMes50 = 9 Then
            Return "Setembro"
        ElseIf NumeroDiaMes50 = 10 Then
            Return "Outubro"
        ElseIf NumeroDiaMes50 = 11 Then
            Return "Novembro"
        ElseIf NumeroDiaMes50 = 12 Then
            Return "Dezembro"
        Else
            Return "Indefinido"
        End If


    End Function

    'Esta funçao pega o nome do Mes e devolve um numero
    'Data: 29-9-2015
    Public Shared Function BUSCAR_NUMERO_APARTIR_DO_NOME(ByVal NomeMes50 As String) As Integer
        ' Uppercasing makes the match case-insensitive, so "março" and "Março" both give 3, but
        ' "MARCO" without the cedilla matches nothing.
        Select Case UCase(NomeMes50)
            Case "JANEIRO"
                Return 1
            Case "FEVEREIRO"
                Return 2
            Case "MARÇO"
                Return 3
            Case "ABRIL"
                Return 4
            Case "MAIO"
                Return 5
            Case "JUNHO"
                Return 6
            Case "JULHO"
                Return 7
            Case "AGOSTO"
                Return 8
            Case "SETEMBRO"
                Return 9
            Case "OUTUBRO"
                Return 10
            Case "NOVEMBRO"
                Return 11
            Case "DEZEMBRO"
                Return 12
            Case Else
                ' Any unmatched text, including "Indefinido" or a name with extra spaces, gives 0.
                Return 0

        End Select

    End Function

End Class
