<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class form_cenarios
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(form_cenarios))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArquivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NovoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RenomearToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalvarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalvarToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SairToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelecionarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelecionarParaAbrirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResetarLoginESenhaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.grid1 = New System.Windows.Forms.DataGridView()
        Me.cenario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.List6 = New System.Windows.Forms.ListBox()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cen = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ExcluirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.grid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArquivoToolStripMenuItem, Me.SelecionarToolStripMenuItem, Me.SelecionarParaAbrirToolStripMenuItem, Me.ResetarLoginESenhaToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(4, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(487, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ArquivoToolStripMenuItem
        '
        Me.ArquivoToolStripMenuItem.BackColor = System.Drawing.SystemColors.Info
        Me.ArquivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NovoToolStripMenuItem, Me.RenomearToolStripMenuItem, Me.ExcluirToolStripMenuItem, Me.SalvarToolStripMenuItem, Me.SalvarToolStripMenuItem1, Me.SairToolStripMenuItem1})
        Me.ArquivoToolStripMenuItem.Image = CType(resources.GetObject("ArquivoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ArquivoToolStripMenuItem.Name = "ArquivoToolStripMenuItem"
        Me.ArquivoToolStripMenuItem.Size = New System.Drawing.Size(77, 20)
        Me.ArquivoToolStripMenuItem.Text = "Arquivo"
        '
        'NovoToolStripMenuItem
        '
        Me.NovoToolStripMenuItem.Image = CType(resources.GetObject("NovoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NovoToolStripMenuItem.Name = "NovoToolStripMenuItem"
        Me.NovoToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.NovoToolStripMenuItem.Text = "Novo"
        '
        'RenomearToolStripMenuItem
        '
        Me.RenomearToolStripMenuItem.Image = CType(resources.GetObject("RenomearToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RenomearToolStripMenuItem.Name = "RenomearToolStripMenuItem"
        Me.RenomearToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.RenomearToolStripMenuItem.Text = "Renomear"
        '
        'SalvarToolStripMenuItem
        '
        Me.SalvarToolStripMenuItem.Image = CType(resources.GetObject("SalvarToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SalvarToolStripMenuItem.Name = "SalvarToolStripMenuItem"
        Me.SalvarToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.SalvarToolStripMenuItem.Text = "Salvar"
        '
        'SalvarToolStripMenuItem1
        '
        Me.SalvarToolStripMenuItem1.Image = CType(resources.GetObject("SalvarToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.SalvarToolStripMenuItem1.Name = "SalvarToolStripMenuItem1"
        Me.SalvarToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SalvarToolStripMenuItem1.Size = New System.Drawing.Size(176, 22)
        Me.SalvarToolStripMenuItem1.Text = "Salvar e Sair"
        '
        'SairToolStripMenuItem1
        '
        Me.SairToolStripMenuItem1.Image = CType(resources.GetObject("SairToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.SairToolStripMenuItem1.Name = "SairToolStripMenuItem1"
        Me.SairToolStripMenuItem1.Size = New System.Drawing.Size(176, 22)
        Me.SairToolStripMenuItem1.Text = "Sair"
        '
        'SelecionarToolStripMenuItem
        '
        Me.SelecionarToolStripMenuItem.Image = CType(resources.GetObject("SelecionarToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SelecionarToolStripMenuItem.Name = "SelecionarToolStripMenuItem"
        Me.SelecionarToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.SelecionarToolStripMenuItem.Text = "Abrir"
        '
        'SelecionarParaAbrirToolStripMenuItem
        '
        Me.SelecionarParaAbrirToolStripMenuItem.Image = CType(resources.GetObject("SelecionarParaAbrirToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SelecionarParaAbrirToolStripMenuItem.Name = "SelecionarParaAbrirToolStripMenuItem"
        Me.SelecionarParaAbrirToolStripMenuItem.Size = New System.Drawing.Size(146, 20)
        Me.SelecionarParaAbrirToolStripMenuItem.Text = "Definir cenário inicial"
        '
        'ResetarLoginESenhaToolStripMenuItem
        '
        Me.ResetarLoginESenhaToolStripMenuItem.Name = "ResetarLoginESenhaToolStripMenuItem"
        Me.ResetarLoginESenhaToolStripMenuItem.Size = New System.Drawing.Size(133, 20)
        Me.ResetarLoginESenhaToolStripMenuItem.Text = "Resetar Login e senha"
        Me.ResetarLoginESenhaToolStripMenuItem.Visible = False
        '
        'grid1
        '
        Me.grid1.AllowUserToResizeColumns = False
        Me.grid1.AllowUserToResizeRows = False
        Me.grid1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cenario})
        Me.grid1.Location = New System.Drawing.Point(9, 89)
        Me.grid1.Margin = New System.Windows.Forms.Padding(2)
        Me.grid1.Name = "grid1"
        Me.grid1.RowTemplate.Height = 24
        Me.grid1.Size = New System.Drawing.Size(264, 274)
        Me.grid1.TabIndex = 2
        '
        'cenario
        '
        Me.cenario.HeaderText = "Cenário"
        Me.cenario.Name = "cenario"
        Me.cenario.Width = 250
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 372)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(234, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Selecione com duplo clique ou menu Selecionar"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(284, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(127, 14)
        Me.Label2.TabIndex = 82
        Me.Label2.Text = "Usuários autorizados:"
        Me.Label2.Visible = False
        '
        'List6
        '
        Me.List6.FormattingEnabled = True
        Me.List6.Location = New System.Drawing.Point(286, 111)
        Me.List6.Name = "List6"
        Me.List6.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.List6.Size = New System.Drawing.Size(155, 173)
        Me.List6.TabIndex = 81
        Me.List6.Visible = False
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(286, 36)
        Me.RadioButton1.Margin = New System.Windows.Forms.Padding(2)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(60, 17)
        Me.RadioButton1.TabIndex = 80
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Público"
        Me.RadioButton1.UseVisualStyleBackColor = True
        Me.RadioButton1.Visible = False
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(382, 36)
        Me.RadioButton2.Margin = New System.Windows.Forms.Padding(2)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(61, 17)
        Me.RadioButton2.TabIndex = 83
        Me.RadioButton2.Text = "Privado"
        Me.RadioButton2.UseVisualStyleBackColor = True
        Me.RadioButton2.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 63)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(76, 13)
        Me.Label3.TabIndex = 84
        Me.Label3.Text = "Nome cenário:"
        Me.Label3.Visible = False
        '
        'cen
        '
        Me.cen.Location = New System.Drawing.Point(86, 62)
        Me.cen.Margin = New System.Windows.Forms.Padding(2)
        Me.cen.Name = "cen"
        Me.cen.Size = New System.Drawing.Size(179, 20)
        Me.cen.TabIndex = 85
        Me.cen.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(284, 85)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(160, 12)
        Me.Label4.TabIndex = 86
        Me.Label4.Text = "(default: Todos, nao selecionar!)"
        Me.Label4.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 36)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(72, 13)
        Me.Label5.TabIndex = 87
        Me.Label5.Text = "Cenário ativo:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(88, 38)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(0, 13)
        Me.Label6.TabIndex = 88
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(286, 290)
        Me.Button1.Margin = New System.Windows.Forms.Padding(2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(154, 19)
        Me.Button1.TabIndex = 89
        Me.Button1.Text = "Salvar permissões"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'ExcluirToolStripMenuItem
        '
        Me.ExcluirToolStripMenuItem.Image = CType(resources.GetObject("ExcluirToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ExcluirToolStripMenuItem.Name = "ExcluirToolStripMenuItem"
        Me.ExcluirToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.ExcluirToolStripMenuItem.Text = "Excluir"
        '
        'form_cenarios
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(487, 396)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cen)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.RadioButton2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.List6)
        Me.Controls.Add(Me.RadioButton1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.grid1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "form_cenarios"
        Me.Text = "Cenários"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.grid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MenuStrip1 As Windows.Forms.MenuStrip
    Friend WithEvents grid1 As Windows.Forms.DataGridView
    Friend WithEvents Label1 As Windows.Forms.Label
    Friend WithEvents SelecionarToolStripMenuItem As Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelecionarParaAbrirToolStripMenuItem As Windows.Forms.ToolStripMenuItem
    Friend WithEvents ArquivoToolStripMenuItem As Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalvarToolStripMenuItem1 As Windows.Forms.ToolStripMenuItem
    Friend WithEvents SairToolStripMenuItem1 As Windows.Forms.ToolStripMenuItem
    Friend WithEvents NovoToolStripMenuItem As Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label2 As Windows.Forms.Label
    Friend WithEvents List6 As Windows.Forms.ListBox
    Friend WithEvents RadioButton1 As Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As Windows.Forms.RadioButton
    Friend WithEvents Label3 As Windows.Forms.Label
    Friend WithEvents cen As Windows.Forms.TextBox
    Friend WithEvents Label4 As Windows.Forms.Label
    Friend WithEvents Label5 As Windows.Forms.Label
    Friend WithEvents Label6 As Windows.Forms.Label
    Friend WithEvents Button1 As Windows.Forms.Button
    Friend WithEvents cenario As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ResetarLoginESenhaToolStripMenuItem As Windows.Forms.ToolStripMenuItem
    Friend WithEvents RenomearToolStripMenuItem As Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalvarToolStripMenuItem As Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExcluirToolStripMenuItem As Windows.Forms.ToolStripMenuItem
End Class
