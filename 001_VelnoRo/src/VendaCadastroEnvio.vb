''' <summary>
''' Groups one sale submission as public fields with no logic; most are Strings, and only the few
''' amounts and counts typed as numbers get any type checking.
''' </summary>
Public Class VendaCadastroEnvio

    Public CodigoEmpresaNasvendas As String
    Public CodigoCaixaIndividualNasVendas As String
    Public CodigoClienteNasvendas As String
    Public NomeDeUsuarioNasvendas As String
    Public CodigoAnoEconomicoNasVendas As String
    Public CodigoDiarioNasVendas As String
    Public CodigoActividadeEconomicaNasVendas As String
    Public CodigoMoedaNasVendas As String
    Public CodigoTipoDocumentoNasVendas As String
    Public CodigoSerieNasVendasAgt As String
    Public CodigoLojaNasVendas As String
    Public CodigoCaixaNasVendas As String
    Public CodigoVenda As String
    ''' <summary>
    ''' Plain text, so no date or time format is enforced here.
    ''' </summary>
    Public DataHoraVenda As String
    ''' <summary>
    ''' Unlike the bank amount below, this amount is text, so it is never parsed or checked as a
    ''' number.
    ''' </summary>
    Public ValorCaixa As String
    ''' <summary>
    ''' Amounts default to 0, so an omitted value cannot be told from a real zero. The bank amount
    ''' and the amount handed over keep their cents; the Integer ones hold no fractions.
    ''' </summary>
    Public ValorBanco As Double
    ''' <summary>
    ''' Assigning a fractional value with Option Strict Off rounds half to even, so 12.5 becomes 12;
    ''' values beyond Integer.MaxValue throw OverflowException.
    ''' </summary>
    Public ValorAdiantado As Integer
    Public ValorLiquidoEntregue As Double
    Public DescontoFinanceiro As Integer
    Public PrazoEmDias As Integer
    Public NumeroDePrestacoes As Integer
    ''' <summary>
    ''' Integer, so a value such as 2.5 cannot be kept and is rounded on assignment.
    ''' </summary>
    Public TaxaJurosDaVenda As Integer
    Public DataEnvioDaMercadoria As String
    Public LocalDeEntregaDosprodutos As String
    Public EnderecoDeCargaXML As String
    Public EnderecoDeDescargaXML As String
    Public TipoDeEmissao As String
    Public FormasDePagamentoXML As String
    Public AcordosXML As String
    Public OrderReferencesAGT As String
    Public ReferencesAGT As String
    Public CodigoDaPreFactura As String
    Public CodigoDaPreFacturaAGT As String
    Public NomeCompletoEstaticoDoUtilizador As String
    Public EhPrestacaoDeServico As String
    Public Observaca1 As String
    Public Observaca2 As String
    Public CodigoActividadeEconomicaAGT As String
    Public ListaDeprodutosXML As String
    Public CodigoModuloNasVendas As String

End Class
