Public Class MeuMes

    Public Property PrimeiroDIA As Date
    Public Property UltimoDIA As Date
    Public Property NomeDoMes As String

    Sub New(Ano50 As Integer, Mes50 As Integer)

        Dim AXX As Date = ObterPrimeiroDiaDoMes(Mes50, Ano50)
        Dim BXX As Date = ObterUltimoDiaDoMes(Mes50, Ano50)

        PrimeiroDIA = AXX
        UltimoDIA = BXX
        NomeDoMes = Ngonde.BUSCAR_NOME_APARTIR_DO_NUMERO(Mes50)

    End Sub
    Private Function ObterPrimeiroDiaDoMes(mes As Integer, ano As Integer) As Date
        Dim primeiroDia As Date = New Date(ano, mes, 1)
        Return primeiroDia
    End Function
    Private Function ObterUltimoDiaDoMes(mes As Integer, ano As Integer) As Date
        Dim ultimoDia As Integer = Date.DaysInMonth(ano, mes)
        Dim ultimoDiaDate As Date = New Date(ano, mes, ultimoDia)

        Return ultimoDiaDate
    End Function

End Class
