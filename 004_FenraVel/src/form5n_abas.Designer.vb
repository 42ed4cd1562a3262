Partial Class form5n_abas
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ArquivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalvarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalvarESairToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NovaToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExcluirToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportarToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportarToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DuplicarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AgrupamentoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SairToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents status As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents XtraTabPage1 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPage2 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPage3 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Button14 As Button
    Friend WithEvents Button15 As Button
    Friend WithEvents Label21 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label26 As Label
    Friend WithEvents TextBox9 As TextBox
    Friend WithEvents Label23 As Label
    Friend WithEvents TextBox10 As TextBox
    Friend WithEvents Label25 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents CheckBox9 As CheckBox
    Friend WithEvents TextBox6 As TextBox
    Friend WithEvents Button7 As Button
    Friend WithEvents Button6 As Button
    Friend WithEvents Label14 As Label
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents TextBox5 As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents Button12 As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents Button13 As Button
    Friend WithEvents Button11 As Button
    Friend WithEvents Button10 As Button
    Friend WithEvents Button8 As Button
    Friend WithEvents Button9 As Button
    Friend WithEvents TextBox7 As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents ComboBox5 As ComboBox
    Friend WithEvents Label24 As Label
    Friend WithEvents CheckBox34 As CheckBox
    Friend WithEvents CheckBox44 As CheckBox
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents CheckBox6 As CheckBox
    Friend WithEvents TextBox8 As RichTextBox
    Friend WithEvents textbox1 As ComboBox
    Friend WithEvents Label5 As Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArquivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalvarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalvarESairToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NovaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExcluirToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportarToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportarToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DuplicarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AgrupamentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SairToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.status = New System.Windows.Forms.ToolStripMenuItem()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPage1 = New DevExpress.XtraTab.XtraTabPage()
        Me.XtraTabPage2 = New DevExpress.XtraTab.XtraTabPage()
        Me.XtraTabPage3 = New DevExpress.XtraTab.XtraTabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CheckBox9 = New System.Windows.Forms.CheckBox()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.ComboBox5 = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.CheckBox34 = New System.Windows.Forms.CheckBox()
        Me.CheckBox44 = New System.Windows.Forms.CheckBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.TextBox8 = New System.Windows.Forms.RichTextBox()
        Me.textbox1 = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox8 = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox10 = New System.Windows.Forms.CheckBox()
        Me.CheckBox11 = New System.Windows.Forms.CheckBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.TextBox41 = New System.Windows.Forms.TextBox()
        Me.TextBox42 = New System.Windows.Forms.TextBox()
        Me.TextBox12 = New System.Windows.Forms.TextBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.List6 = New System.Windows.Forms.ListBox()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.textbox11 = New DevExpress.XtraEditors.MemoEdit()
        Me.Open1 = New System.Windows.Forms.OpenFileDialog()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.SuspendLayout()
        Me.ArquivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SalvarToolStripMenuItem, Me.SalvarESairToolStripMenuItem, Me.NovaToolStripMenuItem1, Me.ExcluirToolStripMenuItem1, Me.ExportarToolStripMenuItem1, Me.ImportarToolStripMenuItem1, Me.DuplicarToolStripMenuItem, Me.AgrupamentoToolStripMenuItem, Me.SairToolStripMenuItem1})
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArquivoToolStripMenuItem, Me.status})
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.ArquivoToolStripMenuItem.Name = "ArquivoToolStripMenuItem"
        Me.ArquivoToolStripMenuItem.Text = "Arquivo"
        Me.SalvarToolStripMenuItem.Name = "SalvarToolStripMenuItem"
        Me.SalvarToolStripMenuItem.Text = "Salvar"
        Me.SalvarESairToolStripMenuItem.Name = "SalvarESairToolStripMenuItem"
        Me.SalvarESairToolStripMenuItem.Text = "Salvar e sair"
        Me.NovaToolStripMenuItem1.Name = "NovaToolStripMenuItem1"
        Me.NovaToolStripMenuItem1.Text = "Nova"
        Me.ExcluirToolStripMenuItem1.Name = "ExcluirToolStripMenuItem1"
        Me.ExcluirToolStripMenuItem1.Text = "Excluir"
        Me.ExportarToolStripMenuItem1.Name = "ExportarToolStripMenuItem1"
        Me.ExportarToolStripMenuItem1.Text = "Exportar aba..."
        Me.ImportarToolStripMenuItem1.Name = "ImportarToolStripMenuItem1"
        Me.ImportarToolStripMenuItem1.Text = "Importar aba..."
        Me.DuplicarToolStripMenuItem.Name = "DuplicarToolStripMenuItem"
        Me.DuplicarToolStripMenuItem.Text = "Duplicar"
        Me.AgrupamentoToolStripMenuItem.Name = "AgrupamentoToolStripMenuItem"
        Me.AgrupamentoToolStripMenuItem.Text = "Agrupamento"
        Me.SairToolStripMenuItem1.Name = "SairToolStripMenuItem1"
        Me.SairToolStripMenuItem1.Text = "Sair"
        Me.status.Name = "status"
        Me.status.Text = "status"
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Size = New System.Drawing.Size(760, 40)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl2.Size = New System.Drawing.Size(760, 100)
        Me.PanelControl2.Name = "PanelControl2"
        Me.ComboBox1.Location = New System.Drawing.Point(10, 10)
        Me.ComboBox1.Size = New System.Drawing.Size(220, 24)
        Me.ComboBox1.Name = "ComboBox1"
        Me.PanelControl2.Controls.Add(Me.ComboBox1)
        Me.TextBox2.Location = New System.Drawing.Point(250, 10)
        Me.TextBox2.Size = New System.Drawing.Size(220, 24)
        Me.TextBox2.Name = "TextBox2"
        Me.PanelControl2.Controls.Add(Me.TextBox2)
        Me.Label19.Location = New System.Drawing.Point(490, 10)
        Me.Label19.Size = New System.Drawing.Size(220, 24)
        Me.Label19.Name = "Label19"
        Me.Label19.Text = "Nome:"
        Me.PanelControl2.Controls.Add(Me.Label19)
        Me.Label18.Location = New System.Drawing.Point(10, 40)
        Me.Label18.Size = New System.Drawing.Size(220, 24)
        Me.Label18.Name = "Label18"
        Me.Label18.Text = "Aba:"
        Me.PanelControl2.Controls.Add(Me.Label18)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage1, Me.XtraTabPage2, Me.XtraTabPage3})
        Me.XtraTabPage1.Name = "XtraTabPage1"
        Me.XtraTabPage1.Text = "Opções"
        Me.XtraTabPage1.AutoScroll = True
        Me.GroupBox1.Location = New System.Drawing.Point(10, 10)
        Me.GroupBox1.Size = New System.Drawing.Size(220, 24)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Text = "Ícone"
        Me.XtraTabPage1.Controls.Add(Me.GroupBox1)
        Me.Button14.Location = New System.Drawing.Point(250, 10)
        Me.Button14.Size = New System.Drawing.Size(220, 24)
        Me.Button14.Name = "Button14"
        Me.XtraTabPage1.Controls.Add(Me.Button14)
        Me.Button15.Location = New System.Drawing.Point(490, 10)
        Me.Button15.Size = New System.Drawing.Size(220, 24)
        Me.Button15.Name = "Button15"
        Me.XtraTabPage1.Controls.Add(Me.Button15)
        Me.Label21.Location = New System.Drawing.Point(10, 40)
        Me.Label21.Size = New System.Drawing.Size(220, 24)
        Me.Label21.Name = "Label21"
        Me.XtraTabPage1.Controls.Add(Me.Label21)
        Me.Label20.Location = New System.Drawing.Point(250, 40)
        Me.Label20.Size = New System.Drawing.Size(220, 24)
        Me.Label20.Name = "Label20"
        Me.XtraTabPage1.Controls.Add(Me.Label20)
        Me.Label17.Location = New System.Drawing.Point(490, 40)
        Me.Label17.Size = New System.Drawing.Size(220, 24)
        Me.Label17.Name = "Label17"
        Me.XtraTabPage1.Controls.Add(Me.Label17)
        Me.Label26.Location = New System.Drawing.Point(10, 70)
        Me.Label26.Size = New System.Drawing.Size(220, 24)
        Me.Label26.Name = "Label26"
        Me.XtraTabPage1.Controls.Add(Me.Label26)
        Me.TextBox9.Location = New System.Drawing.Point(250, 70)
        Me.TextBox9.Size = New System.Drawing.Size(220, 24)
        Me.TextBox9.Name = "TextBox9"
        Me.XtraTabPage1.Controls.Add(Me.TextBox9)
        Me.Label23.Location = New System.Drawing.Point(490, 70)
        Me.Label23.Size = New System.Drawing.Size(220, 24)
        Me.Label23.Name = "Label23"
        Me.XtraTabPage1.Controls.Add(Me.Label23)
        Me.TextBox10.Location = New System.Drawing.Point(10, 100)
        Me.TextBox10.Size = New System.Drawing.Size(220, 24)
        Me.TextBox10.Name = "TextBox10"
        Me.XtraTabPage1.Controls.Add(Me.TextBox10)
        Me.Label25.Location = New System.Drawing.Point(250, 100)
        Me.Label25.Size = New System.Drawing.Size(220, 24)
        Me.Label25.Name = "Label25"
        Me.XtraTabPage1.Controls.Add(Me.Label25)
        Me.Label4.Location = New System.Drawing.Point(490, 100)
        Me.Label4.Size = New System.Drawing.Size(220, 24)
        Me.Label4.Name = "Label4"
        Me.XtraTabPage1.Controls.Add(Me.Label4)
        Me.CheckBox9.Location = New System.Drawing.Point(10, 130)
        Me.CheckBox9.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Text = "Só o ícone"
        Me.XtraTabPage1.Controls.Add(Me.CheckBox9)
        Me.XtraTabPage2.Name = "XtraTabPage2"
        Me.XtraTabPage2.Text = "Ícone"
        Me.XtraTabPage2.AutoScroll = True
        Me.TextBox6.Location = New System.Drawing.Point(10, 10)
        Me.TextBox6.Size = New System.Drawing.Size(220, 24)
        Me.TextBox6.Name = "TextBox6"
        Me.XtraTabPage2.Controls.Add(Me.TextBox6)
        Me.Button7.Location = New System.Drawing.Point(250, 10)
        Me.Button7.Size = New System.Drawing.Size(220, 24)
        Me.Button7.Name = "Button7"
        Me.Button7.Text = "Ícone..."
        Me.XtraTabPage2.Controls.Add(Me.Button7)
        Me.Button6.Location = New System.Drawing.Point(490, 10)
        Me.Button6.Size = New System.Drawing.Size(220, 24)
        Me.Button6.Name = "Button6"
        Me.Button6.Text = "Sem ícone"
        Me.XtraTabPage2.Controls.Add(Me.Button6)
        Me.Label14.Location = New System.Drawing.Point(10, 40)
        Me.Label14.Size = New System.Drawing.Size(220, 24)
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "Altura:"
        Me.XtraTabPage2.Controls.Add(Me.Label14)
        Me.PictureBox2.Location = New System.Drawing.Point(250, 40)
        Me.PictureBox2.Size = New System.Drawing.Size(220, 24)
        Me.PictureBox2.Name = "PictureBox2"
        Me.XtraTabPage2.Controls.Add(Me.PictureBox2)
        Me.TextBox5.Location = New System.Drawing.Point(490, 40)
        Me.TextBox5.Size = New System.Drawing.Size(220, 24)
        Me.TextBox5.Name = "TextBox5"
        Me.XtraTabPage2.Controls.Add(Me.TextBox5)
        Me.Label13.Location = New System.Drawing.Point(10, 70)
        Me.Label13.Size = New System.Drawing.Size(220, 24)
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "Largura:"
        Me.XtraTabPage2.Controls.Add(Me.Label13)
        Me.Button12.Location = New System.Drawing.Point(250, 70)
        Me.Button12.Size = New System.Drawing.Size(220, 24)
        Me.Button12.Name = "Button12"
        Me.Button12.Text = "Cabeçalho da aba ativa"
        Me.XtraTabPage2.Controls.Add(Me.Button12)
        Me.Button1.Location = New System.Drawing.Point(490, 70)
        Me.Button1.Size = New System.Drawing.Size(220, 24)
        Me.Button1.Name = "Button1"
        Me.Button1.Text = "Fundo do cabeçalho"
        Me.XtraTabPage2.Controls.Add(Me.Button1)
        Me.Button13.Location = New System.Drawing.Point(10, 100)
        Me.Button13.Size = New System.Drawing.Size(220, 24)
        Me.Button13.Name = "Button13"
        Me.Button13.Text = "Letras do cabeçalho"
        Me.XtraTabPage2.Controls.Add(Me.Button13)
        Me.Button11.Location = New System.Drawing.Point(250, 100)
        Me.Button11.Size = New System.Drawing.Size(220, 24)
        Me.Button11.Name = "Button11"
        Me.Button11.Text = "Fonte web"
        Me.XtraTabPage2.Controls.Add(Me.Button11)
        Me.Button10.Location = New System.Drawing.Point(490, 100)
        Me.Button10.Size = New System.Drawing.Size(220, 24)
        Me.Button10.Name = "Button10"
        Me.XtraTabPage2.Controls.Add(Me.Button10)
        Me.Button8.Location = New System.Drawing.Point(10, 130)
        Me.Button8.Size = New System.Drawing.Size(220, 24)
        Me.Button8.Name = "Button8"
        Me.Button8.Text = "Fonte"
        Me.XtraTabPage2.Controls.Add(Me.Button8)
        Me.XtraTabPage3.Name = "XtraTabPage3"
        Me.XtraTabPage3.Text = "Todas as abas"
        Me.XtraTabPage3.AutoScroll = True
        Me.Button9.Location = New System.Drawing.Point(10, 10)
        Me.Button9.Size = New System.Drawing.Size(220, 24)
        Me.Button9.Name = "Button9"
        Me.XtraTabPage3.Controls.Add(Me.Button9)
        Me.TextBox7.Location = New System.Drawing.Point(250, 10)
        Me.TextBox7.Size = New System.Drawing.Size(220, 24)
        Me.TextBox7.Name = "TextBox7"
        Me.XtraTabPage3.Controls.Add(Me.TextBox7)
        Me.Label15.Location = New System.Drawing.Point(490, 10)
        Me.Label15.Size = New System.Drawing.Size(220, 24)
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "Largura:"
        Me.XtraTabPage3.Controls.Add(Me.Label15)
        Me.GroupBox5.Location = New System.Drawing.Point(10, 40)
        Me.GroupBox5.Size = New System.Drawing.Size(220, 24)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Text = "Opções"
        Me.XtraTabPage3.Controls.Add(Me.GroupBox5)
        Me.ComboBox5.Location = New System.Drawing.Point(250, 40)
        Me.ComboBox5.Size = New System.Drawing.Size(220, 24)
        Me.ComboBox5.Name = "ComboBox5"
        Me.XtraTabPage3.Controls.Add(Me.ComboBox5)
        Me.Label24.Location = New System.Drawing.Point(490, 40)
        Me.Label24.Size = New System.Drawing.Size(220, 24)
        Me.Label24.Name = "Label24"
        Me.Label24.Text = "Alinhar abas:"
        Me.XtraTabPage3.Controls.Add(Me.Label24)
        Me.CheckBox34.Location = New System.Drawing.Point(10, 70)
        Me.CheckBox34.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox34.Name = "CheckBox34"
        Me.CheckBox34.Text = "Mostrar rodízio"
        Me.XtraTabPage3.Controls.Add(Me.CheckBox34)
        Me.CheckBox44.Location = New System.Drawing.Point(250, 70)
        Me.CheckBox44.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox44.Name = "CheckBox44"
        Me.CheckBox44.Text = "Rodízio no login"
        Me.XtraTabPage3.Controls.Add(Me.CheckBox44)
        Me.GroupBox6.Location = New System.Drawing.Point(490, 70)
        Me.GroupBox6.Size = New System.Drawing.Size(220, 24)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Text = "Todas as abas"
        Me.XtraTabPage3.Controls.Add(Me.GroupBox6)
        Me.CheckBox6.Location = New System.Drawing.Point(10, 100)
        Me.CheckBox6.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Text = "Invisível"
        Me.XtraTabPage3.Controls.Add(Me.CheckBox6)
        Me.TextBox8.Location = New System.Drawing.Point(250, 100)
        Me.TextBox8.Size = New System.Drawing.Size(220, 24)
        Me.TextBox8.Name = "TextBox8"
        Me.XtraTabPage3.Controls.Add(Me.TextBox8)
        Me.textbox1.Location = New System.Drawing.Point(490, 100)
        Me.textbox1.Size = New System.Drawing.Size(220, 24)
        Me.textbox1.Name = "textbox1"
        Me.XtraTabPage3.Controls.Add(Me.textbox1)
        Me.Label5.Location = New System.Drawing.Point(10, 130)
        Me.Label5.Size = New System.Drawing.Size(220, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Filtros:"
        Me.XtraTabPage3.Controls.Add(Me.Label5)
        Me.CheckBox2.Location = New System.Drawing.Point(250, 130)
        Me.CheckBox2.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Text = "Abrir ao iniciar"
        Me.XtraTabPage1.Controls.Add(Me.CheckBox2)
        Me.CheckBox8.Location = New System.Drawing.Point(490, 130)
        Me.CheckBox8.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Text = "Ocultar nome"
        Me.XtraTabPage1.Controls.Add(Me.CheckBox8)
        Me.CheckBox1.Location = New System.Drawing.Point(10, 160)
        Me.CheckBox1.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Text = "Período inicial"
        Me.XtraTabPage1.Controls.Add(Me.CheckBox1)
        Me.CheckBox5.Location = New System.Drawing.Point(250, 160)
        Me.CheckBox5.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Text = "Período final"
        Me.XtraTabPage1.Controls.Add(Me.CheckBox5)
        Me.CheckBox7.Location = New System.Drawing.Point(490, 160)
        Me.CheckBox7.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Text = "Contém BI"
        Me.XtraTabPage1.Controls.Add(Me.CheckBox7)
        Me.CheckBox4.Location = New System.Drawing.Point(10, 190)
        Me.CheckBox4.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Text = "Atualizar"
        Me.XtraTabPage1.Controls.Add(Me.CheckBox4)
        Me.CheckBox10.Location = New System.Drawing.Point(250, 190)
        Me.CheckBox10.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Text = "Tamanho original"
        Me.XtraTabPage1.Controls.Add(Me.CheckBox10)
        Me.CheckBox11.Location = New System.Drawing.Point(490, 190)
        Me.CheckBox11.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Text = "Mobile"
        Me.XtraTabPage1.Controls.Add(Me.CheckBox11)
        Me.TextBox3.Location = New System.Drawing.Point(10, 220)
        Me.TextBox3.Size = New System.Drawing.Size(220, 24)
        Me.TextBox3.Name = "TextBox3"
        Me.XtraTabPage1.Controls.Add(Me.TextBox3)
        Me.TextBox4.Location = New System.Drawing.Point(250, 220)
        Me.TextBox4.Size = New System.Drawing.Size(220, 24)
        Me.TextBox4.Name = "TextBox4"
        Me.XtraTabPage1.Controls.Add(Me.TextBox4)
        Me.TextBox41.Location = New System.Drawing.Point(490, 220)
        Me.TextBox41.Size = New System.Drawing.Size(220, 24)
        Me.TextBox41.Name = "TextBox41"
        Me.XtraTabPage1.Controls.Add(Me.TextBox41)
        Me.TextBox42.Location = New System.Drawing.Point(10, 250)
        Me.TextBox42.Size = New System.Drawing.Size(220, 24)
        Me.TextBox42.Name = "TextBox42"
        Me.XtraTabPage1.Controls.Add(Me.TextBox42)
        Me.TextBox12.Location = New System.Drawing.Point(250, 250)
        Me.TextBox12.Size = New System.Drawing.Size(220, 24)
        Me.TextBox12.Name = "TextBox12"
        Me.XtraTabPage1.Controls.Add(Me.TextBox12)
        Me.Button4.Location = New System.Drawing.Point(250, 130)
        Me.Button4.Size = New System.Drawing.Size(220, 24)
        Me.Button4.Name = "Button4"
        Me.Button4.Text = "Fundo da aba"
        Me.XtraTabPage2.Controls.Add(Me.Button4)
        Me.Button2.Location = New System.Drawing.Point(490, 130)
        Me.Button2.Size = New System.Drawing.Size(220, 24)
        Me.Button2.Name = "Button2"
        Me.Button2.Text = "Imagem..."
        Me.XtraTabPage2.Controls.Add(Me.Button2)
        Me.Button3.Location = New System.Drawing.Point(10, 160)
        Me.Button3.Size = New System.Drawing.Size(220, 24)
        Me.Button3.Name = "Button3"
        Me.Button3.Text = "Remover"
        Me.XtraTabPage2.Controls.Add(Me.Button3)
        Me.PictureBox1.Location = New System.Drawing.Point(250, 160)
        Me.PictureBox1.Size = New System.Drawing.Size(220, 24)
        Me.PictureBox1.Name = "PictureBox1"
        Me.XtraTabPage2.Controls.Add(Me.PictureBox1)
        Me.Label12.Location = New System.Drawing.Point(490, 160)
        Me.Label12.Size = New System.Drawing.Size(220, 24)
        Me.Label12.Name = "Label12"
        Me.XtraTabPage2.Controls.Add(Me.Label12)
        Me.Label9.Location = New System.Drawing.Point(10, 190)
        Me.Label9.Size = New System.Drawing.Size(220, 24)
        Me.Label9.Name = "Label9"
        Me.XtraTabPage2.Controls.Add(Me.Label9)
        Me.Button5.Location = New System.Drawing.Point(250, 130)
        Me.Button5.Size = New System.Drawing.Size(220, 24)
        Me.Button5.Name = "Button5"
        Me.Button5.Text = "Mover"
        Me.XtraTabPage3.Controls.Add(Me.Button5)
        Me.Label2.Location = New System.Drawing.Point(10, 280)
        Me.Label2.Size = New System.Drawing.Size(220, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Usuários:"
        Me.XtraTabPage1.Controls.Add(Me.Label2)
        Me.List6.Location = New System.Drawing.Point(10, 310)
        Me.List6.Size = New System.Drawing.Size(220, 100)
        Me.List6.Name = "List6"
        Me.List6.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.XtraTabPage1.Controls.Add(Me.List6)
        Me.ListBox1.Location = New System.Drawing.Point(250, 310)
        Me.ListBox1.Size = New System.Drawing.Size(220, 100)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.XtraTabPage1.Controls.Add(Me.ListBox1)
        Me.textbox11.Location = New System.Drawing.Point(10, 160)
        Me.textbox11.Size = New System.Drawing.Size(220, 100)
        Me.textbox11.Name = "textbox11"
        Me.XtraTabPage3.Controls.Add(Me.textbox11)
        Me.ClientSize = New System.Drawing.Size(780, 560)
        Me.Controls.Add(Me.XtraTabControl1)
        Me.Controls.Add(Me.PanelControl2)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "form5n_abas"
        Me.Text = "Abas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
