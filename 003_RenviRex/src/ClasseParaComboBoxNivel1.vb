Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

''' <summary>
''' A code and a name from one of the back-end's tables, for the combo boxes. The names are shown;
''' the codes are found again by name.
''' </summary>
Public Class ClasseParaComboBoxNivel1

    Public Property Codigo As String
    Public Property Nome As String

    ''' <summary>
    ''' The rows of the table, filtered by up to two column/value pairs; a pair with the column
    ''' "Vazio" does not filter.
    ''' </summary>
    Public Shared Function LISTAR_NORMAL(ByVal Tabela50 As String, ByVal ColunaNome50 As String, ByVal ColunaCodigo50 As String,
                                         ByVal Coluna150 As String, ByVal Valor150 As String, ByVal Coluna250 As String, ByVal Valor250 As String) As List(Of ClasseParaComboBoxNivel1)
        Dim pedido50 = JsonConvert.SerializeObject(New With {.Tabela = Tabela50, .ColunaNome = ColunaNome50, .ColunaCodigo = ColunaCodigo50,
                                                             .Coluna1 = Coluna150, .Valor1 = Valor150, .Coluna2 = Coluna250, .Valor2 = Valor250})
        Return JsonConvert.DeserializeObject(Of List(Of ClasseParaComboBoxNivel1))(CHAMAR_API("tabelas/listar", pedido50))
    End Function

    ''' <summary>
    ''' The code of the row whose name column holds Nome50, or "Vazio"; a column/value pair filters
    ''' the rows as in LISTAR_NORMAL.
    ''' </summary>
    Public Shared Function BUSCAR_CODIGO_POR_NOME(ByVal Tabela50 As String, ByVal ColunaNome50 As String, ByVal Nome50 As String, ByVal ColunaCodigo50 As String,
                                                  Optional ByVal Coluna150 As String = "Vazio", Optional ByVal Valor150 As String = "Vazio") As String
        Dim pedido50 = JsonConvert.SerializeObject(New With {.Tabela = Tabela50, .ColunaNome = ColunaNome50, .Nome = Nome50, .ColunaCodigo = ColunaCodigo50,
                                                             .Coluna1 = Coluna150, .Valor1 = Valor150, .Coluna2 = "Vazio", .Valor2 = "Vazio"})
        Return CStr(JObject.Parse(CHAMAR_API("tabelas/codigo", pedido50))("Codigo"))
    End Function

End Class
