<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ffiltro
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cbNoSort = New System.Windows.Forms.CheckBox()
        Me.cbInverse = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rdValue = New System.Windows.Forms.RadioButton()
        Me.rdPercent = New System.Windows.Forms.RadioButton()
        Me.rdFirstOf = New System.Windows.Forms.RadioButton()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.check1 = New System.Windows.Forms.CheckBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.TextBox1)
        Me.Panel1.Location = New System.Drawing.Point(13, 13)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(887, 120)
        Me.Panel1.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(785, 35)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 39)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "Limpar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cbNoSort)
        Me.GroupBox2.Controls.Add(Me.cbInverse)
        Me.GroupBox2.Location = New System.Drawing.Point(499, 17)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(265, 75)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Opções"
        '
        'cbNoSort
        '
        Me.cbNoSort.AutoSize = True
        Me.cbNoSort.Location = New System.Drawing.Point(120, 36)
        Me.cbNoSort.Name = "cbNoSort"
        Me.cbNoSort.Size = New System.Drawing.Size(114, 21)
        Me.cbNoSort.TabIndex = 1
        Me.cbNoSort.TabStop = True
        Me.cbNoSort.Text = "Sem Ordenar"
        Me.cbNoSort.UseVisualStyleBackColor = True
        '
        'cbInverse
        '
        Me.cbInverse.AutoSize = True
        Me.cbInverse.Location = New System.Drawing.Point(16, 36)
        Me.cbInverse.Name = "cbInverse"
        Me.cbInverse.Size = New System.Drawing.Size(75, 21)
        Me.cbInverse.TabIndex = 0
        Me.cbInverse.TabStop = True
        Me.cbInverse.Text = "Inverso"
        Me.cbInverse.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rdValue)
        Me.GroupBox1.Controls.Add(Me.rdPercent)
        Me.GroupBox1.Controls.Add(Me.rdFirstOf)
        Me.GroupBox1.Location = New System.Drawing.Point(144, 17)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(327, 75)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Filtro"
        '
        'rdValue
        '
        Me.rdValue.AutoSize = True
        Me.rdValue.Location = New System.Drawing.Point(233, 36)
        Me.rdValue.Name = "rdValue"
        Me.rdValue.Size = New System.Drawing.Size(62, 21)
        Me.rdValue.TabIndex = 2
        Me.rdValue.TabStop = True
        Me.rdValue.Text = "Valor"
        Me.rdValue.UseVisualStyleBackColor = True
        '
        'rdPercent
        '
        Me.rdPercent.AutoSize = True
        Me.rdPercent.Location = New System.Drawing.Point(120, 36)
        Me.rdPercent.Name = "rdPercent"
        Me.rdPercent.Size = New System.Drawing.Size(97, 21)
        Me.rdPercent.TabIndex = 1
        Me.rdPercent.TabStop = True
        Me.rdPercent.Text = "Percentual"
        Me.rdPercent.UseVisualStyleBackColor = True
        '
        'rdFirstOf
        '
        Me.rdFirstOf.AutoSize = True
        Me.rdFirstOf.Location = New System.Drawing.Point(16, 36)
        Me.rdFirstOf.Name = "rdFirstOf"
        Me.rdFirstOf.Size = New System.Drawing.Size(88, 21)
        Me.rdFirstOf.TabIndex = 0
        Me.rdFirstOf.TabStop = True
        Me.rdFirstOf.Text = "Primeiros"
        Me.rdFirstOf.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(22, 53)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(100, 22)
        Me.TextBox1.TabIndex = 0
        Me.TextBox1.Text = "3"
        '
        'check1
        '
        Me.check1.AutoSize = True
        Me.check1.Location = New System.Drawing.Point(13, 155)
        Me.check1.Name = "check1"
        Me.check1.Size = New System.Drawing.Size(302, 21)
        Me.check1.TabIndex = 1
        Me.check1.Text = "Salvar e habilitar filtro automático ao entrar"
        Me.check1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(346, 155)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 32)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "Salvar"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label
        '
        Me.Label.AutoSize = True
        Me.Label.Location = New System.Drawing.Point(22, 17)
        Me.Label.Name = "Label"
        Me.Label.Size = New System.Drawing.Size(0, 17)
        Me.Label.TabIndex = 4
        '
        'ffiltro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(922, 199)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.check1)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "ffiltro"
        Me.Text = "ffiltro"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents rdFirstOf As RadioButton
    Friend WithEvents rdValue As RadioButton
    Friend WithEvents rdPercent As RadioButton
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents cbNoSort As CheckBox
    Friend WithEvents cbInverse As CheckBox
    Friend WithEvents Button1 As Button
    Friend WithEvents check1 As CheckBox
    Friend WithEvents Button2 As Button
    Friend WithEvents Label As Label
End Class
