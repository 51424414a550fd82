Imports Newtonsoft.Json
Imports VelnoRo

''' <summary>
''' Sales on the back-end: record, fetch the invoice document, cancel.
''' </summary>
Public Module Venda

    ''' <summary>
    ''' The invoice document (AgDocumento) of the sale IdVenda50 with AGT code IdVendaAGT50 in the
    ''' store CodigoLoja50, as JSON. The document type travels along; the codes find the sale.
    ''' </summary>
    Public Function BUSCAR_JSON_DE_UMA_FACTURA(ByVal CodigoLoja50 As String, ByVal IdVenda50 As String, ByVal IdVendaAGT50 As String, ByVal TipoDoc50 As String) As String
        Return CHAMAR_API("vendas/documento?loja=" & Uri.EscapeDataString(CodigoLoja50 & "") & "&venda=" & Uri.EscapeDataString(IdVenda50 & "") &
                          "&agt=" & Uri.EscapeDataString(IdVendaAGT50 & "") & "&tipo=" & Uri.EscapeDataString(TipoDoc50 & ""))
    End Function

    Public Function CONVERTER_VENDA_PARA_JSON(ByVal Venda50 As VendaCadastroEnvio) As String
        Return JsonConvert.SerializeObject(Venda50)
    End Function

    ''' <summary>
    ''' Records the sale; returns the back-end's JSON (VendaCadastroResposta).
    ''' </summary>
    Public Function CADASTRAR_NOVA_VENDA(ByVal Json50 As String) As String
        Return CHAMAR_API("vendas/cadastrar", Json50)
    End Function

    Public Function CONVERTER_JSON_DE_RESPOSTA_PARA_OBJECTO(ByVal Json50 As String) As VendaCadastroResposta
        Return JsonConvert.DeserializeObject(Of VendaCadastroResposta)(Json50)
    End Function

    ''' <summary>
    ''' Cancels the sale (its state becomes "A").
    ''' </summary>
    Public Function ANULAR_VENDA(ByVal IdVenda50 As String) As vendaRespostaAnulacao
        Dim pedido50 = JsonConvert.SerializeObject(New With {.CodigoVenda = IdVenda50, .Username = Navegacao.Username})
        Return JsonConvert.DeserializeObject(Of vendaRespostaAnulacao)(CHAMAR_API("vendas/anular", pedido50))
    End Function

End Module
