Imports System.Globalization
Imports System.IO
Imports System.Reflection
Imports System.Threading

' Helpers for the Torvalor and VelnoRo job tests.
Friend Module TorvalorAjuda

    ' Runs the job under the given culture (the libraries are written for Portuguese settings).
    Sub COM_CULTURA(Nome50 As String, Trabalho50 As Action)
        Dim Anterior = Thread.CurrentThread.CurrentCulture
        Thread.CurrentThread.CurrentCulture = New CultureInfo(Nome50)
        Try
            Trabalho50()
        Finally
            Thread.CurrentThread.CurrentCulture = Anterior
        End Try
    End Sub

    ' Runs the job on a window thread of its own (a quit message left by another test's windows
    ' can't end its message boxes there), under the caller's culture; each MessageBox it opens is
    ' read and closed by a timer.
    Function MENSAGENS_DE(Trabalho50 As Action) As List(Of String)
        Dim Lidas As New List(Of String)
        Dim Cultura = Thread.CurrentThread.CurrentCulture
        NA_TELA(Sub()
                    Thread.CurrentThread.CurrentCulture = Cultura
                    Using Relogio As New System.Windows.Forms.Timer With {.Interval = 50}
                        AddHandler Relogio.Tick,
                            Sub()
                                For Each Janela In Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType().Name = "MessageBoxForm" AndAlso Not f.InvokeRequired).ToList()
                                    Lidas.Add(Janela.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Janela))
                                    Janela.Close()
                                Next
                            End Sub
                        Relogio.Start()
                        Trabalho50()
                    End Using
                End Sub)
        Return Lidas
    End Function

    ' The code reads some files beside the executable (Application.StartupPath, here the test
    ' runner's folder): they are put there for the job, and the folder is left as it was.
    Sub COM_FICHEIROS_NO_ARRANQUE(Ficheiros50 As Dictionary(Of String, Byte()), Trabalho50 As Action)
        Dim Antes As New Dictionary(Of String, Byte())
        Try
            For Each Par In Ficheiros50
                Dim Caminho = Path.Combine(Application.StartupPath, Par.Key)
                Antes(Caminho) = If(File.Exists(Caminho), File.ReadAllBytes(Caminho), Nothing)
                File.WriteAllBytes(Caminho, Par.Value)
            Next
            Trabalho50()
        Finally
            For Each Par In Antes
                If Par.Value Is Nothing Then File.Delete(Par.Key) Else File.WriteAllBytes(Par.Key, Par.Value)
            Next
        End Try
    End Sub

    ' One of the images Torvalor ships beside its assembly.
    Function IMAGEM_DO_TORVALOR(Nome50 As String) As Dictionary(Of String, Byte())
        Return New Dictionary(Of String, Byte()) From {{Nome50, File.ReadAllBytes(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, Nome50))}}
    End Function

    Function PASTA_NOVA() As String
        Dim Pasta = Path.Combine(Path.GetTempPath(), "torvalor-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Pasta)
        Return Pasta
    End Function

    ' A grid of text cells without the new-row placeholder, as a filled list shows it.
    Function GRELHA(ParamArray Linhas50 As Object()()) As DataGridView
        Dim Grelha50 As New DataGridView With {.AllowUserToAddRows = False}
        For c = 0 To Linhas50(0).Length - 1
            Grelha50.Columns.Add("C" & c, "Coluna " & (c + 1))
        Next
        For Each Linha In Linhas50
            Grelha50.Rows.Add(Linha)
        Next
        Return Grelha50
    End Function

End Module
