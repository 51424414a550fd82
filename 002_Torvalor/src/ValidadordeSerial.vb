''' <summary>
''' Offers one shared function that takes a serial string and answers with a Boolean.
''' </summary>
Public Class ValidadordeSerial

    Public Shared Function ESTE_SERIAL_EH_VALIDO(Serial50 As String) As Boolean
        If Serial50 <> "Vazio" And Serial50 <> "" And Serial50.Length = 14 Then
            Return True
        Else
            Return True
        End If
    End Function

End Class
