' Stand-in for the Velno back-end API (see Programa.vb): its state and the work behind each call.
Imports System.Collections.Specialized
Imports System.Globalization
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports VelnoRo

''' <summary>
''' One record of the seed file: field name to text, a missing field reads as "".
''' </summary>
Public Class Registo
    Inherits Dictionary(Of String, String)

    Public Sub New()
        MyBase.New(StringComparer.OrdinalIgnoreCase)
    End Sub

    Default Public Shadows Property Item(ByVal Campo50 As String) As String
        Get
            Dim valor As String = Nothing
            Return If(TryGetValue(Campo50, valor), valor, "")
        End Get
        Set(ByVal value As String)
            MyBase.Item(Campo50) = value
        End Set
    End Property
End Class

Public Class LinhaDeVenda
    Public CodigoProduto As String
    Public NomeDoProduto As String
    Public CodigoModulo As String
    Public Quantidade As Double
    Public PrecoUnitario As Double
    Public DescontoUnitario As Double
    Public TaxaIva As Double
    Public IvaUnitario As Double
    Public TotalDaLinha As Double
    Public GeraLicenca As Integer
    Public CodigoIsencao As String
    Public MotivoIsencao As String
End Class

Public Class VendaGuardada
    Public CodigoVenda As String
    Public CodigoVendaAGT As String
    Public CodigoTipoDocumento As String
    Public EstadoDoDocumento As String
    Public DataHoraVenda As Date
    Public Envio As VendaCadastroEnvio
    Public Cliente As Clientecompleto
    Public Linhas As New List(Of LinhaDeVenda)
    Public ValorBruto As Double
    Public DescontoComercial As Double
    Public ValorIva As Double
    Public ValorLiquido As Double
End Class

Public Class CaixaIndividual
    Public CodigoCaixaIndividual As String
    Public CodigoEmpresa As String
    Public CodigoLoja As String
    Public Username As String
    Public CodigoDiario As String
    Public CodigoCaixaGeral As String
    Public DataHoraAbertura As Date
    Public DataHoraFecho As Date
    Public ValorInicial As Double
    Public Aberto As Boolean
End Class

Public Class LicencaGuardada
    Public CodigoLicenca As String
    Public CodigoEmpresa As String
    Public CodigoVenda As String
    Public CodigoVendaAGT As String
    Public CodigoCliente As String
    Public NomeCliente As String
    Public NifCliente As String
    Public CodigoProduto As String
    Public NomeDoProduto As String
    Public CodigoModulo As String
    Public DiasDeLicenca As Integer
    Public SerialDaLicenca As String
    Public DataEmissao As Date
    Public DataExpiracao As Date
    Private Estado As String

    ''' <summary>The state on the day it is asked: past its date, a licence not cancelled is "Expirada".</summary>
    Public Property EstadoDaLicenca As String
        Get
            Return If(Estado <> "Anulada" AndAlso DataExpiracao < Date.Today, "Expirada", Estado)
        End Get
        Set(ByVal value As String)
            Estado = value
        End Set
    End Property
End Class

Public Class Velno

    Private ReadOnly Trava As New Object
    Private ReadOnly Tabelas As New Dictionary(Of String, List(Of Registo))(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly Clientes As New List(Of Clientecompleto)
    Private ReadOnly Vendas As New List(Of VendaGuardada)
    Private ReadOnly Caixas As New List(Of CaixaIndividual)
    Private ReadOnly Licencas As New List(Of LicencaGuardada)
    Private ReadOnly Contadores As New Dictionary(Of String, Integer)

    Public Shared Function CARREGAR(ByVal Ficheiro50 As String) As Velno
        Dim dados50 As New Velno
        For Each linha In IO.File.ReadAllLines(Ficheiro50, Text.Encoding.UTF8)
            If linha.Trim = "" OrElse linha.TrimStart.StartsWith("#") Then Continue For
            Dim partes = linha.Split("|"c)
            Dim registo50 As New Registo
            For Each parte In partes.Skip(1)
                Dim i As Integer = parte.IndexOf("="c)
                registo50(parte.Substring(0, i).Trim) = parte.Substring(i + 1).Trim
            Next
            If partes(0).Trim = "cliente" Then
                dados50.Clientes.Add(JObject.FromObject(registo50).ToObject(Of Clientecompleto)())
            Else
                dados50.LISTA(partes(0).Trim).Add(registo50)
            End If
        Next
        dados50.Contadores("CL") = dados50.Clientes.Count
        ' The store's earlier sales are recorded as any sale is, keeping their type, series and date.
        For Each venda50 In dados50.LISTA("venda")
            Dim resposta50 = dados50.CADASTRAR_VENDA(JObject.FromObject(venda50).ToObject(Of VendaCadastroEnvio)(), True)
            If resposta50.Estado <> "Sucesso" Then Throw New IO.InvalidDataException(resposta50.Mensagem)
        Next
        Return dados50
    End Function

    ''' <summary>
    ''' Answers one call: Caminho50 is the path without its slashes, Q the query and Corpo50 the JSON
    ''' body. The returned object goes back as JSON.
    ''' </summary>
    Public Function RESPONDER(ByVal Caminho50 As String, ByVal Q As NameValueCollection, ByVal Corpo50 As String) As Object
        SyncLock Trava
            Select Case Caminho50
                Case "utilizadores/autenticar" : Return AUTENTICAR(JObject.Parse(Corpo50))
                Case "utilizadores/dados" : Return DADOS_DO_UTILIZADOR(BUSCAR("utilizador", "Username", Q("username")))
                Case "caixas/consultar" : Return CONSULTAR_CAIXA(Q("empresa"), Q("loja"), Q("username"))
                Case "caixas/abrir" : Return ABRIR_CAIXA(JObject.Parse(Corpo50))
                Case "caixas/fechar" : Return FECHAR_CAIXA(JObject.Parse(Corpo50))
                Case "series" : Return SERIES(Q("loja"))
                Case "empresa" : Return OBRIGATORIO(BUSCAR("empresa", "CodigoEmpresa", Q("codigo")), "Empresa")
                Case "tabelas/listar" : Return LISTAR_TABELA(JObject.Parse(Corpo50))
                Case "tabelas/codigo" : Return BUSCAR_CODIGO_POR_NOME(JObject.Parse(Corpo50))
                Case "clientes" : Return LISTAR_CLIENTES(Q("empresa"))
                Case "clientes/buscar" : Return BUSCAR_CLIENTE(Q("codigo"))
                Case "clientes/gravar" : Return GRAVAR_CLIENTE(JsonConvert.DeserializeObject(Of Clientecompleto)(Corpo50))
                Case "produtos" : Return LISTA("produto").Where(Function(p) DA_EMPRESA(p("CodigoEmpresa"), Q("empresa"))).ToList()
                Case "produtos/buscar" : Return OBRIGATORIO(BUSCAR("produto", "CodigoProduto", Q("codigo")), "Produto")
                Case "formaspagamento" : Return LISTA("formapagamento").Where(Function(f) DA_EMPRESA(f("CodigoEmpresa"), Q("empresa"))).ToList()
                Case "vendas/cadastrar" : Return CADASTRAR_VENDA(JsonConvert.DeserializeObject(Of VendaCadastroEnvio)(Corpo50))
                Case "vendas/listar" : Return LISTAR_VENDAS(JObject.Parse(Corpo50))
                Case "vendas/documento" : Return DOCUMENTO(BUSCAR_VENDA(Q("loja"), Q("venda"), Q("agt")))
                Case "vendas/anular" : Return ANULAR_VENDA(JObject.Parse(Corpo50))
                Case "licencas" : Return Licencas.Where(Function(l) DA_EMPRESA(l.CodigoEmpresa, Q("empresa"))).ToList()
                Case "licencas/detalhe" : Return BUSCAR_LICENCA(Q("venda"), Q("licenca"))
                Case Else : Throw New ErroDaApi(404, "Caminho desconhecido: " & Caminho50)
            End Select
        End SyncLock
    End Function

#Region "UTILIZADORES"

    ''' <summary>
    ''' The user name is found whatever its case; the password must match exactly. An unknown user
    ''' and a wrong password get the same answer.
    ''' </summary>
    Private Function AUTENTICAR(ByVal Pedido50 As JObject) As UtilizadorEutenticaResposta
        Dim utilizador50 = BUSCAR("utilizador", "Username", CStr(Pedido50("Username")))
        If utilizador50 IsNot Nothing AndAlso utilizador50("Senha") = CStr(Pedido50("Password")) Then
            Return DADOS_DO_UTILIZADOR(utilizador50)
        End If
        Return New UtilizadorEutenticaResposta With {.ExistePT = "Não"}
    End Function

    Private Function DADOS_DO_UTILIZADOR(ByVal Utilizador50 As Registo) As UtilizadorEutenticaResposta
        If Utilizador50 Is Nothing Then Return New UtilizadorEutenticaResposta With {.ExistePT = "Não"}
        Return New UtilizadorEutenticaResposta With {
            .ExistePT = "Sim",
            .CodigoEmpresaNosUtilizadores = Utilizador50("CodigoEmpresa"),
            .NomeCompletoDoUtilizador = Utilizador50("NomeCompleto"),
            .ApelidoDoUtilizaor = Utilizador50("Apelido"),
            .TelefoneDoUtilizador = Utilizador50("Telefone"),
            .EmailDoUtilizador = Utilizador50("Email"),
            .CodigoLojaPadraoNosutilizadores = Utilizador50("CodigoLoja"),
            .NomeEmpresa = BUSCAR("empresa", "CodigoEmpresa", Utilizador50("CodigoEmpresa"))?("NomeEmpresa")}
    End Function

#End Region

#Region "CAIXAS E SERIES"

    Private Function CAIXA_ABERTO(ByVal Empresa50 As String, ByVal Loja50 As String, ByVal Username50 As String) As CaixaIndividual
        Return Caixas.FirstOrDefault(Function(c) c.Aberto AndAlso c.CodigoEmpresa = Empresa50 AndAlso c.CodigoLoja = Loja50 AndAlso
                                         String.Equals(c.Username, Username50, StringComparison.OrdinalIgnoreCase))
    End Function

    ''' <summary>
    ''' The user's open register at the store, or "VAZIO" with CaixaIndividualFechado "Sim" when none
    ''' is open. The journal (diário) is the store's for the day.
    ''' </summary>
    Private Function CONSULTAR_CAIXA(ByVal Empresa50 As String, ByVal Loja50 As String, ByVal Username50 As String) As ApiRespostaConsultarcaixaindividual
        Dim registoLoja = BUSCAR("loja", "CodigoLoja", Loja50)
        If registoLoja Is Nothing OrElse registoLoja("CodigoEmpresa") <> Empresa50 Then
            Return New ApiRespostaConsultarcaixaindividual With {.EstadoRequisicao = "Erro", .MensagemRequisicao = "Loja desconhecida nesta empresa",
                .CodigoCaixaIndividual = "VAZIO", .CaixaIndividualFechado = "Sim"}
        End If
        Dim registoEmpresa = BUSCAR("empresa", "CodigoEmpresa", Empresa50)
        Dim caixa50 = CAIXA_ABERTO(Empresa50, Loja50, Username50)
        Return New ApiRespostaConsultarcaixaindividual With {
            .CodigoEmpresaNasCaixasIndividuais = Empresa50,
            .NomeDeUsuarioNasCaxasIndividuais = Username50,
            .CodigoLojaNasCaixasIndividuais = Loja50,
            .CodigoCaixaNasCaixasIndividuais = registoLoja("CodigoCaixa"),
            .CodigoDiarioNascaixasIndividual = If(caixa50 Is Nothing, DIARIO(Loja50), caixa50.CodigoDiario),
            .CodigoCaixaIndividual = If(caixa50 Is Nothing, "VAZIO", caixa50.CodigoCaixaIndividual),
            .DataRegistoDiario = CStr(Today),
            .DataHoraAbertura = If(caixa50 Is Nothing, "", CStr(caixa50.DataHoraAbertura)),
            .NomeEmpresa = registoEmpresa("NomeEmpresa"),
            .EstadoRequisicao = "Sucesso",
            .MensagemRequisicao = If(caixa50 Is Nothing, "Sem caixa aberto", "Caixa aberto"),
            .CaixaIndividualFechado = If(caixa50 Is Nothing, "Sim", "Não"),
            .CodigoAnoFiscal = registoEmpresa("CodigoAnoEconomico")}
    End Function

    Private Shared Function DIARIO(ByVal Loja50 As String) As String
        Return Loja50 & Today.ToString("yyyyMMdd")
    End Function

    ''' <summary>
    ''' Opens a new register for the user at the store; a second one while one is open is refused.
    ''' </summary>
    Private Function ABRIR_CAIXA(ByVal Pedido50 As JObject) As ApiRespostaAbrircaixaindividual
        Dim empresa50 As String = CStr(Pedido50("CodigoEmpresa")), loja50 As String = CStr(Pedido50("CodigoLoja")), user50 As String = CStr(Pedido50("Username"))
        Dim registoLoja = BUSCAR("loja", "CodigoLoja", loja50)
        If registoLoja Is Nothing OrElse registoLoja("CodigoEmpresa") <> empresa50 OrElse BUSCAR("utilizador", "Username", user50) Is Nothing Then
            Return New ApiRespostaAbrircaixaindividual With {.EstadoRequisicao = "Erro", .Mensagem = "Loja ou utilizador desconhecido", .EstadoCaixaIndividual = "FECHADO"}
        End If
        Dim aberto50 = CAIXA_ABERTO(empresa50, loja50, user50)
        If aberto50 IsNot Nothing Then
            Return New ApiRespostaAbrircaixaindividual With {.EstadoRequisicao = "Erro", .Mensagem = "Já existe um caixa aberto: " & aberto50.CodigoCaixaIndividual,
                .EstadoCaixaIndividual = "ABERTO", .CodigoCaixaIndividual = aberto50.CodigoCaixaIndividual}
        End If
        Dim caixa50 As New CaixaIndividual With {
            .CodigoCaixaIndividual = "CI" & loja50 & PROXIMO("CI|" & loja50).ToString("000000"),
            .CodigoEmpresa = empresa50, .CodigoLoja = loja50, .Username = user50,
            .CodigoDiario = DIARIO(loja50), .CodigoCaixaGeral = registoLoja("CodigoCaixa"),
            .DataHoraAbertura = Now, .ValorInicial = CDbl(If(CStr(Pedido50("ValorInicial")), "0")), .Aberto = True}
        Caixas.Add(caixa50)
        Return New ApiRespostaAbrircaixaindividual With {.EstadoRequisicao = "Sucesso", .Mensagem = "Caixa aberto", .EstadoCaixaIndividual = "ABERTO",
            .CodigoEmpresa = empresa50, .CodigoLoja = loja50, .CodigoDiario = caixa50.CodigoDiario, .CodigoCaixaGeral = caixa50.CodigoCaixaGeral,
            .CodigoCaixaIndividual = caixa50.CodigoCaixaIndividual}
    End Function

    Private Function FECHAR_CAIXA(ByVal Pedido50 As JObject) As apiRespostaFechoDeCaixaIndividual
        Dim caixa50 = CAIXA_ABERTO(CStr(Pedido50("CodigoEmpresa")), CStr(Pedido50("CodigoLoja")), CStr(Pedido50("Username")))
        If caixa50 Is Nothing Then
            Return New apiRespostaFechoDeCaixaIndividual With {.EstadoRequisicao = "Erro", .MensagemRequisicao = "Não há caixa aberto", .CodigoCaixaIndividual = "VAZIO", .EstaAbertoPT = "Não", .EstaAbertoEN = "No"}
        End If
        caixa50.Aberto = False
        caixa50.DataHoraFecho = Now
        Return New apiRespostaFechoDeCaixaIndividual With {.EstadoRequisicao = "Sucesso", .MensagemRequisicao = "Caixa fechado", .CodigoCaixaIndividual = caixa50.CodigoCaixaIndividual, .EstaAbertoPT = "Não", .EstaAbertoEN = "No"}
    End Function

    Private Function SERIES(ByVal Loja50 As String) As ApiRespostabuscaSeries
        Dim serie50 = BUSCAR("serie", "CodigoLoja", Loja50)
        If serie50 Is Nothing Then Return New ApiRespostabuscaSeries With {.EstadoRequisicao = "Erro", .MensagemRequisicao = "Loja sem séries"}
        Return New ApiRespostabuscaSeries With {.FT = serie50("FT"), .FR = serie50("FR"), .NC = serie50("NC"), .RC = serie50("RC"), .EstadoRequisicao = "Sucesso", .MensagemRequisicao = ""}
    End Function

#End Region

#Region "TABELAS E CLIENTES"

    ''' <summary>
    ''' Code/name pairs of a combo table (names starting "tb"), filtered by up to two column/value
    ''' pairs; a pair whose column is "Vazio" does not filter.
    ''' </summary>
    Private Function LISTAR_TABELA(ByVal Pedido50 As JObject) As List(Of Object)
        Dim linhas = LINHAS_DA_TABELA(CStr(Pedido50("Tabela")))
        For Each par In {1, 2}
            Dim coluna As String = CStr(Pedido50("Coluna" & par)).Trim, valor As String = CStr(Pedido50("Valor" & par))
            If coluna <> "" AndAlso coluna <> "Vazio" Then linhas = linhas.Where(Function(r) r(coluna) = valor).ToList()
        Next
        Dim colunaCodigo As String = CStr(Pedido50("ColunaCodigo")).Trim, colunaNome As String = CStr(Pedido50("ColunaNome")).Trim
        Return linhas.Select(Function(r) CObj(New With {.Codigo = r(colunaCodigo), .Nome = r(colunaNome)})).ToList()
    End Function

    ''' <summary>
    ''' The code of the first row, among those the filter pairs keep, whose name is the one asked.
    ''' </summary>
    Private Function BUSCAR_CODIGO_POR_NOME(ByVal Pedido50 As JObject) As Object
        Dim linha = LISTAR_TABELA(Pedido50).FirstOrDefault(Function(r) r.Nome = CStr(Pedido50("Nome")))
        Return New With {.Codigo = If(linha Is Nothing, "Vazio", linha.Codigo)}
    End Function

    Private Function LINHAS_DA_TABELA(ByVal Tabela50 As String) As List(Of Registo)
        Tabela50 = If(Tabela50, "").Trim
        If Not Tabela50.StartsWith("tb") Then Throw New ErroDaApi(404, "Tabela desconhecida: " & Tabela50)
        Return LISTA(Tabela50)
    End Function

    Private Function NOME_NA_TABELA(ByVal Tabela50 As String, ByVal ColunaCodigo50 As String, ByVal Codigo50 As String, ByVal ColunaNome50 As String) As String
        Dim linha = LISTA(Tabela50).FirstOrDefault(Function(r) r(ColunaCodigo50) = Codigo50)
        Return If(linha Is Nothing, "", linha(ColunaNome50))
    End Function

    Private Function LISTAR_CLIENTES(ByVal Empresa50 As String) As List(Of Object)
        Return Clientes.Where(Function(c) DA_EMPRESA(c.CodigoEmpresaNosClientes, Empresa50)).Select(Function(c) CObj(New With {
            c.CodigoCliente, .NomeCliente = c.NomeDoCliente, .NifCliente = c.ContribuinteCliente,
            .TelefoneCliente1 = If(c.TelefoneCliente1, ""), .TelefoneCliente2 = If(c.TelefoneCliente2, ""),
            .EstadoDeActivoPT = If(c.EstadoDeActivoDocliente, "")})).ToList()
    End Function

    ''' <summary>
    ''' The whole client record with the names of its category, province and municipality.
    ''' </summary>
    Private Function BUSCAR_CLIENTE(ByVal Codigo50 As String) As JObject
        Dim cliente50 = Clientes.FirstOrDefault(Function(c) c.CodigoCliente = Codigo50)
        If cliente50 Is Nothing Then Throw New ErroDaApi(404, "Cliente não encontrado: " & Codigo50)
        Dim resposta50 = JObject.FromObject(cliente50)
        resposta50("NomeDaCategoria") = NOME_NA_TABELA("tb01categoriascliente", "CodigoCategoriaCliente", cliente50.CodigoCategoriaClienteNosClientes, "NomecategoriaCliente")
        resposta50("NomeDaProvincia") = NOME_NA_TABELA("tb00provincias", "CodigoProvincia", cliente50.CodigoProvinciaNosClientes, "NomeProvincia")
        resposta50("NomeDoMunicipio") = NOME_NA_TABELA("tb00municipios", "CodigoMunicipio", cliente50.CodigoMunicipioNosClientes, "NomeMunicipio")
        Return resposta50
    End Function

    ''' <summary>
    ''' A client code "Novo" (any case) or empty records a new client with the next code; any other
    ''' code replaces that client. The name is required and a NIF may belong to one client only.
    ''' </summary>
    Private Function GRAVAR_CLIENTE(ByVal Cliente50 As Clientecompleto) As ClienteCadastroResposta
        Dim novo As Boolean = String.IsNullOrWhiteSpace(Cliente50.CodigoCliente) OrElse UCase(Cliente50.CodigoCliente) = "NOVO"
        Dim falha As String = ""
        If String.IsNullOrWhiteSpace(Cliente50.NomeDoCliente) Then
            falha = "O nome do cliente é obrigatório"
        ElseIf Not novo AndAlso Not Clientes.Any(Function(c) c.CodigoCliente = Cliente50.CodigoCliente) Then
            falha = "Cliente não encontrado: " & Cliente50.CodigoCliente
        ElseIf Not String.IsNullOrWhiteSpace(Cliente50.ContribuinteCliente) AndAlso
               Clientes.Any(Function(c) c.ContribuinteCliente = Cliente50.ContribuinteCliente AndAlso (novo OrElse c.CodigoCliente <> Cliente50.CodigoCliente)) Then
            falha = "Já existe um cliente com o NIF " & Cliente50.ContribuinteCliente
        End If
        If falha <> "" Then
            Return New ClienteCadastroResposta With {.CodigoCliente = Cliente50.CodigoCliente, .EstadoDaOperacao = "Erro", .NifDoCliente = Cliente50.ContribuinteCliente, .MensagemResultante = falha}
        End If
        If novo Then
            Cliente50.CodigoCliente = "CL" & PROXIMO("CL").ToString("000000")
            Clientes.Add(Cliente50)
        Else
            Clientes(Clientes.FindIndex(Function(c) c.CodigoCliente = Cliente50.CodigoCliente)) = Cliente50
        End If
        Return New ClienteCadastroResposta With {.CodigoCliente = Cliente50.CodigoCliente, .EstadoDaOperacao = "Sucesso", .NifDoCliente = Cliente50.ContribuinteCliente, .MensagemResultante = "Cliente gravado"}
    End Function

#End Region

#Region "VENDAS"

    ''' <summary>
    ''' Records an FT or FR. Each line is priced from the product as FrmTeleVendasSoftware shows it:
    ''' the promotional discount is an amount when its unit is "AOA" or "KZ" and a percentage
    ''' otherwise, and the tax is charged on the discounted price. The sale needs the user's open
    ''' register, a known client, a series and at least one known product; an FR must be paid in
    ''' full. It then gets the store's next code (AG0000004 after the seed's three) and the next
    ''' number of its type and series (FT 2026/1), and each unit of a line that generates a licence
    ''' gets a serial. A sale of the seed (DaSemente50) keeps its own date and needs no open register.
    ''' </summary>
    Private Function CADASTRAR_VENDA(ByVal Envio50 As VendaCadastroEnvio, Optional ByVal DaSemente50 As Boolean = False) As VendaCadastroResposta
        Dim tipo50 As String = Envio50.CodigoTipoDocumentoNasVendas
        Dim caixa50 = CAIXA_ABERTO(Envio50.CodigoEmpresaNasvendas, Envio50.CodigoLojaNasVendas, Envio50.NomeDeUsuarioNasvendas)
        Dim cliente50 = Clientes.FirstOrDefault(Function(c) c.CodigoCliente = Envio50.CodigoClienteNasvendas)
        Dim venda50 As New VendaGuardada With {.CodigoTipoDocumento = tipo50, .EstadoDoDocumento = "N", .Envio = Envio50,
            .DataHoraVenda = If(DaSemente50, Date.Parse(Envio50.DataHoraVenda, CultureInfo.InvariantCulture), Now)}

        Dim falha As String = ""
        If tipo50 <> "FT" AndAlso tipo50 <> "FR" Then
            falha = "Tipo de documento não suportado: " & tipo50
        ElseIf Not DaSemente50 AndAlso (caixa50 Is Nothing OrElse caixa50.CodigoCaixaIndividual <> Envio50.CodigoCaixaIndividualNasVendas) Then
            falha = "O caixa individual não está aberto"
        ElseIf cliente50 Is Nothing Then
            falha = "Cliente não encontrado: " & Envio50.CodigoClienteNasvendas
        ElseIf String.IsNullOrWhiteSpace(Envio50.CodigoSerieNasVendasAgt) Then
            falha = "Série em falta"
        Else
            Dim linhas50 As JArray = Nothing
            Try
                linhas50 = JArray.Parse(Envio50.ListaDeprodutosXML)
            Catch ex As JsonException
            End Try
            If linhas50 Is Nothing OrElse linhas50.Count = 0 Then falha = "A venda não tem produtos"
            For Each item50 As JObject In If(linhas50, New JArray)
                Dim produto50 = BUSCAR("produto", "CodigoProduto", CStr(item50("CodigoProduto")))
                If produto50 Is Nothing Then
                    falha = "Produto não encontrado: " & CStr(item50("CodigoProduto"))
                    Exit For
                End If
                venda50.Linhas.Add(CALCULAR_LINHA(produto50, NUMERO(CStr(item50("Quantidade"))), CStr(item50("CodigoModulo")), CInt(If(CStr(item50("GeraLicenca")), "0"))))
            Next
        End If
        If falha = "" Then
            venda50.ValorBruto = venda50.Linhas.Sum(Function(l) l.PrecoUnitario * l.Quantidade)
            venda50.DescontoComercial = venda50.Linhas.Sum(Function(l) l.DescontoUnitario * l.Quantidade)
            venda50.ValorIva = venda50.Linhas.Sum(Function(l) l.IvaUnitario * l.Quantidade)
            venda50.ValorLiquido = venda50.Linhas.Sum(Function(l) l.TotalDaLinha)
            ' The amount handed over keeps its cents; both are compared to the cent.
            If tipo50 = "FR" AndAlso Math.Round(Envio50.ValorLiquidoEntregue, 2) < Math.Round(venda50.ValorLiquido, 2) Then falha = "O valor entregue é insuficiente"
        End If
        If falha <> "" Then Return New VendaCadastroResposta With {.Estado = "Erro", .Mensagem = falha, .CodigoVenda = "Vazio", .CodigoVendaAGT = "Vazio"}

        Dim loja50 As String = Envio50.CodigoLojaNasVendas, serie50 As String = Envio50.CodigoSerieNasVendasAgt
        venda50.CodigoVenda = loja50 & PROXIMO("VENDA|" & loja50).ToString("0000000")
        venda50.CodigoVendaAGT = tipo50 & " " & serie50 & "/" & PROXIMO("AGT|" & loja50 & "|" & tipo50 & "|" & serie50)
        venda50.Cliente = JObject.FromObject(cliente50).ToObject(Of Clientecompleto)()
        Vendas.Add(venda50)

        For Each linha50 In venda50.Linhas.Where(Function(l) l.GeraLicenca = 1)
            For unidade As Integer = 1 To CInt(Math.Ceiling(linha50.Quantidade))
                Dim dias50 As Integer = 365
                Licencas.Add(New LicencaGuardada With {
                    .CodigoLicenca = "LC" & PROXIMO("LC").ToString("0000000"), .CodigoEmpresa = Envio50.CodigoEmpresaNasvendas,
                    .CodigoVenda = venda50.CodigoVenda, .CodigoVendaAGT = venda50.CodigoVendaAGT,
                    .CodigoCliente = cliente50.CodigoCliente, .NomeCliente = cliente50.NomeDoCliente, .NifCliente = cliente50.ContribuinteCliente,
                    .CodigoProduto = linha50.CodigoProduto, .NomeDoProduto = linha50.NomeDoProduto, .CodigoModulo = linha50.CodigoModulo,
                    .DiasDeLicenca = dias50, .SerialDaLicenca = New Torvalor.SerialRendaniaCodificador(dias50, linha50.CodigoModulo, cliente50.ContribuinteCliente).Serial_final,
                    .DataEmissao = venda50.DataHoraVenda, .DataExpiracao = venda50.DataHoraVenda.Date.AddDays(dias50), .EstadoDaLicenca = "Activa"})
            Next
        Next
        Return New VendaCadastroResposta With {.Estado = "Sucesso", .Mensagem = "Venda registada", .CodigoVenda = venda50.CodigoVenda, .CodigoVendaAGT = venda50.CodigoVendaAGT}
    End Function

    Private Shared Function CALCULAR_LINHA(ByVal Produto50 As Registo, ByVal Quantidade50 As Double, ByVal Modulo50 As String, ByVal GeraLicenca50 As Integer) As LinhaDeVenda
        Dim linha50 As New LinhaDeVenda With {
            .CodigoProduto = Produto50("CodigoProduto"), .NomeDoProduto = Produto50("NomeDoProduto"),
            .CodigoModulo = If(String.IsNullOrEmpty(Modulo50), Produto50("CodigoModuloNosProdutos"), Modulo50),
            .Quantidade = Quantidade50, .PrecoUnitario = NUMERO(Produto50("PrecoDeVendaActual")), .TaxaIva = NUMERO(Produto50("TaxaDoImpostoDoProduto")),
            .GeraLicenca = GeraLicenca50, .CodigoIsencao = Produto50("CodigoIsencao"), .MotivoIsencao = Produto50("MotivoIsencao")}
        Dim desconto50 As Double = NUMERO(Produto50("DescontoDePromocaoDoProduto"))
        Dim unidade50 As String = UCase(Produto50("UnidadeDescontoDePromocao"))
        If desconto50 > 0 Then
            linha50.DescontoUnitario = If(unidade50 = "AOA" OrElse unidade50 = "KZ", desconto50, linha50.PrecoUnitario * desconto50 / 100)
        End If
        linha50.IvaUnitario = (linha50.PrecoUnitario - linha50.DescontoUnitario) * linha50.TaxaIva / 100
        linha50.TotalDaLinha = (linha50.PrecoUnitario - linha50.DescontoUnitario + linha50.IvaUnitario) * Quantidade50
        Return linha50
    End Function

    ''' <summary>
    ''' Sales of the company between two dates (whole days, "yyyy-MM-dd"), and, when NomeOuNif is
    ''' given, only those whose client name contains it (any case) or whose NIF contains it.
    ''' </summary>
    Private Function LISTAR_VENDAS(ByVal Filtro50 As JObject) As List(Of Object)
        Dim inicio50 As Date = Date.Parse(CStr(Filtro50("DataInicio")), CultureInfo.InvariantCulture).Date
        Dim fim50 As Date = Date.Parse(CStr(Filtro50("DataFim")), CultureInfo.InvariantCulture).Date
        Dim texto50 As String = If(CStr(Filtro50("NomeOuNif")), "").Trim
        Dim empresa50 As String = CStr(Filtro50("CodigoEmpresa"))
        Return Vendas.Where(Function(v) DA_EMPRESA(v.Envio.CodigoEmpresaNasvendas, empresa50) AndAlso v.DataHoraVenda.Date >= inicio50 AndAlso v.DataHoraVenda.Date <= fim50 AndAlso
                                (texto50 = "" OrElse v.Cliente.NomeDoCliente.IndexOf(texto50, StringComparison.OrdinalIgnoreCase) >= 0 OrElse
                                 If(v.Cliente.ContribuinteCliente, "").Contains(texto50))).
            Select(Function(v) CObj(New With {
                .CodigoVendaSige = v.CodigoVenda, .CodigoVendaAGT = v.CodigoVendaAGT, .CodigoModuloDaActividade = v.Envio.CodigoModuloNasVendas,
                v.Cliente.CodigoCliente, .NifCliente = v.Cliente.ContribuinteCliente, .NomeCliente = v.Cliente.NomeDoCliente,
                v.DataHoraVenda, v.CodigoTipoDocumento, v.ValorLiquido, v.EstadoDoDocumento})).ToList()
    End Function

    Private Function BUSCAR_VENDA(ByVal Loja50 As String, ByVal Codigo50 As String, ByVal CodigoAGT50 As String) As VendaGuardada
        Dim venda50 = Vendas.FirstOrDefault(Function(v) v.CodigoVenda = Codigo50 AndAlso v.CodigoVendaAGT = CodigoAGT50 AndAlso v.Envio.CodigoLojaNasVendas = Loja50)
        If venda50 Is Nothing Then Throw New ErroDaApi(404, "Documento não encontrado: " & Codigo50 & " / " & CodigoAGT50)
        Return venda50
    End Function

    Private Function ANULAR_VENDA(ByVal Pedido50 As JObject) As vendaRespostaAnulacao
        Dim codigo50 As String = CStr(Pedido50("CodigoVenda"))
        Dim venda50 = Vendas.FirstOrDefault(Function(v) v.CodigoVenda = codigo50)
        Dim resposta50 As New vendaRespostaAnulacao With {.CodigoVendaJalnevan = codigo50, .EstadoRequisicao = "Erro"}
        If venda50 Is Nothing Then
            resposta50.MensagemRequisicao = "Documento não encontrado: " & codigo50
        ElseIf venda50.EstadoDoDocumento = "A" Then
            resposta50.MensagemRequisicao = "O documento já está anulado"
        Else
            venda50.EstadoDoDocumento = "A"
            For Each licenca50 In Licencas.Where(Function(l) l.CodigoVenda = codigo50)
                licenca50.EstadoDaLicenca = "Anulada"
            Next
            resposta50.EstadoRequisicao = "Sucesso"
            resposta50.MensagemRequisicao = "Documento anulado"
        End If
        resposta50.EstaAnuladaPT = If(venda50 IsNot Nothing AndAlso venda50.EstadoDoDocumento = "A", "Sim", "Não")
        resposta50.EstaAnuladaEN = If(resposta50.EstaAnuladaPT = "Sim", "Yes", "No")
        Return resposta50
    End Function

    ''' <summary>
    ''' The invoice document of a stored sale: company, client, general information, totals, items,
    ''' the VAT table by rate, exemption reasons, payments (cash as NU, bank as the first other
    ''' method) and the company's bank accounts.
    ''' </summary>
    Private Function DOCUMENTO(ByVal Venda50 As VendaGuardada) As AgDocumento
        Dim envio50 = Venda50.Envio
        Dim empresa50 = BUSCAR("empresa", "CodigoEmpresa", envio50.CodigoEmpresaNasvendas)
        Dim moeda50 = If(BUSCAR("moeda", "CodigoMoeda", envio50.CodigoMoedaNasVendas), BUSCAR("moeda", "CodigoMoeda", "AOA"))
        Dim cliente50 = Venda50.Cliente
        Dim documento50 As New AgDocumento With {
            .CodigoDocumento = Venda50.CodigoVenda, .CodigoDocumentoAGT = Venda50.CodigoVendaAGT, .CodigoTipoDocumento = Venda50.CodigoTipoDocumento,
            .EstadoDocumentoAGT = Venda50.EstadoDoDocumento, .CodigoRequisicao = "Vazio", .DataDocuemnto = CStr(Venda50.DataHoraVenda.Date)}
        documento50.Empresa = JObject.FromObject(empresa50).ToObject(Of AgEmpresa)()
        documento50.Cliente = New AgCliente With {
            .CodigoCliente = cliente50.CodigoCliente, .NomeCliente = cliente50.NomeDoCliente, .NifCliente = cliente50.ContribuinteCliente,
            .TelefoneCliente = cliente50.TelefoneCliente1, .EmailCliente = cliente50.EmailCliente,
            .NomePaisCliente = NOME_NA_TABELA("tb00paises", "CodigoPais", cliente50.CodigoPaisNosClientes, "NomePais"),
            .NomeProvinciaCliente = NOME_NA_TABELA("tb00provincias", "CodigoProvincia", cliente50.CodigoProvinciaNosClientes, "NomeProvincia"),
            .EnderecoCliente = cliente50.EnderecoCliente}
        documento50.InformacaoGeral = AgInformacao.CRIAR(moeda50("Cambio"), envio50.NomeDeUsuarioNasvendas, envio50.NomeCompletoEstaticoDoUtilizador,
            empresa50("InfoCertificado"), envio50.Observaca1, envio50.Observaca2, empresa50("InfoPublicidade"), moeda50("CodigoMoeda"), moeda50("NomeMoeda"),
            Venda50.DataHoraVenda.Date, Venda50.DataHoraVenda, Venda50.DataHoraVenda, CStr(envio50.PrazoEmDias))

        Dim totais50 = AgTotais.CRIAR(Venda50.ValorBruto, Venda50.DescontoComercial, envio50.DescontoFinanceiro, Venda50.ValorIva, envio50.ValorAdiantado, 0)
        Dim porPagar50 As Double = CDbl(totais50.GlobalValorLiquidoPorPagar)
        Dim pago50 As Double = If(Venda50.CodigoTipoDocumento = "FR", porPagar50, 0)
        totais50.GlobalValorLiquidoSemImposto = totais50.TotalSemIVA
        totais50.GlobalValorImpostoExtra = 0 : totais50.GlobalValorImpostoTotal = Venda50.ValorIva
        totais50.GlobalValorRetencaoExtra = 0 : totais50.GlobalValorRetencaoTotal = 0
        totais50.GlobalValorLiquidadoNaFactura = pago50
        totais50.GlobalValorPorPagarDepois = porPagar50 - pago50
        totais50.GlobalValorResidual = If(pago50 > 0, Math.Max(0, envio50.ValorLiquidoEntregue - porPagar50), 0)
        totais50.GlobalValorLiquidoPorPagarExtrangeiro = porPagar50 / NUMERO(moeda50("Cambio"))
        documento50.TotaisDocumento = totais50

        documento50.Produtos = Venda50.Linhas.Select(Function(l) New AgProdutos With {
            .CodigoProduto = l.CodigoProduto, .Descricao = l.NomeDoProduto, .Quantidade = CStr(l.Quantidade), .PrecoUnitario = CStr(l.PrecoUnitario),
            .DescontoUnitario = CStr(l.DescontoUnitario), .TaxaIva = CStr(l.TaxaIva), .ValorIVA = CStr(l.IvaUnitario * l.Quantidade),
            .TaxaRetencao = "0", .ValorRetencao = "0", .PrecoTotal = CStr(l.TotalDaLinha)}).ToList()
        documento50.Impostos = Venda50.Linhas.GroupBy(Function(l) l.TaxaIva).Select(Function(g) New AgImposto With {
            .DescricaoIva = If(g.Key = 0, "Isento", "IVA"), .TaxaIva = CStr(g.Key),
            .IncidenciaIva = CStr(g.Sum(Function(l) (l.PrecoUnitario - l.DescontoUnitario) * l.Quantidade)),
            .ValorIva = CStr(g.Sum(Function(l) l.IvaUnitario * l.Quantidade))}).ToList()
        documento50.Retencoes = New List(Of AgRetencao)
        documento50.MotivosIsencao = Venda50.Linhas.Where(Function(l) l.TaxaIva = 0).Select(Function(l, i) New AgMotivo With {
            .Numeros = CStr(i + 1), .CodigosMotivo = l.CodigoIsencao, .NomesMotivo = l.MotivoIsencao, .ComentariosMotivo = l.NomeDoProduto}).ToList()

        documento50.FormasdePagamento = New List(Of AgFormaPagamento)
        Dim caixa50 As Double = If(IsNumeric(envio50.ValorCaixa), CDbl(envio50.ValorCaixa), 0)
        Dim formas50 = LISTA("formapagamento")
        If caixa50 > 0 Then PAGAMENTO(documento50, formas50.FirstOrDefault(Function(f) f("CodigoFormaPagamento") = "NU"), caixa50)
        If envio50.ValorBanco > 0 Then PAGAMENTO(documento50, formas50.FirstOrDefault(Function(f) f("CodigoFormaPagamento") <> "NU"), envio50.ValorBanco)
        documento50.CoordenadasBancarias = LISTA("banco").Where(Function(b) b("CodigoEmpresa") = envio50.CodigoEmpresaNasvendas).
            Select(Function(b) New AgBanco With {.Apelido = b("Apelido"), .ContaBancaria = b("ContaBancaria"), .Iban = b("Iban")}).ToList()
        Return documento50
    End Function

    Private Shared Sub PAGAMENTO(ByVal Documento50 As AgDocumento, ByVal Forma50 As Registo, ByVal Valor50 As Double)
        Documento50.FormasdePagamento.Add(New AgFormaPagamento With {
            .Numeracao = CStr(Documento50.FormasdePagamento.Count + 1), .CodigoFormaPagamento = Forma50("CodigoFormaPagamento"),
            .NomeForma = Forma50("NomeFormaPagamento"), .Valor = CStr(Valor50)})
    End Sub

    Private Function BUSCAR_LICENCA(ByVal Venda50 As String, ByVal Licenca50 As String) As LicencaGuardada
        Dim licenca = Licencas.FirstOrDefault(Function(l) l.CodigoVenda = Venda50 AndAlso l.CodigoLicenca = Licenca50)
        If licenca Is Nothing Then Throw New ErroDaApi(404, "Licença não encontrada: " & Licenca50)
        Return licenca
    End Function

#End Region

#Region "AJUDAS"

    Private Function LISTA(ByVal Tipo50 As String) As List(Of Registo)
        If Not Tabelas.ContainsKey(Tipo50) Then Tabelas(Tipo50) = New List(Of Registo)
        Return Tabelas(Tipo50)
    End Function

    Private Function BUSCAR(ByVal Tipo50 As String, ByVal Campo50 As String, ByVal Valor50 As String) As Registo
        Return LISTA(Tipo50).FirstOrDefault(Function(r) String.Equals(r(Campo50), Valor50, StringComparison.OrdinalIgnoreCase))
    End Function

    Private Shared Function OBRIGATORIO(ByVal Registo50 As Registo, ByVal Nome50 As String) As Registo
        If Registo50 Is Nothing Then Throw New ErroDaApi(404, Nome50 & " não encontrado")
        Return Registo50
    End Function

    ''' <summary>
    ''' A list asked for one company keeps only its records; asked for none, it keeps all.
    ''' </summary>
    Private Shared Function DA_EMPRESA(ByVal Empresa50 As String, ByVal Pedida50 As String) As Boolean
        Return String.IsNullOrEmpty(Pedida50) OrElse Empresa50 = Pedida50
    End Function

    Private Function PROXIMO(ByVal Chave50 As String) As Integer
        Dim actual As Integer = 0
        Contadores.TryGetValue(Chave50, actual)
        Contadores(Chave50) = actual + 1
        Return actual + 1
    End Function

    ''' <summary>
    ''' Numbers of the seed file and of the sale lines are written with a point for decimals.
    ''' </summary>
    Private Shared Function NUMERO(ByVal Texto50 As String) As Double
        Dim valor As Double = 0
        Double.TryParse(Texto50, NumberStyles.Float, CultureInfo.InvariantCulture, valor)
        Return valor
    End Function

#End Region

End Class
