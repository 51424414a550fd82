''' <summary>
''' Builds a semicolon-separated text for a sale document, passes it with an XML private key to
''' AssinaturaDIgital.ASSINAT_ESTE_TEXTO_CHILKAT, and keeps the returned text in public fields. The
''' text holds the issue date formatted by Converter, the signing date-time, a document code, the
''' amount rounded to two places and formatted by Converter, and the previous signature. Origin "P"
''' (case-sensitive) uses the automatic code; any other origin uses the manual code and appends a
''' semicolon and the manual information. The four characters at positions 0, 10, 20 and 30 of the
''' result are kept, so it must be at least 31 characters long or Substring throws.
''' </summary>
Public Class PreAssinatura22222
    Public Teto_Assinado As String
    Public Quatro_caracteres As String
    Public Codigo_do_documentoAgtManual As String
    Public Codigo_do_documentoAgtAutomatico As String

    Public Sub New(ChaveprivadaXML50 As String, Codigo_do_documento_Automatico50 As String, Codigo_do_documento_Manual50 As String, Data_da_emissao_do_comento_de_venda50 As String, Data_e_Hora_da_AssinaturaAGT50 As String, Valor_Total_Com_Imposto50 As Double, Assinatura_Anterior50 As String, Origem_P_ou_I_ou_M50 As String, Informacao_de_Manualidade50 As String, Usar_Assinatura_digital50 As Boolean, Estamos_em_Teste50 As Boolean)
        Dim ddata = Converter.FORMATAR_DATA_DD_MM_AAAA_SEPARADOR_TRACO(CDate(Data_da_emissao_do_comento_de_venda50))
        Dim CodigoDoDocumento = Codigo_do_documento_Manual50
        Dim valor_a_mostrar As Double = CDbl(FormatNumber(Valor_Total_Com_Imposto50, 2))
        Dim Separador_Milhares = valor_a_mostrar.ToString("#,###.00")
        Dim SemEspaco = Replace(Separador_Milhares, " ", "")
        Dim Valor_final_AGT = Converter.COLOCAR_NO_FORMATO_AGT(valor_a_mostrar)
        Dim TextoExtra As String = ""
        If Origem_P_ou_I_ou_M50 = "P" Then
            TextoExtra = ""
            CodigoDoDocumento = Codigo_do_documento_Automatico50
        Else

            TextoExtra = ";" & Informacao_de_Manualidade50
            CodigoDoDocumento = Codigo_do_documento_Manual50
        End If
        Dim TextoFinal = ddata & ";" & Data_e_Hora_da_AssinaturaAGT50 & ";" & CodigoDoDocumento & ";" & Valor_final_AGT & ";" & Assinatura_Anterior50 & TextoExtra
        Dim assinado As String = AssinaturaDIgital.ASSINAT_ESTE_TEXTO_CHILKAT(ChaveprivadaXML50, TextoFinal)
        Dim S1 As String = assinado.Substring(0, 1)
        Dim S2 As String = assinado.Substring(10, 1)
        Dim S3 As String = assinado.Substring(20, 1)
        Dim S4 As String = assinado.Substring(30, 1)
        Dim quatro_letras = S1 & S2 & S3 & S4
        '' Criar a preassinatura
        Teto_Assinado = assinado
        Quatro_caracteres = quatro_letras
        Codigo_do_documentoAgtAutomatico = Codigo_do_documento_Automatico50
        Codigo_do_documentoAgtManual = Codigo_do_documento_Manual50
    End Sub

End Class
