''' <summary>
''' Carries the document-level sale details, all as strings. CRIAR fills every property from its
''' arguments, derives the due date from the sale date and a day count, and fixes the term, interest
''' and instalment fields. Fields keep their "777" defaults only when an instance is built with New
''' instead of CRIAR.
''' </summary>
Public Class AgInformacao
    Public Property TaxaDeCambioMoeda As String = "777"
    Public Property Username As String = "777"
    Public Property NomeUtilizador As String = "777"
    Public Property InfoCertificado As String = "777"
    Public Property Comentario1 As String = "777"
    Public Property Comentario2 As String = "777"
    Public Property InfoPublicidade As String = "777"
    Public Property CodigoMoeda As String = "777"
    Public Property NomeMoeda As String = "777"
    Public Property DataHoraVenda As String = "777"
    Public Property DataVenda As String = "777"
    Public Property DataEnvio As String = "777"
    Public Property DataVencimento As String = "777"
    Public Property PrazoEmDias As String = "7777777777777777777777777777777777777777777"
    Public Property TaxaDeJuros As String = "7777777777777777777777777777777777777777777"
    ''' <summary>
    ''' The Integer 1 is implicitly converted, so the default text is "1".
    ''' </summary>
    Public Property NumeroPrestacoes As String = 1

    Public Shared Function CRIAR(
                                           ByVal TaxaCambio50 As String,
                                           ByVal User50 As String,
                                           ByVal NomeOperador50 As String,
                                           ByVal InfoCertificado50 As String,
                                           ByVal Comentario1 As String,
                                           ByVal Comentario250 As String,
                                           ByVal InfoPublicidade50 As String,
                                           ByVal CodigoMoeda50 As String,
                                           ByVal NomeMoeda50 As String,
                                           ByVal DataVenda50 As Date,
                                           ByVal DataHoraVenda50 As Date,
                                           ByVal DataEnvio50 As Date,
                                           ByVal DiasVencimento50 As String
                                           ) As AgInformacao


        ' The day count arrives as text and is implicitly converted to Double for AddDays. Text
        ' that is not numeric throws, and a value such as "30" moves the sale date thirty days
        ' forward, keeping its time of day.
        Dim DataVencimento As Date = DataVenda50.AddDays(DiasVencimento50)

        Dim Informacao As New AgInformacao

        Informacao.TaxaDeCambioMoeda = TaxaCambio50
        Informacao.Username = User50
        Informacao.NomeUtilizador = NomeOperador50
        Informacao.InfoCertificado = InfoCertificado50
        Informacao.Comentario1 = Comentario1
        Informacao.Comentario2 = Comentario250
        Informacao.InfoPublicidade = InfoPublicidade50
        Informacao.CodigoMoeda = CodigoMoeda50
        Informacao.NomeMoeda = NomeMoeda50

        ' The four Date values are stored through implicit Date-to-String conversion, so their
        ' text follows Visual Basic's conversion format rather than a fixed pattern.
        Informacao.DataVenda = DataVenda50
        Informacao.DataHoraVenda = DataHoraVenda50
        Informacao.DataEnvio = DataEnvio50
        Informacao.DataVencimento = DataVencimento
        ' These three are set to constants whatever the arguments, with 0 stored as "0". The due
        ' date above does not depend on PrazoEmDias.
        Informacao.PrazoEmDias = 0
        Informacao.TaxaDeJuros = 0
        Informacao.NumeroPrestacoes = 1

        Return Informacao
    End Function

End Class
