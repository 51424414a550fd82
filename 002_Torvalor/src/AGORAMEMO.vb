Imports iTextSharp.text

Public Class AGORAMEMO

    ''' <summary>
    ''' Shared, so the whole application sees a single current image.
    ''' </summary>
    Public Shared Property Imagem_actual As iTextSharp.text.Image

    ''' <summary>
    ''' Extension without the leading dot.
    ''' </summary>
    Public Shared Property Extensao_do_ficheiro_de_Back_up As String = "torvalor"

    Public Shared Property Caminho_do_Banco_Interno80 As String = Application.StartupPath & "/TorvalorSystem.accdb"
    ''' <summary>
    ''' Built once, when the type initialises, from the path's value at that moment. It must stay
    ''' declared after Caminho_do_Banco_Interno80. Changing the path later does not update this
    ''' string.
    ''' </summary>
    Public Shared String_de_Conexao80 As String = "Provider='Microsoft.ACE.OLEDB.12.0';Data Source='" & Caminho_do_Banco_Interno80 & "'"

    Public Shared Property SenhaZip As String = "<ZIP_PASSWORD>"
    Public Shared Property Sufixo_para_proforma As String = "ProF"

    Public Shared Property Actualizacao As String = "Resposta"
    Public Shared Property Insercao As String = "Notificação"
    Public Shared Property Eleminacao As String = "Confirmação"
    Public Shared Property Validacao_de_dados As String = "Validação"

    ''' <summary>
    ''' Se false significa que passaria a ser emitido um RECIBO predefinidamente com o tipo base 'VM' PAG, ou seja, no lugar da FT no ato de Venda;
    ''' Se true, o recibo emitido seria apenas para controlar as contas extos e, Pagamentos_Correntes seria lançado ao lado, sem registo em Caixa físico apenas banco;
    ''' Se true, o Recibo_Multicaixa passaria a ser dinheiro...
    ''' </summary>
    Public Shared Property O_Recibo_Multicaixa_eh_dinhairo As Boolean = True

    Public Shared Property Mode_de_uso As String = "Formação"

    Public Shared Property Mensagem_de_Modo_de_uso As String = "Documento emitido para fins de formação"

    Public Shared Property Motivo_da_Isencao As String = "NÃO ADERIRU"
    Public Shared Property Codigo_da_Actividade_venda As String = "B"
    Public Shared Property Codigo_da_Actividade_PS As String = "C"
    Public Shared Property Documento_VD As Boolean = True

    Public Function CONTROLO_DA_COPIA_DE_SEGURANCA() As Boolean
    End Function

    ''' <summary>
    ''' Instance properties, unlike the shared ones above. Each new AGORAMEMO starts with its own
    ''' copy of these defaults.
    ''' </summary>
    Public Property Lancar_vendas_diarias_duma_vez_na_contabilidade As Boolean = False
    Public Property Versao_do_JALNEVAN As String = "3.0.0"
    'This is Versao do sistem nas SMS
    Public Property TEMPO_DO_TRIAL As Integer = 60

    Public Property Mostrar_Adjectivo_nas_SMS As Boolean = True

    Public Property Rodape_Publicidade_JALNEVAN As String = "Processado por software JALNEVAN (Sistema Integrado de Gestão Empresarial[900000001/900000002])"


    Public Function definir_rodape_publicidade(ByVal Quatro_Digitos_do_Hash50 As String) As String

    End Function

End Class
