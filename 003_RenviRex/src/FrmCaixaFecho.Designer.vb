<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCaixaFecho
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
        Me.legendaCaixa = New System.Windows.Forms.Label()
        Me.botaoFechar = New System.Windows.Forms.Button()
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
        Me.Label1.Text = "FECHO DO CAIXA INDIVIDUAL"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'legendaCaixa
        '
        Me.legendaCaixa.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legendaCaixa.Location = New System.Drawing.Point(20, 60)
        Me.legendaCaixa.Name = "legendaCaixa"
        Me.legendaCaixa.Size = New System.Drawing.Size(440, 52)
        Me.legendaCaixa.TabIndex = 1
        Me.legendaCaixa.Text = "Vazio"
        Me.legendaCaixa.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'botaoFechar
        '
        Me.botaoFechar.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.botaoFechar.Location = New System.Drawing.Point(250, 130)
        Me.botaoFechar.Name = "botaoFechar"
        Me.botaoFechar.Size = New System.Drawing.Size(141, 44)
        Me.botaoFechar.TabIndex = 2
        Me.botaoFechar.Text = "FECHAR"
        Me.botaoFechar.UseVisualStyleBackColor = True
        '
        'botaoCancelar
        '
        Me.botaoCancelar.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.botaoCancelar.Location = New System.Drawing.Point(90, 130)
        Me.botaoCancelar.Name = "botaoCancelar"
        Me.botaoCancelar.Size = New System.Drawing.Size(141, 44)
        Me.botaoCancelar.TabIndex = 3
        Me.botaoCancelar.Text = "CANCELAR"
        Me.botaoCancelar.UseVisualStyleBackColor = True
        '
        'FrmCaixaFecho
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(480, 195)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fecho do caixa"
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.legendaCaixa)
        Me.Controls.Add(Me.botaoFechar)
        Me.Controls.Add(Me.botaoCancelar)
        Me.Name = "FrmCaixaFecho"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As Label
    Friend WithEvents legendaCaixa As Label
    Friend WithEvents botaoFechar As Button
    Friend WithEvents botaoCancelar As Button
End Class
