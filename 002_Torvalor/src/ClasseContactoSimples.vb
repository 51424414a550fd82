''' <summary>
''' Converts contact entries between a two-column DataGridView (type, value), an XML string shaped
''' as Contactos/Contacto/Tipo+Valor, and objects. DE_GRID_PARA_XML writes that shape from the grid.
''' DE_XML_PARA_LISTA reads it back into GrandeContacto items. DE_XML_PARA_DETALHES reads the same
''' shape but keeps only the telephone, email and Facebook values, returning them in a
''' ContactosDetalhes. Both readers treat text of 14 characters or fewer as holding no contacts.
''' </summary>
Public Class GrandeContacto
    Property Tipo As String
    Property Valor As String
    Shared Function DE_GRID_PARA_XML(Tabela As System.Windows.Forms.DataGridView)
        Dim DocumentoXml As New Xml.XmlDocument
        DocumentoXml.LoadXml("<Contactos></Contactos>")
        For Each r As DataGridViewRow In Tabela.Rows
            Dim Tipo As String = r.Cells.Item(0).Value
            Dim Valor As String = r.Cells.Item(1).Value
            Dim Newcontact As Xml.XmlElement = DocumentoXml.CreateElement("Contacto")
            ' Cell text is escaped before InnerXml parses it, so "a<b" or "x & y" stay text. An
            ' empty (Nothing) cell gives an empty element.
            Newcontact.InnerXml = "<Tipo>" & Security.SecurityElement.Escape(Tipo) & "</Tipo><Valor>" & Security.SecurityElement.Escape(Valor) & "</Valor>"
            DocumentoXml.DocumentElement.AppendChild(Newcontact)
        Next
        ' The result is the serialized document, e.g. one row ("Telefone", "923") gives
        ' "<Contactos><Contacto><Tipo>Telefone</Tipo><Valor>923</Valor></Contacto></Contactos>".
        de_grid_para_xml = DocumentoXml.InnerXml
    End Function
    Shared Function DE_XML_PARA_LISTA(Forma_em_Texto0) As List(Of GrandeContacto)
        Dim Lista As New List(Of GrandeContacto)
        ' Input of 14 characters or fewer returns an empty list without parsing. An empty root
        ' such as "<Contactos></Contactos>" is longer, so it is parsed and also yields no items.
        If Forma_em_Texto0.Length > 14 Then
            Dim docu As New Xml.XmlDocument
            ' With no resolver, external DTDs and entities referenced by the text are not fetched
            ' while loading.
            docu.XmlResolver = Nothing
            docu.LoadXml(Forma_em_Texto0)

            ' Only Contacto elements directly under a Contactos root are read, so a document with
            ' another root gives an empty result.
            Dim nodeList As Xml.XmlNodeList = docu.SelectNodes("/Contactos/Contacto")
            For Each NoDoContacto As Xml.XmlNode In nodeList
                Dim n_Contacto As GrandeContacto = New GrandeContacto
                ' Every Contacto needs both Tipo and Valor. If either is missing, NoDoContacto(...) returns
                ' Nothing and InnerText throws NullReferenceException.
                n_Contacto.Tipo = NoDoContacto("Tipo").InnerText
                n_Contacto.Valor = NoDoContacto("Valor").InnerText
                Lista.Add(n_Contacto)
            Next
        End If
        DE_XML_PARA_LISTA = Lista
    End Function
    Shared Function DE_XML_PARA_DETALHES(Forma_em_Texto0) As ContactosDetalhes
        Dim FaceBook As String = ""
        Dim Telefone As String = ""
        Dim Email As String = ""
        Dim Lista As New List(Of GrandeContacto)
        If Forma_em_Texto0.Length > 14 Then
            Dim docu As New Xml.XmlDocument
            docu.XmlResolver = Nothing
            docu.LoadXml(Forma_em_Texto0)
            Dim nodeList As Xml.XmlNodeList = docu.SelectNodes("/Contactos/Contacto")
            For Each NoDoContacto As Xml.XmlNode In nodeList
                Dim n_Contacto As GrandeContacto = New GrandeContacto
                n_Contacto.Tipo = NoDoContacto("Tipo").InnerText
                n_Contacto.Valor = NoDoContacto("Valor").InnerText
                Lista.Add(n_Contacto)
                ' Matching ignores case, so "email" and "Email" both count. A later entry of the
                ' same type overwrites an earlier one, and any other type is ignored.
                If UCase(n_Contacto.Tipo) = "TELEFONE" Then Telefone = n_Contacto.Valor
                If UCase(n_Contacto.Tipo) = "EMAIL" Then Email = n_Contacto.Valor
                If UCase(n_Contacto.Tipo) = "FACEBOOK" Then FaceBook = n_Contacto.Valor
            Next
        End If
        ' Any of the three types absent from the XML stays "" rather than Nothing.
        DE_XML_PARA_DETALHES = New ContactosDetalhes With {.Telefone = Telefone, .CorreioElectronico = Email, .FacebookEndereco = FaceBook}
    End Function
End Class
Public Class ContactosDetalhes
    Property Telefone As String
    Property CorreioElectronico As String
    Property FacebookEndereco As String
End Class
