' The project settings form (project.vb ... project.5.vb): its controls, laid out plainly, with the
' captions its code looks pages up by (acha_tab).
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class project
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' TabControl1 gets TabPage10 ("Conexão") first and TabPage1 to TabPage6 after it, so the tabs
    ''' appear in Controls.Add order, not by number: TabPage1 ("Período") is the second tab.
    ''' </summary>
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Label75 and Label76 caption fields on TabPage3. Label77 to Label82 caption the e-mail fields
    ''' on TabPage4, and Label82 ("Destinos:") sits beside TextBox7, which is a ListBox despite its
    ''' name.
    ''' </summary>
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents Label82 As System.Windows.Forms.Label

    Private Sub InitializeComponent()
        Me.ArquivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalvarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalvarNormalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalvarComoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalvarEReiniciarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalvarESairToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExcluirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SairToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FiltrosAdicionaisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Status = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.Open1 = New System.Windows.Forms.OpenFileDialog()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.TabPage10 = New System.Windows.Forms.TabPage()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.TextBox14 = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.TextBox33 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TextBox40 = New System.Windows.Forms.TextBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.TextBox43 = New System.Windows.Forms.TextBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox11 = New System.Windows.Forms.CheckBox()
        Me.CheckBox42 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox49 = New System.Windows.Forms.CheckBox()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.CheckBox31 = New System.Windows.Forms.CheckBox()
        Me.SimpleButton5 = New DevExpress.XtraEditors.SimpleButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.TextBox28 = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.TextBox27 = New System.Windows.Forms.TextBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.TextBox12 = New System.Windows.Forms.TextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.TextBox34 = New System.Windows.Forms.TextBox()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.CheckBox8 = New System.Windows.Forms.CheckBox()
        Me.CheckBox19 = New System.Windows.Forms.CheckBox()
        Me.CheckBox18 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.TextBox41 = New System.Windows.Forms.TextBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.TextBox42 = New System.Windows.Forms.TextBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.ComboBox8 = New System.Windows.Forms.ComboBox()
        Me.MenuStrip2 = New System.Windows.Forms.MenuStrip()
        Me.imagex = New System.Windows.Forms.ToolStripMenuItem()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ListBox4 = New System.Windows.Forms.ListBox()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.CheckBox38 = New System.Windows.Forms.CheckBox()
        Me.CheckBox39 = New System.Windows.Forms.CheckBox()
        Me.CheckBox43 = New System.Windows.Forms.CheckBox()
        Me.CheckBox50 = New System.Windows.Forms.CheckBox()
        Me.CheckBox9 = New System.Windows.Forms.CheckBox()
        Me.CheckBox20 = New System.Windows.Forms.CheckBox()
        Me.CheckBox22 = New System.Windows.Forms.CheckBox()
        Me.CheckBox23 = New System.Windows.Forms.CheckBox()
        Me.CheckBox17 = New System.Windows.Forms.CheckBox()
        Me.CheckBox25 = New System.Windows.Forms.CheckBox()
        Me.CheckBox36 = New System.Windows.Forms.CheckBox()
        Me.CheckBox13 = New System.Windows.Forms.CheckBox()
        Me.CheckBox21 = New System.Windows.Forms.CheckBox()
        Me.CheckBox37 = New System.Windows.Forms.CheckBox()
        Me.CheckBox26 = New System.Windows.Forms.CheckBox()
        Me.CheckBox24 = New System.Windows.Forms.CheckBox()
        Me.CheckBox35 = New System.Windows.Forms.CheckBox()
        Me.CheckBox10 = New System.Windows.Forms.CheckBox()
        Me.CheckBox12 = New System.Windows.Forms.CheckBox()
        Me.CheckBox28 = New System.Windows.Forms.CheckBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.TextBox18 = New System.Windows.Forms.TextBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.TextBox19 = New System.Windows.Forms.TextBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.TextBox13 = New System.Windows.Forms.TextBox()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.TextBox11 = New System.Windows.Forms.TextBox()
        Me.CheckBox32 = New System.Windows.Forms.CheckBox()
        Me.CheckBox33 = New System.Windows.Forms.CheckBox()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.TextBox7 = New System.Windows.Forms.ListBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TextBox15 = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton3 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton4 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.TextBox17 = New System.Windows.Forms.TextBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.TextBox39 = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.ListBox3 = New System.Windows.Forms.ListBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.TextBox23 = New System.Windows.Forms.TextBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.TextBox24 = New System.Windows.Forms.TextBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.TextBox25 = New System.Windows.Forms.TextBox()
        Me.CheckBox15 = New System.Windows.Forms.CheckBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.TextBox20 = New System.Windows.Forms.TextBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.TextBox21 = New System.Windows.Forms.TextBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.TextBox22 = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        Me.Open1.Filter = "Imagens|*.bmp;*.jpg;*.png;*.ico|Todos|*.*"
        Me.ArquivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SalvarToolStripMenuItem, Me.ExcluirToolStripMenuItem, Me.SairToolStripMenuItem1})
        Me.ArquivoToolStripMenuItem.Name = "ArquivoToolStripMenuItem"
        Me.ArquivoToolStripMenuItem.Text = "Arquivo"
        Me.SalvarToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SalvarNormalToolStripMenuItem, Me.SalvarComoToolStripMenuItem1, Me.SalvarEReiniciarToolStripMenuItem, Me.SalvarESairToolStripMenuItem})
        Me.SalvarToolStripMenuItem.Name = "SalvarToolStripMenuItem"
        Me.SalvarToolStripMenuItem.Text = "Salvar"
        Me.SalvarNormalToolStripMenuItem.Name = "SalvarNormalToolStripMenuItem"
        Me.SalvarNormalToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SalvarNormalToolStripMenuItem.Text = "Salvar"
        Me.SalvarComoToolStripMenuItem1.Name = "SalvarComoToolStripMenuItem1"
        Me.SalvarComoToolStripMenuItem1.Text = "Salvar como..."
        Me.SalvarEReiniciarToolStripMenuItem.Name = "SalvarEReiniciarToolStripMenuItem"
        Me.SalvarEReiniciarToolStripMenuItem.Text = "Salvar e reiniciar"
        Me.SalvarESairToolStripMenuItem.Name = "SalvarESairToolStripMenuItem"
        Me.SalvarESairToolStripMenuItem.Text = "Salvar e sair"
        Me.ExcluirToolStripMenuItem.Name = "ExcluirToolStripMenuItem"
        Me.ExcluirToolStripMenuItem.Text = "Excluir projeto"
        Me.SairToolStripMenuItem1.Name = "SairToolStripMenuItem1"
        Me.SairToolStripMenuItem1.Text = "Sair"
        Me.FiltrosAdicionaisToolStripMenuItem.Name = "FiltrosAdicionaisToolStripMenuItem"
        Me.FiltrosAdicionaisToolStripMenuItem.Text = "Filtros adicionais"
        Me.Status.Name = "Status"
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArquivoToolStripMenuItem, Me.FiltrosAdicionaisToolStripMenuItem, Me.Status})
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Controls.Add(Me.TabControl1)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox2.Size = New System.Drawing.Size(760, 52)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Text = "Projeto"
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Controls.Add(Me.GroupBox2)
        Me.Label23.Location = New System.Drawing.Point(10, 23)
        Me.Label23.Size = New System.Drawing.Size(85, 17)
        Me.Label23.Name = "Label23"
        Me.Label23.Text = "Nome interno:"
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.TextBox1.Location = New System.Drawing.Point(95, 20)
        Me.TextBox1.Size = New System.Drawing.Size(180, 20)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Enabled = False
        Me.GroupBox2.Controls.Add(Me.TextBox1)
        Me.Label24.Location = New System.Drawing.Point(295, 23)
        Me.Label24.Size = New System.Drawing.Size(50, 17)
        Me.Label24.Name = "Label24"
        Me.Label24.Text = "Título:"
        Me.GroupBox2.Controls.Add(Me.Label24)
        Me.TextBox4.Location = New System.Drawing.Point(345, 20)
        Me.TextBox4.Size = New System.Drawing.Size(300, 20)
        Me.TextBox4.Name = "TextBox4"
        Me.GroupBox2.Controls.Add(Me.TextBox4)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Text = "Conexão"
        Me.TabPage10.UseVisualStyleBackColor = True
        Me.TabControl1.Controls.Add(Me.TabPage10)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Text = "Período"
        Me.TabPage1.UseVisualStyleBackColor = True
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Text = "Aparência"
        Me.TabPage2.UseVisualStyleBackColor = True
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Text = "Diversos"
        Me.TabPage3.UseVisualStyleBackColor = True
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Text = "E-mail, SMS e Alerta"
        Me.TabPage4.UseVisualStyleBackColor = True
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Text = "Agendar e-mails"
        Me.TabPage5.UseVisualStyleBackColor = True
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Text = "Permissão atualização"
        Me.TabPage6.UseVisualStyleBackColor = True
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.Button5.Location = New System.Drawing.Point(15, 15)
        Me.Button5.Size = New System.Drawing.Size(150, 23)
        Me.Button5.Name = "Button5"
        Me.Button5.Text = "Conexão..."
        Me.TabPage10.Controls.Add(Me.Button5)
        Me.Label26.Location = New System.Drawing.Point(15, 15)
        Me.Label26.Size = New System.Drawing.Size(130, 17)
        Me.Label26.Name = "Label26"
        Me.Label26.Text = "Formato de data:"
        Me.TabPage1.Controls.Add(Me.Label26)
        Me.ComboBox1.Location = New System.Drawing.Point(150, 12)
        Me.ComboBox1.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Items.AddRange(New Object() {"data", "string", "integer"})
        Me.TabPage1.Controls.Add(Me.ComboBox1)
        Me.Label44.Location = New System.Drawing.Point(15, 43)
        Me.Label44.Size = New System.Drawing.Size(130, 17)
        Me.Label44.Name = "Label44"
        Me.Label44.Text = "Dias (ndias):"
        Me.TabPage1.Controls.Add(Me.Label44)
        Me.TextBox8.Location = New System.Drawing.Point(150, 40)
        Me.TextBox8.Size = New System.Drawing.Size(80, 20)
        Me.TextBox8.Name = "TextBox8"
        Me.TabPage1.Controls.Add(Me.TextBox8)
        Me.Label66.Location = New System.Drawing.Point(250, 43)
        Me.Label66.Size = New System.Drawing.Size(100, 17)
        Me.Label66.Name = "Label66"
        Me.Label66.Text = "Dias (pdias):"
        Me.TabPage1.Controls.Add(Me.Label66)
        Me.TextBox14.Location = New System.Drawing.Point(350, 40)
        Me.TextBox14.Size = New System.Drawing.Size(80, 20)
        Me.TextBox14.Name = "TextBox14"
        Me.TabPage1.Controls.Add(Me.TextBox14)
        Me.Label51.Location = New System.Drawing.Point(15, 71)
        Me.Label51.Size = New System.Drawing.Size(130, 17)
        Me.Label51.Name = "Label51"
        Me.Label51.Text = "Data inicial (date230):"
        Me.TabPage1.Controls.Add(Me.Label51)
        Me.TextBox33.Location = New System.Drawing.Point(150, 68)
        Me.TextBox33.Size = New System.Drawing.Size(80, 20)
        Me.TextBox33.Name = "TextBox33"
        Me.TabPage1.Controls.Add(Me.TextBox33)
        Me.Label12.Location = New System.Drawing.Point(250, 71)
        Me.Label12.Size = New System.Drawing.Size(100, 17)
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "Data final:"
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TextBox40.Location = New System.Drawing.Point(350, 68)
        Me.TextBox40.Size = New System.Drawing.Size(80, 20)
        Me.TextBox40.Name = "TextBox40"
        Me.TabPage1.Controls.Add(Me.TextBox40)
        Me.Label65.Location = New System.Drawing.Point(450, 71)
        Me.Label65.Size = New System.Drawing.Size(60, 17)
        Me.Label65.Name = "Label65"
        Me.Label65.Text = "X dias:"
        Me.TabPage1.Controls.Add(Me.Label65)
        Me.TextBox43.Location = New System.Drawing.Point(510, 68)
        Me.TextBox43.Size = New System.Drawing.Size(60, 20)
        Me.TextBox43.Name = "TextBox43"
        Me.TabPage1.Controls.Add(Me.TextBox43)
        Me.Label67.Location = New System.Drawing.Point(15, 99)
        Me.Label67.Size = New System.Drawing.Size(130, 17)
        Me.Label67.Name = "Label67"
        Me.Label67.Text = "Query das datas:"
        Me.TabPage1.Controls.Add(Me.Label67)
        Me.TextBox5.Location = New System.Drawing.Point(150, 96)
        Me.TextBox5.Size = New System.Drawing.Size(560, 80)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Multiline = True
        Me.TextBox5.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TabPage1.Controls.Add(Me.TextBox5)
        Me.CheckBox1.Location = New System.Drawing.Point(15, 190)
        Me.CheckBox1.Size = New System.Drawing.Size(230, 20)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Text = "Data final (date2)"
        Me.TabPage1.Controls.Add(Me.CheckBox1)
        Me.CheckBox11.Location = New System.Drawing.Point(255, 190)
        Me.CheckBox11.Size = New System.Drawing.Size(230, 20)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Text = "Data limite"
        Me.TabPage1.Controls.Add(Me.CheckBox11)
        Me.CheckBox42.Location = New System.Drawing.Point(495, 190)
        Me.CheckBox42.Size = New System.Drawing.Size(230, 20)
        Me.CheckBox42.Name = "CheckBox42"
        Me.CheckBox42.Text = "Mesmo ano"
        Me.TabPage1.Controls.Add(Me.CheckBox42)
        Me.CheckBox2.Location = New System.Drawing.Point(15, 214)
        Me.CheckBox2.Size = New System.Drawing.Size(230, 20)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Text = "Período atual"
        Me.TabPage1.Controls.Add(Me.CheckBox2)
        Me.CheckBox49.Location = New System.Drawing.Point(255, 214)
        Me.CheckBox49.Size = New System.Drawing.Size(230, 20)
        Me.CheckBox49.Name = "CheckBox49"
        Me.CheckBox49.Text = "Semana atual"
        Me.TabPage1.Controls.Add(Me.CheckBox49)
        Me.CheckBox5.Location = New System.Drawing.Point(495, 214)
        Me.CheckBox5.Size = New System.Drawing.Size(230, 20)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Text = "Ano atual"
        Me.TabPage1.Controls.Add(Me.CheckBox5)
        Me.CheckBox31.Location = New System.Drawing.Point(15, 238)
        Me.CheckBox31.Size = New System.Drawing.Size(230, 20)
        Me.CheckBox31.Name = "CheckBox31"
        Me.CheckBox31.Text = "Atalho de datas"
        Me.TabPage1.Controls.Add(Me.CheckBox31)
        Me.SimpleButton5.Location = New System.Drawing.Point(15, 270)
        Me.SimpleButton5.Size = New System.Drawing.Size(150, 23)
        Me.SimpleButton5.Name = "SimpleButton5"
        Me.SimpleButton5.Text = "Filtros..."
        Me.TabPage1.Controls.Add(Me.SimpleButton5)
        Me.GroupBox3.Location = New System.Drawing.Point(10, 5)
        Me.GroupBox3.Size = New System.Drawing.Size(150, 130)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Text = "Logo"
        Me.TabPage2.Controls.Add(Me.GroupBox3)
        Me.PictureBox1.Location = New System.Drawing.Point(10, 18)
        Me.PictureBox1.Size = New System.Drawing.Size(130, 75)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.GroupBox3.Controls.Add(Me.PictureBox1)
        Me.Button1.Location = New System.Drawing.Point(10, 98)
        Me.Button1.Size = New System.Drawing.Size(130, 23)
        Me.Button1.Name = "Button1"
        Me.Button1.Text = "Logo..."
        Me.GroupBox3.Controls.Add(Me.Button1)
        Me.GroupBox4.Location = New System.Drawing.Point(170, 5)
        Me.GroupBox4.Size = New System.Drawing.Size(150, 130)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Text = "Logo 2"
        Me.TabPage2.Controls.Add(Me.GroupBox4)
        Me.PictureBox2.Location = New System.Drawing.Point(10, 18)
        Me.PictureBox2.Size = New System.Drawing.Size(130, 75)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.GroupBox4.Controls.Add(Me.PictureBox2)
        Me.Button2.Location = New System.Drawing.Point(10, 98)
        Me.Button2.Size = New System.Drawing.Size(130, 23)
        Me.Button2.Name = "Button2"
        Me.Button2.Text = "Logo 2..."
        Me.GroupBox4.Controls.Add(Me.Button2)
        Me.GroupBox5.Location = New System.Drawing.Point(330, 5)
        Me.GroupBox5.Size = New System.Drawing.Size(150, 130)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Text = "Ícone"
        Me.TabPage2.Controls.Add(Me.GroupBox5)
        Me.PictureBox3.Location = New System.Drawing.Point(10, 18)
        Me.PictureBox3.Size = New System.Drawing.Size(130, 75)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.GroupBox5.Controls.Add(Me.PictureBox3)
        Me.Button6.Location = New System.Drawing.Point(10, 98)
        Me.Button6.Size = New System.Drawing.Size(130, 23)
        Me.Button6.Name = "Button6"
        Me.Button6.Text = "Ícone..."
        Me.GroupBox5.Controls.Add(Me.Button6)
        Me.Label3.Location = New System.Drawing.Point(490, 18)
        Me.Label3.Size = New System.Drawing.Size(240, 17)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = ""
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.CheckBox4.Location = New System.Drawing.Point(490, 40)
        Me.CheckBox4.Size = New System.Drawing.Size(230, 20)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Text = "Logo preenchendo (fill)"
        Me.TabPage2.Controls.Add(Me.CheckBox4)
        Me.Label40.Location = New System.Drawing.Point(10, 148)
        Me.Label40.Size = New System.Drawing.Size(110, 17)
        Me.Label40.Name = "Label40"
        Me.Label40.Text = "Resolução largura:"
        Me.TabPage2.Controls.Add(Me.Label40)
        Me.TextBox28.Location = New System.Drawing.Point(120, 145)
        Me.TextBox28.Size = New System.Drawing.Size(60, 20)
        Me.TextBox28.Name = "TextBox28"
        Me.TabPage2.Controls.Add(Me.TextBox28)
        Me.Label35.Location = New System.Drawing.Point(190, 148)
        Me.Label35.Size = New System.Drawing.Size(45, 17)
        Me.Label35.Name = "Label35"
        Me.Label35.Text = "altura:"
        Me.TabPage2.Controls.Add(Me.Label35)
        Me.TextBox27.Location = New System.Drawing.Point(235, 145)
        Me.TextBox27.Size = New System.Drawing.Size(60, 20)
        Me.TextBox27.Name = "TextBox27"
        Me.TabPage2.Controls.Add(Me.TextBox27)
        Me.Label74.Location = New System.Drawing.Point(310, 148)
        Me.Label74.Size = New System.Drawing.Size(55, 17)
        Me.Label74.Name = "Label74"
        Me.Label74.Text = "Largura:"
        Me.TabPage2.Controls.Add(Me.Label74)
        Me.TextBox12.Location = New System.Drawing.Point(365, 145)
        Me.TextBox12.Size = New System.Drawing.Size(60, 20)
        Me.TextBox12.Name = "TextBox12"
        Me.TabPage2.Controls.Add(Me.TextBox12)
        Me.Label61.Location = New System.Drawing.Point(435, 148)
        Me.Label61.Size = New System.Drawing.Size(45, 17)
        Me.Label61.Name = "Label61"
        Me.Label61.Text = "Altura:"
        Me.TabPage2.Controls.Add(Me.Label61)
        Me.TextBox2.Location = New System.Drawing.Point(480, 145)
        Me.TextBox2.Size = New System.Drawing.Size(60, 20)
        Me.TextBox2.Name = "TextBox2"
        Me.TabPage2.Controls.Add(Me.TextBox2)
        Me.Label52.Location = New System.Drawing.Point(550, 148)
        Me.Label52.Size = New System.Drawing.Size(70, 17)
        Me.Label52.Name = "Label52"
        Me.Label52.Text = "Altura web:"
        Me.TabPage2.Controls.Add(Me.Label52)
        Me.TextBox34.Location = New System.Drawing.Point(620, 145)
        Me.TextBox34.Size = New System.Drawing.Size(60, 20)
        Me.TextBox34.Name = "TextBox34"
        Me.TabPage2.Controls.Add(Me.TextBox34)
        Me.CheckBox6.Location = New System.Drawing.Point(10, 172)
        Me.CheckBox6.Size = New System.Drawing.Size(230, 20)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Text = "Tela cheia"
        Me.TabPage2.Controls.Add(Me.CheckBox6)
        Me.CheckBox7.Location = New System.Drawing.Point(250, 172)
        Me.CheckBox7.Size = New System.Drawing.Size(230, 20)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Text = "Abrir em tela cheia"
        Me.TabPage2.Controls.Add(Me.CheckBox7)
        Me.CheckBox8.Location = New System.Drawing.Point(490, 172)
        Me.CheckBox8.Size = New System.Drawing.Size(230, 20)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Text = "Manter tela cheia"
        Me.TabPage2.Controls.Add(Me.CheckBox8)
        Me.CheckBox19.Location = New System.Drawing.Point(10, 196)
        Me.CheckBox19.Size = New System.Drawing.Size(230, 20)
        Me.CheckBox19.Name = "CheckBox19"
        Me.CheckBox19.Text = "F11"
        Me.TabPage2.Controls.Add(Me.CheckBox19)
        Me.CheckBox18.Location = New System.Drawing.Point(250, 196)
        Me.CheckBox18.Size = New System.Drawing.Size(230, 20)
        Me.CheckBox18.Name = "CheckBox18"
        Me.CheckBox18.Text = "Invisível"
        Me.TabPage2.Controls.Add(Me.CheckBox18)
        Me.CheckBox3.Location = New System.Drawing.Point(490, 196)
        Me.CheckBox3.Size = New System.Drawing.Size(230, 20)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Text = "Menu de idiomas"
        Me.TabPage2.Controls.Add(Me.CheckBox3)
        Me.Label62.Location = New System.Drawing.Point(10, 228)
        Me.Label62.Size = New System.Drawing.Size(110, 17)
        Me.Label62.Name = "Label62"
        Me.Label62.Text = "Texto final:"
        Me.TabPage2.Controls.Add(Me.Label62)
        Me.TextBox41.Location = New System.Drawing.Point(120, 225)
        Me.TextBox41.Size = New System.Drawing.Size(220, 20)
        Me.TextBox41.Name = "TextBox41"
        Me.TabPage2.Controls.Add(Me.TextBox41)
        Me.Label63.Location = New System.Drawing.Point(360, 228)
        Me.Label63.Size = New System.Drawing.Size(80, 17)
        Me.Label63.Name = "Label63"
        Me.Label63.Text = "Texto inicial:"
        Me.TabPage2.Controls.Add(Me.Label63)
        Me.TextBox42.Location = New System.Drawing.Point(440, 225)
        Me.TextBox42.Size = New System.Drawing.Size(240, 20)
        Me.TextBox42.Name = "TextBox42"
        Me.TabPage2.Controls.Add(Me.TextBox42)
        Me.GroupBox6.Location = New System.Drawing.Point(10, 252)
        Me.GroupBox6.Size = New System.Drawing.Size(400, 80)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Text = "Ícones do menu"
        Me.TabPage2.Controls.Add(Me.GroupBox6)
        Me.ComboBox8.Location = New System.Drawing.Point(10, 20)
        Me.ComboBox8.Size = New System.Drawing.Size(250, 21)
        Me.ComboBox8.Name = "ComboBox8"
        Me.ComboBox8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GroupBox6.Controls.Add(Me.ComboBox8)
        Me.MenuStrip2.Location = New System.Drawing.Point(270, 16)
        Me.MenuStrip2.Size = New System.Drawing.Size(50, 28)
        Me.MenuStrip2.Name = "MenuStrip2"
        Me.MenuStrip2.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.imagex})
        Me.GroupBox6.Controls.Add(Me.MenuStrip2)
        Me.imagex.Name = "imagex"
        Me.imagex.Size = New System.Drawing.Size(28, 24)
        Me.Button8.Location = New System.Drawing.Point(10, 48)
        Me.Button8.Size = New System.Drawing.Size(110, 23)
        Me.Button8.Name = "Button8"
        Me.Button8.Text = "Escolher..."
        Me.GroupBox6.Controls.Add(Me.Button8)
        Me.Label57.Location = New System.Drawing.Point(130, 51)
        Me.Label57.Size = New System.Drawing.Size(80, 17)
        Me.Label57.Name = "Label57"
        Me.Label57.Text = "Remover"
        Me.GroupBox6.Controls.Add(Me.Label57)
        Me.Label57.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label11.Location = New System.Drawing.Point(420, 255)
        Me.Label11.Size = New System.Drawing.Size(100, 17)
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "Menu BI online:"
        Me.TabPage2.Controls.Add(Me.Label11)
        Me.ListBox4.Location = New System.Drawing.Point(520, 252)
        Me.ListBox4.Size = New System.Drawing.Size(210, 95)
        Me.ListBox4.Name = "ListBox4"
        Me.ListBox4.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.TabPage2.Controls.Add(Me.ListBox4)
        Me.LinkLabel2.Location = New System.Drawing.Point(10, 340)
        Me.LinkLabel2.Size = New System.Drawing.Size(180, 17)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Text = "Cor da notificação"
        Me.TabPage2.Controls.Add(Me.LinkLabel2)
        Me.LinkLabel1.Location = New System.Drawing.Point(200, 340)
        Me.LinkLabel1.Size = New System.Drawing.Size(200, 17)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Text = "Cor das letras da notificação"
        Me.TabPage2.Controls.Add(Me.LinkLabel1)
        Me.CheckBox38.Location = New System.Drawing.Point(15, 12)
        Me.CheckBox38.Size = New System.Drawing.Size(230, 20)
        Me.CheckBox38.Name = "CheckBox38"
        Me.CheckBox38.Text = "Editar manual"
        Me.TabPage3.Controls.Add(Me.CheckBox38)
        Me.CheckBox39.Location = New System.Drawing.Point(255, 12)
        Me.CheckBox39.Size = New System.Drawing.Size(230, 20)
        Me.CheckBox39.Name = "CheckBox39"
        Me.CheckBox39.Text = "Linha ao salvar"
        Me.TabPage3.Controls.Add(Me.CheckBox39)
        Me.CheckBox43.Location = New System.Drawing.Point(495, 12)
        Me.CheckBox43.Size = New System.Drawing.Size(230, 20)
        Me.CheckBox43.Name = "CheckBox43"
        Me.CheckBox43.Text = "Mostrar tempo de atualização"
        Me.TabPage3.Controls.Add(Me.CheckBox43)
        Me.CheckBox50.Location = New System.Drawing.Point(15, 36)
        Me.CheckBox50.Size = New System.Drawing.Size(230, 20)
        Me.CheckBox50.Name = "CheckBox50"
        Me.CheckBox50.Text = "Script criptografado"
        Me.TabPage3.Controls.Add(Me.CheckBox50)
        Me.CheckBox9.Location = New System.Drawing.Point(255, 36)
        Me.CheckBox9.Size = New System.Drawing.Size(230, 20)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Text = "Desativar"
        Me.TabPage3.Controls.Add(Me.CheckBox9)
        Me.CheckBox20.Location = New System.Drawing.Point(495, 36)
        Me.CheckBox20.Size = New System.Drawing.Size(230, 20)
        Me.CheckBox20.Name = "CheckBox20"
        Me.CheckBox20.Text = "Versão 5"
        Me.TabPage3.Controls.Add(Me.CheckBox20)
        Me.CheckBox22.Location = New System.Drawing.Point(15, 60)
        Me.CheckBox22.Size = New System.Drawing.Size(230, 20)
        Me.CheckBox22.Name = "CheckBox22"
        Me.CheckBox22.Text = "Editar em tabela"
        Me.TabPage3.Controls.Add(Me.CheckBox22)
        Me.CheckBox23.Location = New System.Drawing.Point(255, 60)
        Me.CheckBox23.Size = New System.Drawing.Size(230, 20)
        Me.CheckBox23.Name = "CheckBox23"
        Me.CheckBox23.Text = "Não mostrar atualizar (F5)"
        Me.TabPage3.Controls.Add(Me.CheckBox23)
        Me.CheckBox17.Location = New System.Drawing.Point(495, 60)
        Me.CheckBox17.Size = New System.Drawing.Size(230, 20)
        Me.CheckBox17.Name = "CheckBox17"
        Me.CheckBox17.Text = "Backup ao fechar"
        Me.TabPage3.Controls.Add(Me.CheckBox17)
        Me.CheckBox25.Location = New System.Drawing.Point(15, 84)
        Me.CheckBox25.Size = New System.Drawing.Size(230, 20)
        Me.CheckBox25.Name = "CheckBox25"
        Me.CheckBox25.Text = "Exportar"
        Me.TabPage3.Controls.Add(Me.CheckBox25)
        Me.CheckBox36.Location = New System.Drawing.Point(255, 84)
        Me.CheckBox36.Size = New System.Drawing.Size(230, 20)
        Me.CheckBox36.Name = "CheckBox36"
        Me.CheckBox36.Text = "Exportar dashboard"
        Me.TabPage3.Controls.Add(Me.CheckBox36)
        Me.CheckBox13.Location = New System.Drawing.Point(495, 84)
        Me.CheckBox13.Size = New System.Drawing.Size(230, 20)
        Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox13.Text = "Sem alerta"
        Me.TabPage3.Controls.Add(Me.CheckBox13)
        Me.CheckBox21.Location = New System.Drawing.Point(15, 108)
        Me.CheckBox21.Size = New System.Drawing.Size(230, 20)
        Me.CheckBox21.Name = "CheckBox21"
        Me.CheckBox21.Text = "OK nos filtros"
        Me.TabPage3.Controls.Add(Me.CheckBox21)
        Me.CheckBox37.Location = New System.Drawing.Point(255, 108)
        Me.CheckBox37.Size = New System.Drawing.Size(230, 20)
        Me.CheckBox37.Name = "CheckBox37"
        Me.CheckBox37.Text = "Memória"
        Me.TabPage3.Controls.Add(Me.CheckBox37)
        Me.CheckBox26.Location = New System.Drawing.Point(495, 108)
        Me.CheckBox26.Size = New System.Drawing.Size(230, 20)
        Me.CheckBox26.Name = "CheckBox26"
        Me.CheckBox26.Text = "PowerPoint"
        Me.TabPage3.Controls.Add(Me.CheckBox26)
        Me.CheckBox24.Location = New System.Drawing.Point(15, 132)
        Me.CheckBox24.Size = New System.Drawing.Size(230, 20)
        Me.CheckBox24.Name = "CheckBox24"
        Me.CheckBox24.Text = "Ocultar ajuda"
        Me.TabPage3.Controls.Add(Me.CheckBox24)
        Me.CheckBox35.Location = New System.Drawing.Point(255, 132)
        Me.CheckBox35.Size = New System.Drawing.Size(230, 20)
        Me.CheckBox35.Name = "CheckBox35"
        Me.CheckBox35.Text = "Ocultar tutorial"
        Me.TabPage3.Controls.Add(Me.CheckBox35)
        Me.CheckBox10.Location = New System.Drawing.Point(495, 132)
        Me.CheckBox10.Size = New System.Drawing.Size(230, 20)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Text = "Menu projeto"
        Me.TabPage3.Controls.Add(Me.CheckBox10)
        Me.CheckBox12.Location = New System.Drawing.Point(15, 156)
        Me.CheckBox12.Size = New System.Drawing.Size(230, 20)
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.Text = "Ocultar menu filtros"
        Me.TabPage3.Controls.Add(Me.CheckBox12)
        Me.CheckBox28.Location = New System.Drawing.Point(255, 156)
        Me.CheckBox28.Size = New System.Drawing.Size(230, 20)
        Me.CheckBox28.Name = "CheckBox28"
        Me.CheckBox28.Text = "Salvar where"
        Me.TabPage3.Controls.Add(Me.CheckBox28)
        Me.Label56.Location = New System.Drawing.Point(15, 191)
        Me.Label56.Size = New System.Drawing.Size(90, 17)
        Me.Label56.Name = "Label56"
        Me.Label56.Text = "Texto where:"
        Me.TabPage3.Controls.Add(Me.Label56)
        Me.TextBox18.Location = New System.Drawing.Point(105, 188)
        Me.TextBox18.Size = New System.Drawing.Size(300, 20)
        Me.TextBox18.Name = "TextBox18"
        Me.TabPage3.Controls.Add(Me.TextBox18)
        Me.Label75.Location = New System.Drawing.Point(420, 191)
        Me.Label75.Size = New System.Drawing.Size(75, 17)
        Me.Label75.Name = "Label75"
        Me.Label75.Text = "Dias where:"
        Me.TabPage3.Controls.Add(Me.Label75)
        Me.TextBox19.Location = New System.Drawing.Point(495, 188)
        Me.TextBox19.Size = New System.Drawing.Size(60, 20)
        Me.TextBox19.Name = "TextBox19"
        Me.TabPage3.Controls.Add(Me.TextBox19)
        Me.Label76.Location = New System.Drawing.Point(15, 219)
        Me.Label76.Size = New System.Drawing.Size(90, 17)
        Me.Label76.Name = "Label76"
        Me.Label76.Text = "Popup:"
        Me.TabPage3.Controls.Add(Me.Label76)
        Me.ComboBox4.Location = New System.Drawing.Point(105, 216)
        Me.ComboBox4.Size = New System.Drawing.Size(200, 21)
        Me.ComboBox4.Name = "ComboBox4"
        Me.TabPage3.Controls.Add(Me.ComboBox4)
        Me.Label77.Location = New System.Drawing.Point(15, 15)
        Me.Label77.Size = New System.Drawing.Size(100, 17)
        Me.Label77.Name = "Label77"
        Me.Label77.Text = "Servidor SMTP:"
        Me.TabPage4.Controls.Add(Me.Label77)
        Me.TextBox9.Location = New System.Drawing.Point(120, 12)
        Me.TextBox9.Size = New System.Drawing.Size(220, 20)
        Me.TextBox9.Name = "TextBox9"
        Me.TabPage4.Controls.Add(Me.TextBox9)
        Me.Label78.Location = New System.Drawing.Point(360, 15)
        Me.Label78.Size = New System.Drawing.Size(50, 17)
        Me.Label78.Name = "Label78"
        Me.Label78.Text = "Porta:"
        Me.TabPage4.Controls.Add(Me.Label78)
        Me.TextBox13.Location = New System.Drawing.Point(410, 12)
        Me.TextBox13.Size = New System.Drawing.Size(60, 20)
        Me.TextBox13.Name = "TextBox13"
        Me.TabPage4.Controls.Add(Me.TextBox13)
        Me.Label79.Location = New System.Drawing.Point(15, 43)
        Me.Label79.Size = New System.Drawing.Size(100, 17)
        Me.Label79.Name = "Label79"
        Me.Label79.Text = "Login:"
        Me.TabPage4.Controls.Add(Me.Label79)
        Me.TextBox10.Location = New System.Drawing.Point(120, 40)
        Me.TextBox10.Size = New System.Drawing.Size(220, 20)
        Me.TextBox10.Name = "TextBox10"
        Me.TabPage4.Controls.Add(Me.TextBox10)
        Me.Label80.Location = New System.Drawing.Point(360, 43)
        Me.Label80.Size = New System.Drawing.Size(50, 17)
        Me.Label80.Name = "Label80"
        Me.Label80.Text = "Senha:"
        Me.TabPage4.Controls.Add(Me.Label80)
        Me.TextBox11.Location = New System.Drawing.Point(410, 40)
        Me.TextBox11.Size = New System.Drawing.Size(150, 20)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TabPage4.Controls.Add(Me.TextBox11)
        Me.CheckBox32.Location = New System.Drawing.Point(120, 66)
        Me.CheckBox32.Size = New System.Drawing.Size(100, 20)
        Me.CheckBox32.Name = "CheckBox32"
        Me.CheckBox32.Text = "SSL"
        Me.TabPage4.Controls.Add(Me.CheckBox32)
        Me.CheckBox33.Location = New System.Drawing.Point(230, 66)
        Me.CheckBox33.Size = New System.Drawing.Size(150, 20)
        Me.CheckBox33.Name = "CheckBox33"
        Me.CheckBox33.Text = "Sem autenticação"
        Me.TabPage4.Controls.Add(Me.CheckBox33)
        Me.Label81.Location = New System.Drawing.Point(15, 97)
        Me.Label81.Size = New System.Drawing.Size(100, 17)
        Me.Label81.Name = "Label81"
        Me.Label81.Text = "Origem:"
        Me.TabPage4.Controls.Add(Me.Label81)
        Me.TextBox6.Location = New System.Drawing.Point(120, 94)
        Me.TextBox6.Size = New System.Drawing.Size(300, 20)
        Me.TextBox6.Name = "TextBox6"
        Me.TabPage4.Controls.Add(Me.TextBox6)
        Me.Button3.Location = New System.Drawing.Point(440, 92)
        Me.Button3.Size = New System.Drawing.Size(120, 23)
        Me.Button3.Name = "Button3"
        Me.Button3.Text = "Testar e-mail"
        Me.TabPage4.Controls.Add(Me.Button3)
        Me.Label82.Location = New System.Drawing.Point(15, 125)
        Me.Label82.Size = New System.Drawing.Size(100, 17)
        Me.Label82.Name = "Label82"
        Me.Label82.Text = "Destinos:"
        Me.TabPage4.Controls.Add(Me.Label82)
        Me.TextBox7.Location = New System.Drawing.Point(120, 122)
        Me.TextBox7.Size = New System.Drawing.Size(300, 82)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.TabPage4.Controls.Add(Me.TextBox7)
        Me.Button4.Location = New System.Drawing.Point(440, 122)
        Me.Button4.Size = New System.Drawing.Size(120, 23)
        Me.Button4.Name = "Button4"
        Me.Button4.Text = "Destinatários..."
        Me.TabPage4.Controls.Add(Me.Button4)
        Me.Label1.Location = New System.Drawing.Point(15, 218)
        Me.Label1.Size = New System.Drawing.Size(100, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Provedor SMS:"
        Me.TabPage4.Controls.Add(Me.Label1)
        Me.TextBox3.Location = New System.Drawing.Point(120, 215)
        Me.TextBox3.Size = New System.Drawing.Size(440, 20)
        Me.TextBox3.Name = "TextBox3"
        Me.TabPage4.Controls.Add(Me.TextBox3)
        Me.Label20.Location = New System.Drawing.Point(15, 246)
        Me.Label20.Size = New System.Drawing.Size(100, 17)
        Me.Label20.Name = "Label20"
        Me.Label20.Text = "Query SMS:"
        Me.TabPage4.Controls.Add(Me.Label20)
        Me.TextBox15.Location = New System.Drawing.Point(120, 243)
        Me.TextBox15.Size = New System.Drawing.Size(440, 60)
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.Multiline = True
        Me.TextBox15.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TabPage4.Controls.Add(Me.TextBox15)
        Me.Label27.Location = New System.Drawing.Point(15, 11)
        Me.Label27.Size = New System.Drawing.Size(150, 17)
        Me.Label27.Name = "Label27"
        Me.Label27.Text = "Scripts:"
        Me.TabPage5.Controls.Add(Me.Label27)
        Me.ListBox1.Location = New System.Drawing.Point(15, 28)
        Me.ListBox1.Size = New System.Drawing.Size(170, 160)
        Me.ListBox1.Name = "ListBox1"
        Me.TabPage5.Controls.Add(Me.ListBox1)
        Me.SimpleButton2.Location = New System.Drawing.Point(15, 195)
        Me.SimpleButton2.Size = New System.Drawing.Size(80, 23)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Text = "Novo"
        Me.TabPage5.Controls.Add(Me.SimpleButton2)
        Me.SimpleButton3.Location = New System.Drawing.Point(105, 195)
        Me.SimpleButton3.Size = New System.Drawing.Size(80, 23)
        Me.SimpleButton3.Name = "SimpleButton3"
        Me.SimpleButton3.Text = "Salvar"
        Me.TabPage5.Controls.Add(Me.SimpleButton3)
        Me.SimpleButton4.Location = New System.Drawing.Point(15, 223)
        Me.SimpleButton4.Size = New System.Drawing.Size(80, 23)
        Me.SimpleButton4.Name = "SimpleButton4"
        Me.SimpleButton4.Text = "Excluir"
        Me.TabPage5.Controls.Add(Me.SimpleButton4)
        Me.SimpleButton1.Location = New System.Drawing.Point(105, 223)
        Me.SimpleButton1.Size = New System.Drawing.Size(80, 23)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Text = "Gerar BAT"
        Me.TabPage5.Controls.Add(Me.SimpleButton1)
        Me.Label30.Location = New System.Drawing.Point(200, 11)
        Me.Label30.Size = New System.Drawing.Size(60, 17)
        Me.Label30.Name = "Label30"
        Me.Label30.Text = "Título:"
        Me.TabPage5.Controls.Add(Me.Label30)
        Me.TextBox17.Location = New System.Drawing.Point(260, 8)
        Me.TextBox17.Size = New System.Drawing.Size(460, 20)
        Me.TextBox17.Name = "TextBox17"
        Me.TabPage5.Controls.Add(Me.TextBox17)
        Me.Label60.Location = New System.Drawing.Point(200, 39)
        Me.Label60.Size = New System.Drawing.Size(60, 17)
        Me.Label60.Name = "Label60"
        Me.Label60.Text = "Texto:"
        Me.TabPage5.Controls.Add(Me.Label60)
        Me.TextBox39.Location = New System.Drawing.Point(260, 36)
        Me.TextBox39.Size = New System.Drawing.Size(460, 100)
        Me.TextBox39.Name = "TextBox39"
        Me.TextBox39.Multiline = True
        Me.TextBox39.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TabPage5.Controls.Add(Me.TextBox39)
        Me.Label28.Location = New System.Drawing.Point(200, 148)
        Me.Label28.Size = New System.Drawing.Size(60, 17)
        Me.Label28.Name = "Label28"
        Me.Label28.Text = "Usuários:"
        Me.TabPage5.Controls.Add(Me.Label28)
        Me.ListBox2.Location = New System.Drawing.Point(260, 145)
        Me.ListBox2.Size = New System.Drawing.Size(220, 110)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.TabPage5.Controls.Add(Me.ListBox2)
        Me.Label29.Location = New System.Drawing.Point(490, 148)
        Me.Label29.Size = New System.Drawing.Size(40, 17)
        Me.Label29.Name = "Label29"
        Me.Label29.Text = "Abas:"
        Me.TabPage5.Controls.Add(Me.Label29)
        Me.ListBox3.Location = New System.Drawing.Point(530, 145)
        Me.ListBox3.Size = New System.Drawing.Size(190, 110)
        Me.ListBox3.Name = "ListBox3"
        Me.ListBox3.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.TabPage5.Controls.Add(Me.ListBox3)
        Me.Label68.Location = New System.Drawing.Point(15, 15)
        Me.Label68.Size = New System.Drawing.Size(120, 17)
        Me.Label68.Name = "Label68"
        Me.Label68.Text = "Query de permissão:"
        Me.TabPage6.Controls.Add(Me.Label68)
        Me.TextBox23.Location = New System.Drawing.Point(140, 12)
        Me.TextBox23.Size = New System.Drawing.Size(580, 80)
        Me.TextBox23.Name = "TextBox23"
        Me.TextBox23.Multiline = True
        Me.TextBox23.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TabPage6.Controls.Add(Me.TextBox23)
        Me.Label69.Location = New System.Drawing.Point(15, 103)
        Me.Label69.Size = New System.Drawing.Size(120, 17)
        Me.Label69.Name = "Label69"
        Me.Label69.Text = "Resultado:"
        Me.TabPage6.Controls.Add(Me.Label69)
        Me.TextBox24.Location = New System.Drawing.Point(140, 100)
        Me.TextBox24.Size = New System.Drawing.Size(200, 20)
        Me.TextBox24.Name = "TextBox24"
        Me.TabPage6.Controls.Add(Me.TextBox24)
        Me.Label70.Location = New System.Drawing.Point(15, 131)
        Me.Label70.Size = New System.Drawing.Size(120, 17)
        Me.Label70.Name = "Label70"
        Me.Label70.Text = "Mensagem:"
        Me.TabPage6.Controls.Add(Me.Label70)
        Me.TextBox25.Location = New System.Drawing.Point(140, 128)
        Me.TextBox25.Size = New System.Drawing.Size(580, 20)
        Me.TextBox25.Name = "TextBox25"
        Me.TabPage6.Controls.Add(Me.TextBox25)
        Me.CheckBox15.Location = New System.Drawing.Point(15, 160)
        Me.CheckBox15.Size = New System.Drawing.Size(200, 20)
        Me.CheckBox15.Name = "CheckBox15"
        Me.CheckBox15.Text = "Atualizar só no horário"
        Me.TabPage6.Controls.Add(Me.CheckBox15)
        Me.Label71.Location = New System.Drawing.Point(15, 189)
        Me.Label71.Size = New System.Drawing.Size(120, 17)
        Me.Label71.Name = "Label71"
        Me.Label71.Text = "Query do horário:"
        Me.TabPage6.Controls.Add(Me.Label71)
        Me.TextBox20.Location = New System.Drawing.Point(140, 186)
        Me.TextBox20.Size = New System.Drawing.Size(580, 60)
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.Multiline = True
        Me.TextBox20.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TabPage6.Controls.Add(Me.TextBox20)
        Me.TextBox20.Enabled = False
        Me.Label72.Location = New System.Drawing.Point(15, 257)
        Me.Label72.Size = New System.Drawing.Size(120, 17)
        Me.Label72.Name = "Label72"
        Me.Label72.Text = "Hora inicial:"
        Me.TabPage6.Controls.Add(Me.Label72)
        Me.TextBox21.Location = New System.Drawing.Point(140, 254)
        Me.TextBox21.Size = New System.Drawing.Size(80, 20)
        Me.TextBox21.Name = "TextBox21"
        Me.TabPage6.Controls.Add(Me.TextBox21)
        Me.Label73.Location = New System.Drawing.Point(240, 257)
        Me.Label73.Size = New System.Drawing.Size(80, 17)
        Me.Label73.Name = "Label73"
        Me.Label73.Text = "Hora final:"
        Me.TabPage6.Controls.Add(Me.Label73)
        Me.TextBox22.Location = New System.Drawing.Point(320, 254)
        Me.TextBox22.Size = New System.Drawing.Size(80, 20)
        Me.TextBox22.Name = "TextBox22"
        Me.TabPage6.Controls.Add(Me.TextBox22)
        Me.Panel5.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.ClientSize = New System.Drawing.Size(780, 500)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "project"
        Me.Text = "Projeto"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
