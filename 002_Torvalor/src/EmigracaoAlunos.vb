' Reads an Excel worksheet into a DataGridView through OLE DB, and writes a grid's contents out to
' a new Excel workbook through Office interop. Both reading routines get their provider string
' from Criar_string_de_conexao, which picks the provider by file extension. The dialog-driven
' import tries a fixed list of sheet names in turn, moving to the next on any exception. It
' returns the chosen path, or the marker "Vazio" when the dialog is not confirmed. The export
' writes header texts in row 1 and cell values from row 2, then shows Excel to the user.
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.Sql
Imports System.Data.SqlClient

Public Class EmigracaoAlunos
    Public Property Numeroordem As String
    Public Property Matricula As String
    Public Property Nome As String
    Public Property Situacao As String


    ''' <summary>
    ''' Jet 4.0 with Excel 8.0 reads the 97-2003 workbook format; an .xlsx workbook, which the dialog
    ''' also offers, takes ACE 12.0 with Excel 12.0 Xml. By default the first sheet row is taken as
    ''' column names.
    ''' </summary>
    Private Shared Function Criar_string_de_conexao(ByVal Camibho50 As String)
        Dim ConexaoBasExcel As String
        'parte de conexao table excel 
        ConexaoBasExcel = "provider=Microsoft.Jet.OLEDB.4.0;Data Source= " + Camibho50 + ";Extended Properties=Excel 8.0;"
        ' LCase makes the extension test case-insensitive, so "DADOS.XLSX" also gets ACE; any
        ' other extension, .xls included, keeps the Jet string.
        If LCase(IO.Path.GetExtension(Camibho50)) = ".xlsx" Then ConexaoBasExcel = "provider=Microsoft.ACE.OLEDB.12.0;Data Source= " + Camibho50 + ";Extended Properties=""Excel 12.0 Xml"";"
        Return ConexaoBasExcel
    End Function

    ''' <summary>
    ''' Loads only the sheet "Produtos$" from the given path and binds the first table of the filled
    ''' DataSet to the grid. The trailing $ addresses the whole worksheet. Any failure is shown as a
    ''' message box with the full exception text, not passed to the caller.
    ''' </summary>
    Public Shared Sub LISTAR_PRODUTOS_NA_TABELA(ByVal Caminho50 As String, ByVal Tabela50 As DataGridView)

        Dim ConexaoBasExcel As String
        'parte de conexao table excel 
        ConexaoBasExcel = Criar_string_de_conexao(Caminho50)
        Dim ficheiroAexportar As String
        ficheiroAexportar = Caminho50
        Dim Planilha As String = "Produtos$"
        Dim objConArq As OleDbConnection = Nothing
        Dim dados As OleDbDataAdapter
        Dim ds As DataSet

        Try
            'parte de conexao table excel 
            objConArq = New OleDbConnection(ConexaoBasExcel)
            dados = New OleDbDataAdapter("Select * from [" & Planilha & "]", objConArq)
            ' The mapping renames the adapter's default "Table" result to "tabelaExcel"; the grid
            ' still takes Tables(0), so the name matters only to code that looks the table up by
            ' name.
            dados.TableMappings.Add("Table", "tabelaExcel")
            ds = New DataSet
            dados.Fill(ds)
            'carregamento dos dados na tabela
            Tabela50.DataSource = ds.Tables(0)

        Catch ex As Exception
            MessageBox.Show(ex.ToString, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            objConArq.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Lets the user pick one .xls or .xlsx file and opens it in its associated program. It then
    ''' tries the sheets Produtos, Serviços, Folha1 and Planilha1 in that order and binds the first
    ''' one that fills. The chosen path is returned even when no sheet loads.
    ''' </summary>
    Public Shared Function EXPORTAR_DA_PLANILIA_PARA_O_DATA_GRID(ByVal Tabela50 As DataGridView) As String

        Dim ficheiro As New OpenFileDialog
        With ficheiro
            .Multiselect = False
            .Title = "Selecionar Arquivos"
            .InitialDirectory = Application.StartupPath
            .Filter = "FICHEIRO DO EXCEL (*.xls;*.xlsx)|*.xls;*.xlsx"
            .CheckFileExists = True
            .CheckPathExists = True
            .FilterIndex = 2
            .RestoreDirectory = True
            .ReadOnlyChecked = True
            .ShowReadOnly = True
        End With
        Dim Caminho50 As String
        ' "Vazio" is what callers get back when the dialog is cancelled, which lets them tell a
        ' cancelled pick from a real path.
        Caminho50 = "Vazio"

        If ficheiro.ShowDialog = Windows.Forms.DialogResult.OK Then


            Dim ficheiroAOPEN As String = ficheiro.FileName
            Caminho50 = ficheiroAOPEN
            ' Process.Start hands the file to its registered application, and the OLE DB read
            ' below goes ahead without waiting for it.
            Process.Start(ficheiroAOPEN)
            Dim ConexaoBasExcel As String
            'parte de conexao table excel 
            ConexaoBasExcel = Criar_string_de_conexao(ficheiroAOPEN)
            Dim ficheiroAexportar As String
            ficheiroAexportar = ficheiroAOPEN
            Dim objConArq As OleDbConnection = Nothing
            Dim dados As OleDbDataAdapter
            Dim ds As DataSet

            Try


                'parte de conexao table excel 
                Dim Planilha As String = "Produtos$"
                objConArq = New OleDbConnection(ConexaoBasExcel)
                dados = New OleDbDataAdapter("Select * from [" & Planilha & "]", objConArq)
                dados.TableMappings.Add("Table", "tabelaExcel")
                ds = New DataSet
                dados.Fill(ds)
                'carregamento dos dados na tabela
                Tabela50.DataSource = ds.Tables(0)

                ' On success, Exit Try goes straight to Finally, so none of the fallback sheet
                ' names is tried.
                Exit Try
            Catch ex As Exception

                'parte de conexao table excel 
                Try
                    ' Each fallback level builds a new connection and adapter from the same
                    ' connection string. objConArq is overwritten each time, so Finally closes
                    ' only the last connection created.
                    Dim Planilha As String = "Serviços$"
                    objConArq = New OleDbConnection(ConexaoBasExcel)
                    dados = New OleDbDataAdapter("Select * from [" & Planilha & "]", objConArq)
                    dados.TableMappings.Add("Table", "tabelaExcel")
                    ds = New DataSet
                    dados.Fill(ds)
                    'carregamento dos dados na tabela
                    Tabela50.DataSource = ds.Tables(0)
                Catch ex1 As Exception

                    'parte de conexao table excel 
                    Try
                        Dim Planilha As String = "Folha1$"
                        objConArq = New OleDbConnection(ConexaoBasExcel)
                        dados = New OleDbDataAdapter("Select * from [" & Planilha & "]", objConArq)
                        dados.TableMappings.Add("Table", "tabelaExcel")
                        ds = New DataSet
                        dados.Fill(ds)
                        'carregamento dos dados na tabela
                        Tabela50.DataSource = ds.Tables(0)
                    Catch ex2 As Exception
                        Try
                            Dim Planilha As String = "Planilha1$"
                            objConArq = New OleDbConnection(ConexaoBasExcel)
                            dados = New OleDbDataAdapter("Select * from [" & Planilha & "]", objConArq)
                            dados.TableMappings.Add("Table", "tabelaExcel")
                            ds = New DataSet
                            dados.Fill(ds)
                            'carregamento dos dados na tabela
                            Tabela50.DataSource = ds.Tables(0)

                        Catch ex3 As Exception

                            ' Reached only after all four sheet names have failed. The last
                            ' exception's message decides the notice: a substring match on "não é
                            ' um nome válido" shows the list of accepted sheet names, and anything
                            ' else shows the full exception. The match depends on the language of
                            ' the provider's messages.
                            Dim Errado As String = ex3.Message
                            Dim Messaguemqueconserta As String = "Padrão"

                            If Errado.Contains("não é um nome válido") = True Then
                                Messaguemqueconserta = "Nome"
                            Else
                                Messaguemqueconserta = "Padrão"
                            End If

                            If Messaguemqueconserta = "Nome" Then

                                Dim já_redefinido As String = "NOTAMOS QUE O NOME DA FOLHA QUE PRETENDE IMPORTAR NÃO É VÁLIDO!"
                                Dim recomendacao As String = "RECOMENDAMOS QUE USER M DOS SEGUNTES NOMES:"
                                Dim resolucao = "APÓS TROCAR O NOME DA FOLHA, TENTE NOVAMENTE."
                                ' These names must stay in step with the four sheet names tried
                                ' above, or the advice will point the user to a name that is never
                                ' read.
                                Dim recomendacao_nova = "Folha1" & vbNewLine & "Produtos" & vbNewLine & "Planilha1" & vbNewLine & "Serviços"
                                Dim messagem As String = já_redefinido & vbNewLine & recomendacao & vbNewLine & vbNewLine & recomendacao_nova & vbNewLine & vbNewLine & resolucao
                                MessageBox.Show(messagem, "Validando nome da Folha de Cálculo", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Else
                                MessageBox.Show(ex3.ToString, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End If
                        End Try

                    End Try
                End Try

            Finally
                objConArq.Close()
            End Try

        Else
            ' A cancelled dialog is reported as an error notice, and the function still returns
            ' "Vazio".
            Dim Messaguem1 = "Por favor seleccione um ficheiro EXCEL válido!"
            Dim Messaguem2 = ""
            Dim Messaguemfinal As String = Messaguem1 & Messaguem2
            MessageBox.Show(Messaguemfinal, "Notificação", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        Return Caminho50
   
    End Function
    'esta funçao serve para exportar para uma confirmação do office
    Public Shared Sub EXPORTAR_AVANCADO(ByVal Tabela50 As DataGridView)

        Dim appXL As Microsoft.Office.Interop.Excel.Application
        Dim wkbk As Microsoft.Office.Interop.Excel.Workbook
        Dim wksht As Microsoft.Office.Interop.Excel.Worksheet
        Dim oRange As Microsoft.Office.Interop.Excel.Range
        Dim i, j As Integer
        Dim iRowCount As Integer

        ' starts excel and gets application object 
        appXL = New Microsoft.Office.Interop.Excel.Application

        ' Rows.Count includes the new-row placeholder when the grid allows adding rows. Its cells
        ' hold Nothing, which Convert.ToString turns into an empty string.
        If Tabela50.Rows.Count > 0 Then
            Try
                ' add a new workbook 
                appXL.Application.Workbooks.Add()
                ' Cells acts on the active sheet of the workbook just added. Workbooks.Add must
                ' therefore run before any cell is written.
                For i = 1 To Tabela50.Columns.Count

                    ' Excel cells are 1-based and grid columns 0-based, hence i - 1: column index
                    ' 0 becomes header cell (1,1).
                    appXL.Cells(1, i) = Tabela50.Columns.Item(i - 1).HeaderText
                Next
                ' For each row and column  
                For iRowCount = 0 To Tabela50.Rows.Count - 1
                    For iColCount = 0 To Tabela50.Columns.Count - 1
                        ' Data starts at Excel row 2, under the header. For example, grid row 0,
                        ' column 0 lands in cell (2,1), and row 3, column 2 lands in cell (5,3).
                        ' Each value is converted to a string before it is assigned.
                        appXL.Cells(iRowCount + 2, iColCount + 1) = Convert.ToString(Tabela50.Rows(iRowCount).Cells(iColCount).Value)
                    Next
                Next

                ' call to AutoFit the Used Range 
                appXL.Columns.AutoFit()
                ' Showing Excel hands the workbook to the user unsaved; nothing here saves or
                ' closes it.
                appXL.Visible = True
            Catch ex As Exception
                MessageBox.Show("Erro : " + ex.Message)
                ' On error the Excel instance is quit, so it does not stay running hidden after
                ' the message.
                appXL.Quit()
            End Try
        End If
    End Sub

End Class
