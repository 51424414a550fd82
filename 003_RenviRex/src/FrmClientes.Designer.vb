<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmClientes
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmClientes))
        Me.painelCasa = New System.Windows.Forms.Panel()
        Me.painelTabela = New System.Windows.Forms.Panel()
        Me.painelTabelaTabela = New System.Windows.Forms.Panel()
        Me.tabelaDeClientes = New Bunifu.Framework.UI.BunifuCustomDataGrid()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.painelTabelacadastro = New System.Windows.Forms.Panel()
        Me.painelCadastroCadastro = New System.Windows.Forms.Panel()
        Me.painelTopoPrincipal = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.comboMunicipio = New System.Windows.Forms.ComboBox()
        Me.comboProvincias = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.textoLimiteCredito = New System.Windows.Forms.TextBox()
        Me.comboCategoria = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.textoNumeroPorta = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.textoNome = New System.Windows.Forms.TextBox()
        Me.textoRua = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.textoNIF = New System.Windows.Forms.TextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.textotelefone1 = New System.Windows.Forms.TextBox()
        Me.comboCanalNotificacao = New System.Windows.Forms.ComboBox()
        Me.textoTelefone2 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.textoFax = New System.Windows.Forms.TextBox()
        Me.textoEmail = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.site = New System.Windows.Forms.Label()
        Me.textoCodigoPostal = New System.Windows.Forms.TextBox()
        Me.textoSite = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.textoCodigoDeContas = New System.Windows.Forms.TextBox()
        Me.textoComentario = New System.Windows.Forms.RichTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.painelCadastroTopo = New System.Windows.Forms.Panel()
        Me.botaoCancelar = New System.Windows.Forms.Button()
        Me.botaoGravar = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.rodapeCodigoProvincia = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.rodapeCodigoMunicipio = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel5 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.rodapeCodigoCategoria = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.rodapeCodigoCliente = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.painelTopo = New System.Windows.Forms.Panel()
        Me.botaoCancelarTudo = New System.Windows.Forms.Button()
        Me.botaoExcluir = New System.Windows.Forms.Button()
        Me.botaoEditar = New System.Windows.Forms.Button()
        Me.botaoNovo = New System.Windows.Forms.Button()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.RecarregarTabelaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.painelCasa.SuspendLayout()
        Me.painelTabela.SuspendLayout()
        Me.painelTabelaTabela.SuspendLayout()
        CType(Me.tabelaDeClientes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.painelTabelacadastro.SuspendLayout()
        Me.painelCadastroCadastro.SuspendLayout()
        Me.painelTopoPrincipal.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.painelCadastroTopo.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.painelTopo.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'painelCasa
        '
        Me.painelCasa.BackColor = System.Drawing.Color.White
        Me.painelCasa.Controls.Add(Me.painelTabela)
        Me.painelCasa.Controls.Add(Me.Panel3)
        Me.painelCasa.Controls.Add(Me.painelTopo)
        Me.painelCasa.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelCasa.Location = New System.Drawing.Point(0, 0)
        Me.painelCasa.Name = "painelCasa"
        Me.painelCasa.Size = New System.Drawing.Size(1015, 738)
        Me.painelCasa.TabIndex = 0
        '
        'painelTabela
        '
        Me.painelTabela.Controls.Add(Me.painelTabelaTabela)
        Me.painelTabela.Controls.Add(Me.painelTabelacadastro)
        Me.painelTabela.Controls.Add(Me.StatusStrip1)
        Me.painelTabela.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelTabela.Location = New System.Drawing.Point(0, 51)
        Me.painelTabela.Name = "painelTabela"
        Me.painelTabela.Size = New System.Drawing.Size(1015, 647)
        Me.painelTabela.TabIndex = 2
        '
        'painelTabelaTabela
        '
        Me.painelTabelaTabela.BackColor = System.Drawing.Color.White
        Me.painelTabelaTabela.Controls.Add(Me.tabelaDeClientes)
        Me.painelTabelaTabela.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelTabelaTabela.Location = New System.Drawing.Point(0, 455)
        Me.painelTabelaTabela.Name = "painelTabelaTabela"
        Me.painelTabelaTabela.Size = New System.Drawing.Size(1015, 170)
        Me.painelTabelaTabela.TabIndex = 6
        '
        'tabelaDeClientes
        '
        Me.tabelaDeClientes.AllowUserToAddRows = False
        Me.tabelaDeClientes.AllowUserToDeleteRows = False
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tabelaDeClientes.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.tabelaDeClientes.BackgroundColor = System.Drawing.Color.White
        Me.tabelaDeClientes.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tabelaDeClientes.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.DeepSkyBlue
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Trebuchet MS", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.tabelaDeClientes.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.tabelaDeClientes.ColumnHeadersHeight = 25
        Me.tabelaDeClientes.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column5, Me.Column4, Me.Column7})
        Me.tabelaDeClientes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabelaDeClientes.DoubleBuffered = True
        Me.tabelaDeClientes.EnableHeadersVisualStyles = False
        Me.tabelaDeClientes.HeaderBgColor = System.Drawing.Color.DeepSkyBlue
        Me.tabelaDeClientes.HeaderForeColor = System.Drawing.Color.White
        Me.tabelaDeClientes.Location = New System.Drawing.Point(0, 0)
        Me.tabelaDeClientes.Name = "tabelaDeClientes"
        Me.tabelaDeClientes.ReadOnly = True
        Me.tabelaDeClientes.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.tabelaDeClientes.RowHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.tabelaDeClientes.RowHeadersVisible = False
        Me.tabelaDeClientes.RowHeadersWidth = 50
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabelaDeClientes.RowsDefaultCellStyle = DataGridViewCellStyle10
        Me.tabelaDeClientes.RowTemplate.Height = 26
        Me.tabelaDeClientes.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.tabelaDeClientes.Size = New System.Drawing.Size(1015, 170)
        Me.tabelaDeClientes.TabIndex = 3
        '
        'Column1
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle11
        Me.Column1.HeaderText = "Nº"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 50
        '
        'Column2
        '
        Me.Column2.HeaderText = "ID"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Visible = False
        '
        'Column3
        '
        Me.Column3.HeaderText = "DESCRIÇÃO"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 550
        '
        'Column5
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle12
        Me.Column5.HeaderText = "NIF"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Width = 130
        '
        'Column4
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle13
        Me.Column4.HeaderText = "TELEFONE"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Width = 150
        '
        'Column7
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column7.DefaultCellStyle = DataGridViewCellStyle14
        Me.Column7.HeaderText = "ESTADO"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        '
        'painelTabelacadastro
        '
        Me.painelTabelacadastro.Controls.Add(Me.painelCadastroCadastro)
        Me.painelTabelacadastro.Controls.Add(Me.painelCadastroTopo)
        Me.painelTabelacadastro.Dock = System.Windows.Forms.DockStyle.Top
        Me.painelTabelacadastro.Location = New System.Drawing.Point(0, 0)
        Me.painelTabelacadastro.Name = "painelTabelacadastro"
        Me.painelTabelacadastro.Size = New System.Drawing.Size(1015, 455)
        Me.painelTabelacadastro.TabIndex = 5
        Me.painelTabelacadastro.Visible = False
        '
        'painelCadastroCadastro
        '
        Me.painelCadastroCadastro.Controls.Add(Me.painelTopoPrincipal)
        Me.painelCadastroCadastro.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelCadastroCadastro.Location = New System.Drawing.Point(0, 55)
        Me.painelCadastroCadastro.Name = "painelCadastroCadastro"
        Me.painelCadastroCadastro.Size = New System.Drawing.Size(1015, 400)
        Me.painelCadastroCadastro.TabIndex = 1
        '
        'painelTopoPrincipal
        '
        Me.painelTopoPrincipal.Controls.Add(Me.TabPage1)
        Me.painelTopoPrincipal.Controls.Add(Me.TabPage2)
        Me.painelTopoPrincipal.Controls.Add(Me.TabPage3)
        Me.painelTopoPrincipal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelTopoPrincipal.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.painelTopoPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.painelTopoPrincipal.Name = "painelTopoPrincipal"
        Me.painelTopoPrincipal.SelectedIndex = 0
        Me.painelTopoPrincipal.Size = New System.Drawing.Size(1015, 400)
        Me.painelTopoPrincipal.TabIndex = 50
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Panel8)
        Me.TabPage1.Location = New System.Drawing.Point(4, 31)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1007, 365)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "BASE"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.comboMunicipio)
        Me.Panel8.Controls.Add(Me.comboProvincias)
        Me.Panel8.Controls.Add(Me.Label3)
        Me.Panel8.Controls.Add(Me.Label1)
        Me.Panel8.Controls.Add(Me.textoLimiteCredito)
        Me.Panel8.Controls.Add(Me.comboCategoria)
        Me.Panel8.Controls.Add(Me.Label14)
        Me.Panel8.Controls.Add(Me.Label2)
        Me.Panel8.Controls.Add(Me.textoNumeroPorta)
        Me.Panel8.Controls.Add(Me.Label4)
        Me.Panel8.Controls.Add(Me.Label7)
        Me.Panel8.Controls.Add(Me.textoNome)
        Me.Panel8.Controls.Add(Me.textoRua)
        Me.Panel8.Controls.Add(Me.Label12)
        Me.Panel8.Controls.Add(Me.Label9)
        Me.Panel8.Controls.Add(Me.textoNIF)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel8.Location = New System.Drawing.Point(3, 3)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(1001, 359)
        Me.Panel8.TabIndex = 0
        '
        'comboMunicipio
        '
        Me.comboMunicipio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboMunicipio.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboMunicipio.FormattingEnabled = True
        Me.comboMunicipio.Location = New System.Drawing.Point(215, 130)
        Me.comboMunicipio.Name = "comboMunicipio"
        Me.comboMunicipio.Size = New System.Drawing.Size(746, 32)
        Me.comboMunicipio.TabIndex = 45
        '
        'comboProvincias
        '
        Me.comboProvincias.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboProvincias.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboProvincias.FormattingEnabled = True
        Me.comboProvincias.Location = New System.Drawing.Point(215, 92)
        Me.comboProvincias.Name = "comboProvincias"
        Me.comboProvincias.Size = New System.Drawing.Size(746, 32)
        Me.comboProvincias.TabIndex = 43
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(5, 91)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(203, 32)
        Me.Label3.TabIndex = 44
        Me.Label3.Text = "PROVÍNCIA:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(5, 129)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(203, 32)
        Me.Label1.TabIndex = 46
        Me.Label1.Text = "MUNICÍPIO:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'textoLimiteCredito
        '
        Me.textoLimiteCredito.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textoLimiteCredito.Location = New System.Drawing.Point(215, 275)
        Me.textoLimiteCredito.Name = "textoLimiteCredito"
        Me.textoLimiteCredito.Size = New System.Drawing.Size(746, 30)
        Me.textoLimiteCredito.TabIndex = 58
        '
        'comboCategoria
        '
        Me.comboCategoria.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboCategoria.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboCategoria.FormattingEnabled = True
        Me.comboCategoria.Location = New System.Drawing.Point(215, 54)
        Me.comboCategoria.Name = "comboCategoria"
        Me.comboCategoria.Size = New System.Drawing.Size(746, 32)
        Me.comboCategoria.TabIndex = 47
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.White
        Me.Label14.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(6, 274)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(203, 32)
        Me.Label14.TabIndex = 57
        Me.Label14.Text = "LIMITE DE CRÉDITO:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(5, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(203, 32)
        Me.Label2.TabIndex = 48
        Me.Label2.Text = "CATEGORIA:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'textoNumeroPorta
        '
        Me.textoNumeroPorta.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textoNumeroPorta.Location = New System.Drawing.Point(215, 239)
        Me.textoNumeroPorta.Name = "textoNumeroPorta"
        Me.textoNumeroPorta.Size = New System.Drawing.Size(746, 30)
        Me.textoNumeroPorta.TabIndex = 56
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.White
        Me.Label4.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(5, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(203, 32)
        Me.Label4.TabIndex = 49
        Me.Label4.Text = "NOME:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.White
        Me.Label7.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(6, 238)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(203, 32)
        Me.Label7.TabIndex = 55
        Me.Label7.Text = "PORTA:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'textoNome
        '
        Me.textoNome.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textoNome.Location = New System.Drawing.Point(214, 10)
        Me.textoNome.Name = "textoNome"
        Me.textoNome.Size = New System.Drawing.Size(747, 30)
        Me.textoNome.TabIndex = 50
        '
        'textoRua
        '
        Me.textoRua.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textoRua.Location = New System.Drawing.Point(215, 204)
        Me.textoRua.Name = "textoRua"
        Me.textoRua.Size = New System.Drawing.Size(746, 30)
        Me.textoRua.TabIndex = 54
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.White
        Me.Label12.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(6, 203)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(203, 32)
        Me.Label12.TabIndex = 53
        Me.Label12.Text = "RUA:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.White
        Me.Label9.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(6, 167)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(203, 32)
        Me.Label9.TabIndex = 51
        Me.Label9.Text = "NIF:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'textoNIF
        '
        Me.textoNIF.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textoNIF.Location = New System.Drawing.Point(215, 168)
        Me.textoNIF.Name = "textoNIF"
        Me.textoNIF.Size = New System.Drawing.Size(746, 30)
        Me.textoNIF.TabIndex = 52
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Panel9)
        Me.TabPage2.Location = New System.Drawing.Point(4, 31)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1007, 365)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "CONTACTOS"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.Label5)
        Me.Panel9.Controls.Add(Me.textotelefone1)
        Me.Panel9.Controls.Add(Me.comboCanalNotificacao)
        Me.Panel9.Controls.Add(Me.textoTelefone2)
        Me.Panel9.Controls.Add(Me.Label13)
        Me.Panel9.Controls.Add(Me.Label6)
        Me.Panel9.Controls.Add(Me.textoFax)
        Me.Panel9.Controls.Add(Me.textoEmail)
        Me.Panel9.Controls.Add(Me.Label10)
        Me.Panel9.Controls.Add(Me.site)
        Me.Panel9.Controls.Add(Me.textoCodigoPostal)
        Me.Panel9.Controls.Add(Me.textoSite)
        Me.Panel9.Controls.Add(Me.Label11)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel9.Location = New System.Drawing.Point(3, 3)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(1001, 359)
        Me.Panel9.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(16, 19)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(213, 32)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "Telefone:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'textotelefone1
        '
        Me.textotelefone1.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textotelefone1.Location = New System.Drawing.Point(236, 20)
        Me.textotelefone1.MaxLength = 13
        Me.textotelefone1.Name = "textotelefone1"
        Me.textotelefone1.Size = New System.Drawing.Size(145, 30)
        Me.textotelefone1.TabIndex = 22
        '
        'comboCanalNotificacao
        '
        Me.comboCanalNotificacao.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboCanalNotificacao.FormattingEnabled = True
        Me.comboCanalNotificacao.Location = New System.Drawing.Point(237, 203)
        Me.comboCanalNotificacao.Name = "comboCanalNotificacao"
        Me.comboCanalNotificacao.Size = New System.Drawing.Size(719, 32)
        Me.comboCanalNotificacao.TabIndex = 45
        '
        'textoTelefone2
        '
        Me.textoTelefone2.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textoTelefone2.Location = New System.Drawing.Point(387, 20)
        Me.textoTelefone2.MaxLength = 13
        Me.textoTelefone2.Name = "textoTelefone2"
        Me.textoTelefone2.Size = New System.Drawing.Size(144, 30)
        Me.textoTelefone2.TabIndex = 24
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.White
        Me.Label13.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(16, 203)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(213, 32)
        Me.Label13.TabIndex = 43
        Me.Label13.Text = "Canal de Notificações"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.White
        Me.Label6.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(16, 60)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(213, 32)
        Me.Label6.TabIndex = 25
        Me.Label6.Text = "Email:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'textoFax
        '
        Me.textoFax.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textoFax.Location = New System.Drawing.Point(236, 167)
        Me.textoFax.Name = "textoFax"
        Me.textoFax.Size = New System.Drawing.Size(720, 30)
        Me.textoFax.TabIndex = 36
        '
        'textoEmail
        '
        Me.textoEmail.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textoEmail.Location = New System.Drawing.Point(236, 61)
        Me.textoEmail.Name = "textoEmail"
        Me.textoEmail.Size = New System.Drawing.Size(720, 30)
        Me.textoEmail.TabIndex = 26
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.White
        Me.Label10.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(16, 166)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(213, 32)
        Me.Label10.TabIndex = 35
        Me.Label10.Text = "FAX:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'site
        '
        Me.site.BackColor = System.Drawing.Color.White
        Me.site.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.site.Location = New System.Drawing.Point(16, 95)
        Me.site.Name = "site"
        Me.site.Size = New System.Drawing.Size(213, 32)
        Me.site.TabIndex = 27
        Me.site.Text = "Site:"
        Me.site.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'textoCodigoPostal
        '
        Me.textoCodigoPostal.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textoCodigoPostal.Location = New System.Drawing.Point(236, 132)
        Me.textoCodigoPostal.Name = "textoCodigoPostal"
        Me.textoCodigoPostal.Size = New System.Drawing.Size(720, 30)
        Me.textoCodigoPostal.TabIndex = 34
        '
        'textoSite
        '
        Me.textoSite.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textoSite.Location = New System.Drawing.Point(236, 96)
        Me.textoSite.Name = "textoSite"
        Me.textoSite.Size = New System.Drawing.Size(720, 30)
        Me.textoSite.TabIndex = 28
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.White
        Me.Label11.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(16, 131)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(213, 32)
        Me.Label11.TabIndex = 33
        Me.Label11.Text = "Código Postal:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Panel10)
        Me.TabPage3.Location = New System.Drawing.Point(4, 31)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(1007, 365)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "OUTROS"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.Label15)
        Me.Panel10.Controls.Add(Me.textoCodigoDeContas)
        Me.Panel10.Controls.Add(Me.textoComentario)
        Me.Panel10.Controls.Add(Me.Label8)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel10.Location = New System.Drawing.Point(0, 0)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(1007, 365)
        Me.Panel10.TabIndex = 0
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.White
        Me.Label15.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(3, 194)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(204, 32)
        Me.Label15.TabIndex = 49
        Me.Label15.Text = "Código de contas:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'textoCodigoDeContas
        '
        Me.textoCodigoDeContas.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textoCodigoDeContas.Location = New System.Drawing.Point(213, 195)
        Me.textoCodigoDeContas.MaxLength = 13
        Me.textoCodigoDeContas.Name = "textoCodigoDeContas"
        Me.textoCodigoDeContas.Size = New System.Drawing.Size(145, 30)
        Me.textoCodigoDeContas.TabIndex = 50
        '
        'textoComentario
        '
        Me.textoComentario.Location = New System.Drawing.Point(213, 9)
        Me.textoComentario.Name = "textoComentario"
        Me.textoComentario.Size = New System.Drawing.Size(771, 162)
        Me.textoComentario.TabIndex = 48
        Me.textoComentario.Text = ""
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(8, 9)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(199, 162)
        Me.Label8.TabIndex = 47
        Me.Label8.Text = "Comentário:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'painelCadastroTopo
        '
        Me.painelCadastroTopo.Controls.Add(Me.botaoCancelar)
        Me.painelCadastroTopo.Controls.Add(Me.botaoGravar)
        Me.painelCadastroTopo.Dock = System.Windows.Forms.DockStyle.Top
        Me.painelCadastroTopo.Location = New System.Drawing.Point(0, 0)
        Me.painelCadastroTopo.Name = "painelCadastroTopo"
        Me.painelCadastroTopo.Size = New System.Drawing.Size(1015, 55)
        Me.painelCadastroTopo.TabIndex = 0
        '
        'botaoCancelar
        '
        Me.botaoCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.botaoCancelar.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.botaoCancelar.Image = CType(resources.GetObject("botaoCancelar.Image"), System.Drawing.Image)
        Me.botaoCancelar.Location = New System.Drawing.Point(117, 6)
        Me.botaoCancelar.Name = "botaoCancelar"
        Me.botaoCancelar.Size = New System.Drawing.Size(119, 37)
        Me.botaoCancelar.TabIndex = 11
        Me.botaoCancelar.Text = "CANCELAR"
        Me.botaoCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.botaoCancelar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.botaoCancelar.UseVisualStyleBackColor = True
        '
        'botaoGravar
        '
        Me.botaoGravar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.botaoGravar.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.botaoGravar.Image = CType(resources.GetObject("botaoGravar.Image"), System.Drawing.Image)
        Me.botaoGravar.Location = New System.Drawing.Point(7, 6)
        Me.botaoGravar.Name = "botaoGravar"
        Me.botaoGravar.Size = New System.Drawing.Size(98, 37)
        Me.botaoGravar.TabIndex = 10
        Me.botaoGravar.Text = "GRAVAR"
        Me.botaoGravar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.botaoGravar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.botaoGravar.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.rodapeCodigoProvincia, Me.ToolStripStatusLabel3, Me.rodapeCodigoMunicipio, Me.ToolStripStatusLabel5, Me.rodapeCodigoCategoria, Me.ToolStripStatusLabel2, Me.rodapeCodigoCliente})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 625)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1015, 22)
        Me.StatusStrip1.TabIndex = 4
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(62, 17)
        Me.ToolStripStatusLabel1.Text = "Província: "
        '
        'rodapeCodigoProvincia
        '
        Me.rodapeCodigoProvincia.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rodapeCodigoProvincia.ForeColor = System.Drawing.Color.Blue
        Me.rodapeCodigoProvincia.Name = "rodapeCodigoProvincia"
        Me.rodapeCodigoProvincia.Size = New System.Drawing.Size(36, 17)
        Me.rodapeCodigoProvincia.Text = "Vazio"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(57, 17)
        Me.ToolStripStatusLabel3.Text = "Muicípio:"
        '
        'rodapeCodigoMunicipio
        '
        Me.rodapeCodigoMunicipio.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rodapeCodigoMunicipio.ForeColor = System.Drawing.Color.Blue
        Me.rodapeCodigoMunicipio.Name = "rodapeCodigoMunicipio"
        Me.rodapeCodigoMunicipio.Size = New System.Drawing.Size(36, 17)
        Me.rodapeCodigoMunicipio.Text = "Vazio"
        '
        'ToolStripStatusLabel5
        '
        Me.ToolStripStatusLabel5.Name = "ToolStripStatusLabel5"
        Me.ToolStripStatusLabel5.Size = New System.Drawing.Size(64, 17)
        Me.ToolStripStatusLabel5.Text = "Categoria: "
        '
        'rodapeCodigoCategoria
        '
        Me.rodapeCodigoCategoria.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rodapeCodigoCategoria.ForeColor = System.Drawing.Color.Blue
        Me.rodapeCodigoCategoria.Name = "rodapeCodigoCategoria"
        Me.rodapeCodigoCategoria.Size = New System.Drawing.Size(36, 17)
        Me.rodapeCodigoCategoria.Text = "Vazio"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(50, 17)
        Me.ToolStripStatusLabel2.Text = "Cliente: "
        '
        'rodapeCodigoCliente
        '
        Me.rodapeCodigoCliente.Name = "rodapeCodigoCliente"
        Me.rodapeCodigoCliente.Size = New System.Drawing.Size(34, 17)
        Me.rodapeCodigoCliente.Text = "Vazio"
        '
        'Panel3
        '
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 698)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1015, 40)
        Me.Panel3.TabIndex = 1
        Me.Panel3.Visible = False
        '
        'painelTopo
        '
        Me.painelTopo.Controls.Add(Me.botaoCancelarTudo)
        Me.painelTopo.Controls.Add(Me.botaoExcluir)
        Me.painelTopo.Controls.Add(Me.botaoEditar)
        Me.painelTopo.Controls.Add(Me.botaoNovo)
        Me.painelTopo.Dock = System.Windows.Forms.DockStyle.Top
        Me.painelTopo.Location = New System.Drawing.Point(0, 0)
        Me.painelTopo.Name = "painelTopo"
        Me.painelTopo.Size = New System.Drawing.Size(1015, 51)
        Me.painelTopo.TabIndex = 0
        '
        'botaoCancelarTudo
        '
        Me.botaoCancelarTudo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.botaoCancelarTudo.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.botaoCancelarTudo.Image = CType(resources.GetObject("botaoCancelarTudo.Image"), System.Drawing.Image)
        Me.botaoCancelarTudo.Location = New System.Drawing.Point(335, 6)
        Me.botaoCancelarTudo.Name = "botaoCancelarTudo"
        Me.botaoCancelarTudo.Size = New System.Drawing.Size(112, 37)
        Me.botaoCancelarTudo.TabIndex = 9
        Me.botaoCancelarTudo.Text = "CANCELAR"
        Me.botaoCancelarTudo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.botaoCancelarTudo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.botaoCancelarTudo.UseVisualStyleBackColor = True
        '
        'botaoExcluir
        '
        Me.botaoExcluir.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.botaoExcluir.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.botaoExcluir.Image = CType(resources.GetObject("botaoExcluir.Image"), System.Drawing.Image)
        Me.botaoExcluir.Location = New System.Drawing.Point(210, 6)
        Me.botaoExcluir.Name = "botaoExcluir"
        Me.botaoExcluir.Size = New System.Drawing.Size(110, 37)
        Me.botaoExcluir.TabIndex = 8
        Me.botaoExcluir.Text = "EXCLUIR"
        Me.botaoExcluir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.botaoExcluir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.botaoExcluir.UseVisualStyleBackColor = True
        '
        'botaoEditar
        '
        Me.botaoEditar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.botaoEditar.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.botaoEditar.Image = CType(resources.GetObject("botaoEditar.Image"), System.Drawing.Image)
        Me.botaoEditar.Location = New System.Drawing.Point(109, 6)
        Me.botaoEditar.Name = "botaoEditar"
        Me.botaoEditar.Size = New System.Drawing.Size(87, 37)
        Me.botaoEditar.TabIndex = 7
        Me.botaoEditar.Text = "EDITAR"
        Me.botaoEditar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.botaoEditar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.botaoEditar.UseVisualStyleBackColor = True
        '
        'botaoNovo
        '
        Me.botaoNovo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.botaoNovo.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.botaoNovo.Image = CType(resources.GetObject("botaoNovo.Image"), System.Drawing.Image)
        Me.botaoNovo.Location = New System.Drawing.Point(7, 6)
        Me.botaoNovo.Name = "botaoNovo"
        Me.botaoNovo.Size = New System.Drawing.Size(87, 37)
        Me.botaoNovo.TabIndex = 6
        Me.botaoNovo.Text = "NOVO"
        Me.botaoNovo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.botaoNovo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.botaoNovo.UseVisualStyleBackColor = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RecarregarTabelaToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(206, 30)
        '
        'RecarregarTabelaToolStripMenuItem
        '
        Me.RecarregarTabelaToolStripMenuItem.Name = "RecarregarTabelaToolStripMenuItem"
        Me.RecarregarTabelaToolStripMenuItem.Size = New System.Drawing.Size(205, 26)
        Me.RecarregarTabelaToolStripMenuItem.Text = "Recarregar tabela"
        '
        'FrmClientes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1015, 738)
        Me.Controls.Add(Me.painelCasa)
        Me.Name = "FrmClientes"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FrmClientes"
        Me.painelCasa.ResumeLayout(False)
        Me.painelTabela.ResumeLayout(False)
        Me.painelTabela.PerformLayout()
        Me.painelTabelaTabela.ResumeLayout(False)
        CType(Me.tabelaDeClientes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.painelTabelacadastro.ResumeLayout(False)
        Me.painelCadastroCadastro.ResumeLayout(False)
        Me.painelTopoPrincipal.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.painelCadastroTopo.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.painelTopo.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents painelCasa As Panel
    Friend WithEvents painelTabela As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents tabelaDeClientes As Bunifu.Framework.UI.BunifuCustomDataGrid
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel
    Friend WithEvents rodapeCodigoProvincia As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As ToolStripStatusLabel
    Friend WithEvents rodapeCodigoMunicipio As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel5 As ToolStripStatusLabel
    Friend WithEvents rodapeCodigoCategoria As ToolStripStatusLabel
    Friend WithEvents painelTabelaTabela As Panel
    Friend WithEvents painelTabelacadastro As Panel
    Friend WithEvents painelTopo As Panel
    Friend WithEvents painelCadastroCadastro As Panel
    Friend WithEvents painelTopoPrincipal As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents Panel8 As Panel
    Friend WithEvents comboMunicipio As ComboBox
    Friend WithEvents comboProvincias As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents textoLimiteCredito As TextBox
    Friend WithEvents comboCategoria As ComboBox
    Friend WithEvents Label14 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents textoNumeroPorta As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents textoNome As TextBox
    Friend WithEvents textoRua As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents textoNIF As TextBox
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents Panel9 As Panel
    Friend WithEvents Label5 As Label
    Friend WithEvents textotelefone1 As TextBox
    Friend WithEvents comboCanalNotificacao As ComboBox
    Friend WithEvents textoTelefone2 As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents textoFax As TextBox
    Friend WithEvents textoEmail As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents site As Label
    Friend WithEvents textoCodigoPostal As TextBox
    Friend WithEvents textoSite As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents Panel10 As Panel
    Friend WithEvents textoComentario As RichTextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents painelCadastroTopo As Panel
    Friend WithEvents botaoNovo As Button
    Friend WithEvents botaoCancelarTudo As Button
    Friend WithEvents botaoExcluir As Button
    Friend WithEvents botaoEditar As Button
    Friend WithEvents ToolStripStatusLabel2 As ToolStripStatusLabel
    Friend WithEvents rodapeCodigoCliente As ToolStripStatusLabel
    Friend WithEvents botaoCancelar As Button
    Friend WithEvents botaoGravar As Button
    Friend WithEvents Label15 As Label
    Friend WithEvents textoCodigoDeContas As TextBox
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents Column5 As DataGridViewTextBoxColumn
    Friend WithEvents Column4 As DataGridViewTextBoxColumn
    Friend WithEvents Column7 As DataGridViewTextBoxColumn
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents RecarregarTabelaToolStripMenuItem As ToolStripMenuItem
End Class
