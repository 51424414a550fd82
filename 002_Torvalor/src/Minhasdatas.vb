Public Class Minhasdatas

    ''' <summary>
    ''' NOS DA Uma Diferença em Numeros de dias entre uma Data Inicio e Um Data Fim
    ''' </summary>
    Public Shared Function DIFERENCA_DE_DIAS_ENTRE_ESTAS_DATAS(ByVal Data_Inicio50 As Date, ByVal Data_Fim50 As Date) As Integer

        ' The result is negative when Data_Fim50 is before Data_Inicio50. For example, 1 Jan to 31
        ' Jan at midnight gives 30.
        Return DateDiff(DateInterval.Day, Data_Inicio50, Data_Fim50)
    End Function


    ''' <summary>
    ''' Recebe uma data e Numeros de dias que Desejamos acresentar
    ''' e recebemos uma terfeira data
    ''' </summary>
    Public Shared Function QUE_DIAS_SERA_DESTA_DATA_ATE_N_DIAS(ByVal Data50 As Date, ByVal Dias50 As Integer) As Date

        ' Negative Dias50 moves back in time. A result outside the Date range throws.
        Return Data50.AddDays(Dias50)
    End Function

End Class
