''' <summary>
''' Describes one column: its name, type text and primary-key flag, all set by the constructor.
''' </summary>
Public Class ColunaBD
    Public Property Nome As String

    Public Property Tipo As String

    Public Property Chaveprimaria As Boolean

    Public Sub New(Nome50 As String, Tipo50 As String, EhChavePrimaria50 As Boolean)
        Nome = Nome50
        Tipo = Tipo50
        Chaveprimaria = EhChavePrimaria50
    End Sub

End Class
