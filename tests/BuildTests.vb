Imports VelnoRo

Public Class BuildTests

    <Fact>
    Public Sub Os_numeros_com_comprimento_fixo_vem_do_Converter()
        Assert.Equal("04H10", Torvalor.Converter.FORMATAR_MINUTO_EM_NUMERO_DE_HORAS_TEXTO(250))
        Assert.Equal("007", Torvalor.Converter.Converter_Numero_inteiro_em_String_e_definir_o_Comprimento(7, 3))
    End Sub

    <Fact>
    Public Sub A_assinatura_do_componente_Chilkat_verifica_com_a_chave_publica()
        Using chave As New Security.Cryptography.RSACryptoServiceProvider(1024)
            Dim assinatura = Torvalor.AssinaturaDIgital.ASSINAT_ESTE_TEXTO_CHILCAT(chave.ToXmlString(True), "FT 2025/1;100,00")
            Assert.True(Torvalor.AssinaturaDIgital.VERIFICAR_ASSINATURA("FT 2025/1;100,00", assinatura, chave.ToXmlString(False)))
            Assert.False(Torvalor.AssinaturaDIgital.VERIFICAR_ASSINATURA("FT 2025/1;100,01", assinatura, chave.ToXmlString(False)))
        End Using
    End Sub

    <Fact>
    Public Sub O_documento_da_factura_volta_do_JSON_com_as_suas_listas()
        Dim documento As New AgDocumento With {
            .CodigoDocumentoAGT = "FT 2025/1",
            .Cliente = New AgCliente With {.NomeCliente = "Ana"},
            .CoordenadasBancarias = New List(Of AgBanco) From {New AgBanco With {.Apelido = "BAI", .Iban = "AO06"}}}
        Dim lido = AgDocumento.CONVERTER_DE_JSON_PARA_DOCUMENTO(Newtonsoft.Json.JsonConvert.SerializeObject(documento))
        Assert.Equal("FT 2025/1", lido.CodigoDocumentoAGT)
        Assert.Equal("Ana", lido.Cliente.NomeCliente)
        Assert.Equal("[{""Apelido"":""BAI"",""ContaBancaria"":null,""Iban"":""AO06""}]", AgBanco.CONVERTER_LISTA_PARA_JSON(lido.CoordenadasBancarias))
    End Sub

End Class
