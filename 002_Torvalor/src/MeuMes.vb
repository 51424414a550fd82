''' <summary>
''' Describes one calendar month. The constructor takes year then month and passes them to the
''' helpers in month-then-year order, so 2024, 2 gives 1 Feb 2024 to 29 Feb 2024 and the name comes
''' from Ngonde.BUSCAR_NOME_APARTIR_DO_NUMERO. A month outside 1–12 makes the Date calls throw.
''' </summary>
Public Class MeuMes

    Public Property PrimeiroDIA As Date
    Public Property UltimoDIA As Date
    Public Property NomeDoMes As String

    Sub New(Ano50 As Integer, Mes50 As Integer)

        PrimeiroDIA = ObterPrimeiroDiaDoMes(Mes50, Ano50)
        UltimoDIA = ObterUltimoDiaDoMes(Mes50, Ano50)
        NomeDoMes = Ngonde.BUSCAR_NOME_APARTIR_DO_NUMERO(Mes50)

    End Sub
    Private Function ObterPrimeiroDiaDoMes(mes As Integer, ano As Integer) As Date
        Return New Date(ano, mes, 1)
    End Function
    Private Function ObterUltimoDiaDoMes(mes As Integer, ano As Integer) As Date
        Dim ultimoDia As Integer = Date.DaysInMonth(ano, mes)
        Return New Date(ano, mes, ultimoDia)
    End Function

End Class
