<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmMenuVendaSoSftware
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMenuVendaSoSftware))
        Me.contentrCasa = New System.Windows.Forms.Panel()
        Me.contentorSala = New System.Windows.Forms.Panel()
        Me.panelSalaCentral = New System.Windows.Forms.Panel()
        Me.contentorSalaEsquerda = New System.Windows.Forms.Panel()
        Me.barradeMenuEsquerdo = New System.Windows.Forms.ToolStrip()
        Me.botaFacturas = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.botaoLicencas = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.contentorRodape = New System.Windows.Forms.Panel()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.legendaInfoCaixaTeste = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.textoCodigoLoja = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.legendaSerieFactura = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.legendaCodigoAnoFisca = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.legendaCaeAGT = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.legendaCaeRendania = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.legendaCodigoLoja = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.legendaCodigoEmpresa = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.legendaCodigoCaixaIndividual = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.legendaCodigoCaixaGeral = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.legendaCodigoDiario = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.legendaNomeCompleto = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.legendaUsername = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.contentorTopo = New System.Windows.Forms.Panel()
        Me.contentorTopoMenu = New System.Windows.Forms.Panel()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.AplicaçãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SairDaAplicaçãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CambiarLojaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CaixaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.botaoAbrirCaixaIndividual = New System.Windows.Forms.ToolStripMenuItem()
        Me.botaoFecharCaixaIndividual = New System.Windows.Forms.ToolStripMenuItem()
        Me.DefiniçõesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RelatóriosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MinhasVendasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProdutosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GerirProdutosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerListaDeProdutosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.contentorTopoDireita = New System.Windows.Forms.Panel()
        Me.legendaInformacaoDecaixaIndividual = New System.Windows.Forms.Label()
        Me.contentrCasa.SuspendLayout()
        Me.contentorSala.SuspendLayout()
        Me.contentorSalaEsquerda.SuspendLayout()
        Me.barradeMenuEsquerdo.SuspendLayout()
        Me.contentorRodape.SuspendLayout()
        Me.contentorTopo.SuspendLayout()
        Me.contentorTopoMenu.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.contentorTopoDireita.SuspendLayout()
        Me.SuspendLayout()
        '
        'contentrCasa
        '
        Me.contentrCasa.Controls.Add(Me.contentorSala)
        Me.contentrCasa.Controls.Add(Me.contentorRodape)
        Me.contentrCasa.Controls.Add(Me.contentorTopo)
        Me.contentrCasa.Dock = System.Windows.Forms.DockStyle.Fill
        Me.contentrCasa.Location = New System.Drawing.Point(0, 0)
        Me.contentrCasa.Name = "contentrCasa"
        Me.contentrCasa.Size = New System.Drawing.Size(1434, 690)
        Me.contentrCasa.TabIndex = 0
        '
        'contentorSala
        '
        Me.contentorSala.Controls.Add(Me.panelSalaCentral)
        Me.contentorSala.Controls.Add(Me.contentorSalaEsquerda)
        Me.contentorSala.Dock = System.Windows.Forms.DockStyle.Fill
        Me.contentorSala.Location = New System.Drawing.Point(0, 47)
        Me.contentorSala.Name = "contentorSala"
        Me.contentorSala.Size = New System.Drawing.Size(1434, 499)
        Me.contentorSala.TabIndex = 2
        '
        'panelSalaCentral
        '
        Me.panelSalaCentral.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelSalaCentral.Location = New System.Drawing.Point(219, 0)
        Me.panelSalaCentral.Name = "panelSalaCentral"
        Me.panelSalaCentral.Size = New System.Drawing.Size(1215, 499)
        Me.panelSalaCentral.TabIndex = 2
        '
        'contentorSalaEsquerda
        '
        Me.contentorSalaEsquerda.Controls.Add(Me.barradeMenuEsquerdo)
        Me.contentorSalaEsquerda.Dock = System.Windows.Forms.DockStyle.Left
        Me.contentorSalaEsquerda.Location = New System.Drawing.Point(0, 0)
        Me.contentorSalaEsquerda.Name = "contentorSalaEsquerda"
        Me.contentorSalaEsquerda.Size = New System.Drawing.Size(219, 499)
        Me.contentorSalaEsquerda.TabIndex = 1
        '
        'barradeMenuEsquerdo
        '
        Me.barradeMenuEsquerdo.Dock = System.Windows.Forms.DockStyle.Left
        Me.barradeMenuEsquerdo.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.barradeMenuEsquerdo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.botaFacturas, Me.ToolStripButton2, Me.ToolStripButton3, Me.ToolStripButton4, Me.botaoLicencas, Me.ToolStripButton6})
        Me.barradeMenuEsquerdo.Location = New System.Drawing.Point(0, 0)
        Me.barradeMenuEsquerdo.Name = "barradeMenuEsquerdo"
        Me.barradeMenuEsquerdo.Size = New System.Drawing.Size(124, 499)
        Me.barradeMenuEsquerdo.TabIndex = 0
        Me.barradeMenuEsquerdo.Text = "ToolStrip1"
        '
        'botaFacturas
        '
        Me.botaFacturas.Image = CType(resources.GetObject("botaFacturas.Image"), System.Drawing.Image)
        Me.botaFacturas.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.botaFacturas.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.botaFacturas.Name = "botaFacturas"
        Me.botaFacturas.Size = New System.Drawing.Size(121, 60)
        Me.botaFacturas.Text = "FACTURAS"
        Me.botaFacturas.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(127, 60)
        Me.ToolStripButton2.Text = "PRÓ-FORMAS"
        Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton2.Visible = False
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(121, 60)
        Me.ToolStripButton3.Text = "CLIENTES"
        Me.ToolStripButton3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(121, 60)
        Me.ToolStripButton4.Text = "RECIBOS"
        Me.ToolStripButton4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton4.Visible = False
        '
        'botaoLicencas
        '
        Me.botaoLicencas.Image = CType(resources.GetObject("botaoLicencas.Image"), System.Drawing.Image)
        Me.botaoLicencas.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.botaoLicencas.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.botaoLicencas.Name = "botaoLicencas"
        Me.botaoLicencas.Size = New System.Drawing.Size(121, 60)
        Me.botaoLicencas.Text = "LICENÇAS"
        Me.botaoLicencas.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.Image = CType(resources.GetObject("ToolStripButton6.Image"), System.Drawing.Image)
        Me.ToolStripButton6.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(121, 60)
        Me.ToolStripButton6.Text = "ESTATÍSTICA"
        Me.ToolStripButton6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'contentorRodape
        '
        Me.contentorRodape.Controls.Add(Me.Button3)
        Me.contentorRodape.Controls.Add(Me.legendaInfoCaixaTeste)
        Me.contentorRodape.Controls.Add(Me.Label5)
        Me.contentorRodape.Controls.Add(Me.Button2)
        Me.contentorRodape.Controls.Add(Me.Button1)
        Me.contentorRodape.Controls.Add(Me.textoCodigoLoja)
        Me.contentorRodape.Controls.Add(Me.Label2)
        Me.contentorRodape.Controls.Add(Me.legendaSerieFactura)
        Me.contentorRodape.Controls.Add(Me.Label3)
        Me.contentorRodape.Controls.Add(Me.legendaCodigoAnoFisca)
        Me.contentorRodape.Controls.Add(Me.Label18)
        Me.contentorRodape.Controls.Add(Me.legendaCaeAGT)
        Me.contentorRodape.Controls.Add(Me.Label20)
        Me.contentorRodape.Controls.Add(Me.legendaCaeRendania)
        Me.contentorRodape.Controls.Add(Me.Label22)
        Me.contentorRodape.Controls.Add(Me.legendaCodigoLoja)
        Me.contentorRodape.Controls.Add(Me.Label24)
        Me.contentorRodape.Controls.Add(Me.legendaCodigoEmpresa)
        Me.contentorRodape.Controls.Add(Me.Label10)
        Me.contentorRodape.Controls.Add(Me.legendaCodigoCaixaIndividual)
        Me.contentorRodape.Controls.Add(Me.Label12)
        Me.contentorRodape.Controls.Add(Me.legendaCodigoCaixaGeral)
        Me.contentorRodape.Controls.Add(Me.Label6)
        Me.contentorRodape.Controls.Add(Me.legendaCodigoDiario)
        Me.contentorRodape.Controls.Add(Me.Label8)
        Me.contentorRodape.Controls.Add(Me.legendaNomeCompleto)
        Me.contentorRodape.Controls.Add(Me.Label4)
        Me.contentorRodape.Controls.Add(Me.legendaUsername)
        Me.contentorRodape.Controls.Add(Me.Label1)
        Me.contentorRodape.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.contentorRodape.Location = New System.Drawing.Point(0, 546)
        Me.contentorRodape.Name = "contentorRodape"
        Me.contentorRodape.Size = New System.Drawing.Size(1434, 144)
        Me.contentorRodape.TabIndex = 1
        Me.contentorRodape.Visible = False
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(500, 71)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(243, 28)
        Me.Button3.TabIndex = 36
        Me.Button3.Text = "Listar Licenças"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'legendaInfoCaixaTeste
        '
        Me.legendaInfoCaixaTeste.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.legendaInfoCaixaTeste.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legendaInfoCaixaTeste.Location = New System.Drawing.Point(623, 102)
        Me.legendaInfoCaixaTeste.Name = "legendaInfoCaixaTeste"
        Me.legendaInfoCaixaTeste.Size = New System.Drawing.Size(159, 26)
        Me.legendaInfoCaixaTeste.TabIndex = 35
        Me.legendaInfoCaixaTeste.Text = "Vazio"
        Me.legendaInfoCaixaTeste.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label5.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(458, 102)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(159, 26)
        Me.Label5.TabIndex = 34
        Me.Label5.Text = "Estado de caixa:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(500, 41)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(243, 28)
        Me.Button2.TabIndex = 33
        Me.Button2.Text = "CLIENTES"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(500, 11)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(243, 26)
        Me.Button1.TabIndex = 32
        Me.Button1.Text = "ABRIR CAIXA"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'textoCodigoLoja
        '
        Me.textoCodigoLoja.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textoCodigoLoja.Location = New System.Drawing.Point(865, 43)
        Me.textoCodigoLoja.Name = "textoCodigoLoja"
        Me.textoCodigoLoja.Size = New System.Drawing.Size(103, 26)
        Me.textoCodigoLoja.TabIndex = 31
        Me.textoCodigoLoja.Text = "AG"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label2.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(861, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(103, 26)
        Me.Label2.TabIndex = 30
        Me.Label2.Text = "Loja: "
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'legendaSerieFactura
        '
        Me.legendaSerieFactura.BackColor = System.Drawing.Color.Silver
        Me.legendaSerieFactura.Font = New System.Drawing.Font("Trebuchet MS", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legendaSerieFactura.Location = New System.Drawing.Point(1192, 102)
        Me.legendaSerieFactura.Name = "legendaSerieFactura"
        Me.legendaSerieFactura.Size = New System.Drawing.Size(230, 19)
        Me.legendaSerieFactura.TabIndex = 29
        Me.legendaSerieFactura.Text = "-----"
        Me.legendaSerieFactura.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Silver
        Me.Label3.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(986, 102)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(203, 19)
        Me.Label3.TabIndex = 28
        Me.Label3.Text = "CÓD. SÉRIE FACTURA: "
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'legendaCodigoAnoFisca
        '
        Me.legendaCodigoAnoFisca.BackColor = System.Drawing.Color.Silver
        Me.legendaCodigoAnoFisca.Font = New System.Drawing.Font("Trebuchet MS", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legendaCodigoAnoFisca.Location = New System.Drawing.Point(1192, 80)
        Me.legendaCodigoAnoFisca.Name = "legendaCodigoAnoFisca"
        Me.legendaCodigoAnoFisca.Size = New System.Drawing.Size(230, 19)
        Me.legendaCodigoAnoFisca.TabIndex = 27
        Me.legendaCodigoAnoFisca.Text = "-----"
        Me.legendaCodigoAnoFisca.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Silver
        Me.Label18.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(986, 80)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(203, 19)
        Me.Label18.TabIndex = 26
        Me.Label18.Text = "CÓDIGO ANO FISCAL: "
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'legendaCaeAGT
        '
        Me.legendaCaeAGT.BackColor = System.Drawing.Color.Silver
        Me.legendaCaeAGT.Font = New System.Drawing.Font("Trebuchet MS", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legendaCaeAGT.Location = New System.Drawing.Point(1192, 58)
        Me.legendaCaeAGT.Name = "legendaCaeAGT"
        Me.legendaCaeAGT.Size = New System.Drawing.Size(230, 19)
        Me.legendaCaeAGT.TabIndex = 25
        Me.legendaCaeAGT.Text = "-----"
        Me.legendaCaeAGT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Silver
        Me.Label20.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(986, 58)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(203, 19)
        Me.Label20.TabIndex = 24
        Me.Label20.Text = "CAE AGT: "
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'legendaCaeRendania
        '
        Me.legendaCaeRendania.BackColor = System.Drawing.Color.Silver
        Me.legendaCaeRendania.Font = New System.Drawing.Font("Trebuchet MS", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legendaCaeRendania.Location = New System.Drawing.Point(1192, 36)
        Me.legendaCaeRendania.Name = "legendaCaeRendania"
        Me.legendaCaeRendania.Size = New System.Drawing.Size(230, 19)
        Me.legendaCaeRendania.TabIndex = 23
        Me.legendaCaeRendania.Text = "-----"
        Me.legendaCaeRendania.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Silver
        Me.Label22.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(986, 36)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(203, 19)
        Me.Label22.TabIndex = 22
        Me.Label22.Text = "CAE RENDANIA: "
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'legendaCodigoLoja
        '
        Me.legendaCodigoLoja.BackColor = System.Drawing.Color.Silver
        Me.legendaCodigoLoja.Font = New System.Drawing.Font("Trebuchet MS", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legendaCodigoLoja.Location = New System.Drawing.Point(1192, 14)
        Me.legendaCodigoLoja.Name = "legendaCodigoLoja"
        Me.legendaCodigoLoja.Size = New System.Drawing.Size(230, 19)
        Me.legendaCodigoLoja.TabIndex = 21
        Me.legendaCodigoLoja.Text = "-----"
        Me.legendaCodigoLoja.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Silver
        Me.Label24.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(986, 14)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(203, 19)
        Me.Label24.TabIndex = 20
        Me.Label24.Text = "CÓDIGO LOJA: "
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'legendaCodigoEmpresa
        '
        Me.legendaCodigoEmpresa.BackColor = System.Drawing.Color.Silver
        Me.legendaCodigoEmpresa.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legendaCodigoEmpresa.Location = New System.Drawing.Point(147, 122)
        Me.legendaCodigoEmpresa.Name = "legendaCodigoEmpresa"
        Me.legendaCodigoEmpresa.Size = New System.Drawing.Size(164, 19)
        Me.legendaCodigoEmpresa.TabIndex = 19
        Me.legendaCodigoEmpresa.Text = "------"
        Me.legendaCodigoEmpresa.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Silver
        Me.Label10.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(3, 122)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(141, 19)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "CÓDIGO EMPRESA: "
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'legendaCodigoCaixaIndividual
        '
        Me.legendaCodigoCaixaIndividual.BackColor = System.Drawing.Color.Silver
        Me.legendaCodigoCaixaIndividual.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legendaCodigoCaixaIndividual.Location = New System.Drawing.Point(147, 100)
        Me.legendaCodigoCaixaIndividual.Name = "legendaCodigoCaixaIndividual"
        Me.legendaCodigoCaixaIndividual.Size = New System.Drawing.Size(164, 19)
        Me.legendaCodigoCaixaIndividual.TabIndex = 17
        Me.legendaCodigoCaixaIndividual.Text = "------"
        Me.legendaCodigoCaixaIndividual.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Silver
        Me.Label12.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(3, 100)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(141, 19)
        Me.Label12.TabIndex = 16
        Me.Label12.Text = "CÓDIGO CX IND: "
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'legendaCodigoCaixaGeral
        '
        Me.legendaCodigoCaixaGeral.BackColor = System.Drawing.Color.Silver
        Me.legendaCodigoCaixaGeral.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legendaCodigoCaixaGeral.Location = New System.Drawing.Point(147, 78)
        Me.legendaCodigoCaixaGeral.Name = "legendaCodigoCaixaGeral"
        Me.legendaCodigoCaixaGeral.Size = New System.Drawing.Size(164, 19)
        Me.legendaCodigoCaixaGeral.TabIndex = 15
        Me.legendaCodigoCaixaGeral.Text = "------"
        Me.legendaCodigoCaixaGeral.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Silver
        Me.Label6.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(3, 78)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(141, 19)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "CÓDIGO CX GERAL: "
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'legendaCodigoDiario
        '
        Me.legendaCodigoDiario.BackColor = System.Drawing.Color.Silver
        Me.legendaCodigoDiario.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legendaCodigoDiario.Location = New System.Drawing.Point(147, 56)
        Me.legendaCodigoDiario.Name = "legendaCodigoDiario"
        Me.legendaCodigoDiario.Size = New System.Drawing.Size(164, 19)
        Me.legendaCodigoDiario.TabIndex = 13
        Me.legendaCodigoDiario.Text = "------"
        Me.legendaCodigoDiario.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Silver
        Me.Label8.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(3, 56)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(141, 19)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "CÓDIGO DIÁRIO: "
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'legendaNomeCompleto
        '
        Me.legendaNomeCompleto.BackColor = System.Drawing.Color.Silver
        Me.legendaNomeCompleto.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legendaNomeCompleto.Location = New System.Drawing.Point(147, 34)
        Me.legendaNomeCompleto.Name = "legendaNomeCompleto"
        Me.legendaNomeCompleto.Size = New System.Drawing.Size(164, 19)
        Me.legendaNomeCompleto.TabIndex = 11
        Me.legendaNomeCompleto.Text = "------"
        Me.legendaNomeCompleto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Silver
        Me.Label4.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(3, 34)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(141, 19)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Nome Completo: "
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'legendaUsername
        '
        Me.legendaUsername.BackColor = System.Drawing.Color.Silver
        Me.legendaUsername.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legendaUsername.Location = New System.Drawing.Point(147, 11)
        Me.legendaUsername.Name = "legendaUsername"
        Me.legendaUsername.Size = New System.Drawing.Size(164, 19)
        Me.legendaUsername.TabIndex = 9
        Me.legendaUsername.Text = "------"
        Me.legendaUsername.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Silver
        Me.Label1.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(141, 19)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Username: "
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'contentorTopo
        '
        Me.contentorTopo.Controls.Add(Me.contentorTopoMenu)
        Me.contentorTopo.Controls.Add(Me.contentorTopoDireita)
        Me.contentorTopo.Dock = System.Windows.Forms.DockStyle.Top
        Me.contentorTopo.Location = New System.Drawing.Point(0, 0)
        Me.contentorTopo.Name = "contentorTopo"
        Me.contentorTopo.Size = New System.Drawing.Size(1434, 47)
        Me.contentorTopo.TabIndex = 0
        '
        'contentorTopoMenu
        '
        Me.contentorTopoMenu.BackColor = System.Drawing.Color.White
        Me.contentorTopoMenu.Controls.Add(Me.MenuStrip1)
        Me.contentorTopoMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.contentorTopoMenu.Location = New System.Drawing.Point(0, 0)
        Me.contentorTopoMenu.Name = "contentorTopoMenu"
        Me.contentorTopoMenu.Size = New System.Drawing.Size(1067, 47)
        Me.contentorTopoMenu.TabIndex = 1
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AplicaçãoToolStripMenuItem, Me.DefiniçõesToolStripMenuItem, Me.RelatóriosToolStripMenuItem, Me.ProdutosToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1067, 30)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'AplicaçãoToolStripMenuItem
        '
        Me.AplicaçãoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SairDaAplicaçãoToolStripMenuItem, Me.CambiarLojaToolStripMenuItem, Me.CaixaToolStripMenuItem})
        Me.AplicaçãoToolStripMenuItem.Name = "AplicaçãoToolStripMenuItem"
        Me.AplicaçãoToolStripMenuItem.Size = New System.Drawing.Size(90, 26)
        Me.AplicaçãoToolStripMenuItem.Text = "Aplicação"
        '
        'SairDaAplicaçãoToolStripMenuItem
        '
        Me.SairDaAplicaçãoToolStripMenuItem.Name = "SairDaAplicaçãoToolStripMenuItem"
        Me.SairDaAplicaçãoToolStripMenuItem.Size = New System.Drawing.Size(201, 26)
        Me.SairDaAplicaçãoToolStripMenuItem.Text = "Sair da aplicação"
        '
        'CambiarLojaToolStripMenuItem
        '
        Me.CambiarLojaToolStripMenuItem.Name = "CambiarLojaToolStripMenuItem"
        Me.CambiarLojaToolStripMenuItem.Size = New System.Drawing.Size(201, 26)
        Me.CambiarLojaToolStripMenuItem.Text = "Cambiar Loja"
        '
        'CaixaToolStripMenuItem
        '
        Me.CaixaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.botaoAbrirCaixaIndividual, Me.botaoFecharCaixaIndividual})
        Me.CaixaToolStripMenuItem.Name = "CaixaToolStripMenuItem"
        Me.CaixaToolStripMenuItem.Size = New System.Drawing.Size(201, 26)
        Me.CaixaToolStripMenuItem.Text = "Caixa"
        '
        'botaoAbrirCaixaIndividual
        '
        Me.botaoAbrirCaixaIndividual.Name = "botaoAbrirCaixaIndividual"
        Me.botaoAbrirCaixaIndividual.Size = New System.Drawing.Size(172, 26)
        Me.botaoAbrirCaixaIndividual.Text = "Abrir Caixa"
        '
        'botaoFecharCaixaIndividual
        '
        Me.botaoFecharCaixaIndividual.Name = "botaoFecharCaixaIndividual"
        Me.botaoFecharCaixaIndividual.Size = New System.Drawing.Size(172, 26)
        Me.botaoFecharCaixaIndividual.Text = "Fechar Caixa"
        '
        'DefiniçõesToolStripMenuItem
        '
        Me.DefiniçõesToolStripMenuItem.Name = "DefiniçõesToolStripMenuItem"
        Me.DefiniçõesToolStripMenuItem.Size = New System.Drawing.Size(97, 26)
        Me.DefiniçõesToolStripMenuItem.Text = "Definições"
        '
        'RelatóriosToolStripMenuItem
        '
        Me.RelatóriosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MinhasVendasToolStripMenuItem})
        Me.RelatóriosToolStripMenuItem.Name = "RelatóriosToolStripMenuItem"
        Me.RelatóriosToolStripMenuItem.Size = New System.Drawing.Size(92, 26)
        Me.RelatóriosToolStripMenuItem.Text = "Relatórios"
        '
        'MinhasVendasToolStripMenuItem
        '
        Me.MinhasVendasToolStripMenuItem.Name = "MinhasVendasToolStripMenuItem"
        Me.MinhasVendasToolStripMenuItem.Size = New System.Drawing.Size(180, 26)
        Me.MinhasVendasToolStripMenuItem.Text = "Minhas Vendas"
        '
        'ProdutosToolStripMenuItem
        '
        Me.ProdutosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GerirProdutosToolStripMenuItem, Me.VerListaDeProdutosToolStripMenuItem})
        Me.ProdutosToolStripMenuItem.Name = "ProdutosToolStripMenuItem"
        Me.ProdutosToolStripMenuItem.Size = New System.Drawing.Size(83, 26)
        Me.ProdutosToolStripMenuItem.Text = "Produtos"
        '
        'GerirProdutosToolStripMenuItem
        '
        Me.GerirProdutosToolStripMenuItem.Name = "GerirProdutosToolStripMenuItem"
        Me.GerirProdutosToolStripMenuItem.Size = New System.Drawing.Size(230, 26)
        Me.GerirProdutosToolStripMenuItem.Text = "Gerir Produtos"
        '
        'VerListaDeProdutosToolStripMenuItem
        '
        Me.VerListaDeProdutosToolStripMenuItem.Name = "VerListaDeProdutosToolStripMenuItem"
        Me.VerListaDeProdutosToolStripMenuItem.Size = New System.Drawing.Size(230, 26)
        Me.VerListaDeProdutosToolStripMenuItem.Text = "Ver Lista de Produtos"
        '
        'contentorTopoDireita
        '
        Me.contentorTopoDireita.BackColor = System.Drawing.Color.White
        Me.contentorTopoDireita.Controls.Add(Me.legendaInformacaoDecaixaIndividual)
        Me.contentorTopoDireita.Dock = System.Windows.Forms.DockStyle.Right
        Me.contentorTopoDireita.Location = New System.Drawing.Point(1067, 0)
        Me.contentorTopoDireita.Name = "contentorTopoDireita"
        Me.contentorTopoDireita.Size = New System.Drawing.Size(367, 47)
        Me.contentorTopoDireita.TabIndex = 0
        '
        'legendaInformacaoDecaixaIndividual
        '
        Me.legendaInformacaoDecaixaIndividual.Dock = System.Windows.Forms.DockStyle.Right
        Me.legendaInformacaoDecaixaIndividual.Font = New System.Drawing.Font("Trebuchet MS", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legendaInformacaoDecaixaIndividual.Location = New System.Drawing.Point(31, 0)
        Me.legendaInformacaoDecaixaIndividual.Name = "legendaInformacaoDecaixaIndividual"
        Me.legendaInformacaoDecaixaIndividual.Size = New System.Drawing.Size(336, 47)
        Me.legendaInformacaoDecaixaIndividual.TabIndex = 0
        Me.legendaInformacaoDecaixaIndividual.Text = "Informação de caixa"
        Me.legendaInformacaoDecaixaIndividual.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FrmMenuVendaSoSftware
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1434, 690)
        Me.Controls.Add(Me.contentrCasa)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "FrmMenuVendaSoSftware"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "JALNEVAN/Menu Facturação"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.contentrCasa.ResumeLayout(False)
        Me.contentorSala.ResumeLayout(False)
        Me.contentorSalaEsquerda.ResumeLayout(False)
        Me.contentorSalaEsquerda.PerformLayout()
        Me.barradeMenuEsquerdo.ResumeLayout(False)
        Me.barradeMenuEsquerdo.PerformLayout()
        Me.contentorRodape.ResumeLayout(False)
        Me.contentorRodape.PerformLayout()
        Me.contentorTopo.ResumeLayout(False)
        Me.contentorTopoMenu.ResumeLayout(False)
        Me.contentorTopoMenu.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.contentorTopoDireita.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents contentrCasa As Panel
    Friend WithEvents contentorSala As Panel
    Friend WithEvents panelSalaCentral As Panel
    Friend WithEvents contentorSalaEsquerda As Panel
    Friend WithEvents contentorRodape As Panel
    Friend WithEvents contentorTopo As Panel
    Friend WithEvents legendaCodigoAnoFisca As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents legendaCaeAGT As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents legendaCaeRendania As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents legendaCodigoLoja As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents legendaCodigoEmpresa As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents legendaCodigoCaixaIndividual As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents legendaCodigoCaixaGeral As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents legendaCodigoDiario As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents legendaNomeCompleto As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents legendaUsername As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents legendaSerieFactura As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents textoCodigoLoja As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents barradeMenuEsquerdo As ToolStrip
    Friend WithEvents botaFacturas As ToolStripButton
    Friend WithEvents ToolStripButton2 As ToolStripButton
    Friend WithEvents ToolStripButton3 As ToolStripButton
    Friend WithEvents ToolStripButton4 As ToolStripButton
    Friend WithEvents botaoLicencas As ToolStripButton
    Friend WithEvents ToolStripButton6 As ToolStripButton
    Friend WithEvents Button2 As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents contentorTopoMenu As Panel
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents AplicaçãoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SairDaAplicaçãoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CambiarLojaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CaixaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents botaoAbrirCaixaIndividual As ToolStripMenuItem
    Friend WithEvents botaoFecharCaixaIndividual As ToolStripMenuItem
    Friend WithEvents DefiniçõesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RelatóriosToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MinhasVendasToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ProdutosToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GerirProdutosToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents VerListaDeProdutosToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents contentorTopoDireita As Panel
    Friend WithEvents legendaInformacaoDecaixaIndividual As Label
    Friend WithEvents legendaInfoCaixaTeste As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Button3 As Button
End Class
