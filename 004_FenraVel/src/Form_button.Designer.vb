<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_button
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
        Me.components = New System.ComponentModel.Container()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArquivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalvarToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalvarESairToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExcluirToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SairToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FormataçãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CorDasLetrasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CorDoFundoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FonteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.status = New System.Windows.Forms.ToolStripMenuItem()
        Me.ID = New System.Windows.Forms.ToolStripMenuItem()
        Me.label4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.label56 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.QueryBuilderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextBox18 = New System.Windows.Forms.TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.ComboBox5 = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TextBox17 = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.textbox1 = New DevExpress.XtraEditors.MemoEdit()
        Me.MenuStrip3 = New System.Windows.Forms.MenuStrip()
        Me.FacilitadorDeQuerysToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.textbox1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip3.SuspendLayout()
        Me.SuspendLayout()
        '
        'FontDialog1
        '
        Me.FontDialog1.Color = System.Drawing.SystemColors.ControlText
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArquivoToolStripMenuItem, Me.status, Me.ID, Me.label4, Me.label56})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(746, 25)
        Me.MenuStrip1.TabIndex = 32
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ArquivoToolStripMenuItem
        '
        Me.ArquivoToolStripMenuItem.BackColor = System.Drawing.SystemColors.Info
        Me.ArquivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SalvarToolStripMenuItem1, Me.SalvarESairToolStripMenuItem, Me.ExcluirToolStripMenuItem1, Me.SairToolStripMenuItem1, Me.FormataçãoToolStripMenuItem})
        Me.ArquivoToolStripMenuItem.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.ArquivoToolStripMenuItem.Name = "ArquivoToolStripMenuItem"
        Me.ArquivoToolStripMenuItem.Size = New System.Drawing.Size(66, 21)
        Me.ArquivoToolStripMenuItem.Text = "Arquivo"
        '
        'SalvarToolStripMenuItem1
        '
        Me.SalvarToolStripMenuItem1.Image = My.Resources.reg_salvar
        Me.SalvarToolStripMenuItem1.Name = "SalvarToolStripMenuItem1"
        Me.SalvarToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SalvarToolStripMenuItem1.Size = New System.Drawing.Size(159, 22)
        Me.SalvarToolStripMenuItem1.Text = "Salvar"
        '
        'SalvarESairToolStripMenuItem
        '
        Me.SalvarESairToolStripMenuItem.Image = My.Resources.reg_salvar
        Me.SalvarESairToolStripMenuItem.Name = "SalvarESairToolStripMenuItem"
        Me.SalvarESairToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.SalvarESairToolStripMenuItem.Text = "Salvar e Sair"
        '
        'ExcluirToolStripMenuItem1
        '
        Me.ExcluirToolStripMenuItem1.Image = My.Resources.apagar
        Me.ExcluirToolStripMenuItem1.Name = "ExcluirToolStripMenuItem1"
        Me.ExcluirToolStripMenuItem1.Size = New System.Drawing.Size(159, 22)
        Me.ExcluirToolStripMenuItem1.Text = "Excluir"
        '
        'SairToolStripMenuItem1
        '
        Me.SairToolStripMenuItem1.Image = My.Resources.sair
        Me.SairToolStripMenuItem1.Name = "SairToolStripMenuItem1"
        Me.SairToolStripMenuItem1.Size = New System.Drawing.Size(159, 22)
        Me.SairToolStripMenuItem1.Text = "Sair"
        '
        'FormataçãoToolStripMenuItem
        '
        Me.FormataçãoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CorDasLetrasToolStripMenuItem, Me.CorDoFundoToolStripMenuItem, Me.FonteToolStripMenuItem})
        Me.FormataçãoToolStripMenuItem.Name = "FormataçãoToolStripMenuItem"
        Me.FormataçãoToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.FormataçãoToolStripMenuItem.Text = "Formatação"
        '
        'CorDasLetrasToolStripMenuItem
        '
        Me.CorDasLetrasToolStripMenuItem.Name = "CorDasLetrasToolStripMenuItem"
        Me.CorDasLetrasToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.CorDasLetrasToolStripMenuItem.Text = "Cor das Letras"
        '
        'CorDoFundoToolStripMenuItem
        '
        Me.CorDoFundoToolStripMenuItem.Name = "CorDoFundoToolStripMenuItem"
        Me.CorDoFundoToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.CorDoFundoToolStripMenuItem.Text = "Cor do Fundo"
        '
        'FonteToolStripMenuItem
        '
        Me.FonteToolStripMenuItem.Name = "FonteToolStripMenuItem"
        Me.FonteToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.FonteToolStripMenuItem.Text = "Fonte"
        '
        'status
        '
        Me.status.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.status.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.status.Name = "status"
        Me.status.Size = New System.Drawing.Size(12, 21)
        '
        'ID
        '
        Me.ID.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Bold)
        Me.ID.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ID.Name = "ID"
        Me.ID.Size = New System.Drawing.Size(45, 21)
        Me.ID.Text = "ID:"
        '
        'label4
        '
        Me.label4.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(12, 21)
        '
        'label56
        '
        Me.label56.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.label56.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.label56.Name = "label56"
        Me.label56.Size = New System.Drawing.Size(12, 21)
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.QueryBuilderToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(147, 26)
        '
        'QueryBuilderToolStripMenuItem
        '
        Me.QueryBuilderToolStripMenuItem.Name = "QueryBuilderToolStripMenuItem"
        Me.QueryBuilderToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.QueryBuilderToolStripMenuItem.Text = "Query Builder"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label11.ForeColor = System.Drawing.Color.DarkRed
        Me.Label11.Location = New System.Drawing.Point(10, 46)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(64, 14)
        Me.Label11.TabIndex = 44
        Me.Label11.Text = "Descrição:"
        '
        'TextBox18
        '
        Me.TextBox18.Location = New System.Drawing.Point(76, 44)
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.Size = New System.Drawing.Size(233, 20)
        Me.TextBox18.TabIndex = 45
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(9, 67)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(416, 404)
        Me.TabControl1.TabIndex = 81
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.CheckBox4)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.CheckBox2)
        Me.TabPage1.Controls.Add(Me.TextBox10)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.ComboBox3)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.TextBox8)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TabPage1.Size = New System.Drawing.Size(408, 378)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Diversos"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Location = New System.Drawing.Point(9, 258)
        Me.CheckBox4.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(127, 17)
        Me.CheckBox4.TabIndex = 99
        Me.CheckBox4.Text = "Direita para esquerda"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(7, 47)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(233, 13)
        Me.Label14.TabIndex = 98
        Me.Label14.Text = "Digite algum texto: (ou query na aba apropriada)"
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(9, 236)
        Me.CheckBox2.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(81, 17)
        Me.CheckBox2.TabIndex = 96
        Me.CheckBox2.Text = "Largura fixa"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'TextBox10
        '
        Me.TextBox10.Enabled = False
        Me.TextBox10.Location = New System.Drawing.Point(268, 257)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(64, 20)
        Me.TextBox10.TabIndex = 95
        Me.TextBox10.Tag = "N"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(205, 258)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(53, 14)
        Me.Label13.TabIndex = 94
        Me.Label13.Text = "Largura:"
        '
        'ComboBox3
        '
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Items.AddRange(New Object() {"Sim", "Nao"})
        Me.ComboBox3.Location = New System.Drawing.Point(268, 143)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(64, 21)
        Me.ComboBox3.TabIndex = 91
        Me.ComboBox3.Text = "Sim"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(146, 147)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(114, 14)
        Me.Label12.TabIndex = 90
        Me.Label12.Text = "Usar transparência:"
        '
        'TextBox8
        '
        Me.TextBox8.Location = New System.Drawing.Point(8, 64)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(324, 20)
        Me.TextBox8.TabIndex = 89
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 98)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 13)
        Me.Label1.TabIndex = 82
        Me.Label1.Text = "Texto"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.ComboBox5)
        Me.TabPage2.Controls.Add(Me.Label15)
        Me.TabPage2.Controls.Add(Me.TextBox17)
        Me.TabPage2.Controls.Add(Me.Label55)
        Me.TabPage2.Controls.Add(Me.SimpleButton1)
        Me.TabPage2.Controls.Add(Me.textbox1)
        Me.TabPage2.Controls.Add(Me.MenuStrip3)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TabPage2.Size = New System.Drawing.Size(408, 378)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Query"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'ComboBox5
        '
        Me.ComboBox5.FormattingEnabled = True
        Me.ComboBox5.Items.AddRange(New Object() {"SQL", "MySQL", "Oracle", "Firebird", "Postgre", "ODBC", "OLEDB"})
        Me.ComboBox5.Location = New System.Drawing.Point(99, 346)
        Me.ComboBox5.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(147, 21)
        Me.ComboBox5.TabIndex = 93
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(8, 349)
        Me.Label15.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(89, 13)
        Me.Label15.TabIndex = 92
        Me.Label15.Text = "Modelo conexão:"
        '
        'TextBox17
        '
        Me.TextBox17.Location = New System.Drawing.Point(8, 325)
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.Size = New System.Drawing.Size(398, 20)
        Me.TextBox17.TabIndex = 91
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label55.ForeColor = System.Drawing.Color.Black
        Me.Label55.Location = New System.Drawing.Point(5, 308)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(294, 14)
        Me.Label55.TabIndex = 90
        Me.Label55.Text = "Conexao(opcional,não usar se a mesma do projeto):"
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Location = New System.Drawing.Point(4, 4)
        Me.SimpleButton1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(123, 19)
        Me.SimpleButton1.TabIndex = 89
        Me.SimpleButton1.Text = "Facilitador de Querys"
        '
        'textbox1
        '
        Me.textbox1.Location = New System.Drawing.Point(2, 26)
        Me.textbox1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.textbox1.Name = "textbox1"
        Me.textbox1.Properties.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.textbox1.Properties.Appearance.Font = New System.Drawing.Font("Arial", 7.8!)
        Me.textbox1.Properties.Appearance.Options.UseBackColor = True
        Me.textbox1.Properties.Appearance.Options.UseFont = True
        Me.textbox1.Size = New System.Drawing.Size(405, 266)
        Me.textbox1.TabIndex = 88
        '
        'MenuStrip3
        '
        Me.MenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FacilitadorDeQuerysToolStripMenuItem})
        Me.MenuStrip3.Location = New System.Drawing.Point(2, 2)
        Me.MenuStrip3.Name = "MenuStrip3"
        Me.MenuStrip3.Padding = New System.Windows.Forms.Padding(4, 2, 0, 2)
        Me.MenuStrip3.Size = New System.Drawing.Size(405, 23)
        Me.MenuStrip3.TabIndex = 45
        Me.MenuStrip3.Text = "MenuStrip3"
        Me.MenuStrip3.Visible = False
        '
        'FacilitadorDeQuerysToolStripMenuItem
        '
        Me.FacilitadorDeQuerysToolStripMenuItem.Name = "FacilitadorDeQuerysToolStripMenuItem"
        Me.FacilitadorDeQuerysToolStripMenuItem.Size = New System.Drawing.Size(130, 19)
        Me.FacilitadorDeQuerysToolStripMenuItem.Text = "Facilitador de Querys"
        '
        'Form_button
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(746, 597)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.TextBox18)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form_button"
        Me.Text = "Propriedades do Botão"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.textbox1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip3.ResumeLayout(False)
        Me.MenuStrip3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents QueryBuilderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents status As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TextBox18 As System.Windows.Forms.TextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents MenuStrip3 As System.Windows.Forms.MenuStrip
    Friend WithEvents FacilitadorDeQuerysToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents textbox1 As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents ArquivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalvarToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExcluirToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SairToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FormataçãoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalvarESairToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CorDasLetrasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CorDoFundoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FonteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TextBox17 As System.Windows.Forms.TextBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents ID As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents label4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents label56 As System.Windows.Forms.ToolStripMenuItem
End Class
