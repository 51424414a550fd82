Imports Newtonsoft.Json
Imports VelnoRo

' VelnoRo's jobs: the sample list builders, the JSON converters the invoice print reads, the header
' and totals builders, and the invoice document going to JSON and back.
Public Class VelnoRoTests

    <Fact>
    Public Sub As_listas_de_exemplo_e_os_seus_JSON()
        Dim Produtos = AgProdutos.LISTAR()
        Assert.Equal(2, Produtos.Count)
        ' The values are strings, so each goes through CDbl before the first sample product's
        ' total is checked against quantity times unit price.
        Assert.Equal(CDbl(Produtos(0).PrecoTotal), CDbl(Produtos(0).Quantidade) * CDbl(Produtos(0).PrecoUnitario))
        ' Only the first sample retention is taken. Every property is written as a JSON string, in
        ' the order shown, so the expected array has one element: 10 on 1000 gives 100.
        Assert.Equal("[{""DescricaoIpu"":""Retenção na Fonte - NORMAL"",""TaxaIpu"":""10"",""IncidenciaIpu"":""1000"",""ValorIpu"":""100""}]",
                     AgRetencao.CONVERTER_LISTA_PARA_JSON(AgRetencao.LISTAR().Take(1).ToList()))
        ' The payment-method list goes to JSON and back through Newtonsoft, and two of the sample
        ' methods must still carry Valor as the string "1000".
        Assert.Equal(2, JsonConvert.DeserializeObject(Of List(Of AgFormaPagamento))(AgFormaPagamento.CONVERTER_LISTA_PARA_JSON(AgFormaPagamento.LISTAR())).Where(Function(f) f.Valor = "1000").Count())
        ' Only Numeros and CodigosMotivo are set, yet the other two fields serialize as "777".
        ' AgMotivo therefore gives them a non-null starting value, unlike AgImposto below, whose
        ' unset fields come out as null.
        Assert.Equal("[{""Numeros"":""1"",""CodigosMotivo"":""M00"",""NomesMotivo"":""777"",""ComentariosMotivo"":""777""}]",
                     AgMotivo.CONVERTER_LISTA_PARA_JSON(New List(Of AgMotivo) From {New AgMotivo With {.Numeros = "1", .CodigosMotivo = "M00"}}))
        Assert.Equal("[{""DescricaoIva"":""IVA"",""TaxaIva"":""14"",""IncidenciaIva"":null,""ValorIva"":null}]",
                     AgImposto.CONVERTER_LISTA_PARA_JSON(New List(Of AgImposto) From {New AgImposto With {.DescricaoIva = "IVA", .TaxaIva = "14"}}))
        ' An empty list gives "[]", not null or an empty string.
        Assert.Equal("[]", AgBanco.CONVERTER_LISTA_PARA_JSON(New List(Of AgBanco)))
    End Sub

    <Fact>
    Public Sub A_informacao_geral_tem_o_vencimento_contado_da_data_da_venda()
        COM_CULTURA("pt-PT",
            Sub()
                Dim Informacao = AgInformacao.CRIAR("1", "ana", "Ana Lopes", "Cert", "c1", "c2", "pub", "AOA", "Kwanza", #1/15/2025#, #1/15/2025 10:00:00 AM#, #1/16/2025#, "30")
                ' The due date is the sale date plus the day count: 15 Jan + 30 days = 14 Feb.
                ' Counting from the third date (16 Jan) would give 15 Feb.
                Assert.Equal(#2/14/2025#, CDate(Informacao.DataVencimento))
                Assert.Equal(#1/15/2025 10:00:00 AM#, CDate(Informacao.DataHoraVenda))
                Assert.Equal({"ana", "Ana Lopes", "AOA", "0", "0", "1"}, {Informacao.Username, Informacao.NomeUtilizador, Informacao.CodigoMoeda, Informacao.PrazoEmDias, Informacao.TaxaDeJuros, Informacao.NumeroPrestacoes})
                ' A day count that is not numeric makes CRIAR throw rather than fall back to a
                ' default.
                Assert.ThrowsAny(Of Exception)(Function() AgInformacao.CRIAR("1", "", "", "", "", "", "", "", "", Now, Now, Now, "trinta"))
            End Sub)
    End Sub

    <Fact>
    Public Sub Os_totais_descontam_iva_adiantamento_e_retencao()
        ' The asserted values fit this arithmetic: 1000 − 100 = 900 without VAT, 900 + 126 = 1026
        ' with tax, and 1026 − 26 − 200 − 50 = 750 still to pay.
        Dim Totais = AgTotais.CRIAR(1000, 100, 26, 126, 200, 50)
        Assert.Equal({900.0, 1026, 750}, {CDbl(Totais.TotalSemIVA), CDbl(Totais.GlobalValorLiquidoComImposto), CDbl(Totais.GlobalValorLiquidoPorPagar)})
        COM_CULTURA("pt-PT",
            Sub()
                ' The same arithmetic with cents, run under pt-PT so CDbl reads the string totals
                ' with that culture's decimal separator: 1000.5 − 0.5 = 1000, 1000 + 140 = 1140,
                ' 1140 − 0.25 = 1139.75.
                Dim ComCentimos = AgTotais.CRIAR(1000.5, 0.5, 0, 140, 0, 0.25)
                Assert.Equal({1000.0, 1140, 1139.75}, {CDbl(ComCentimos.TotalSemIVA), CDbl(ComCentimos.GlobalValorLiquidoComImposto), CDbl(ComCentimos.GlobalValorLiquidoPorPagar)})
            End Sub)
    End Sub

    <Fact>
    Public Sub O_documento_da_factura_volta_do_JSON_com_as_suas_listas()
        Dim Documento As New AgDocumento With {
            .CodigoDocumentoAGT = "FT 2025/1",
            .Cliente = New AgCliente With {.NomeCliente = "Ana"},
            .TotaisDocumento = AgTotais.CRIAR(1000, 100, 26, 126, 200, 50),
            .Produtos = AgProdutos.LISTAR(),
            .CoordenadasBancarias = New List(Of AgBanco) From {New AgBanco With {.Apelido = "BAI", .Iban = "AO06"}}}
        ' JsonConvert writes the document and the class's own converter reads it back, so both
        ' must agree on property names and nesting.
        Dim Lido = AgDocumento.CONVERTER_DE_JSON_PARA_DOCUMENTO(JsonConvert.SerializeObject(Documento))
        ' Index 1 is the second sample product, and the amount due comes back as the string "750"
        ' worked out in the totals test.
        Assert.Equal({"FT 2025/1", "Ana", "750", "Mandioca"}, {Lido.CodigoDocumentoAGT, Lido.Cliente.NomeCliente, Lido.TotaisDocumento.GlobalValorLiquidoPorPagar, Lido.Produtos(1).Descricao})
        Assert.Equal("[{""Apelido"":""BAI"",""ContaBancaria"":null,""Iban"":""AO06""}]", AgBanco.CONVERTER_LISTA_PARA_JSON(Lido.CoordenadasBancarias))
        ' A number where the product list is expected makes the conversion fail, and the exception
        ' message carries the prefix checked next.
        Dim Erro = Assert.ThrowsAny(Of Exception)(Function() AgDocumento.CONVERTER_DE_JSON_PARA_DOCUMENTO("{""Produtos"": 5}"))
        Assert.StartsWith("Erro ao converter JSON para documento:", Erro.Message)
    End Sub

End Class
