' Provisional: the one session value the invoice print reads (MinhaVenda), until the Navegacao
' module of the client code lands. RenviRex.vbproj leaves this file out as soon as Navegacao.vb
' exists; then delete it.
Module Navegacao

    Public Property NomeDoUtilizador As String = ""

End Module
