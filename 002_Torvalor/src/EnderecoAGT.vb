' Holds a postal address and converts it between XML, objects and display text. Writers build an
' Endereco element, or an Enderecos list of them, by string concatenation with the nine children
' in a fixed order. Readers parse with XmlDocument and look children up by name, so order is free
' but all nine must be present. CONVERTER_DE_XML_PARA_AGT is the single-address reader the text
' formatters build on. It also fills EnderecoCompleto through CRIAR_ENDERECO_DETALHADO and
' NomePais through Converter. The marker "VAZIO" (any case) and "0" stand for no address.
Imports System.Xml

Public Class EnderecoAGT
    Property EnderecoStringXML As String
    Property EnderecoTipoAGT As EnderecoAGT
    Property Porta As String
    Property Rua As String
    Property EnderecoCompleto As String
    Property Bairro As String
    Property Referecia As String
    Property Cidade As String
    Property CodigoPostal As String
    Property Provincia As String
    Property CodigoPais As String
    Property NomePais As String
    Property Municipio As String
    ''' <summary>
    ''' CONVERTER_DE_XML_PARA_AGT sets this True when it parsed an address and False when it
    ''' received the empty marker. The list reader leaves it False.
    ''' </summary>
    Property EhMesmoEndereco As Boolean
    Property ObsEnderecoParaRelatorio As String
    Shared Function CONVERTER_DE_XML_PARA_LISTA_AGT(Endereco_em_XML500) As List(Of EnderecoAGT)
        Dim Endereco_Lista As New List(Of EnderecoAGT)
        ' The result is an empty list for "VAZIO" in any case, for "0", or for text of two
        ' characters or fewer.
        If UCase(Endereco_em_XML500) <> "VAZIO" And Endereco_em_XML500 <> "0" And Endereco_em_XML500.Length > 2 Then
            Dim docu As New XmlDocument
            docu.XmlResolver = Nothing
            docu.LoadXml(Endereco_em_XML500)
            ' Only Endereco elements directly under an Enderecos root are read, as
            ' CONVERTER_DE_LISTA_AGT_PARA_XML writes them. A child missing from any element makes
            ' InnerText run on Nothing and throw. EnderecoCompleto and NomePais are not filled
            ' here.
            Dim nodeList As XmlNodeList = docu.SelectNodes("/Enderecos/Endereco")
            For Each NoDoEndereco As XmlNode In nodeList
                Dim n_endereco As New EnderecoAGT
                n_endereco.Porta = NoDoEndereco("NumeroDaPorta").InnerText
                n_endereco.Rua = NoDoEndereco("NomeDaRua").InnerText
                n_endereco.Cidade = NoDoEndereco("Cidade").InnerText
                n_endereco.CodigoPostal = NoDoEndereco("CodigoPostal").InnerText
                n_endereco.Bairro = NoDoEndereco("Bairro").InnerText
                n_endereco.Referecia = NoDoEndereco("Referencia").InnerText
                n_endereco.Municipio = NoDoEndereco("Municipio").InnerText
                n_endereco.Provincia = NoDoEndereco("Provincia").InnerText
                n_endereco.CodigoPais = NoDoEndereco("CodigoPais").InnerText
                Endereco_Lista.Add(n_endereco)
            Next
            Return Endereco_Lista
        Else
            Return Endereco_Lista
        End If
    End Function
    ''' <summary>
    ''' An empty list gives "&lt;Enderecos&gt;&lt;/Enderecos&gt;", which
    ''' CONVERTER_DE_XML_PARA_LISTA_AGT parses back to an empty list. NomePais and EnderecoCompleto
    ''' are not written.
    ''' </summary>
    Shared Function CONVERTER_DE_LISTA_AGT_PARA_XML(eNDERECOS_DE_eXPEDICAO50 As List(Of EnderecoAGT))
        Dim eNDERECO_XML = "<Enderecos>"
        For Each no As EnderecoAGT In eNDERECOS_DE_eXPEDICAO50
            eNDERECO_XML &= "<Endereco><CodigoPais>" & no.CodigoPais & "</CodigoPais><Provincia>" & no.Provincia & "</Provincia><Municipio>" & no.Municipio & "</Municipio><Cidade>" & no.Cidade & "</Cidade><Bairro>" & no.Bairro & "</Bairro><NomeDaRua>" & no.Rua & "</NomeDaRua><NumeroDaPorta>" & no.Porta & "</NumeroDaPorta><Referencia>" & no.Referecia & "</Referencia><CodigoPostal>" & no.CodigoPostal & "</CodigoPostal></Endereco>"
        Next
        eNDERECO_XML &= "</Enderecos>"
        Return eNDERECO_XML
    End Function
    '<Endereco><CodigoPais>Numero do Pais</CodigoPais><Provincia>Provincia</Provincia><Municipio>Município</Municipio><Cidade>Cidade</Cidade><Bairro>Bairro</Bairro><NomeDaRua>Rua</NomeDaRua><NumeroDaPorta>Porta</NumeroDaPorta><Referencia></Referencia><CodigoPostal>CPA</CodigoPostal></Endereco>
    Function CRIAR_ENDERECO_XML_DE_TEXTE_OU_DO_CONSUMIDOR_FINAL(NossaProvincia50 As String, NossaCidade50 As String)
        Dim cIDADE, PORTA, BAIRRO, MUNICIPIO, PAIS, REFERENCIA, CPA, RUA As String
        PORTA = "S/N"
        RUA = "S/N"
        BAIRRO = "Bairro sem nome"
        MUNICIPIO = "Município sem nome"
        REFERENCIA = "Desconhecido"
        PAIS = "AO"
        CPA = "Angola"
        Return "<Endereco><CodigoPais>" & PAIS & "</CodigoPais><Provincia>" & NossaProvincia50 & "</Provincia><Municipio>" & MUNICIPIO & "</Municipio><Cidade>" & NossaCidade50 & "</Cidade><Bairro>" & BAIRRO & "</Bairro><NomeDaRua>" & RUA & "</NomeDaRua><NumeroDaPorta>" & PORTA & "</NumeroDaPorta><Referencia>" & REFERENCIA & "</Referencia><CodigoPostal>" & CPA & "</CodigoPostal></Endereco>"
    End Function
    Shared Function CRIAR_ENDERECO_XML_A_PARTIR_DOS_ATRIBUTOS(Porta505 As String, Rua505 As String, Cidade505 As String, CodigoPostal505 As String, Municipio505 As String, Provincia505 As String, NomeDoPais50 As String, Bairro50 As String, Referencia50 As String)
        ' The country is given by name and turned into the code that the readers expect in
        ' CodigoPais.
        Return "<Endereco><CodigoPais>" & Converter.BUSCAR_CODIGO_ISO_DO_PAIS_PELO_NOME(NomeDoPais50) & "</CodigoPais><Provincia>" & Provincia505 & "</Provincia><Municipio>" & Municipio505 & "</Municipio><Cidade>" & Cidade505 & "</Cidade><Bairro>" & Bairro50 & "</Bairro><NomeDaRua>" & Rua505 & "</NomeDaRua><NumeroDaPorta>" & Porta505 & "</NumeroDaPorta><Referencia>" & Referencia50 & "</Referencia><CodigoPostal>" & CodigoPostal505 & "</CodigoPostal></Endereco>"
    End Function
    Shared Function CRIAR_ENDERECO_XML_A_PARTIR_Da_classe(ClasseEndereco0 As EnderecoAGT)
        ' Produces the same element as each item of the list writer, so CONVERTER_DE_XML_PARA_AGT
        ' can read it back into an equal set of nine fields.
        Return "<Endereco><CodigoPais>" & ClasseEndereco0.CodigoPais & "</CodigoPais><Provincia>" & ClasseEndereco0.Provincia & "</Provincia><Municipio>" & ClasseEndereco0.Municipio & "</Municipio><Cidade>" & ClasseEndereco0.Cidade & "</Cidade><Bairro>" & ClasseEndereco0.Bairro & "</Bairro><NomeDaRua>" & ClasseEndereco0.Rua & "</NomeDaRua><NumeroDaPorta>" & ClasseEndereco0.Porta & "</NumeroDaPorta><Referencia>" & ClasseEndereco0.Referecia & "</Referencia><CodigoPostal>" & ClasseEndereco0.CodigoPostal & "</CodigoPostal></Endereco>"

    End Function
    ''' <summary>
    ''' Builds "City, Rua Street, Aptº Door, Reference", e.g. ("12", "Direita", "Luanda", "Mercado")
    ''' gives "Luanda, Rua Direita, Aptº 12, Mercado". A reference of "" or "vazio" drops its part.
    ''' The result is always a String despite the Object return type.
    ''' </summary>
    Shared Function CRIAR_ENDERECO_DETALHADO(Porta505 As String, Rua505 As String, Cidade505 As String, Optional Ponto_de_referencia50 As String = "") As Object

        Dim PONTOREF1 = ", " & Ponto_de_referencia50
        If UCase(Ponto_de_referencia50) = "VAZIO" Or Ponto_de_referencia50 = "" Then
            PONTOREF1 = ""
        End If
        Dim Encomp = ", Aptº " & Porta505 & PONTOREF1
        Dim RUa1 = Cidade505 & ", Rua " & Rua505
        ' A street of "", "VAZIO" in any case or "-" reduces the result to the city alone, e.g.
        ' "Luanda", so door and reference are dropped as well.
        If UCase(Rua505) = "" Or UCase(Rua505) = "VAZIO" Or UCase(Rua505) = "-" Then
            RUa1 = Cidade505
            Encomp = ""
        End If
        CRIAR_ENDERECO_DETALHADO = RUa1 & Encomp
    End Function
    ''' <summary>
    ''' Applies the same rules as CRIAR_ENDERECO_DETALHADO to fields parsed from XML. Input "VAZIO"
    ''' yields "" here, not "Desconhecido", because the reader returns all fields as "" and the
    ''' street test then leaves only the empty city.
    ''' </summary>
    Shared Function CONVERTER_DE_XML_PARA_ENDERECO_DETALHADO(eNDERECOxml50 As Object) As String
        Dim ClasseEndereco As New EnderecoAGT
        ClasseEndereco = CONVERTER_DE_XML_PARA_AGT(eNDERECOxml50)
        Dim PONTOREF1 = ", " & ClasseEndereco.Referecia
        If UCase(ClasseEndereco.Referecia) = "VAZIO" Or ClasseEndereco.Referecia = "" Then
            PONTOREF1 = ""
        End If
        Dim Encomp = ", Aptº " & ClasseEndereco.Porta & PONTOREF1
        Dim RUa1 = ClasseEndereco.Cidade & ", Rua " & ClasseEndereco.Rua
        If UCase(ClasseEndereco.Rua) = "" Or UCase(ClasseEndereco.Rua) = "VAZIO" Or UCase(ClasseEndereco.Rua) = "-" Then
            RUa1 = ClasseEndereco.Cidade
            Encomp = ""
        End If
        Dim RETOR = RUa1 & Encomp
        ' The test matches only "Vazio" and "VAZIO" anywhere in the text, e.g. a city "VAZIO". A
        ' lowercase "vazio" passes through.
        If RETOR.Contains("Vazio") Or RETOR.Contains("VAZIO") Then
            Return "Desconhecido"
        End If
        Return RETOR
    End Function
    Shared Function CONVERTER_DE_XML_PARA_AGT(Endereco_em_XML500) As EnderecoAGT
        Dim XM As Object
        XM = Endereco_em_XML500.ToString
        Dim n_endereco As New EnderecoAGT
        ' Unlike the list reader, any non-empty text other than the two markers is parsed.
        If UCase(XM) <> "VAZIO" And XM <> "0" And XM.Length > 0 Then
            Dim docu As New XmlDocument
            docu.XmlResolver = Nothing
            docu.LoadXml(Endereco_em_XML500)
            ' The text must have a single Endereco root. An Enderecos list or another root leaves
            ' eL as Nothing, and the next line throws.
            Dim nodeList As XmlNodeList = docu.SelectNodes("/Endereco")
            Dim eL = CType(nodeList.Item(0), XmlElement)
            n_endereco.Porta = eL("NumeroDaPorta").InnerText
            n_endereco.Rua = eL("NomeDaRua").InnerText
            n_endereco.Cidade = eL("Cidade").InnerText
            n_endereco.CodigoPostal = eL("CodigoPostal").InnerText
            n_endereco.Bairro = eL("Bairro").InnerText
            n_endereco.Referecia = eL("Referencia").InnerText
            n_endereco.Municipio = eL("Municipio").InnerText
            n_endereco.Provincia = eL("Provincia").InnerText
            n_endereco.CodigoPais = eL("CodigoPais").InnerText
            ' Derived fields are computed from the parsed ones, so they always match the XML just
            ' read.
            n_endereco.EnderecoCompleto = CRIAR_ENDERECO_DETALHADO(n_endereco.Porta, n_endereco.Rua, n_endereco.Cidade, n_endereco.Referecia)
            n_endereco.NomePais = Converter.BUSCAR_NOME_DO_PAIS_PELO_CODIGO_ISO(n_endereco.CodigoPais)
            n_endereco.EhMesmoEndereco = True
            Return n_endereco
        Else
            ' An empty address gets "" in every text field, not Nothing, so callers can
            ' concatenate and compare without null checks.
            n_endereco.Porta = ""
            n_endereco.Rua = ""
            n_endereco.Cidade = ""
            n_endereco.CodigoPostal = ""
            n_endereco.Bairro = ""
            n_endereco.Referecia = ""
            n_endereco.EnderecoCompleto = ""
            n_endereco.Municipio = ""
            n_endereco.Provincia = ""
            n_endereco.CodigoPais = ""
            n_endereco.NomePais = ""
            n_endereco.EnderecoCompleto = ""
            n_endereco.EhMesmoEndereco = False
            Return n_endereco
        End If
    End Function
    ''' <summary>
    ''' Returns two lines, "City, Rua Street, Door" and an uppercase "PROVINCE - COUNTRY NAME". The
    ''' door is shown only when the street is. Input "VAZIO" gives an empty first line and " - " as
    ''' the second.
    ''' </summary>
    Shared Function CONVERTER_DE_XML_PARA_CABECALHO_DO_RELATORIO(Endereco_em_XML50)
        Dim n_endereco As New EnderecoAGT
        Dim CIDADE, PAIS, RUA, PROVINCIA, PORTA, RETOR As String
        n_endereco = CONVERTER_DE_XML_PARA_AGT(Endereco_em_XML50)
        Dim porta1 = ""
        If Not UCase(n_endereco.Porta) = "VAZIO" And Not UCase(n_endereco.Porta) = "" And Not UCase(n_endereco.Porta) = "DESCONHECIDO" Then
            porta1 = ", " & n_endereco.Porta
        End If
        RUA = ""
        If Not UCase(n_endereco.Rua) = "VAZIO" And Not UCase(n_endereco.Rua) = "" And Not UCase(n_endereco.Rua) = "DESCONHECIDO" Then
            ' Every occurrence of "Rua" or "RUA" is removed, so "Rua Direita" becomes "Direita"
            ' before "Rua " is prefixed exactly once. Other casings such as "rua" are kept.
            Dim RUA2 = n_endereco.Rua.Replace("Rua ", "")
            Dim RUA3 = RUA2.Replace("Rua", "")
            Dim RUA4 = RUA3.Replace("RUA", "")
            Dim rua5 = RUA4.Replace("RUA ", "")
            RUA = ", Rua " & rua5 & porta1
        End If

        CIDADE = n_endereco.Cidade
        RETOR = CIDADE & RUA
        PAIS = n_endereco.NomePais
        ' The country name comes from the reader's ISO-code lookup, and the whole line is
        ' uppercased together with the province.
        PROVINCIA = UCase(n_endereco.Provincia & " - " & PAIS)
        RETOR = RETOR & vbCrLf & PROVINCIA
        Return RETOR
    End Function


End Class


'<Endereco><CodigoPais>Numero do Pais</CodigoPais><Provincia>Provincia</Provincia><Municipio>Município</Municipio><Cidade>Cidade</Cidade><Bairro>Bairro</Bairro><NomeDaRua>Rua</NomeDaRua><NumeroDaPorta>Porta</NumeroDaPorta><Referencia></Referencia><CodigoPostal>CPA</CodigoPostal></Endereco>
