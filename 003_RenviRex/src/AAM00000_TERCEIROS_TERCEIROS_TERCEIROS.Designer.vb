<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AAM00000_TERCEIROS_TERCEIROS_TERCEIROS
    Inherits System.Windows.Forms.Form

    'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Panel1 = New Panel()
        panelSalaCentral = New Panel()
        Panel3 = New Panel()
        textoCodigoLoja = New TextBox()
        Label1 = New Label()
        Panel2 = New Panel()
        legendaDadosDeLogin = New Label()
        Button1 = New Button()
        Button12 = New Button()
        Button4 = New Button()
        Button3 = New Button()
        Panel1.SuspendLayout()
        Panel3.SuspendLayout()
        Panel2.SuspendLayout()
        SuspendLayout()
        ' 
        ' Panel1
        ' 
        Panel1.Controls.Add(panelSalaCentral)
        Panel1.Controls.Add(Panel3)
        Panel1.Controls.Add(Panel2)
        Panel1.Dock = DockStyle.Fill
        Panel1.Location = New Point(0, 0)
        Panel1.Name = "Panel1"
        Panel1.Size = New Size(1356, 611)
        Panel1.TabIndex = 1
        ' 
        ' panelSalaCentral
        ' 
        panelSalaCentral.Dock = DockStyle.Fill
        panelSalaCentral.Location = New Point(0, 45)
        panelSalaCentral.Name = "panelSalaCentral"
        panelSalaCentral.Size = New Size(1356, 225)
        panelSalaCentral.TabIndex = 2
        ' 
        ' Panel3
        ' 
        Panel3.Controls.Add(textoCodigoLoja)
        Panel3.Controls.Add(Label1)
        Panel3.Dock = DockStyle.Top
        Panel3.Location = New Point(0, 0)
        Panel3.Name = "Panel3"
        Panel3.Size = New Size(1356, 45)
        Panel3.TabIndex = 1
        ' 
        ' textoCodigoLoja
        ' 
        textoCodigoLoja.Font = New Font("Trebuchet MS", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        textoCodigoLoja.Location = New Point(1135, 8)
        textoCodigoLoja.Name = "textoCodigoLoja"
        textoCodigoLoja.Size = New Size(103, 26)
        textoCodigoLoja.TabIndex = 8
        textoCodigoLoja.Text = "AG"
        ' 
        ' Label1
        ' 
        Label1.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        Label1.Font = New Font("Trebuchet MS", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label1.Location = New Point(1028, 9)
        Label1.Name = "Label1"
        Label1.Size = New Size(103, 26)
        Label1.TabIndex = 7
        Label1.Text = "Loja: "
        Label1.TextAlign = ContentAlignment.MiddleRight
        ' 
        ' Panel2
        ' 
        Panel2.Controls.Add(legendaDadosDeLogin)
        Panel2.Controls.Add(Button1)
        Panel2.Controls.Add(Button12)
        Panel2.Controls.Add(Button4)
        Panel2.Controls.Add(Button3)
        Panel2.Dock = DockStyle.Bottom
        Panel2.Location = New Point(0, 270)
        Panel2.Name = "Panel2"
        Panel2.Size = New Size(1356, 341)
        Panel2.TabIndex = 0
        ' 
        ' legendaDadosDeLogin
        ' 
        legendaDadosDeLogin.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        legendaDadosDeLogin.Dock = DockStyle.Right
        legendaDadosDeLogin.Font = New Font("Trebuchet MS", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        legendaDadosDeLogin.Location = New Point(1131, 0)
        legendaDadosDeLogin.Name = "legendaDadosDeLogin"
        legendaDadosDeLogin.Size = New Size(225, 341)
        legendaDadosDeLogin.TabIndex = 18
        legendaDadosDeLogin.Text = "Label1"
        legendaDadosDeLogin.TextAlign = ContentAlignment.MiddleLeft
        ' 
        ' Button1
        ' 
        Button1.FlatStyle = FlatStyle.Flat
        Button1.Font = New Font("Microsoft Sans Serif", 12F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Button1.ForeColor = Color.Green
        Button1.Location = New Point(340, 6)
        Button1.Name = "Button1"
        Button1.Size = New Size(214, 34)
        Button1.TabIndex = 17
        Button1.Text = "Menu Cliente"
        Button1.UseVisualStyleBackColor = True
        ' 
        ' Button12
        ' 
        Button12.BackColor = Color.FromArgb(CByte(255), CByte(224), CByte(192))
        Button12.FlatStyle = FlatStyle.Flat
        Button12.Font = New Font("Trebuchet MS", 11.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Button12.Location = New Point(3, 6)
        Button12.Name = "Button12"
        Button12.Size = New Size(319, 34)
        Button12.TabIndex = 16
        Button12.Text = "MENU VENDAS"
        Button12.UseVisualStyleBackColor = False
        ' 
        ' Button4
        ' 
        Button4.Font = New Font("Microsoft Sans Serif", 12F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Button4.Location = New Point(584, 6)
        Button4.Name = "Button4"
        Button4.Size = New Size(194, 34)
        Button4.TabIndex = 3
        Button4.Text = "LISTAR MÓDULOS"
        Button4.UseVisualStyleBackColor = True
        ' 
        ' Button3
        ' 
        Button3.Font = New Font("Microsoft Sans Serif", 12F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Button3.Location = New Point(3, 46)
        Button3.Name = "Button3"
        Button3.Size = New Size(319, 45)
        Button3.TabIndex = 2
        Button3.Text = "LISTAR FORMAS DE PAGAMENTO"
        Button3.UseVisualStyleBackColor = True
        ' 
        ' AAM00000_TERCEIROS_TERCEIROS_TERCEIROS
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(1356, 611)
        Controls.Add(Panel1)
        Name = "AAM00000_TERCEIROS_TERCEIROS_TERCEIROS"
        StartPosition = FormStartPosition.CenterScreen
        Text = "AAM00000_TERCEIROS_TERCEIROS_TERCEIROS_TERCEIROS"
        WindowState = FormWindowState.Maximized
        Panel1.ResumeLayout(False)
        Panel3.ResumeLayout(False)
        Panel3.PerformLayout()
        Panel2.ResumeLayout(False)
        ResumeLayout(False)
    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents panelSalaCentral As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Button12 As Button
    Friend WithEvents textoCodigoLoja As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Button4 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents legendaDadosDeLogin As Label
End Class
