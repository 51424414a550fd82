''' <summary>
''' Moves product lists between Excel workbooks and a DataGridView. The two import routines build an
''' OleDb connection string with Criar_string_de_conexao, fill a DataSet with every row of one
''' worksheet through an OleDbDataAdapter and bind its first table to the grid. Their errors end in
''' a message box rather than an exception. EXPORTAR_DA_PLANILIA_PARA_O_DATA_GRID lets the user pick
''' the file, opens it in its associated program, tries four sheet names in a fixed order and
''' returns the chosen path. EXPORTAR_AVANCADO goes the other way, writing the grid's headers and
''' cells into a new workbook through Excel Interop.
''' </summary>
Public Class EmigracaoProdutos
    Public Property Numeroordem As String
    Public Property CodigoDeBarras As String
    Public Property NomeProduto As String
    Public Property NomeCategoria As String
    Public Property Quantidade As Integer
    Public Property PrecoDeCusto As Double
    Public Property MargemdeLucro As Double
    Public Property DataExpiracao As DateTime
    Public Property CodigoImposto As String
    Public Property CodigocategoriaImposto As String
    Public Property CodigoMotivoIsencao As String
    ''' <summary>
    ''' Reads only the sheet named Produtos from the given workbook; on failure the grid keeps its
    ''' previous data source and the error, with its stack trace, is shown to the user instead of
    ''' being thrown.
    ''' </summary>
    Public Shared Sub LISTAR_PRODUTOS_NA_TABELA(ByVal Caminho50 As String, ByVal Tabela50 As DataGridView)
        Dim strConnection As String = Criar_string_de_conexao(Caminho50)
        Dim CaminhodoArquivo As String = Caminho50
        ' The trailing $ makes the OleDb Excel provider read the whole worksheet of that name
        ' rather than a named range.
        Dim Nome_da_Folha = "Produtos$"
        ' query select

        Dim adap As OleDb.OleDbDataAdapter
        Dim conexao As OleDb.OleDbConnection = Nothing
        Dim ds As DataSet
        Try
            'abrindo nosa conexao...
            conexao = New System.Data.OleDb.OleDbConnection(strConnection)

            ' executando nosso comando select
            adap = New OleDb.OleDbDataAdapter("Select * from [" + Nome_da_Folha + "]", conexao)
            ' Renames the adapter's default result table to tabelaExcel; the grid is bound by
            ' index, so the name matters only to code that looks the table up by name.
            adap.TableMappings.Add("Table", "tabelaExcel")

            'Obtendo resultado
            ds = New DataSet
            adap.Fill(ds)

            'Passando Resultado para o GridView

            Tabela50.DataSource = ds.Tables(0)

        Catch ex As Exception
            MessageBox.Show(ex.ToString(), "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            'Encerrando conexao
            conexao.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Returns the path the user picked, or the text Vazio when the dialog is cancelled, so callers
    ''' can tell the two cases apart.
    ''' </summary>
    Public Shared Function EXPORTAR_DA_PLANILIA_PARA_O_DATA_GRID(ByVal Tabela50 As DataGridView) As String
        ' define as instancias necessarias
        Dim ofd As New OpenFileDialog()
        ofd.Multiselect = False
        ofd.Title = "Selecionar Arquivos"
        ofd.InitialDirectory = Application.StartupPath
        ofd.Filter = "FICHEIRO DO EXCEL (*.xls;*.xlsx)|*.xls;*.xlsx"
        ofd.CheckFileExists = True
        ofd.CheckPathExists = True
        ofd.FilterIndex = 2
        ofd.RestoreDirectory = True
        ofd.ReadOnlyChecked = True
        ofd.ShowReadOnly = True
        ' Stays Vazio unless the user confirms a file; a chosen path is returned even when every
        ' sheet attempt below fails.
        Dim Caminho_Escolhido As String = "Vazio"
        If ofd.ShowDialog() = DialogResult.OK Then
            Dim Caminho As String = ofd.FileName
            'Carrega Caminho em uma Variavel 
            Caminho_Escolhido = Caminho
            ' Opens the chosen workbook in its associated program before reading it, so the user
            ' sees the file while its rows are imported.
            Process.Start(Caminho)
            ' The provider follows the file's extension: .xlsx goes to ACE, anything else to Jet.
            Dim strConnection As String = Criar_string_de_conexao(Caminho)
            Dim CaminhodoArquivo As String = Caminho
            Dim Nome_da_Folha = "Produtos$"
            ' query select

            Dim adap As OleDb.OleDbDataAdapter
            Dim conexao As OleDb.OleDbConnection = Nothing
            Dim ds As DataSet
            ' Sheet names are tried in a fixed order, each in the Catch of the one before:
            ' Produtos, then Serviços, Folha1 and Planilha1. The first sheet that loads fills the
            ' grid and ends the chain, so a workbook holding both Produtos and Folha1 imports
            ' Produtos.
            Try
                'abrindo nosa conexao...
                conexao = New System.Data.OleDb.OleDbConnection(strConnection)

                ' executando nosso comando select
                adap = New OleDb.OleDbDataAdapter("Select * from [" + Nome_da_Folha + "]", conexao)
                adap.TableMappings.Add("Table", "tabelaExcel")

                'Obtendo resultado
                ds = New DataSet
                adap.Fill(ds)

                'Passando Resultado para o GridView

                Tabela50.DataSource = ds.Tables(0)

            Catch ex As Exception

                '   Segunda opção

                Try
                    'abrindo nosa conexao...

                    Dim CaminhodoArquivo2 As String = Caminho
                    Dim Nome_da_Folha2 = "Serviços$"
                    ' Each attempt makes a fresh connection and stores it in the shared conexao
                    ' variable, so every Finally below closes the latest one; calling Close on an
                    ' already closed OleDb connection raises no error.
                    conexao = New System.Data.OleDb.OleDbConnection(strConnection)

                    ' executando nosso comando select
                    adap = New OleDb.OleDbDataAdapter("Select * from [" + Nome_da_Folha2 + "]", conexao)
                    adap.TableMappings.Add("Table", "tabelaExcel")

                    'Obtendo resultado
                    ds = New DataSet
                    adap.Fill(ds)

                    'Passando Resultado para o GridView

                    Tabela50.DataSource = ds.Tables(0)

                Catch ex2 As Exception
                    '             TERCIERA OPÇÃO
                    Try
                        'abrindo nosa conexao...

                        Dim CaminhodoArquivo2 As String = Caminho
                        Dim Nome_da_Folha2 = "Folha1$"
                        conexao = New System.Data.OleDb.OleDbConnection(strConnection)

                        ' executando nosso comando select
                        adap = New OleDb.OleDbDataAdapter("Select * from [" + Nome_da_Folha2 + "]", conexao)
                        adap.TableMappings.Add("Table", "tabelaExcel")

                        'Obtendo resultado
                        ds = New DataSet
                        adap.Fill(ds)

                        'Passando Resultado para o GridView

                        Tabela50.DataSource = ds.Tables(0)

                    Catch ex3 As Exception
                        '             QUATRO OPÇÃO
                        Try
                            'abrindo nosa conexao...

                            Dim CaminhodoArquivo2 As String = Caminho
                            Dim Nome_da_Folha2 = "Planilha1$"
                            conexao = New System.Data.OleDb.OleDbConnection(strConnection)

                            ' executando nosso comando select
                            adap = New OleDb.OleDbDataAdapter("Select * from [" + Nome_da_Folha2 + "]", conexao)
                            adap.TableMappings.Add("Table", "tabelaExcel")

                            'Obtendo resultado
                            ds = New DataSet
                            adap.Fill(ds)

                            'Passando Resultado para o GridView

                            Tabela50.DataSource = ds.Tables(0)

                        Catch ex4 As Exception
                            
                            ' QUINTA OPÇÃO
                            
                            Dim Mensagem_do_Erro As String = ex4.Message
                            Dim Tipo_de_Aviso As String = "Padrão"

                            ' The test matches the provider's Portuguese error text for an unknown
                            ' table name, so it depends on the language of the installed provider;
                            ' any other text falls back to the full exception.
                            If Mensagem_do_Erro.Contains("não é um nome válido") Then
                                Tipo_de_Aviso = "Nome"
                            Else
                                Tipo_de_Aviso = "Padrão"
                            End If
                            If Tipo_de_Aviso = "Nome" Then

                                Dim MENSAGEM_1 As String = "" + _
                                                           "NOTAMOS QUE O NOME DA FOLHA QUE PRETENDE IMPORTAR NÃO É VÁLIDO!" + _
                                                           ""
                                Dim MENSAGEM_2 As String = "" + _
                                                           "RECOMENDAMOS QUE USER M DOS SEGUNTES NOMES:" + _
                                                           ""

                                ' Lists the same four sheet names the import tries, one per line.
                                Dim MENSAGEM_3 As String = "" + _
                                                           "Folha1" + vbNewLine + _
                                                           "Produtos" + vbNewLine + _
                                                           "Planilha1" + vbNewLine + _
                                                           "Serviços" + _
                                                           ""
                                Dim MESAGEM_4 As String = "" + _
                                                           "APÓS TROCAR O NOME DA FOLHA, TENTE NOVAMENTE." + _
                                                           ""
                                ' Joins the parts with blank lines between the explanation, the
                                ' name list and the closing advice.
                                Dim MENSAGEM_FINAL As String = "" + _
                                                               MENSAGEM_1 + vbNewLine + _
                                                               MENSAGEM_2 + vbNewLine + vbNewLine + _
                                                               MENSAGEM_3 + vbNewLine + vbNewLine + _
                                                               MESAGEM_4 + _
                                                               ""

                                MessageBox.Show(MENSAGEM_FINAL, "Validando nome da Folha de Cálculo", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Else
                                MessageBox.Show(ex4.ToString(), "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End If

                        Finally
                            'Encerrando conexao
                            conexao.Close()
                        End Try
                        ' fim quinta opção 
                    Finally
                        'Encerrando conexao
                        conexao.Close()
                    End Try
                Finally
                    'Encerrando conexao
                    conexao.Close()
                End Try

            Finally
                'Encerrando conexao
                conexao.Close()
            End Try

        Else
            ' Cancelling the dialog lands here: the grid is left untouched and Vazio is returned.
            Dim MENSAGEM_1 As String = "Por favor seleccione um ficheiro EXCEL válido!"
            Dim MENSAGEM_2 As String = ""
            Dim MENSAGEM_final As String = "" + _
                                           MENSAGEM_1 + _
                                           MENSAGEM_2
            MessageBox.Show(MENSAGEM_final, "Notificação", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End If
        ' Fim Abertura segura e rapida de ficheiro CSV ou XLS ou XLSX
        Return Caminho_Escolhido
    End Function



    ''' <summary>
    ''' Copies the grid into a new Excel workbook cell by cell and leaves Excel open and visible for
    ''' the user to save; nothing is written when the grid has no rows.
    ''' </summary>
    Public Shared Sub EXPORTAR_AVANCADO(ByVal Tabela50 As DataGridView)
        ' implementação do Botão Exportar e Excel 
        Dim ExcelApp As New Microsoft.Office.Interop.Excel.Application
        ' Verificando se temos registros para exibir
        If Tabela50.Rows.Count > 0 Then
            Dim c As Integer
            Dim i As Integer
            Dim j As Integer
            Try
                ' Adicionando novo Workbooke Titulos de Colunas
                ExcelApp.Application.Workbooks.Add(Type.Missing)
                ' Excel cells are 1-based and grid columns 0-based, so header c comes from grid
                ' column c - 1 and goes into row 1; for three columns, headers land in A1, B1 and
                ' C1.
                For c = 1 To Tabela50.Columns.Count
                    ExcelApp.Cells(1, c) = Tabela50.Columns(c - 1).HeaderText
                Next
                ' exportando Registros
                For i = 0 To Tabela50.Rows.Count - 1
                    For j = 0 To Tabela50.Columns.Count - 1
                        ' Grid row i, column j lands in cell (i+2, j+1). For example, row 0,
                        ' column 0 goes to cell (2,1). Every value is written as text; an empty
                        ' cell gives "".
                        ExcelApp.Cells(i + 2, j + 1) = Convert.ToString(Tabela50.Rows(i).Cells(j).Value)
                    Next j
                Next i
                ' Organizando largura de colunas
                ExcelApp.Columns.AutoFit()
                ' exibindo Excel para o usuario
                ExcelApp.Visible = True
            Catch ex As Exception
                ' Only the message text is shown, and the Excel instance started above is closed
                ' so it does not stay running hidden.
                MessageBox.Show("Erro : " & ex.Message)
                ExcelApp.Quit()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Builds a Jet 4.0 connection string with Excel 8.0 properties, or ACE 12.0 with Excel 12.0 Xml
    ''' for an .xlsx workbook. By default the first sheet row is taken as column names.
    ''' </summary>
    Private Shared Function Criar_string_de_conexao(ByVal Camibho50 As String)
        ' info sobre string conexao: http://www.connectionstrings.com/microsoft-jet
        Dim strConnection As String = ("provider=Microsoft.Jet.OLEDB.4.0;Data Source= " + Camibho50 + ";Extended Properties=Excel 8.0;")
        ' LCase makes the extension test case-insensitive, so report.XLSX also gets ACE, while
        ' .xls, .xlsm or no extension keep the Jet string. The ACE value is wrapped in doubled
        ' quotes because Excel 12.0 Xml contains spaces.
        If LCase(IO.Path.GetExtension(Camibho50)) = ".xlsx" Then strConnection = "provider=Microsoft.ACE.OLEDB.12.0;Data Source= " + Camibho50 + ";Extended Properties=""Excel 12.0 Xml"";"
        ' The function has no As clause, so it returns Object; callers assign the result to a
        ' String.
        Return strConnection
    End Function

End Class
