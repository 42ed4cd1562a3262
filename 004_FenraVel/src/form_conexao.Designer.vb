<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class form_conexao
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(form_conexao))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.LimparConexãoGeralToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.ComboBox5 = New DevExpress.XtraEditors.ListBoxControl()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CheckBox27 = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.ComboBox1 = New DevExpress.XtraEditors.ListBoxControl()
        Me.GroupControl6 = New DevExpress.XtraEditors.GroupControl()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl()
        Me.exemplos = New System.Windows.Forms.TextBox()
        Me.SalvarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SairToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExcluirConexãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NovaConexãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TestarConexãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.ComboBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.ComboBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl6.SuspendLayout()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl3.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SalvarToolStripMenuItem, Me.SairToolStripMenuItem, Me.ExcluirConexãoToolStripMenuItem, Me.NovaConexãoToolStripMenuItem, Me.TestarConexãoToolStripMenuItem, Me.LimparConexãoGeralToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(4, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(1028, 24)
        Me.MenuStrip1.TabIndex = 122
        Me.MenuStrip1.Text = "MenuStrip2"
        '
        'LimparConexãoGeralToolStripMenuItem
        '
        Me.LimparConexãoGeralToolStripMenuItem.Name = "LimparConexãoGeralToolStripMenuItem"
        Me.LimparConexãoGeralToolStripMenuItem.Size = New System.Drawing.Size(135, 20)
        Me.LimparConexãoGeralToolStripMenuItem.Text = "Limpar Conexão Geral"
        '
        'GroupControl1
        '
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.ComboBox5)
        Me.GroupControl1.Controls.Add(Me.GroupControl2)
        Me.GroupControl1.Controls.Add(Me.ComboBox1)
        Me.GroupControl1.Controls.Add(Me.GroupControl6)
        Me.GroupControl1.Controls.Add(Me.TextBox3)
        Me.GroupControl1.Controls.Add(Me.Label4)
        Me.GroupControl1.Controls.Add(Me.Label1)
        Me.GroupControl1.Controls.Add(Me.Label56)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(1028, 749)
        Me.GroupControl1.TabIndex = 123
        Me.GroupControl1.Text = "Geral"
        '
        'ComboBox5
        '
        Me.ComboBox5.Items.AddRange(New Object() {"SQL", "MySQL", "Oracle", "Firebird", "Postgre", "ODBC", "OLEDB", "JSON", "Sybase", "Hive", "XML", "SQLite", "MongoDB", "csv", "Hana"})
        Me.ComboBox5.Location = New System.Drawing.Point(367, 124)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(346, 286)
        Me.ComboBox5.TabIndex = 150
        '
        'GroupControl2
        '
        Me.GroupControl2.Controls.Add(Me.TextBox9)
        Me.GroupControl2.Controls.Add(Me.Label10)
        Me.GroupControl2.Controls.Add(Me.TextBox8)
        Me.GroupControl2.Controls.Add(Me.Label5)
        Me.GroupControl2.Controls.Add(Me.CheckBox27)
        Me.GroupControl2.Controls.Add(Me.CheckBox1)
        Me.GroupControl2.Location = New System.Drawing.Point(731, 103)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(346, 137)
        Me.GroupControl2.TabIndex = 149
        Me.GroupControl2.Text = "Opções"
        '
        'TextBox9
        '
        Me.TextBox9.Location = New System.Drawing.Point(137, 62)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(46, 21)
        Me.TextBox9.TabIndex = 150
        Me.TextBox9.Text = "1"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 70)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(117, 13)
        Me.Label10.TabIndex = 149
        Me.Label10.Text = "Linha inicial (CSV/xlsx):"
        '
        'TextBox8
        '
        Me.TextBox8.Location = New System.Drawing.Point(137, 35)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(46, 21)
        Me.TextBox8.TabIndex = 148
        Me.TextBox8.Text = ","
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 43)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(119, 13)
        Me.Label5.TabIndex = 147
        Me.Label5.Text = "Delimitador (para CSV):"
        '
        'CheckBox27
        '
        Me.CheckBox27.AutoSize = True
        Me.CheckBox27.Location = New System.Drawing.Point(15, 95)
        Me.CheckBox27.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox27.Name = "CheckBox27"
        Me.CheckBox27.Size = New System.Drawing.Size(210, 17)
        Me.CheckBox27.TabIndex = 143
        Me.CheckBox27.Text = "Armazenar conexão em local diferente"
        Me.CheckBox27.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(15, 116)
        Me.CheckBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(138, 17)
        Me.CheckBox1.TabIndex = 146
        Me.CheckBox1.Text = "Usar em todos projetos"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        Me.ComboBox1.Location = New System.Drawing.Point(13, 53)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(346, 357)
        Me.ComboBox1.TabIndex = 148
        '
        'GroupControl6
        '
        Me.GroupControl6.Controls.Add(Me.TextBox6)
        Me.GroupControl6.Controls.Add(Me.Label7)
        Me.GroupControl6.Controls.Add(Me.TextBox5)
        Me.GroupControl6.Controls.Add(Me.Label6)
        Me.GroupControl6.Controls.Add(Me.TextBox4)
        Me.GroupControl6.Controls.Add(Me.Label2)
        Me.GroupControl6.Controls.Add(Me.TextBox7)
        Me.GroupControl6.Controls.Add(Me.Label8)
        Me.GroupControl6.Controls.Add(Me.TextBox2)
        Me.GroupControl6.Controls.Add(Me.Label3)
        Me.GroupControl6.Controls.Add(Me.TextBox1)
        Me.GroupControl6.Controls.Add(Me.Label9)
        Me.GroupControl6.Location = New System.Drawing.Point(729, 250)
        Me.GroupControl6.Name = "GroupControl6"
        Me.GroupControl6.Size = New System.Drawing.Size(456, 160)
        Me.GroupControl6.TabIndex = 147
        Me.GroupControl6.Text = "Json"
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(388, 103)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(45, 21)
        Me.TextBox6.TabIndex = 23
        Me.TextBox6.Text = ","
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(277, 108)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(106, 13)
        Me.Label7.TabIndex = 22
        Me.Label7.Text = "Delimitador milhares:"
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(388, 68)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(45, 21)
        Me.TextBox5.TabIndex = 21
        Me.TextBox5.Text = "."
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(276, 69)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(107, 13)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "Delimitador decimais:"
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(386, 31)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(45, 21)
        Me.TextBox4.TabIndex = 19
        Me.TextBox4.Text = ","
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(318, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 13)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Delimitador:"
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(59, 134)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(374, 21)
        Me.TextBox7.TabIndex = 17
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(11, 136)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(40, 13)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Token:"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(58, 65)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(127, 21)
        Me.TextBox2.TabIndex = 15
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(11, 65)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 13)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Senha:"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(58, 34)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(127, 21)
        Me.TextBox1.TabIndex = 13
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(5, 34)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(47, 13)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "Usuário:"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(367, 49)
        Me.TextBox3.Multiline = True
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(814, 42)
        Me.TextBox3.TabIndex = 126
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(364, 33)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 13)
        Me.Label4.TabIndex = 125
        Me.Label4.Text = "Conexão:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(364, 103)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 13)
        Me.Label1.TabIndex = 124
        Me.Label1.Text = "Origem Dados:"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label56.ForeColor = System.Drawing.Color.Black
        Me.Label56.Location = New System.Drawing.Point(9, 36)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(216, 14)
        Me.Label56.TabIndex = 121
        Me.Label56.Text = "Conexões Utilizadas (nome amigável):"
        '
        'GroupControl3
        '
        Me.GroupControl3.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GroupControl3.AppearanceCaption.Options.UseFont = True
        Me.GroupControl3.Controls.Add(Me.exemplos)
        Me.GroupControl3.Location = New System.Drawing.Point(0, 452)
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.Size = New System.Drawing.Size(1187, 329)
        Me.GroupControl3.TabIndex = 125
        Me.GroupControl3.Text = "Exemplos de Conexão"
        '
        'exemplos
        '
        Me.exemplos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.exemplos.Location = New System.Drawing.Point(2, 23)
        Me.exemplos.Multiline = True
        Me.exemplos.Name = "exemplos"
        Me.exemplos.Size = New System.Drawing.Size(1183, 304)
        Me.exemplos.TabIndex = 115
        '
        'SalvarToolStripMenuItem
        '
        Me.SalvarToolStripMenuItem.Image = CType(resources.GetObject("SalvarToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SalvarToolStripMenuItem.Name = "SalvarToolStripMenuItem"
        Me.SalvarToolStripMenuItem.ShortcutKeyDisplayString = "Ctrl S"
        Me.SalvarToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SalvarToolStripMenuItem.Size = New System.Drawing.Size(66, 20)
        Me.SalvarToolStripMenuItem.Text = "Salvar"
        '
        'SairToolStripMenuItem
        '
        Me.SairToolStripMenuItem.Image = CType(resources.GetObject("SairToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SairToolStripMenuItem.Name = "SairToolStripMenuItem"
        Me.SairToolStripMenuItem.Size = New System.Drawing.Size(54, 20)
        Me.SairToolStripMenuItem.Text = "Sair"
        '
        'ExcluirConexãoToolStripMenuItem
        '
        Me.ExcluirConexãoToolStripMenuItem.Image = CType(resources.GetObject("ExcluirConexãoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ExcluirConexãoToolStripMenuItem.Name = "ExcluirConexãoToolStripMenuItem"
        Me.ExcluirConexãoToolStripMenuItem.Size = New System.Drawing.Size(116, 20)
        Me.ExcluirConexãoToolStripMenuItem.Text = "Excluir conexão"
        '
        'NovaConexãoToolStripMenuItem
        '
        Me.NovaConexãoToolStripMenuItem.Image = CType(resources.GetObject("NovaConexãoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NovaConexãoToolStripMenuItem.Name = "NovaConexãoToolStripMenuItem"
        Me.NovaConexãoToolStripMenuItem.Size = New System.Drawing.Size(110, 20)
        Me.NovaConexãoToolStripMenuItem.Text = "Nova conexão"
        '
        'TestarConexãoToolStripMenuItem
        '
        Me.TestarConexãoToolStripMenuItem.Image = CType(resources.GetObject("TestarConexãoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TestarConexãoToolStripMenuItem.Name = "TestarConexãoToolStripMenuItem"
        Me.TestarConexãoToolStripMenuItem.Size = New System.Drawing.Size(115, 20)
        Me.TestarConexãoToolStripMenuItem.Text = "Testar Conexão"
        '
        'form_conexao
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1028, 749)
        Me.Controls.Add(Me.GroupControl3)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.GroupControl1)
        Me.Name = "form_conexao"
        Me.Text = "form_conexao"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.ComboBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        Me.GroupControl2.PerformLayout()
        CType(Me.ComboBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl6.ResumeLayout(False)
        Me.GroupControl6.PerformLayout()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl3.ResumeLayout(False)
        Me.GroupControl3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents SalvarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SairToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExcluirConexãoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NovaConexãoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents GroupControl3 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents exemplos As System.Windows.Forms.TextBox
    Friend WithEvents GroupControl6 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox27 As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBox1 As DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ComboBox5 As DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents TestarConexãoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LimparConexãoGeralToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
End Class
