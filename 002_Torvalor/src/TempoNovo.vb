''' <summary>
''' Declares a public class that has no members, fields or state.
''' </summary>
Public Class TempoNovo

End Class
