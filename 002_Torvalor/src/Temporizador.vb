''' <summary>
''' Lists each valid date of a month by trying days 1 to 31 and skipping those DateTime rejects;
''' February 2024 gives 29 dates.
''' </summary>
Public Class Temporizador

    Public Shared Function LISTAR_DATAS_DESTE_MES(Mes50 As Integer, Ano50 As Integer) As List(Of DateTime)
        Dim DataTuda As New List(Of DateTime)
        For A = 1 To 31
            Try
                DataTuda.Add(New DateTime(Ano50, Mes50, A))
            Catch ex As Exception

            End Try
        Next
        Return DataTuda
    End Function

End Class
