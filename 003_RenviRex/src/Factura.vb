' Turns JSON arrays of invoice rows into column texts. Each constructor parses one array, walks
' its objects in order, fills one list per field and joins each list with vbNewLine, so line i of
' every property comes from the same array element. Money and rate fields go through CDbl and then
' Torvalor.Converter.COLOCAR_NO_FORMATO_CLIENTE, while text fields are copied as they are. The
' classes share no state, and each instance is filled once, in its constructor. Factura builds the
' company header text from plain arguments instead of JSON.
Imports Newtonsoft.Json.Linq
Public Class FacturaBancos

    Public Property Numeros As String
    Public Property CodigosNomes As String
    Public Property NomesContas As String
    Public Property ComentariosIbans As String


    Public Sub New(Json50 As String)
        Dim Linhas = JArray.Parse(Json50)
        Dim nums As New List(Of String)
        Dim CodigosNomes As New List(Of String)
        Dim NomesContas As New List(Of String)
        Dim ComentariosIbans As New List(Of String)


        ' Each element must be a JSON object with every key read below, because a missing key
        ' gives Nothing and calling ToString on it throws.
        For Each itm As JObject In Linhas
            ' The row number comes from position rather than from the JSON, so three banks give
            ' "1", "2" and "3" on separate lines.
            nums.Add((nums.Count + 1).ToString)
            CodigosNomes.Add(itm("Apelido").ToString)
            NomesContas.Add(itm("ContaBancaria").ToString)
            ComentariosIbans.Add(itm("Iban").ToString)
        Next

        Me.Numeros = String.Join(vbNewLine, nums)
        ' Me is needed here because the local lists have the same names as the properties and hide
        ' them.
        Me.CodigosNomes = String.Join(vbNewLine, CodigosNomes)
        Me.NomesContas = String.Join(vbNewLine, NomesContas)
        Me.ComentariosIbans = String.Join(vbNewLine, ComentariosIbans)
    End Sub
End Class

Public Class FacturaIsencoes

    Public Property Numeros As String
    Public Property CodigosMotivo As String
    Public Property NomesMotivo As String
    Public Property ComentariosMotivo As String
    Public Property TotalProdutosIsentos As String

    Public Sub New(Json50 As String)
        Dim Linhas = JArray.Parse(Json50)
        Dim Nums As New List(Of String)
        Dim CodigosMotivo As New List(Of String)
        Dim NomesMotivo As New List(Of String)
        Dim ComentariosMotivo As New List(Of String)
        Dim count As Integer = 0
        For Each itm As JObject In Linhas
            Dim CodigoColetado = itm("CodigosMotivo").ToString
            ' Rows whose code is "IVA" are dropped. For codes "IVA", "M10" and "M11", only the
            ' last two rows are kept and the total is 2.
            If CodigoColetado <> "IVA" Then

                ' The number is copied from the JSON rather than recounted, so dropping rows can
                ' leave gaps such as "2" and "3".
                Nums.Add(itm("Numeros").ToString)
                CodigosMotivo.Add(itm("CodigosMotivo").ToString)
                NomesMotivo.Add(itm("NomesMotivo").ToString)
                ComentariosMotivo.Add(itm("ComentariosMotivo").ToString)
                count += 1
            End If
        Next

        Me.Numeros = String.Join(vbNewLine, Nums)
        Me.CodigosMotivo = String.Join(vbNewLine, CodigosMotivo)
        Me.NomesMotivo = String.Join(vbNewLine, NomesMotivo)
        Me.ComentariosMotivo = String.Join(vbNewLine, ComentariosMotivo)
        ' The Integer count is stored through implicit conversion to String, and an empty array
        ' gives "0".
        Me.TotalProdutosIsentos = count
    End Sub
End Class

Public Class FacturaIVA

    Public Property DescricaoIva As String
    Public Property TaxaIva As String
    Public Property IncidenciaIva As String
    Public Property ValorIva As String

    Public Sub New(Json50 As String)
        Dim descricoes As New List(Of String)
        Dim Taxas As New List(Of String)
        Dim Incidencias As New List(Of String)
        Dim Valores As New List(Of String)
        ' Parsing and conversion both sit inside the Try. If any element fails, the exception is
        ' discarded and the joins below use only what was collected. In that case descricoes can
        ' hold one more entry than the other lists, because the description is added before the
        ' rate is converted.
        Try
            Dim Linhas = JArray.Parse(Json50)

            For Each itm As JObject In Linhas
                descricoes.Add(itm("DescricaoIva").ToString)
                Dim valorTaxa As String = itm("TaxaIva")
                ' CDbl reads the text with the current thread culture, so the decimal separators
                ' in the JSON must match that culture.
                ' Rates are shown as percentages, while bases and amounts are shown in kwanza.
                Taxas.Add(Torvalor.Converter.COLOCAR_NO_FORMATO_CLIENTE(CDbl(valorTaxa), False, "%", 4))
                Dim valorIncidencia As String = itm("IncidenciaIva")
                Incidencias.Add(Torvalor.Converter.COLOCAR_NO_FORMATO_CLIENTE(CDbl(valorIncidencia), False, "AOA", 4))
                Dim valorValor As String = itm("ValorIva")
                Valores.Add(Torvalor.Converter.COLOCAR_NO_FORMATO_CLIENTE(CDbl(valorValor), False, "AOA", 4))
            Next

        Catch ex As Exception

        End Try


        ' With no rows, every property becomes an empty string.
        Me.DescricaoIva = String.Join(vbNewLine, descricoes)
        Me.TaxaIva = String.Join(vbNewLine, Taxas)
        Me.IncidenciaIva = String.Join(vbNewLine, Incidencias)
        Me.ValorIva = String.Join(vbNewLine, Valores)

    End Sub
End Class

Public Class FacturaPagamentos

    Public Property Numeracao As String
    Public Property CodigoFormaPagamento As String
    Public Property NomeForma As String
    Public Property Valores As String


    Public Sub New(Json50 As String)

        Dim Linhas = JArray.Parse(Json50)
        Dim nums As New List(Of String)
        Dim CodigoFormaPagamentos As New List(Of String)
        Dim NomeFormas As New List(Of String)
        Dim Valores As New List(Of String)

        ' Each row keeps its own Numeracao from the JSON, and only Valor goes through the numeric
        ' conversion.
        For Each itm As JObject In Linhas
            nums.Add(itm("Numeracao").ToString)
            CodigoFormaPagamentos.Add(itm("CodigoFormaPagamento").ToString)
            NomeFormas.Add(itm("NomeForma").ToString)
            Dim valor As String = itm("Valor")
            Valores.Add(Torvalor.Converter.COLOCAR_NO_FORMATO_CLIENTE(CDbl(valor), False, "AOA", 4))
        Next

        Me.Numeracao = String.Join(vbNewLine, nums)
        Me.CodigoFormaPagamento = String.Join(vbNewLine, CodigoFormaPagamentos)
        Me.NomeForma = String.Join(vbNewLine, NomeFormas)
        Me.Valores = String.Join(vbNewLine, Valores)

    End Sub


End Class

Public Class FacturaRetencoes

    Public Property DescricaoIpu As String
    Public Property TaxaIpu As String
    Public Property IncidenciaIpu As String
    Public Property ValorIpu As String


    Public Sub New(Json50 As String)

        ' This constructor has no Try, unlike FacturaIVA, so a parse error or a failed CDbl on any
        ' row propagates out of New.
        Dim Linhas = JArray.Parse(Json50)

        Dim DescricaoIpu As New List(Of String)
        Dim TaxaIpu As New List(Of String)
        Dim IncidenciaIpu As New List(Of String)
        Dim ValorIpu As New List(Of String)

        For Each itm As JObject In Linhas
            DescricaoIpu.Add(itm("DescricaoIpu").ToString)

            Dim valorTaxa As String = itm("TaxaIpu")
            TaxaIpu.Add(Torvalor.Converter.COLOCAR_NO_FORMATO_CLIENTE(CDbl(valorTaxa), False, "%", 4))
            Dim valorIncidencia As String = itm("IncidenciaIpu")
            IncidenciaIpu.Add(Torvalor.Converter.COLOCAR_NO_FORMATO_CLIENTE(CDbl(valorIncidencia), False, "AOA", 4))
            Dim valorValor As String = itm("ValorIpu")
            ValorIpu.Add(Torvalor.Converter.COLOCAR_NO_FORMATO_CLIENTE(CDbl(valorValor), False, "AOA", 4))
        Next

        ' Me is needed because the local lists have the same names as the properties they fill.
        Me.DescricaoIpu = String.Join(vbNewLine, DescricaoIpu)
        Me.TaxaIpu = String.Join(vbNewLine, TaxaIpu)
        Me.IncidenciaIpu = String.Join(vbNewLine, IncidenciaIpu)
        Me.ValorIpu = String.Join(vbNewLine, ValorIpu)

    End Sub

End Class

''' <summary>
''' The invoice's own texts, beside the table helpers above.
''' </summary>
Public Class Factura

    ''' <summary>
    ''' The lines under the company name: address, province - country (as EnderecoAGT writes its
    ''' report header), then NIF, phone and email.
    ''' </summary>
    Public Shared Function CRIAR_CABECALHO_DA_EMPRESA(ByVal Nif50 As String, ByVal Telefone50 As String, ByVal Email50 As String,
                                                      ByVal Pais50 As String, ByVal Provincia50 As String, ByVal Endereco50 As String) As String
        ' Only the province and country line is upper-cased, and the result has no trailing
        ' newline. For example, "Luanda" and "Angola" give the second line "LUANDA - ANGOLA".
        Return Endereco50 & vbNewLine &
               UCase(Provincia50 & " - " & Pais50) & vbNewLine &
               "NIF: " & Nif50 & vbNewLine &
               "TEL: " & Telefone50 & vbNewLine &
               "EMAIL: " & Email50
    End Function

End Class
