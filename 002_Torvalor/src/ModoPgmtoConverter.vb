Imports System.Xml

''' <summary>
''' Represents one payment form as code, name and amount, and converts between payment forms and an
''' XML text whose root FormasdePagamento holds one Forma element per form, each with Codigo, Nome
''' and Valor children.
''' </summary>
Public Class ModoPgmtoConverter
    Property Designacao As String
    Property CodigoAGT As String
    Property Valor As Double

    ''' <summary>
    ''' Builds that XML from a grid whose columns 0, 1 and 2 hold code, name and amount; rows whose
    ''' amount is non-numeric, zero or negative are left out, so an empty grid yields just the root
    ''' element.
    ''' </summary>
    Public Shared Function DE_GRID_PARA_XML(Tabela As DataGridView)
        Dim Texto_XML As New XmlDocument
        Texto_XML.LoadXml("<FormasdePagamento></FormasdePagamento>")
        Dim novoTEXTOLinha
        Dim CodigoAGT As String
        Dim FormaNOME As String
        For Each Linha As DataGridViewRow In Tabela.Rows
            Dim Valor As Double = 0
            If IsNumeric(Linha.Cells(2).Value) Then
                Valor = Linha.Cells(2).Value
            End If
            CodigoAGT = Linha.Cells(0).Value
            FormaNOME = Linha.Cells(1).Value
            If Valor > 0 Then
                Dim novoLINHA As XmlElement = Texto_XML.CreateElement("Forma")
                ' Code and name are escaped so characters such as & or < stay as text inside
                ' InnerXml; the amount is turned into text by VB conversion, which follows the
                ' current culture, and DE_TEXTO_PARA_LISTA reads it back the same way.
                novoTEXTOLinha = "<Codigo>" & Security.SecurityElement.Escape(CodigoAGT) & "</Codigo><Nome>" & Security.SecurityElement.Escape(FormaNOME) & "</Nome><Valor>" & Valor & "</Valor>"
                novoLINHA.InnerXml = novoTEXTOLinha
                Texto_XML.DocumentElement.AppendChild(novoLINHA)
            End If
        Next
        Return Texto_XML.InnerXml
    End Function

    ''' <summary>
    ''' Produces the same XML as DE_GRID_PARA_XML, plus totals split by column 3: for rows 100
    ''' CAIXA, 50 banco and 30 with any other text, cash is 100, bank 50, Valor_a_prazo 30 and
    ''' Valor_Total 180.
    ''' </summary>
    Public Shared Function DE_GRID_PARA_XML_E_TOTAL(Tabela As DataGridView) As FormaDePgmtDaFacturaresumo
        Dim Texto_XML As New XmlDocument
        Texto_XML.LoadXml("<FormasdePagamento></FormasdePagamento>")
        Dim novoTEXTOLinha
        Dim CodigoAGT As String
        Dim FormaNOME As String
        Dim TotalCaixa As Double
        Dim TotalBanco As Double
        Dim TotalPrazo As Double
        Dim TotalGeral As Double
        For Each Linha As DataGridViewRow In Tabela.Rows
            Dim Valor As Double = 0
            If IsNumeric(Linha.Cells(2).Value) Then
                Valor = Linha.Cells(2).Value
            End If
            CodigoAGT = Linha.Cells(0).Value
            FormaNOME = Linha.Cells(1).Value
            If Valor > 0 Then
                Dim novoLINHA As XmlElement = Texto_XML.CreateElement("Forma")
                novoTEXTOLinha = "<Codigo>" & Security.SecurityElement.Escape(CodigoAGT) & "</Codigo><Nome>" & Security.SecurityElement.Escape(FormaNOME) & "</Nome><Valor>" & Valor & "</Valor>"
                novoLINHA.InnerXml = novoTEXTOLinha
                Texto_XML.DocumentElement.AppendChild(novoLINHA)
                ' UCase makes the comparison case-insensitive; any text other than CAIXA or BANCO,
                ' including an empty cell, falls through to Valor_a_prazo.
                Dim modopagt As String = UCase(Linha.Cells(3).Value)
                If modopagt = "CAIXA" Then
                    TotalCaixa += Valor
                ElseIf modopagt = "BANCO" Then
                    TotalBanco += Valor
                Else
                    TotalPrazo += Valor
                End If
                TotalGeral = TotalGeral + Valor
            End If
        Next
        Dim Formas_em_XML As Object = Texto_XML.InnerXml
        Dim Manipulador_daResumo As New FormaDePgmtDaFacturaresumo
        Manipulador_daResumo.Texto = Formas_em_XML
        Manipulador_daResumo.Valor_Caixa = TotalCaixa
        Manipulador_daResumo.Valor_Banco = TotalBanco
        Manipulador_daResumo.Valor_a_prazo = TotalPrazo
        Manipulador_daResumo.Valor_Total = TotalGeral
        Return Manipulador_daResumo
    End Function

    ''' <summary>
    ''' Builds the same XML for a single form from its arguments, with no check that the amount is
    ''' positive, and puts the whole amount in the one bucket chosen by Conta50, as in the grid
    ''' version.
    ''' </summary>
    Public Shared Function DE_NUMEROS_PARA_XML_E_TOTAIS(Nome_da_Forma50 As String, Codigo_da_Forma50 As String, Conta50 As String, Valor50 As Double) As FormaDePgmtDaFacturaresumo
        Dim Formas_em_XML As Object = "<FormasdePagamento>" &
            "<Forma>" &
            "<Codigo>" & Security.SecurityElement.Escape(Codigo_da_Forma50) & "</Codigo>" &
            "<Nome>" & Security.SecurityElement.Escape(Nome_da_Forma50) & "</Nome>" &
            "<Valor>" & Valor50 & "</Valor>" &
            "</Forma>" &
            "</FormasdePagamento>"
        Dim modp = UCase(Conta50)
        Dim TotalCaixa As Double
        Dim TotalBanco As Double
        Dim TotalPrazo As Double
        If UCase(Conta50) = "CAIXA" Then
            TotalCaixa = Valor50
        ElseIf UCase(Conta50) = "BANCO" Then
            TotalBanco = Valor50
        Else
            TotalPrazo = Valor50
        End If

        Dim Manipulador_daResumo As New FormaDePgmtDaFacturaresumo
        Manipulador_daResumo.Texto = Formas_em_XML
        Manipulador_daResumo.Valor_Caixa = TotalCaixa
        Manipulador_daResumo.Valor_Banco = TotalBanco
        Manipulador_daResumo.Valor_a_prazo = TotalPrazo
        Manipulador_daResumo.Valor_Total = Valor50
        Return Manipulador_daResumo
    End Function

    Public Shared Function DE_TEXTO_PARA_LISTA(Forma_em_Texto0 As String) As List(Of ModoPgmtoConverter)
        Dim Lista As New List(Of ModoPgmtoConverter)
        ' Text of 14 characters or fewer yields an empty list without parsing; longer text must be
        ' well-formed XML or LoadXml throws, and each Forma needs Codigo, Nome and Valor children.
        If Forma_em_Texto0.Length > 14 Then
            Dim Texto_XML As New XmlDocument
            Texto_XML.LoadXml(Forma_em_Texto0)
            Dim Colecao As XmlNodeList = Texto_XML.SelectNodes("/FormasdePagamento/Forma")
            For Each noFORMA As XmlNode In Colecao
                Dim novo As New ModoPgmtoConverter
                novo.CodigoAGT = noFORMA("Codigo").InnerText
                novo.Designacao = noFORMA("Nome").InnerText
                ' The Valor text is converted to Double under the current culture, matching how
                ' the writers above produced it.
                novo.Valor = noFORMA("Valor").InnerText
                Lista.Add(novo)
            Next
        End If
        Return Lista
    End Function

End Class
