' Plain stand-in for the Excel host program (Microsoft.Office.Interop.Excel): it keeps the cells
' written through Cells in memory, in the active sheet of the last workbook added, and opens no
' window. Only the members Torvalor calls.

Public Class Application

    ' The instance started last, found by a caller the way Excel's running object would be.
    Public Shared Property EmExecucao As Application

    Public Sub New()
        EmExecucao = Me
    End Sub

    Public ReadOnly Property Workbooks As New Workbooks(Me)
    Public Property Visible As Boolean
    Public Property Quitado As Boolean

    Public ReadOnly Property Application As Application
        Get
            Return Me
        End Get
    End Property

    Public ReadOnly Property ActiveSheet As Worksheet
        Get
            If Workbooks.Lista.Count = 0 Then Return Nothing
            Return Workbooks.Lista(Workbooks.Lista.Count - 1).ActiveSheet
        End Get
    End Property

    Public ReadOnly Property Cells As Range
        Get
            Return New Range(ActiveSheet)
        End Get
    End Property

    Public ReadOnly Property Columns As Range
        Get
            Return New Range(ActiveSheet)
        End Get
    End Property

    Public Sub Quit()
        Quitado = True
    End Sub

End Class

Public Class Workbooks

    Private ReadOnly aplicacao As Application
    Public ReadOnly Lista As New List(Of Workbook)

    Public Sub New(ByVal Aplicacao50 As Application)
        aplicacao = Aplicacao50
    End Sub

    Public Function Add(Optional ByVal Modelo50 As Object = Nothing) As Workbook
        Dim livro As New Workbook
        Lista.Add(livro)
        Return livro
    End Function

End Class

Public Class Workbook
    Public ReadOnly Property ActiveSheet As New Worksheet
End Class

Public Class Worksheet
    Public ReadOnly Valores As New Dictionary(Of String, Object)
    Public Property ColunasAjustadas As Boolean
End Class

Public Class Range

    Private ReadOnly folha As Worksheet

    Public Sub New(ByVal Folha50 As Worksheet)
        If Folha50 Is Nothing Then Throw New InvalidOperationException("Nenhum livro aberto.")
        folha = Folha50
    End Sub

    Default Public Property Item(ByVal Linha50 As Object, ByVal Coluna50 As Object) As Object
        Get
            Dim valor As Object = Nothing
            folha.Valores.TryGetValue(Linha50 & "," & Coluna50, valor)
            Return valor
        End Get
        Set(value As Object)
            folha.Valores(Linha50 & "," & Coluna50) = value
        End Set
    End Property

    Public Sub AutoFit()
        folha.ColunasAjustadas = True
    End Sub

End Class
