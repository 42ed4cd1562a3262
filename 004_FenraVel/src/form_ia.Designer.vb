<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class form_ia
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
        Me.MenuStrip2 = New System.Windows.Forms.MenuStrip()
        Me.EnviarPerguntaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TermosDeUsoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.msg = New System.Windows.Forms.ToolStripMenuItem()
        Me.SairToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.MenuStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip2
        '
        Me.MenuStrip2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.MenuStrip2.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.MenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EnviarPerguntaToolStripMenuItem, Me.TermosDeUsoToolStripMenuItem, Me.msg, Me.SairToolStripMenuItem1})
        Me.MenuStrip2.Location = New System.Drawing.Point(0, 417)
        Me.MenuStrip2.Name = "MenuStrip2"
        Me.MenuStrip2.Size = New System.Drawing.Size(800, 33)
        Me.MenuStrip2.TabIndex = 0
        Me.MenuStrip2.Text = "MenuStrip2"
        '
        'EnviarPerguntaToolStripMenuItem
        '
        Me.EnviarPerguntaToolStripMenuItem.Image = CType(My.Resources.executar, System.Drawing.Image)
        Me.EnviarPerguntaToolStripMenuItem.Name = "EnviarPerguntaToolStripMenuItem"
        Me.EnviarPerguntaToolStripMenuItem.Size = New System.Drawing.Size(174, 29)
        Me.EnviarPerguntaToolStripMenuItem.Text = "Enviar pergunta"
        '
        'TermosDeUsoToolStripMenuItem
        '
        Me.TermosDeUsoToolStripMenuItem.Image = CType(My.Resources.informacao, System.Drawing.Image)
        Me.TermosDeUsoToolStripMenuItem.Name = "TermosDeUsoToolStripMenuItem"
        Me.TermosDeUsoToolStripMenuItem.Size = New System.Drawing.Size(163, 29)
        Me.TermosDeUsoToolStripMenuItem.Text = "Termos de Uso"
        '
        'msg
        '
        Me.msg.Name = "msg"
        Me.msg.Size = New System.Drawing.Size(12, 29)
        '
        'SairToolStripMenuItem1
        '
        Me.SairToolStripMenuItem1.Image = CType(My.Resources.sair, System.Drawing.Image)
        Me.SairToolStripMenuItem1.Name = "SairToolStripMenuItem1"
        Me.SairToolStripMenuItem1.Size = New System.Drawing.Size(72, 29)
        Me.SairToolStripMenuItem1.Text = "Sair"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(430, 18)
        Me.Label2.TabIndex = 134
        Me.Label2.Text = "Faça sua pergunta relativa aos dados do dashboard em tela:"
        '
        'TextBox1
        '
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(0, 18)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(800, 399)
        Me.TextBox1.TabIndex = 135
        '
        'form_ia
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.MenuStrip2)
        Me.Name = "form_ia"
        Me.Text = "form_ia"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip2.ResumeLayout(False)
        Me.MenuStrip2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MenuStrip2 As System.Windows.Forms.MenuStrip
    Friend WithEvents EnviarPerguntaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TermosDeUsoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents msg As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SairToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label2 As Label
    Friend WithEvents TextBox1 As TextBox
End Class
