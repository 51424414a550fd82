Public Class Caminhos

    ''' <summary>
    ''' The back-end's host and port (from LocalRaizDaAPI), to show where the register is open.
    ''' </summary>
    Public Shared ReadOnly Property LegendaLocalDoServidor As String
        Get
            Return New Uri(Navegacao.LocalRaizDaAPI).Authority
        End Get
    End Property

End Class
