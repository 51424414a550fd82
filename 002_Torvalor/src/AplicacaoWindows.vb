Imports System.Windows.Forms
Public Class AplicacaoWindows
    ''' <summary>
    ''' Stores this executable's full path under the named value in the current user's Run key,
    ''' which Windows reads to start programs at that user's sign-in; SetValue replaces any value
    ''' with the same name.
    ''' </summary>
    Public Sub ADICIONAR_NO_INICIAR_DO_WINDOWS(NomeDoExecutavelSemExtencao50 As String)
        Dim ChaveDoRegisto As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
        ChaveDoRegisto.SetValue(NomeDoExecutavelSemExtencao50, Application.ExecutablePath)
        ChaveDoRegisto.Close()
        MessageBox.Show("O aplicativo foi adicionado ao iniciar do Windows com sucesso!")
    End Sub
    Public Sub REMOVER_DO_INICIAR_DO_WINDOWS(NomeDoExecutavelSemExtencao50 As String)
        Dim ChaveDoRegisto As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
        ' False means a missing value raises no error, so the success message still appears.
        ChaveDoRegisto.DeleteValue(NomeDoExecutavelSemExtencao50, False)
        ChaveDoRegisto.Close()
        MessageBox.Show("O aplicativo foi removido do iniciar do Windows com sucesso!")
    End Sub
End Class
