''' <summary>
''' The clients list for the central panel of the sales menu; new and edit open FrmCliente through
''' its rodapeCodigoCliente ("NOVO" for a new client).
''' </summary>
Public Class FzMenuClientes

    ''' <summary>
    ''' Reloads the module's client list (the sales screen's) and shows it.
    ''' </summary>
    Private Sub LISTAR_TODOS_CLIENTES()
        ModuloBancoDedados.LISTAR_TODOS_CLIENTES()
        tabelaDeClientes.Rows.Clear()
        Dim Contador As Integer = 0
        For Each MinhaLinha In ModuloBancoDedados.Lista_de_Clientes
            Contador += 1
            Dim Telefone As String = MinhaLinha.TelefoneCliente1
            If (MinhaLinha.TelefoneCliente2.Length > 5) Then
                Telefone = MinhaLinha.TelefoneCliente1 + "/" + MinhaLinha.TelefoneCliente2
            End If
            tabelaDeClientes.Rows.Add(Torvalor.Converter.Converter_Numero_inteiro_em_String_e_definir_o_Comprimento(Contador, 3),
                                      MinhaLinha.CodigoCliente, MinhaLinha.NomeCliente, MinhaLinha.NifCliente, Telefone, MinhaLinha.EstadoDeActivoPT)
        Next
        tabelaDeClientes.ClearSelection()
    End Sub

    Private Sub IR_PARA_CLIENTE(ByVal CodigoCliente50 As String)
        Dim FC As New FrmCliente
        FC.rodapeCodigoCliente.Text = CodigoCliente50
        FC.ShowDialog()
        LISTAR_TODOS_CLIENTES()
    End Sub

    Private Sub FzMenuClientes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LISTAR_TODOS_CLIENTES()
    End Sub

    Private Sub botaoNovo_Click(sender As Object, e As EventArgs) Handles botaoNovo.Click
        IR_PARA_CLIENTE("NOVO")
    End Sub

    Private Sub botaoEditar_Click(sender As Object, e As EventArgs) Handles botaoEditar.Click
        If tabelaDeClientes.SelectedRows.Count = 1 Then
            IR_PARA_CLIENTE(tabelaDeClientes.SelectedRows(0).Cells(1).Value)
        Else
            MessageBox.Show("Por favor seleccione um cliente!", "JALNEVAN/Notificação", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

End Class
