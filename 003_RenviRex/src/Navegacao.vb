Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports VelnoRo

''' <summary>
''' The session of the logged-in user (user, company, store, journal, registers, fiscal year,
''' series, activity codes) and the loaders that fill it from the back-end at LocalRaizDaAPI.
''' </summary>
Public Module Navegacao

    Public LocalRaizDaAPI As String
    Public Username As String
    Public NomeDoUtilizador As String
    Public CodigoEmpresa As String
    Public NomeEmpresa As String
    Public CodigoLoja As String
    Public CodigoDiario As String
    Public Codigocaixa As String
    Public CodigoCaixaIndividual As String
    Public EstadoCaixaIndividual As String
    Public CodigoAnoEconomico As String
    Public CodigoModulo As String
    Public CaeRendania As String
    Public CaeAGT As String
    Public SerieFactura As String

    ''' <summary>
    ''' The program's data folder ("Dados" beside the program).
    ''' </summary>
    Public ReadOnly Property PastaDeDados80 As String
        Get
            Return IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Dados")
        End Get
    End Property

    ''' <summary>
    ''' Reads the API address from the App.config setting LocalRaizDaAPI, ending it with "/".
    ''' </summary>
    Public Sub INICIALIZAR_VARIAVEIS()
        LocalRaizDaAPI = Global.System.Configuration.ConfigurationManager.AppSettings("LocalRaizDaAPI")
        If Not LocalRaizDaAPI.EndsWith("/") Then LocalRaizDaAPI &= "/"
    End Sub

    ''' <summary>
    ''' Loads the user's name and company and sets the store the session works in. An unknown user
    ''' leaves them empty.
    ''' </summary>
    Public Sub CARREGAR_DADOS_DE_AUTENTICACAO(ByVal Username50 As String, ByVal CodigoLoja50 As String)
        Dim resposta50 = JsonConvert.DeserializeObject(Of UtilizadorEutenticaResposta)(CHAMAR_API("utilizadores/dados?username=" & Uri.EscapeDataString(Username50)))
        Username = Username50
        CodigoLoja = CodigoLoja50
        NomeDoUtilizador = resposta50.NomeCompletoDoUtilizador
        CodigoEmpresa = resposta50.CodigoEmpresaNosUtilizadores
        NomeEmpresa = resposta50.NomeEmpresa
    End Sub

    ''' <summary>
    ''' Loads everything the sales screens need for the store: registers, series and the lists.
    ''' </summary>
    Public Sub INICIALIZAR_TUDO_MESMO(ByVal CodigoLoja50 As String)
        CodigoLoja = CodigoLoja50
        CARREGAR_DADOS_DE_CAIXAS(CodigoLoja50)
        CARREGAR_DADOS_DE_series_de_documentos(CodigoLoja50)
        CARREGAR_DADOS_DE_EXTRA()
    End Sub

    ''' <summary>
    ''' The user's individual register at the store ("VAZIO" when none is open, state "ABERTO" or
    ''' "FECHADO"), the store's general register, the journal and the fiscal year.
    ''' </summary>
    Public Sub CARREGAR_DADOS_DE_CAIXAS(ByVal CodigoLoja50 As String)
        Dim resposta50 = JsonConvert.DeserializeObject(Of ApiRespostaConsultarcaixaindividual)(CHAMAR_API("caixas/consultar?empresa=" & Uri.EscapeDataString(CodigoEmpresa & "") &
                                                                                                  "&loja=" & Uri.EscapeDataString(CodigoLoja50 & "") & "&username=" & Uri.EscapeDataString(Username & "")))
        CodigoCaixaIndividual = resposta50.CodigoCaixaIndividual
        EstadoCaixaIndividual = If(resposta50.CaixaIndividualFechado = "Não", "ABERTO", "FECHADO")
        CodigoDiario = resposta50.CodigoDiarioNascaixasIndividual
        Codigocaixa = resposta50.CodigoCaixaNasCaixasIndividuais
        CodigoAnoEconomico = resposta50.CodigoAnoFiscal
    End Sub

    ''' <summary>
    ''' The store's invoice series (SerieFactura), the one FT and FR documents are numbered in.
    ''' </summary>
    Public Sub CARREGAR_DADOS_DE_series_de_documentos(ByVal CodigoLoja50 As String)
        Dim resposta50 = JsonConvert.DeserializeObject(Of ApiRespostabuscaSeries)(CHAMAR_API("series?loja=" & Uri.EscapeDataString(CodigoLoja50 & "")))
        SerieFactura = resposta50.FT
    End Sub

    ''' <summary>
    ''' The company's activity codes and module, and the lists of clients, products and payment
    ''' methods kept in ModuloBancoDedados.
    ''' </summary>
    Public Sub CARREGAR_DADOS_DE_EXTRA()
        Dim empresa50 = JObject.Parse(CHAMAR_API("empresa?codigo=" & Uri.EscapeDataString(CodigoEmpresa & "")))
        CaeRendania = CStr(empresa50("CaeRendania"))
        CaeAGT = CStr(empresa50("CaeAGT"))
        CodigoModulo = CStr(empresa50("CodigoModulo"))
        ModuloBancoDedados.LISTAR_TODOS_CLIENTES()
        ModuloBancoDedados.Lista_de_Produtos = JsonConvert.DeserializeObject(Of List(Of Produto))(CHAMAR_API("produtos?empresa=" & Uri.EscapeDataString(CodigoEmpresa & "")))
        ModuloBancoDedados.Lista_de_Formas_de_Pagamento = JsonConvert.DeserializeObject(Of List(Of FormaDePagamento))(CHAMAR_API("formaspagamento?empresa=" & Uri.EscapeDataString(CodigoEmpresa & "")))
    End Sub

    ''' <summary>
    ''' Opens the user's individual register at the store with an opening amount. True when the
    ''' back-end opened it; the session then holds its code and state.
    ''' </summary>
    Public Function ABRIR_CAIXA(ByVal CodigoLoja50 As String, ByVal Username50 As String, ByVal ValorInicial50 As Double) As Boolean
        Dim pedido50 = JsonConvert.SerializeObject(New With {.CodigoEmpresa = CodigoEmpresa, .CodigoLoja = CodigoLoja50, .Username = Username50, .ValorInicial = ValorInicial50})
        Dim resposta50 = JsonConvert.DeserializeObject(Of ApiRespostaAbrircaixaindividual)(CHAMAR_API("caixas/abrir", pedido50))
        If resposta50.EstadoRequisicao <> "Sucesso" Then Return False
        CodigoCaixaIndividual = resposta50.CodigoCaixaIndividual
        EstadoCaixaIndividual = resposta50.EstadoCaixaIndividual
        CodigoDiario = resposta50.CodigoDiario
        Codigocaixa = resposta50.CodigoCaixaGeral
        Return True
    End Function

    ''' <summary>
    ''' Closes the user's open register at the store. True when the back-end closed it.
    ''' </summary>
    Public Function FECHAR_CAIXA(ByVal CodigoLoja50 As String, ByVal Username50 As String) As Boolean
        Dim pedido50 = JsonConvert.SerializeObject(New With {.CodigoEmpresa = CodigoEmpresa, .CodigoLoja = CodigoLoja50, .Username = Username50})
        Dim resposta50 = JsonConvert.DeserializeObject(Of apiRespostaFechoDeCaixaIndividual)(CHAMAR_API("caixas/fechar", pedido50))
        If resposta50.EstadoRequisicao <> "Sucesso" Then Return False
        CodigoCaixaIndividual = "VAZIO"
        EstadoCaixaIndividual = "FECHADO"
        Return True
    End Function

    ''' <summary>
    ''' The product with that code, as the back-end's JSON.
    ''' </summary>
    Public Function BUSCAR_PRODUTO_POR_CODIGO(ByVal Codigo50 As String) As String
        Return CHAMAR_API("produtos/buscar?codigo=" & Uri.EscapeDataString(Codigo50 & ""))
    End Function

    ''' <summary>
    ''' One call to the back-end: a GET without Json50, a POST of Json50 otherwise, in UTF-8. An
    ''' error status still returns the reply's JSON.
    ''' </summary>
    Public Function CHAMAR_API(ByVal Caminho50 As String, Optional ByVal Json50 As String = Nothing) As String
        Using cliente50 As New Net.WebClient()
            cliente50.Encoding = Text.Encoding.UTF8
            Try
                If Json50 Is Nothing Then Return cliente50.DownloadString(LocalRaizDaAPI & Caminho50)
                cliente50.Headers(Net.HttpRequestHeader.ContentType) = "application/json; charset=utf-8"
                Return cliente50.UploadString(LocalRaizDaAPI & Caminho50, Json50)
            Catch ex As Net.WebException When ex.Response IsNot Nothing
                Using leitor50 As New IO.StreamReader(ex.Response.GetResponseStream(), Text.Encoding.UTF8)
                    Return leitor50.ReadToEnd()
                End Using
            End Try
        End Using
    End Function

End Module
