Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

''' <summary>
''' Starts the VelnoApi stand-in, in this process, at the tests' LocalRaizDaAPI, once for every test
''' of the "VelnoApi" collection, and points RenviRex at it.
''' </summary>
Public Class ApiDeTeste
    Implements IDisposable

    Private ReadOnly Servidor As VelnoApi.Servidor

    Public Sub New()
        Dim raiz As String = Configuration.ConfigurationManager.AppSettings("LocalRaizDaAPI")
        Servidor = New VelnoApi.Servidor(New Uri(raiz).Port, IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "dados.txt"))
        Servidor.INICIAR()
        RenviRex.Navegacao.INICIALIZAR_VARIAVEIS()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Servidor.PARAR()
    End Sub

End Class

<CollectionDefinition("VelnoApi")>
Public Class ColeccaoVelnoApi
    Implements ICollectionFixture(Of ApiDeTeste)
End Class

''' <summary>
''' Drives RenviRex's forms: each test's windows on a thread of their own, handlers called by name,
''' and the dialogs they open answered by a timer.
''' </summary>
Public Module Ecra

    Private ReadOnly MOSTRADA As FieldInfo = GetType(Form).GetField("shown_raised", BindingFlags.Instance Or BindingFlags.NonPublic)

    Public Sub NA_TELA(ByVal Acao50 As Action)
        Dim erro As ExceptionDispatchInfo = Nothing
        Dim fio As New Thread(Sub()
                                  Try
                                      Acao50()
                                  Catch ex As Exception
                                      erro = ExceptionDispatchInfo.Capture(ex)
                                  Finally
                                      For Each f In Application.OpenForms.Cast(Of Form).ToList()
                                          f.Close()
                                      Next
                                  End Try
                              End Sub)
        fio.SetApartmentState(ApartmentState.STA)
        fio.Start()
        If Not fio.Join(TimeSpan.FromMinutes(2)) Then Throw New TimeoutException("A tela não terminou")
        If erro IsNot Nothing Then erro.Throw()
    End Sub

    ''' <summary>
    ''' Calls the form's own event handler, as a click would.
    ''' </summary>
    Public Sub CLICAR(ByVal Alvo50 As Object, ByVal Metodo50 As String)
        Try
            Alvo50.GetType().GetMethod(Metodo50, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(Alvo50, {Alvo50, EventArgs.Empty})
        Catch ex As TargetInvocationException
            ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
        End Try
    End Sub

    ''' <summary>
    ''' Runs Acao50; each window that opens meanwhile goes once to Tratar50 (posted to its own loop,
    ''' so it may open dialogs in turn), which drives and closes it. Message boxes are closed here and
    ''' their texts returned in order.
    ''' </summary>
    Public Function COM_DIALOGOS(ByVal Acao50 As Action, Optional ByVal Tratar50 As Action(Of Form) = Nothing) As List(Of String)
        Dim mensagens As New List(Of String)
        Dim vistos As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form))
        Dim erro As ExceptionDispatchInfo = Nothing
        Dim relogio As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler relogio.Tick,
            Sub()
                ' Only the window on top is answered, so one that opens over another (from its Load, say)
                ' is answered first; and only once shown (Mono's shown_raised), its Load done.
                Dim janela As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Visible AndAlso CBool(MOSTRADA.GetValue(f)))
                If janela Is Nothing OrElse vistos.Contains(janela) Then Return
                vistos.Add(janela)
                janela.BeginInvoke(New Action(
                    Sub()
                        Try
                            If janela.GetType().Name = "MessageBoxForm" Then
                                mensagens.Add(CStr(janela.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(janela)))
                                janela.Close()
                            ElseIf Tratar50 Is Nothing Then
                                janela.Close()
                            Else
                                Tratar50(janela)
                            End If
                        Catch ex As Exception
                            If erro Is Nothing Then erro = ExceptionDispatchInfo.Capture(ex)
                            janela.Close()
                        End Try
                    End Sub))
            End Sub
        relogio.Start()
        Try
            Acao50()
        Finally
            relogio.Stop()
            relogio.Dispose()
        End Try
        If erro IsNot Nothing Then erro.Throw()
        Return mensagens
    End Function

    ''' <summary>
    ''' The sales list in a window of its own, as the menu's central panel shows it.
    ''' </summary>
    Public Function LISTA_DE_VENDAS() As RenviRex.FzMinhaVendasDeAplicativo
        Dim lista As New RenviRex.FzMinhaVendasDeAplicativo With {.Dock = DockStyle.Fill}
        Dim janela As New Form
        janela.Controls.Add(lista)
        janela.Show()
        Return lista
    End Function

    Public Function LINHAS(ByVal Grelha50 As DataGridView, ByVal Coluna50 As Integer) As List(Of String)
        Return Grelha50.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(Coluna50).Value)).ToList()
    End Function

    Public Sub SELECCIONAR(ByVal Grelha50 As DataGridView, ByVal Coluna50 As Integer, ByVal Valor50 As String)
        Grelha50.ClearSelection()
        Grelha50.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(Coluna50).Value) = Valor50).Selected = True
    End Sub

End Module
