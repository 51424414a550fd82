' Stand-in for the Velno back-end API, the HTTP/JSON server that RenviRex's client code talks to
' (LocalRaizDaAPI), which is not part of these files. A console program: it listens on 127.0.0.1,
' at the port given as its first argument or by its App.config setting "Porta", keeps its state in
' memory, seeded from dados.txt beside it, and answers with the VelnoRo classes as its JSON.
Imports System.IO
Imports System.Net
Imports System.Text
Imports Newtonsoft.Json

Module Programa

    Sub Main(ByVal args As String())
        Dim Porta50 As Integer = CInt(If(args.Length > 0, args(0), Global.System.Configuration.ConfigurationManager.AppSettings("Porta")))
        Dim servidor50 As New Servidor(Porta50, Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "dados.txt"))
        servidor50.INICIAR()
        Console.WriteLine("VelnoApi: http://127.0.0.1:" & Porta50 & "/")
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

End Module

''' <summary>
''' The HTTP side: one request at a time, the path (without the leading slash) and the query or JSON
''' body go to Velno.RESPONDER, and its object goes back as UTF-8 JSON. Errors of the request come
''' back with their status and {"EstadoRequisicao":"Erro","MensagemRequisicao":...}.
''' </summary>
Public Class Servidor

    Private ReadOnly Ouvinte As New HttpListener
    Public ReadOnly Dados As Velno

    Public Sub New(ByVal Porta50 As Integer, ByVal FicheiroDados50 As String)
        Dados = Velno.CARREGAR(FicheiroDados50)
        Ouvinte.Prefixes.Add("http://127.0.0.1:" & Porta50 & "/")
    End Sub

    Public Sub INICIAR()
        Ouvinte.Start()
        Dim fio As New Threading.Thread(AddressOf ATENDER) With {.IsBackground = True}
        fio.Start()
    End Sub

    Public Sub PARAR()
        Ouvinte.Close()
    End Sub

    Private Sub ATENDER()
        While Ouvinte.IsListening
            Dim contexto As HttpListenerContext
            Try
                contexto = Ouvinte.GetContext()
            Catch ex As Exception
                Exit While
            End Try
            Dim estado As Integer = 200
            Dim resposta As Object
            Try
                Dim corpo As String
                Using leitor As New StreamReader(contexto.Request.InputStream, Encoding.UTF8)
                    corpo = leitor.ReadToEnd()
                End Using
                resposta = Dados.RESPONDER(contexto.Request.Url.AbsolutePath.Trim("/"c), contexto.Request.QueryString, corpo)
            Catch ex As ErroDaApi
                estado = ex.Estado
                resposta = New With {.EstadoRequisicao = "Erro", .MensagemRequisicao = ex.Message}
            Catch ex As JsonException
                estado = 400
                resposta = New With {.EstadoRequisicao = "Erro", .MensagemRequisicao = ex.Message}
            Catch ex As Exception
                estado = 500
                resposta = New With {.EstadoRequisicao = "Erro", .MensagemRequisicao = ex.Message}
            End Try
            Dim bytes As Byte() = Encoding.UTF8.GetBytes(JsonConvert.SerializeObject(resposta))
            contexto.Response.StatusCode = estado
            contexto.Response.ContentType = "application/json; charset=utf-8"
            contexto.Response.ContentLength64 = bytes.Length
            contexto.Response.OutputStream.Write(bytes, 0, bytes.Length)
            contexto.Response.Close()
        End While
    End Sub

End Class

Public Class ErroDaApi
    Inherits Exception

    Public ReadOnly Estado As Integer

    Public Sub New(ByVal Estado50 As Integer, ByVal Mensagem50 As String)
        MyBase.New(Mensagem50)
        Estado = Estado50
    End Sub

End Class
