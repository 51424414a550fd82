Imports Torvalor

''' <summary>
''' The texts and picture paths the printed invoice takes besides the sale's own values: the
''' customer header, the footers, the general information block and the logo and QR code files.
''' </summary>
Public Class AjudaRelatorio

    ''' <summary>
    ''' Torvalor's A4 customer header (salutation, name, NIF, phone, province - country) with the
    ''' address and email lines the document carries.
    ''' </summary>
    Public Shared Function Criar_Cabecalho_do_Cliente(ByVal Nome50 As String, ByVal Nif50 As String, ByVal Telefone50 As String, ByVal Email50 As String,
                                                      ByVal Pais50 As String, ByVal Provincia50 As String, ByVal Endereco50 As String) As String
        Dim Cabecalho50 As String = Criar.CABECALHO_CLIENTE_A4(Nome50, Nif50, Telefone50, Provincia50, Endereco50)
        If Pais50 <> "" Then Cabecalho50 = Cabecalho50.Replace(" - ANGOLA", " - " & UCase(Pais50))
        If Endereco50 <> "" And UCase(Endereco50) <> "VAZIO" Then Cabecalho50 = Cabecalho50 & vbNewLine & Endereco50
        If Email50 <> "" And UCase(Email50) <> "VAZIO" Then Cabecalho50 = Cabecalho50 & vbNewLine & "EMAIL: " & Email50
        Return Cabecalho50
    End Function

    ''' <summary>
    ''' The software's line at the foot of the invoice, as Torvalor's AGORAMEMO holds it.
    ''' </summary>
    Public Shared Function CRIAR_INFORMACAO_RODAPE_PUBLICIDADE() As String
        Return New AGORAMEMO().Rodape_Publicidade_JALNEVAN
    End Function

    ''' <summary>
    ''' No AGT certificate number stands in the files: the program runs in the mode AGORAMEMO
    ''' names ("Formação"), whose documents carry its message where the certificate line goes.
    ''' </summary>
    Public Shared Function CRIAR_INFORMACAO_DO_CERTIFICADO() As String
        Return AGORAMEMO.Mensagem_de_Modo_de_uso
    End Function

    ''' <summary>
    ''' A document that is not an invoice says so at its foot.
    ''' </summary>
    Public Shared Function CRIAR_INFORMACAO_RODAPE_DOCUMENTO_INTERNO() As String
        Return "Este documento não serve de factura"
    End Function

    ''' <summary>
    ''' The general information block, one "TITULO: valor" line each: date, due date, currency and
    ''' operator.
    ''' </summary>
    Public Shared Function CRIAR_INFORMACAO_GERAL11(ByVal DataHoraVenda50 As String, ByVal DataVencimento50 As String, ByVal CodigoMoeda50 As String, ByVal NomeUtilizador50 As String) As String
        Return "DATA: " & DataHoraVenda50 & vbNewLine &
               "VENCIMENTO: " & DataVencimento50 & vbNewLine &
               "MOEDA: " & CodigoMoeda50 & vbNewLine &
               "OPERADOR: " & NomeUtilizador50
    End Function

    ''' <summary>
    ''' The QR code picture of a sale, "QR/&lt;type&gt;&lt;code&gt;.png" in the data folder; "" when
    ''' there is none, so the report shows no picture.
    ''' </summary>
    Public Shared Function BUSCAR_CAMINHO_DO_CODIGO_QR(ByVal PastaDados50 As String, ByVal TipoDoc50 As String, ByVal CodigoVenda50 As String) As String
        Dim Caminho50 As String = PastaDados50 & "/QR/" & TipoDoc50 & CodigoVenda50 & ".png"
        If Validar.FotoQueExisteMesmo(Caminho50) Then Return Caminho50
        Return ""
    End Function

    ''' <summary>
    ''' The company logo, Logo.png in the data folder, as Torvalor's Validar looks for it; "" when
    ''' there is none.
    ''' </summary>
    Public Shared Function BUSCAR_CAMINHO_DA_LOGO_DA_EMPRESA(ByVal PastaDados50 As String) As String
        If Validar.Validar_Logo_da_empresa(PastaDados50) Then Return PastaDados50 & "/Logo.png"
        Return ""
    End Function

End Class
