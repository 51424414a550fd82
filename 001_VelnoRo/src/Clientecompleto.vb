''' <summary>
''' Holds one client record as forty String properties with no logic or validation, so every value,
''' including amounts, counts and dates, is text that callers must parse and check themselves.
''' </summary>
Public Class Clientecompleto

    Public Property CodigoEmpresaNosClientes As String
    Public Property CodigoCategoriaClienteNosClientes As String
    Public Property CodigoProvinciaNosClientes As String
    Public Property CodigoMunicipioNosClientes As String
    Public Property CodigoPaisNosClientes As String
    Public Property NomeDeUsuarioNosClientes As String
    Public Property CodigoCliente As String
    Public Property NomeDoCliente As String
    Public Property EnderecoCliente As String
    Public Property TelefoneCliente1 As String
    Public Property TelefoneCliente2 As String
    Public Property EmailCliente As String
    Public Property SiteCliente As String
    Public Property ContribuinteCliente As String
    Public Property ComentarioCliente As String
    Public Property CaminhoFotoCliente As String
    ''' <summary>
    ''' Kept as text rather than Boolean, so any string is accepted and the class gives no rule for
    ''' what counts as set.
    ''' </summary>
    Public Property ClienteExcluido As String
    Public Property CodigoDeContasCliente As String
    Public Property NomeCidadeCliente As String
    Public Property CodigoPostalCliente As String
    Public Property NumeroDoFaxCliente As String
    Public Property IdAutoFacturacaoCliente As String
    Public Property EnderecoDeExpedicaoCliente As String
    Public Property EnderecoDeFacturacao As String
    Public Property NomeDaRuaCliente As String
    Public Property NumeroDaPortaCliente As String
    Public Property NomeDeContactoNaEmpresaCliente As String
    ''' <summary>
    ''' Text, not a number: "0", an empty string and Nothing are three different states, and no
    ''' range is enforced.
    ''' </summary>
    Public Property LimiteDeCredito As String
    Public Property CompanyNameCliente As String
    ''' <summary>
    ''' Named like the other XML-suffixed members, yet typed as a plain String, so nothing here
    ''' checks that its content is well-formed.
    ''' </summary>
    Public Property EnderecoPadraoXML As String
    Public Property NumeroComprasDeProdutos As String
    Public Property NumeroComprasDeServicos As String
    Public Property VolumeDeComprasDeProdutos As String
    Public Property VolumeDeComprasDeServicos As String
    Public Property DataDaPrimeiraCompraCliente As String
    Public Property DataDaUltimaCompraCliente As String
    Public Property SaldoContacorrenteCliente As String
    Public Property CanalDeNotificacaoCliente As String
    Public Property DataRegistoCliente As String
    Public Property EstadoDeActivoDocliente As String

End Class
