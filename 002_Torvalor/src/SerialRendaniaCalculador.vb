''' <summary>
''' Works out how long a serial has left. The decoder supplies its day count, the days elapsed since
''' installation are subtracted, and a negative result marks it expired.
''' </summary>
Public Class SerialRendaniaCalculador
    Public Property Tempo_do_serial As Integer
    Public Property Tempo_Restante As Integer
    Public Property EstaExpirado As Boolean
    'O constructor exige o Serial Completo e a data de instalação

    Sub New(Serial_Codificado50 As String, DataDeInstalacao50 As Date)

        Dim D As New SerialRendaniaDescodificador(Serial_Codificado50)

        Tempo_do_serial = D.Tempo_de_Uso

        Dim Diff As Integer = DateDiff(DateInterval.Day, DataDeInstalacao50, Now.Date)

        Tempo_Restante = D.Tempo_de_Uso - Diff

        ' Zero left is not yet expired: a 30-day serial installed 30 days ago has 0 left, and the
        ' next day it has -1 and is expired.
        EstaExpirado = Tempo_Restante < 0

    End Sub
End Class
