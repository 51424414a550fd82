''' <summary>
''' Declares a class that has no members or behavior of its own.
''' </summary>
Public Class AAM00000_RELATORIO_RELATORIO_RELATORIO

End Class
