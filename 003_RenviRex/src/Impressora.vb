''' <summary>
''' The paper size and report model a document type prints with. Invoices (FT) and
''' invoice-receipts (FR) print on A4 with the report model "01"; other types have no layout yet.
''' </summary>
Public Class Impressora

    Public Property Tamanho As String = "Vazio"
    Public Property Modelo As String = "Vazio"

    Public Shared Function BUSCAR_TAMANHO_E_MODELO(ByVal TipoDoc50 As String) As Impressora
        Dim Impressora50 As New Impressora
        If TipoDoc50 = "FT" Or TipoDoc50 = "FR" Then
            Impressora50.Tamanho = "A4"
            Impressora50.Modelo = "01"
        End If
        Return Impressora50
    End Function

End Class
