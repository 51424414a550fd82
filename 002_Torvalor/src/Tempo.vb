Public Class Tempo


#Region "DATAS"

    ''' <summary>
    ''' DayOfWeek numbers Sunday as 0 through Saturday as 6, and the branches below depend on that
    ''' numbering.
    ''' </summary>
    Public Shared Function DATA_para_DIA_DE_SEMANA(ByVal Data50 As Date, ByVal Usar_o_apelido_FEIRA50 As Boolean) As String

        'Essa função recebe uma DATA como argumento e retorna o dia de semana correspondente
        'Exemplo: ('09/06/2010') ---> 'Quarta' ou Quarta-feira.

        Dim DiaDaSemana As Integer
        DiaDaSemana = Data50.DayOfWeek

        Dim Retorno_DIA_DA_Semana As String

        If DiaDaSemana = 0 Then
            Retorno_DIA_DA_Semana = "Domingo"
        ElseIf DiaDaSemana = 1 Then
            Retorno_DIA_DA_Semana = "Segunda"
        ElseIf DiaDaSemana = 2 Then
            Retorno_DIA_DA_Semana = "Terça"
        ElseIf DiaDaSemana = 3 Then
            Retorno_DIA_DA_Semana = "Quarta"
        ElseIf DiaDaSemana = 4 Then
            Retorno_DIA_DA_Semana = "Quinta"
        ElseIf DiaDaSemana = 5 Then
            Retorno_DIA_DA_Semana = "Sexta"
        ElseIf DiaDaSemana = 6 Then
            Retorno_DIA_DA_Semana = "Sábado"
        Else
            Retorno_DIA_DA_Semana = "------"
        End If

        ' Only Monday to Friday (1 to 5) take the " Feira" suffix. Saturday and Sunday keep their
        ' bare names even when the flag is set.
        If Usar_o_apelido_FEIRA50 = True And DiaDaSemana > 0 And DiaDaSemana <= 5 Then
            Retorno_DIA_DA_Semana = Retorno_DIA_DA_Semana & " Feira"
        End If

        Return Retorno_DIA_DA_Semana

    End Function

    ''' <summary>
    ''' The parameter is an Object, so each comparison below is late-bound. A value that does not
    ''' equal 1 to 12 falls through to "Indefinido" instead of raising an error.
    ''' </summary>
    Public Shared Function NUMERO_para_NOME_do_MES(ByVal NumeroDiaMes50 As Object) As String

        'Essa função recebe um NÚMERO DO MÊS (1 ao 12) e retorna o NOME DE MÊS correspondente
        'Exemplo: (2) ---> Fevereiro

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
            Return "Indefinido"
        End If

    End Function

    ''' <summary>
    ''' The match is against these exact spellings, not the uppercase names returned by
    ''' NUMERO_para_NOME_do_MES. Any other input returns 0, which callers can test as "unknown
    ''' month".
    ''' </summary>
    Public Shared Function NOME_para_NUMERO_do_MES(ByVal NomeMes50 As String) As Integer

        'Essa função recebe um NOME DO MÊS e retorna o NÚMERO CORRESPONDENTE
        'Exemplo: ("Fevereiro") ---> 2

        If NomeMes50 = "Janeiro" Then
            Return (1)
        ElseIf NomeMes50 = "Fevereiro" Then
            Return (2)
        ElseIf NomeMes50 = "Março" Then
            Return (3)
        ElseIf NomeMes50 = "Abril" Then
            Return (4)
        ElseIf NomeMes50 = "Maio" Then
            Return (5)
        ElseIf NomeMes50 = "Junho" Then
            Return (6)
        ElseIf NomeMes50 = "Julho" Then
            Return (7)
        ElseIf NomeMes50 = "Agosto" Then
            Return (8)
        ElseIf NomeMes50 = "Setembro" Then
            Return (9)
        ElseIf NomeMes50 = "Outubro" Then
            Return (10)
        ElseIf NomeMes50 = "Novembro" Then
            Return (11)
        ElseIf NomeMes50 = "Dezembro" Then
            Return (12)
        Else
            Return (0)
        End If

    End Function

    Public Shared Function Calcula_idade(ByVal Data_Nascimento50 As Date) As Integer

        'Função:
        'Recebe uma DATA COMO ARGUMENTO e RETORNA
        'a IDADE da pessoa em relação à data atual

        Dim DATA_ACTUAL As Date = Now.Date 'Define a data atual obtida
        Dim IDADE_CALCULADA As Integer

        ' Subtracting the years gives the age the person reaches this year. The next check removes
        ' one year if that birthday is still ahead. Example: born in March, today is in February,
        ' 30 years apart, so the age is 29.
        IDADE_CALCULADA = DATA_ACTUAL.Year - Data_Nascimento50.Year
        ' For someone born on 29 February, AddYears lands on 28 February in a non-leap year, so
        ' the year is counted from that day.
        If Data_Nascimento50.Date.AddYears(IDADE_CALCULADA) > DATA_ACTUAL Then
            IDADE_CALCULADA -= 1
        End If

        Return (IDADE_CALCULADA)

    End Function

    ''' <summary>
    ''' DateDiff with DateInterval.Day gives whole days from the first date to the second, and the
    ''' result is negative when the target date is earlier. The week arguments only affect
    ''' week-based intervals.
    ''' </summary>
    Public Shared Function Dias_Restantes_desta_data_para_aquela_data(ByVal Data_Antiga50 As Date, ByVal Data_Proxima50 As Date) As Integer

        'Esta função verifica quantos dias restam, numa contagem regressiva, de uma DATA ATÉ a DATA ALVO

        Return CInt(DateDiff(DateInterval.Day, Data_Antiga50, Data_Proxima50, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
    End Function

    Public Shared Function DIFERENCA_DE_TEMPO_ENTRE_DUAS_HORAS_DO_MESMO_DIA(ByVal HoraEntrada50 As Integer, ByVal MinutoEntrada50 As Integer, ByVal HoraSaida50 As Integer, ByVal MinutoSaida50 As Integer, ByVal Unidade_de_Tempo_M_H50 As String) As Integer

        'Função:
        'RETORNA AS DIFERENÇAS DE TEMPO ENTRE DUAS HORAS de UM MESMO DIA
        'TANTO É PARA MINUTOS QUANTO HORAS
        'Esta função recebe 5 argumentos: Os 4 primeiros são INTEIROS e representam Uma Hora de Entrada [Hh:Mm] e uma Hora de Saída [Hh:Mm]
        ' O 5º é TEXTO (M ou H - minutos ou horas)
        'A função retorna a Diferença de Horas

        Dim Hora_Inicio50 As New System.DateTime(Date.Today.Year, Date.Today.Month, Date.Today.Day, HoraEntrada50, MinutoEntrada50, 0)
        Dim Hora_FIM50 As New System.DateTime(Date.Today.Year, Date.Today.Month, Date.Today.Day, HoraSaida50, MinutoSaida50, 0)
        Dim Carga_Horaria_Gasta As Integer = 0
        Dim NRESULTATdo_T_DATA_SUBTRAIR As TimeSpan
        Dim NRESULTATdo_T_DATA_SUBTRAIR2 As TimeSpan

        If Unidade_de_Tempo_M_H50 = "M" Then
            NRESULTATdo_T_DATA_SUBTRAIR = Hora_FIM50.Subtract(Hora_Inicio50)
            Carga_Horaria_Gasta = CInt(NRESULTATdo_T_DATA_SUBTRAIR.TotalMinutes)
        ElseIf Unidade_de_Tempo_M_H50 = "H" Then
            NRESULTATdo_T_DATA_SUBTRAIR2 = Hora_FIM50.Subtract(Hora_Inicio50)
            ' CInt rounds TotalHours to the nearest integer, with halves going to the even number.
            ' Example: 08:00 to 09:30 is 1.5 hours and returns 2.
            Carga_Horaria_Gasta = CInt(NRESULTATdo_T_DATA_SUBTRAIR2.TotalHours)
        Else
            Carga_Horaria_Gasta = 0
            ' Any unit other than "M" or "H" shows a message box and returns 0, so callers cannot
            ' tell this case apart from a real zero difference.
            MessageBox.Show("A unidade informada é inválida!")
        End If

        Return (Carga_Horaria_Gasta)
    End Function

    Public Shared Function CRIAR_DATA_COMPLETA_COM_UMA_DATA(ByVal DataSoData50 As Date, ByVal Hora50 As Integer, ByVal Minuto50 As Integer, ByVal HorasEGUNDO50 As Integer) As Date
        ' Only the calendar day of DataSoData50 is kept and its time of day is replaced. Values
        ' out of range throw ArgumentOutOfRangeException.
        Return (New System.DateTime(DataSoData50.Year, DataSoData50.Month, DataSoData50.Day, Hora50, Minuto50, HorasEGUNDO50))
    End Function

    Public Shared Function EXTRAIR_TEMPO_NUM_INTERVALO_DE_HORAS(ByVal DataAntiga50 As Date, ByVal DataRecente50 As Date, ByVal Unidade_de_Tempo_MM_DD_MN_HH_SS50 As String) As Integer
        'Esta função retorna a diferença ENTRE DUAS DATAS EM UMA UNIDADE TEMPORAL ESPECÍFICA
        'As unidades aceites: SS, MN, HH, DD e MM

        Dim NRESULTATdo_T_DATA_SUBTRAIR1, NRESULTATdo_T_DATA_SUBTRAIR2, NRESULTATdo_T_DATA_SUBTRAIR3, NRESULTATdo_T_DATA_SUBTRAIR4, NRESULTATdo_T_DATA_SUBTRAIR5 As TimeSpan
        Dim TempoIntervaloRetorno As Integer = 0

        If Unidade_de_Tempo_MM_DD_MN_HH_SS50 = "SS" Then
            NRESULTATdo_T_DATA_SUBTRAIR1 = DataRecente50.Subtract(DataAntiga50)
            ' CInt overflows on TotalSeconds once the gap passes about 68 years (2^31 seconds) and
            ' throws OverflowException.
            TempoIntervaloRetorno = CInt(NRESULTATdo_T_DATA_SUBTRAIR1.TotalSeconds)
        ElseIf Unidade_de_Tempo_MM_DD_MN_HH_SS50 = "MN" Then
            NRESULTATdo_T_DATA_SUBTRAIR2 = DataRecente50.Subtract(DataAntiga50)
            TempoIntervaloRetorno = CInt(NRESULTATdo_T_DATA_SUBTRAIR2.TotalMinutes)
        ElseIf Unidade_de_Tempo_MM_DD_MN_HH_SS50 = "HH" Then
            NRESULTATdo_T_DATA_SUBTRAIR3 = DataRecente50.Subtract(DataAntiga50)
            TempoIntervaloRetorno = CInt(NRESULTATdo_T_DATA_SUBTRAIR3.TotalHours)
        ElseIf Unidade_de_Tempo_MM_DD_MN_HH_SS50 = "DD" Then
            NRESULTATdo_T_DATA_SUBTRAIR4 = DataRecente50.Subtract(DataAntiga50)
            TempoIntervaloRetorno = CInt(NRESULTATdo_T_DATA_SUBTRAIR4.TotalDays)
        ElseIf Unidade_de_Tempo_MM_DD_MN_HH_SS50 = "MM" Then
            NRESULTATdo_T_DATA_SUBTRAIR5 = DataRecente50.Subtract(DataAntiga50)
            TempoIntervaloRetorno = CInt(DateDiff(DateInterval.Month, DataAntiga50, DataRecente50))
        Else
            TempoIntervaloRetorno = 0
            MessageBox.Show("A unidade informada é inválida!")
        End If

        Return (TempoIntervaloRetorno)

    End Function

    Public Shared Function EXTRAIR_MINUTOS_DE_ATRAZO_GERAL(ByVal DataHoraEntrada50 As Date, ByVal DataHoraSaida50 As Date, ByVal TempoPadrAdEtRABALHO50 As Integer) As Integer
        'Esta função retorna o TEMPO de ATRAZO, em MINUTOS TRABALHADOS
        'Padrão ---> Quantos minutos dever-se-ia trabalhar?
        'Trabalhado ----> Quantos minutos foram trabalhados?

        Dim NRESULTATdo_T_DATA_SUBTRAIR3 As TimeSpan
        Dim Tempo_Trabalhado, Tempo_de_Atrazo_Retorno As Integer
        Tempo_de_Atrazo_Retorno = 0


        NRESULTATdo_T_DATA_SUBTRAIR3 = DataHoraSaida50.Subtract(DataHoraEntrada50)
        Tempo_Trabalhado = CInt(NRESULTATdo_T_DATA_SUBTRAIR3.TotalMinutes)

        ' Only time short of the expected total counts as delay, and overtime returns 0. Example:
        ' expected 480, worked 470, returns 10.
        If TempoPadrAdEtRABALHO50 > Tempo_Trabalhado Then
            Tempo_de_Atrazo_Retorno = TempoPadrAdEtRABALHO50 - Tempo_Trabalhado
        Else
            Tempo_de_Atrazo_Retorno = 0
        End If

        Return (Tempo_de_Atrazo_Retorno)

    End Function

    Public Shared Function EXTRAIR_MINUTOS_DE_ATRAZO_NA_ENTRADA(ByVal DataHoraEntradaPadrao50 As Date, ByVal DataHoraEntradaReal50 As Date) As Integer
        'Esta função retorna o TEMPO de ATRAZO, NA ENTRADA, em MINUTOS

        Dim NRESULTATdo_T_DATA_SUBTRAIR3 As TimeSpan
        Dim MINUTOS_ATRAZO, Tempo_de_Atrazo_Retorno As Integer
        Tempo_de_Atrazo_Retorno = 0

        ' Actual entry minus expected entry. Example: expected 08:00, arrived 08:12, returns 12.
        ' An early arrival returns 0.
        NRESULTATdo_T_DATA_SUBTRAIR3 = DataHoraEntradaReal50.Subtract(DataHoraEntradaPadrao50)
        MINUTOS_ATRAZO = CInt(NRESULTATdo_T_DATA_SUBTRAIR3.TotalMinutes)

        If MINUTOS_ATRAZO >= 0 Then
            Tempo_de_Atrazo_Retorno = MINUTOS_ATRAZO
        Else
            Tempo_de_Atrazo_Retorno = 0
        End If

        Return (Tempo_de_Atrazo_Retorno)

    End Function

    Public Shared Function EXTRAIR_MINUTOS_DE_ATRAZO_NA_SAIDA(ByVal DataHoraSaidaPadrao50 As Date, ByVal DataHoraSaidaReal50 As Date) As Integer
        'Esta função retorna o TEMPO de ATRAZO, NA SAÍDA, em MINUTOS

        Dim NRESULTATdo_T_DATA_SUBTRAIR3 As TimeSpan
        Dim MINUTOS_ATRAZO, Tempo_de_Atrazo_Retorno As Integer
        Tempo_de_Atrazo_Retorno = 0

        ' The order is reversed from the entry version: expected exit minus actual exit, so
        ' leaving early is what counts. Example: expected 17:00, left 16:45, returns 15. Leaving
        ' late returns 0.
        NRESULTATdo_T_DATA_SUBTRAIR3 = DataHoraSaidaPadrao50.Subtract(DataHoraSaidaReal50)
        MINUTOS_ATRAZO = CInt(NRESULTATdo_T_DATA_SUBTRAIR3.TotalMinutes)

        If MINUTOS_ATRAZO >= 0 Then
            Tempo_de_Atrazo_Retorno = MINUTOS_ATRAZO
        Else
            Tempo_de_Atrazo_Retorno = 0
        End If

        Return (Tempo_de_Atrazo_Retorno)

    End Function

    'HORAS

    Public Shared Function Extrair_data_do_tempo(ByVal TextoTempo50 As Date) As String

        'Esta função recebe uma data como argumento e elimina o conjunto
        'HORAS:MINUTOS:SEGUNDO resultando apenas em DIA/MÊS/ANO

        Return Left(CStr(TextoTempo50), 10)

    End Function

    ''' <summary>
    ''' The numbers are joined without zero padding. Example: 8, 5, 0 produce "... 8:5:0".
    ''' EXTRAIR_PARTE_DO_TEMPO_DO_TEMPO_COMPLETO1 expects two-digit fields, so this text does not
    ''' match its positions.
    ''' </summary>
    Public Shared Function Criar_data_Completa_Em_TEXTO(ByVal SoData50 As Date, ByVal Hora50 As Integer, ByVal Minuto50 As Integer, ByVal Segundo50 As Integer) As String
        Dim SoDa As String

        SoDa = Extrair_data_do_tempo(SoData50)

        Return (SoDa & " " & Hora50 & ":" & Minuto50 & ":" & Segundo50)
    End Function

    Public Shared Function Criar_data_Completa_Em_DATA(ByVal SoData50 As Date, ByVal Hora50 As Integer, ByVal Minuto50 As Integer, ByVal Segundo50 As Integer) As Date
        Dim SoDa As String

        SoDa = Extrair_data_do_tempo(SoData50)

        ' The text is parsed again with the current culture, so it must be readable in the format
        ' Extrair_data_do_tempo produced.
        Return (Convert.ToDateTime(SoDa & " " & Hora50 & ":" & Minuto50 & ":" & Segundo50))
    End Function

    ''' <summary>
    ''' Reads fixed positions (Mid is 1-based): hour at 12-13, minute at 15-16, and second as the
    ''' last two characters. This assumes text laid out like "dd/MM/yyyy HH:mm:ss".
    ''' </summary>
    Public Shared Function EXTRAIR_PARTE_DO_TEMPO_DO_TEMPO_COMPLETO1(ByVal tempoCompleto50 As String, ByVal Unidade_Hora_Minuto_Segundo50 As String) As Integer
        'Esta função extrai do tempo completo a parte pedida: "hora", "minuto" ou "segundo"
        'Retorna a hora, o minuto ou o segundo sem os DOIS PONTOS

        If UCase(Unidade_Hora_Minuto_Segundo50) = "HORA" Then
            Return (CInt(Mid(tempoCompleto50, 12, 2)))
        ElseIf UCase(Unidade_Hora_Minuto_Segundo50) = "MINUTO" Then
            Return (CInt(Mid(tempoCompleto50, 15, 2)))
        ElseIf UCase(Unidade_Hora_Minuto_Segundo50) = "SEGUNDO" Then
            Return (CInt(Right(tempoCompleto50, 2)))
        Else
            Return (0)
        End If

    End Function

#End Region


#Region "Controle de datas do Ano"

    Public Shared Function DEFINIR_PRIMEIRA_DATA_DO_ANO(ByVal Ano50 As Integer) As Date
        Return (New Date(Ano50, 1, 1)) '1 de Janeiro de Ano50
    End Function

    Public Shared Function DEFINIR_ULTIMA_DATA_DO_ANO(ByVal Ano50 As Integer) As Date
        Return (New Date(Ano50, 12, 31))  '31 de Dezembro de Ano50
    End Function

    Public Shared Function DEFINIR_PRIMEIRA_DATA_DO_MES1(ByVal Ano50 As Integer, ByVal Mes50 As String) As Date
        ' Mes50 is text converted with CInt. Non-numeric text throws, and numbers outside 1-12
        ' throw ArgumentOutOfRangeException.
        Return (New Date(Ano50, CInt(Mes50), 1))
    End Function

    Public Shared Function DEFINIR_ULTIMA_DATA_DO_MES1(ByVal Ano50 As Integer, ByVal Mes50 As String) As Date
        Dim Primeira As New Date(Ano50, CInt(Mes50), 1)
        ' The first day of the next month minus one day gives the true month length (28, 29, 30 or
        ' 31). Example: month "2" in a leap year gives the 29th.
        Return (Primeira.AddMonths(1).AddDays(-1))
    End Function

#End Region


End Class
