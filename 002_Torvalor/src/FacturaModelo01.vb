''' <summary>
''' Holds the fields of one invoice or report line as auto-implemented properties with no logic of
''' their own. These cover document and customer identifiers, unit price and quantity, totals,
''' change, discount, amounts paid and handed over, tax, dollar totals and their text in words, date
''' and time as strings, and company, manager, bank and logo header texts. Nothing is computed here:
''' Total, Troco and the other figures hold whatever the caller assigns. Unset numbers stay 0 and
''' unset strings stay Nothing.
''' </summary>
Public Class FacturaModelo01

    Property Numeracao As String
    Property Designacao As String
    Property NomeCliente As String
    Property NumeroFactura As String
    Property PrecoUnitario As Double
    Property Quantidade As Integer

    Property Total As Double
    Property TotalEmDivida As Double
    Property TotalGeralLiquido As Double
    Property TotalGeral As Double

    ''TotalPorExtenso em kwanzas(AOA)
    Property TotalPorExtenso As String
    Property legendaPorExtensoEemDolar As String

    ''TotalPorExtenso em dolar(USD)
    Property TotalPorExtensoEemDolar As String

    Property Troco As Double
    Property Desconto As Double
    Property Valor_Pago As Double
    Property Valor_Entregue As Double

    Property ImpostoConsumo As Double
    Property SubTotalGeral As Double
    Property TotalGeralEmDolar As Double

    Property Data As String
    Property Hora As String

    Property TITULO_DO_RELATORIO As String
    Property CabecalhoDoRelatorio As String
    Property DADOS_DA_EMPRESA_PARA_CABECALHO As String
    Property DATA_ASSINATURA As String
    Property NOME_DA_EMPRESA As String
    Property NomeDoSenhorUtilizador As String
    Property NOME_DO_GERENTE As String
    Property USERNAME As String
    Property CaminhoLogo1 As String
    Property Banco01 As String
    Property Banco02 As String
    Property ContaBancaria01 As String
    Property ContaBancaria02 As String
    Property IBAM01 As String
    Property IBAM02 As String
    Property InformacaoBancaria01 As String


    Property NIF As String
    Property ENDERECO As String
    Property TELEFONE As String
    Property EMAIL As String
    Property Foto As String

    Property AuxNomeProdutoDetalhadoFP As String


End Class
