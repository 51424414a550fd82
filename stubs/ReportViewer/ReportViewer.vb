' Plain stand-in for the report renderer (Microsoft.Reporting.WinForms.ReportViewer), which does
' not run here. It lays out nothing: it reads the fields of each data set of the embedded report
' (RDLC) and shows the bound rows, one field per line, so the computed data can be seen; Render
' returns the same text as a PDF document. Only the members RenviRex calls.
Imports System.Reflection
Imports System.Text

Public Enum DisplayMode
    Normal
    PrintLayout
End Enum

Public Class ReportViewer
    Inherits UserControl

    Private ReadOnly quadro As New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both,
        .WordWrap = False, .Dock = DockStyle.Fill, .Font = New Font(FontFamily.GenericMonospace, 9)}

    Public ReadOnly Property LocalReport As New LocalReport
    Public ReadOnly Property ServerReport As New ServerReport
    Public Property DocumentMapWidth As Integer
    Public Property DisplayMode As DisplayMode

    Public Sub New()
        Controls.Add(quadro)
    End Sub

    Public Sub SetDisplayMode(ByVal Modo As DisplayMode)
        DisplayMode = Modo
    End Sub

    Public Sub RefreshReport()
        quadro.Text = LocalReport.ESCREVER_TEXTO()
    End Sub

End Class

Public Class ServerReport
    Public Property BearerToken As String
End Class

Public Class ReportDataSource
    Public Property Name As String
    Public Property Value As Object

    Public Sub New(ByVal Nome As String, ByVal Valor As Object)
        Name = Nome
        Value = Valor
    End Sub
End Class

Public Class LocalReport

    Public ReadOnly Property DataSources As New List(Of ReportDataSource)
    Public Property EnableExternalImages As Boolean
    Public Property ReportEmbeddedResource As String

    ' The data sets of the embedded report, each with its fields, as the RDLC declares them.
    Public Function LER_CONJUNTOS_DE_DADOS() As Dictionary(Of String, List(Of String))
        Dim conjuntos As New Dictionary(Of String, List(Of String))
        For Each assemblagem As Assembly In AppDomain.CurrentDomain.GetAssemblies()
            If assemblagem.IsDynamic OrElse Not assemblagem.GetManifestResourceNames().Contains(ReportEmbeddedResource) Then Continue For
            Using fluxo = assemblagem.GetManifestResourceStream(ReportEmbeddedResource)
                Dim relatorio As XDocument = XDocument.Load(fluxo)
                For Each conjunto In relatorio.Descendants().Where(Function(x) x.Name.LocalName = "DataSet")
                    conjuntos(conjunto.Attribute("Name").Value) = conjunto.Descendants().Where(Function(x) x.Name.LocalName = "DataField").Select(Function(x) x.Value).ToList()
                Next
            End Using
            Return conjuntos
        Next
        Throw New InvalidOperationException("O relatório '" & ReportEmbeddedResource & "' não está incorporado.")
    End Function

    Public Function ESCREVER_TEXTO() As String
        Dim texto As New StringBuilder
        Dim conjuntos = LER_CONJUNTOS_DE_DADOS()
        For Each fonte In DataSources
            If Not conjuntos.ContainsKey(fonte.Name) Then Throw New InvalidOperationException("O relatório não tem o conjunto de dados '" & fonte.Name & "'.")
            Dim linha As Integer = 0
            For Each registo In CType(fonte.Value, IEnumerable)
                linha += 1
                texto.AppendLine("[" & fonte.Name & " " & linha & "]")
                For Each campo In conjuntos(fonte.Name)
                    Dim propriedade = registo.GetType().GetProperty(campo)
                    Dim valor As Object = If(propriedade Is Nothing, Nothing, propriedade.GetValue(registo))
                    texto.AppendLine(campo & ": " & Replace(CStr(If(valor, "")), vbNewLine, vbNewLine & Space(campo.Length + 2)))
                Next
            Next
        Next
        Return texto.ToString()
    End Function

    ' RenviRex asks only for "PDF": the shown text, one line each, on A4 pages.
    Public Function Render(ByVal Formato As String) As Byte()
        Using fluxo As New IO.MemoryStream
            Dim documento As New iTextSharp.text.Document(iTextSharp.text.PageSize.A4)
            iTextSharp.text.pdf.PdfWriter.GetInstance(documento, fluxo)
            documento.Open()
            Dim letra = iTextSharp.text.FontFactory.GetFont(iTextSharp.text.FontFactory.COURIER, 8)
            For Each linha In ESCREVER_TEXTO().Split({vbCrLf, vbLf}, StringSplitOptions.None)
                documento.Add(New iTextSharp.text.Paragraph(linha, letra))
            Next
            documento.Close()
            Return fluxo.ToArray()
        End Using
    End Function

End Class
