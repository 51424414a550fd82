<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCaixaAbertura
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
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

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.legendaUtilizador = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.textoValorInicial = New System.Windows.Forms.TextBox()
        Me.botaoAbrir = New System.Windows.Forms.Button()
        Me.botaoCancelar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Trebuchet MS", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(20, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(440, 32)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "ABERTURA DO CAIXA INDIVIDUAL"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'legendaUtilizador
        '
        Me.legendaUtilizador.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legendaUtilizador.Location = New System.Drawing.Point(20, 55)
        Me.legendaUtilizador.Name = "legendaUtilizador"
        Me.legendaUtilizador.Size = New System.Drawing.Size(440, 26)
        Me.legendaUtilizador.TabIndex = 1
        Me.legendaUtilizador.Text = "Vazio"
        Me.legendaUtilizador.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Silver
        Me.Label2.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(40, 95)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(170, 26)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "VALOR INICIAL:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'textoValorInicial
        '
        Me.textoValorInicial.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textoValorInicial.Location = New System.Drawing.Point(216, 95)
        Me.textoValorInicial.Name = "textoValorInicial"
        Me.textoValorInicial.Size = New System.Drawing.Size(200, 26)
        Me.textoValorInicial.TabIndex = 3
        Me.textoValorInicial.Text = "0"
        '
        'botaoAbrir
        '
        Me.botaoAbrir.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.botaoAbrir.Location = New System.Drawing.Point(250, 140)
        Me.botaoAbrir.Name = "botaoAbrir"
        Me.botaoAbrir.Size = New System.Drawing.Size(141, 44)
        Me.botaoAbrir.TabIndex = 4
        Me.botaoAbrir.Text = "ABRIR"
        Me.botaoAbrir.UseVisualStyleBackColor = True
        '
        'botaoCancelar
        '
        Me.botaoCancelar.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.botaoCancelar.Location = New System.Drawing.Point(90, 140)
        Me.botaoCancelar.Name = "botaoCancelar"
        Me.botaoCancelar.Size = New System.Drawing.Size(141, 44)
        Me.botaoCancelar.TabIndex = 5
        Me.botaoCancelar.Text = "CANCELAR"
        Me.botaoCancelar.UseVisualStyleBackColor = True
        '
        'FrmCaixaAbertura
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(480, 205)
        Me.Controls.Add(Me.botaoCancelar)
        Me.Controls.Add(Me.botaoAbrir)
        Me.Controls.Add(Me.textoValorInicial)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.legendaUtilizador)
        Me.Controls.Add(Me.Label1)
        Me.Name = "FrmCaixaAbertura"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Abertura do caixa"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As Label
    Friend WithEvents legendaUtilizador As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents textoValorInicial As TextBox
    Friend WithEvents botaoAbrir As Button
    Friend WithEvents botaoCancelar As Button
End Class
