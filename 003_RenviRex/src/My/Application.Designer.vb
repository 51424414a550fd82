Namespace My

    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()>
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = True
            Me.ShutDownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        ' The developer screens open instead of the login when their class name is the first argument.
        <Global.System.Diagnostics.DebuggerStepThroughAttribute()>
        Protected Overrides Sub OnCreateMainForm()
            Select Case If(Me.CommandLineArgs.Count > 0, Me.CommandLineArgs(0), "")
                Case "AAM00000_MENU_VENDAS_VENDA_VENDAS" : Me.MainForm = Global.RenviRex.AAM00000_MENU_VENDAS_VENDA_VENDAS
                Case "AAM00000_TERCEIROS_TERCEIROS_TERCEIROS" : Me.MainForm = Global.RenviRex.AAM00000_TERCEIROS_TERCEIROS_TERCEIROS
                Case "AAM00000_RELATORIO_RELATORIO_RELATORIO" : Me.MainForm = Global.RenviRex.AAM00000_RELATORIO_RELATORIO_RELATORIO
                Case Else : Me.MainForm = Global.RenviRex.FrmAutenticacao
            End Select
            AddHandler Me.MainForm.Disposed, AddressOf FORMULARIO_PRINCIPAL_ELIMINADO
        End Sub

        ' Under Mono, Application.Exit called from a modal window (the sales menu) ends only that
        ' window's loop and leaves the main loop waiting on the disposed main form: once back in the
        ' main loop, end it. Mono posts the quit to the main form's window, so it gets a live one.
        Private Sub FORMULARIO_PRINCIPAL_ELIMINADO(sender As Object, e As EventArgs)
            Dim relogio As New Global.System.Windows.Forms.Timer With {.Interval = 1}
            AddHandler relogio.Tick, Sub()
                                         relogio.Stop()
                                         Dim principal As New Global.System.Windows.Forms.Form
                                         Dim janela As IntPtr = principal.Handle
                                         Me.ApplicationContext.MainForm = principal
                                         Global.System.Windows.Forms.Application.ExitThread()
                                     End Sub
            relogio.Start()
        End Sub

    End Class

End Namespace
