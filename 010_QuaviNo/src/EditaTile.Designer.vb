<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditaTile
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
        Me.tbTitulo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cbTamanhoFonte = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.cbNomeFonte = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.btOk = New System.Windows.Forms.Button()
        Me.btCancela = New System.Windows.Forms.Button()
        Me.rbTopo = New System.Windows.Forms.RadioButton()
        Me.rbFundo = New System.Windows.Forms.RadioButton()
        Me.rbEsquerda = New System.Windows.Forms.RadioButton()
        Me.rbCentro = New System.Windows.Forms.RadioButton()
        Me.rbDireita = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbTitulo
        '
        Me.tbTitulo.Location = New System.Drawing.Point(124, 16)
        Me.tbTitulo.Name = "tbTitulo"
        Me.tbTitulo.Size = New System.Drawing.Size(249, 20)
        Me.tbTitulo.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(79, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Título:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(47, 115)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Posição:"
        '
        'cbTamanhoFonte
        '
        Me.cbTamanhoFonte.FormattingEnabled = True
        Me.cbTamanhoFonte.Items.AddRange(New Object() {"8", "9", "10", "11", "12", "13", "14", "15", "16"})
        Me.cbTamanhoFonte.Location = New System.Drawing.Point(124, 64)
        Me.cbTamanhoFonte.Name = "cbTamanhoFonte"
        Me.cbTamanhoFonte.Size = New System.Drawing.Size(87, 21)
        Me.cbTamanhoFonte.TabIndex = 121
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(35, 42)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(82, 14)
        Me.Label20.TabIndex = 115
        Me.Label20.Text = "Nome da Fonte:"
        '
        'cbNomeFonte
        '
        Me.cbNomeFonte.FormattingEnabled = True
        Me.cbNomeFonte.Location = New System.Drawing.Point(124, 39)
        Me.cbNomeFonte.Name = "cbNomeFonte"
        Me.cbNomeFonte.Size = New System.Drawing.Size(140, 21)
        Me.cbNomeFonte.TabIndex = 119
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(19, 67)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(98, 14)
        Me.Label19.TabIndex = 116
        Me.Label19.Text = "Tamanho da Fonte:"
        '
        'btOk
        '
        Me.btOk.Location = New System.Drawing.Point(205, 248)
        Me.btOk.Name = "btOk"
        Me.btOk.Size = New System.Drawing.Size(75, 23)
        Me.btOk.TabIndex = 122
        Me.btOk.Text = "Ok"
        Me.btOk.UseVisualStyleBackColor = True
        '
        'btCancela
        '
        Me.btCancela.Location = New System.Drawing.Point(298, 248)
        Me.btCancela.Name = "btCancela"
        Me.btCancela.Size = New System.Drawing.Size(75, 23)
        Me.btCancela.TabIndex = 123
        Me.btCancela.Text = "Cancelar"
        Me.btCancela.UseVisualStyleBackColor = True
        '
        'rbTopo
        '
        Me.rbTopo.AutoSize = True
        Me.rbTopo.Checked = True
        Me.rbTopo.Location = New System.Drawing.Point(19, 27)
        Me.rbTopo.Name = "rbTopo"
        Me.rbTopo.Size = New System.Drawing.Size(50, 17)
        Me.rbTopo.TabIndex = 124
        Me.rbTopo.TabStop = True
        Me.rbTopo.Text = "Topo"
        Me.rbTopo.UseVisualStyleBackColor = True
        '
        'rbFundo
        '
        Me.rbFundo.AutoSize = True
        Me.rbFundo.Location = New System.Drawing.Point(19, 50)
        Me.rbFundo.Name = "rbFundo"
        Me.rbFundo.Size = New System.Drawing.Size(55, 17)
        Me.rbFundo.TabIndex = 125
        Me.rbFundo.Text = "Fundo"
        Me.rbFundo.UseVisualStyleBackColor = True
        '
        'rbEsquerda
        '
        Me.rbEsquerda.AutoSize = True
        Me.rbEsquerda.Checked = True
        Me.rbEsquerda.Location = New System.Drawing.Point(22, 29)
        Me.rbEsquerda.Name = "rbEsquerda"
        Me.rbEsquerda.Size = New System.Drawing.Size(70, 17)
        Me.rbEsquerda.TabIndex = 126
        Me.rbEsquerda.TabStop = True
        Me.rbEsquerda.Text = "Esquerda"
        Me.rbEsquerda.UseVisualStyleBackColor = True
        '
        'rbCentro
        '
        Me.rbCentro.AutoSize = True
        Me.rbCentro.Location = New System.Drawing.Point(22, 52)
        Me.rbCentro.Name = "rbCentro"
        Me.rbCentro.Size = New System.Drawing.Size(56, 17)
        Me.rbCentro.TabIndex = 127
        Me.rbCentro.Text = "Centro"
        Me.rbCentro.UseVisualStyleBackColor = True
        '
        'rbDireita
        '
        Me.rbDireita.AutoSize = True
        Me.rbDireita.Location = New System.Drawing.Point(22, 75)
        Me.rbDireita.Name = "rbDireita"
        Me.rbDireita.Size = New System.Drawing.Size(55, 17)
        Me.rbDireita.TabIndex = 128
        Me.rbDireita.Text = "Direita"
        Me.rbDireita.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbTopo)
        Me.GroupBox1.Controls.Add(Me.rbFundo)
        Me.GroupBox1.Location = New System.Drawing.Point(101, 115)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(129, 111)
        Me.GroupBox1.TabIndex = 129
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Vertical"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rbEsquerda)
        Me.GroupBox2.Controls.Add(Me.rbCentro)
        Me.GroupBox2.Controls.Add(Me.rbDireita)
        Me.GroupBox2.Location = New System.Drawing.Point(237, 115)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(136, 111)
        Me.GroupBox2.TabIndex = 130
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Horizontal"
        '
        'EditaTile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(397, 291)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btCancela)
        Me.Controls.Add(Me.btOk)
        Me.Controls.Add(Me.cbTamanhoFonte)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.cbNomeFonte)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tbTitulo)
        Me.Name = "EditaTile"
        Me.Text = "Editar Título da Célula"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents tbTitulo As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbTamanhoFonte As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents cbNomeFonte As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents btOk As System.Windows.Forms.Button
    Friend WithEvents btCancela As System.Windows.Forms.Button
    Friend WithEvents rbTopo As System.Windows.Forms.RadioButton
    Friend WithEvents rbFundo As System.Windows.Forms.RadioButton
    Friend WithEvents rbEsquerda As System.Windows.Forms.RadioButton
    Friend WithEvents rbCentro As System.Windows.Forms.RadioButton
    Friend WithEvents rbDireita As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
End Class
