<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class form_grid_align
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(form_grid_align))
    Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
    Me.SalvarESairToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.CancelarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.ComboBox1 = New System.Windows.Forms.ComboBox()
    Me.ComboBox2 = New System.Windows.Forms.ComboBox()
    Me.Label9 = New System.Windows.Forms.Label()
    Me.Label10 = New System.Windows.Forms.Label()
    Me.ComboBox3 = New System.Windows.Forms.ComboBox()
    Me.MenuStrip1.SuspendLayout()
    Me.SuspendLayout()
    '
    'MenuStrip1
    '
    Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CancelarToolStripMenuItem, Me.SalvarESairToolStripMenuItem})
    Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
    Me.MenuStrip1.Name = "MenuStrip1"
    Me.MenuStrip1.Size = New System.Drawing.Size(619, 24)
    Me.MenuStrip1.TabIndex = 0
    Me.MenuStrip1.Text = "MenuStrip1"
    '
    'SalvarESairToolStripMenuItem
    '
    Me.SalvarESairToolStripMenuItem.Image = My.Resources.Salvar
    Me.SalvarESairToolStripMenuItem.Name = "SalvarESairToolStripMenuItem"
    Me.SalvarESairToolStripMenuItem.Size = New System.Drawing.Size(66, 20)
    Me.SalvarESairToolStripMenuItem.Text = "Salvar"
    '
    'CancelarToolStripMenuItem
    '
    Me.CancelarToolStripMenuItem.Image = CType(resources.GetObject("CancelarToolStripMenuItem.Image"),System.Drawing.Image)
    Me.CancelarToolStripMenuItem.Name = "CancelarToolStripMenuItem"
    Me.CancelarToolStripMenuItem.Size = New System.Drawing.Size(54, 20)
    Me.CancelarToolStripMenuItem.Text = "Sair"
    '
    'Label1
    '
    Me.Label1.AutoSize = true
    Me.Label1.Location = New System.Drawing.Point(13, 40)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(39, 13)
    Me.Label1.TabIndex = 1
    Me.Label1.Text = "Label1"
    '
    'Label2
    '
    Me.Label2.AutoSize = true
    Me.Label2.Location = New System.Drawing.Point(13, 75)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(233, 13)
    Me.Label2.TabIndex = 2
    Me.Label2.Text = "Selecione o alinhamento dos campos na Grade:"
    '
    'ComboBox1
    '
    Me.ComboBox1.FormattingEnabled = true
    Me.ComboBox1.Items.AddRange(New Object() {"Padrão", "à Direita", "à Esquerda", "Centralizado", "Topo à Direita", "Topo à Esquerda", "Abaixo à Direita", "Abaixo à Esquerda"})
    Me.ComboBox1.Location = New System.Drawing.Point(252, 72)
    Me.ComboBox1.Name = "ComboBox1"
    Me.ComboBox1.Size = New System.Drawing.Size(200, 21)
    Me.ComboBox1.TabIndex = 3
    '
    'ComboBox2
    '
    Me.ComboBox2.FormattingEnabled = true
    Me.ComboBox2.Items.AddRange(New Object() {"Padrão", "à Direita", "à Esquerda", "Centralizado", "Topo à Direita", "Topo à Esquerda", "Abaixo à Direita", "Abaixo à Esquerda"})
    Me.ComboBox2.Location = New System.Drawing.Point(252, 155)
    Me.ComboBox2.Name = "ComboBox2"
    Me.ComboBox2.Size = New System.Drawing.Size(200, 21)
    Me.ComboBox2.TabIndex = 19
    '
    'Label9
    '
    Me.Label9.AutoSize = true
    Me.Label9.Location = New System.Drawing.Point(13, 158)
    Me.Label9.Name = "Label9"
    Me.Label9.Size = New System.Drawing.Size(236, 13)
    Me.Label9.TabIndex = 18
    Me.Label9.Text = "Selecione o alinhamento do campo selecionado:"
    '
    'Label10
    '
    Me.Label10.AutoSize = true
    Me.Label10.Location = New System.Drawing.Point(203, 131)
    Me.Label10.Name = "Label10"
    Me.Label10.Size = New System.Drawing.Size(43, 13)
    Me.Label10.TabIndex = 20
    Me.Label10.Text = "Campo:"
    '
    'ComboBox3
    '
    Me.ComboBox3.FormattingEnabled = true
    Me.ComboBox3.Location = New System.Drawing.Point(252, 128)
    Me.ComboBox3.Name = "ComboBox3"
    Me.ComboBox3.Size = New System.Drawing.Size(200, 21)
    Me.ComboBox3.TabIndex = 21
    '
    'form_grid_align
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(619, 211)
    Me.Controls.Add(Me.ComboBox3)
    Me.Controls.Add(Me.Label10)
    Me.Controls.Add(Me.ComboBox2)
    Me.Controls.Add(Me.Label9)
    Me.Controls.Add(Me.ComboBox1)
    Me.Controls.Add(Me.Label2)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.MenuStrip1)
    Me.MainMenuStrip = Me.MenuStrip1
    Me.Name = "form_grid_align"
    Me.Text = "form_align"
    Me.MenuStrip1.ResumeLayout(false)
    Me.MenuStrip1.PerformLayout
    Me.ResumeLayout(false)
    Me.PerformLayout

End Sub
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents SalvarESairToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CancelarToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents ComboBox2 As ComboBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents ComboBox3 As ComboBox
End Class
