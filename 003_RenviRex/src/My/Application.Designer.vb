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
        End Sub

    End Class

End Namespace
