Partial Class Form_bi
    Inherits System.Windows.Forms.Form

    Friend WithEvents Open1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents miniToolStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DicionárioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents QueryBuilderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents status As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextBox18 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents ArquivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalvarToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SairToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AbrirToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExcluirToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExcelXlsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExcelXlsxToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ArquivoTXTToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ArquivoAccessToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalvarESairToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ID As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents label4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents label56 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditarConexãoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl3 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarManager2 As DevExpress.XtraBars.BarManager
    Friend WithEvents BarDockControl1 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl2 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl4 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl7 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarManager3 As DevExpress.XtraBars.BarManager
    Friend WithEvents BarDockControl5 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl6 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl8 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl11 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarManager4 As DevExpress.XtraBars.BarManager
    Friend WithEvents BarDockControl9 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl10 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl12 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl15 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarManager5 As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar2 As DevExpress.XtraBars.Bar
    Friend WithEvents SkinPaletteDropDownButtonItem1 As DevExpress.XtraBars.SkinPaletteDropDownButtonItem
    Friend WithEvents SkinPaletteDropDownButtonItem2 As DevExpress.XtraBars.SkinPaletteDropDownButtonItem
    Friend WithEvents BarDockControl13 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl14 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl16 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents SkinBarSubItem1 As DevExpress.XtraBars.SkinBarSubItem
    Friend WithEvents SkinDropDownButtonItem1 As DevExpress.XtraBars.SkinDropDownButtonItem
    Friend WithEvents Bar3 As DevExpress.XtraBars.Bar
    Friend WithEvents Bar4 As DevExpress.XtraBars.Bar
    Friend WithEvents TabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents TabPage3 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents CheckBox16 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox13 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox43 As System.Windows.Forms.CheckBox
    Friend WithEvents Label46 As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.campoletra = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.campo = New System.Windows.Forms.ComboBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.CheckBox54 = New System.Windows.Forms.CheckBox()
        Me.CheckBox53 = New System.Windows.Forms.CheckBox()
        Me.CheckBox52 = New System.Windows.Forms.CheckBox()
        Me.CheckBox51 = New System.Windows.Forms.CheckBox()
        Me.CheckBox50 = New System.Windows.Forms.CheckBox()
        Me.CheckBox49 = New System.Windows.Forms.CheckBox()
        Me.CheckBox48 = New System.Windows.Forms.CheckBox()
        Me.CheckBox47 = New System.Windows.Forms.CheckBox()
        Me.CheckBox46 = New System.Windows.Forms.CheckBox()
        Me.CheckBox45 = New System.Windows.Forms.CheckBox()
        Me.CheckBox44 = New System.Windows.Forms.CheckBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.CheckBox11 = New System.Windows.Forms.CheckBox()
        Me.CheckBox8 = New System.Windows.Forms.CheckBox()
        Me.tbcfonte3 = New System.Windows.Forms.ComboBox()
        Me.ComboBox13 = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.ComboBox14 = New System.Windows.Forms.ComboBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.ComboBox15 = New System.Windows.Forms.ComboBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.tbcfonte2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox10 = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.ComboBox11 = New System.Windows.Forms.ComboBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.ComboBox12 = New System.Windows.Forms.ComboBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.tbcfonte1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox6 = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.ComboBox8 = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.ComboBox9 = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.tbcfonte = New System.Windows.Forms.ComboBox()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.ComboBox7 = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.ComboBox5 = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.XtraTabPage1 = New DevExpress.XtraTab.XtraTabPage()
        Me.CheckBox35 = New System.Windows.Forms.CheckBox()
        Me.ComboBox17 = New System.Windows.Forms.ComboBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.Open1 = New System.Windows.Forms.OpenFileDialog()
        Me.miniToolStrip = New System.Windows.Forms.MenuStrip()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip()
        Me.DicionárioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QueryBuilderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.status = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextBox18 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.ArquivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalvarToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SairToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AbrirToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExcluirToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExcelXlsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExcelXlsxToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArquivoTXTToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArquivoAccessToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalvarESairToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ID = New System.Windows.Forms.ToolStripMenuItem()
        Me.label4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.label56 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditarConexãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl3 = New DevExpress.XtraBars.BarDockControl()
        Me.BarManager2 = New DevExpress.XtraBars.BarManager()
        Me.BarDockControl1 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl2 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl4 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl7 = New DevExpress.XtraBars.BarDockControl()
        Me.BarManager3 = New DevExpress.XtraBars.BarManager()
        Me.BarDockControl5 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl6 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl8 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl11 = New DevExpress.XtraBars.BarDockControl()
        Me.BarManager4 = New DevExpress.XtraBars.BarManager()
        Me.BarDockControl9 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl10 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl12 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl15 = New DevExpress.XtraBars.BarDockControl()
        Me.BarManager5 = New DevExpress.XtraBars.BarManager()
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.SkinPaletteDropDownButtonItem1 = New DevExpress.XtraBars.SkinPaletteDropDownButtonItem()
        Me.SkinPaletteDropDownButtonItem2 = New DevExpress.XtraBars.SkinPaletteDropDownButtonItem()
        Me.BarDockControl13 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl14 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl16 = New DevExpress.XtraBars.BarDockControl()
        Me.SkinBarSubItem1 = New DevExpress.XtraBars.SkinBarSubItem()
        Me.SkinDropDownButtonItem1 = New DevExpress.XtraBars.SkinDropDownButtonItem()
        Me.Bar3 = New DevExpress.XtraBars.Bar()
        Me.Bar4 = New DevExpress.XtraBars.Bar()
        Me.TabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.TabPage3 = New DevExpress.XtraTab.XtraTabPage()
        Me.CheckBox16 = New System.Windows.Forms.CheckBox()
        Me.CheckBox13 = New System.Windows.Forms.CheckBox()
        Me.CheckBox43 = New System.Windows.Forms.CheckBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.TextBox17 = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.TextBox16 = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.TextBox15 = New System.Windows.Forms.TextBox()
        Me.CheckBox32 = New System.Windows.Forms.CheckBox()
        Me.CheckBox31 = New System.Windows.Forms.CheckBox()
        Me.CheckBox30 = New System.Windows.Forms.CheckBox()
        Me.CheckBox29 = New System.Windows.Forms.CheckBox()
        Me.TextBox14 = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.CheckBox28 = New System.Windows.Forms.CheckBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.CheckBox27 = New System.Windows.Forms.CheckBox()
        Me.TextBox13 = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.ComboBox16 = New System.Windows.Forms.ComboBox()
        Me.CheckBox17 = New System.Windows.Forms.CheckBox()
        Me.CheckBox26 = New System.Windows.Forms.CheckBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.CheckBox25 = New System.Windows.Forms.CheckBox()
        Me.CheckBox14 = New System.Windows.Forms.CheckBox()
        Me.CheckBox12 = New System.Windows.Forms.CheckBox()
        Me.CheckBox10 = New System.Windows.Forms.CheckBox()
        Me.CheckBox9 = New System.Windows.Forms.CheckBox()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.mtotais = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.TabPage1 = New DevExpress.XtraTab.XtraTabPage()
        Me.GridView1 = New System.Windows.Forms.DataGridView()
        Me.SimpleButton7 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton8 = New DevExpress.XtraEditors.SimpleButton()
        Me.TextBox1 = New DevExpress.XtraEditors.MemoEdit()
        Me.ComboBox21 = New System.Windows.Forms.ComboBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.TextBox20 = New System.Windows.Forms.TextBox()
        Me.TextBox19 = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.SimpleButton5 = New DevExpress.XtraEditors.SimpleButton()
        Me.ComboBox18 = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.SimpleButton4 = New DevExpress.XtraEditors.SimpleButton()
        Me.vcheia = New System.Windows.Forms.CheckBox()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.TabPage2 = New DevExpress.XtraTab.XtraTabPage()
        Me.GridView2 = New System.Windows.Forms.DataGridView()
        Me.SimpleButton3 = New DevExpress.XtraEditors.SimpleButton()
        Me.MemoEdit1 = New DevExpress.XtraEditors.MemoEdit()
        Me.TabPage5 = New DevExpress.XtraTab.XtraTabPage()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CheckBox34 = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TabPage6 = New DevExpress.XtraTab.XtraTabPage()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.CheckBox24 = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        Me.ArquivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DicionárioToolStripMenuItem, Me.QueryBuilderToolStripMenuItem, Me.SalvarToolStripMenuItem1, Me.SairToolStripMenuItem1, Me.AbrirToolStripMenuItem1, Me.ExcluirToolStripMenuItem1, Me.ExcelXlsToolStripMenuItem, Me.ExcelXlsxToolStripMenuItem, Me.ArquivoTXTToolStripMenuItem1, Me.ArquivoAccessToolStripMenuItem1, Me.SalvarESairToolStripMenuItem, Me.ID, Me.label4, Me.label56, Me.EditarConexãoToolStripMenuItem})
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArquivoToolStripMenuItem, Me.status})
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.DicionárioToolStripMenuItem.Name = "DicionárioToolStripMenuItem"
        Me.DicionárioToolStripMenuItem.Text = "Dicionário"
        Me.QueryBuilderToolStripMenuItem.Name = "QueryBuilderToolStripMenuItem"
        Me.QueryBuilderToolStripMenuItem.Text = "Facilitador de Querys"
        Me.status.Name = "status"
        Me.status.Text = "status"
        Me.ArquivoToolStripMenuItem.Name = "ArquivoToolStripMenuItem"
        Me.ArquivoToolStripMenuItem.Text = "Arquivo"
        Me.SalvarToolStripMenuItem1.Name = "SalvarToolStripMenuItem1"
        Me.SalvarToolStripMenuItem1.Text = "Salvar"
        Me.SairToolStripMenuItem1.Name = "SairToolStripMenuItem1"
        Me.SairToolStripMenuItem1.Text = "Sair"
        Me.AbrirToolStripMenuItem1.Name = "AbrirToolStripMenuItem1"
        Me.AbrirToolStripMenuItem1.Text = "Abrir"
        Me.ExcluirToolStripMenuItem1.Name = "ExcluirToolStripMenuItem1"
        Me.ExcluirToolStripMenuItem1.Text = "Excluir"
        Me.ExcelXlsToolStripMenuItem.Name = "ExcelXlsToolStripMenuItem"
        Me.ExcelXlsToolStripMenuItem.Text = "Excel xls"
        Me.ExcelXlsxToolStripMenuItem.Name = "ExcelXlsxToolStripMenuItem"
        Me.ExcelXlsxToolStripMenuItem.Text = "Excel xlsx"
        Me.ArquivoTXTToolStripMenuItem1.Name = "ArquivoTXTToolStripMenuItem1"
        Me.ArquivoTXTToolStripMenuItem1.Text = "Arquivo TXT"
        Me.ArquivoAccessToolStripMenuItem1.Name = "ArquivoAccessToolStripMenuItem1"
        Me.ArquivoAccessToolStripMenuItem1.Text = "Arquivo Access"
        Me.SalvarESairToolStripMenuItem.Name = "SalvarESairToolStripMenuItem"
        Me.SalvarESairToolStripMenuItem.Text = "Salvar e Sair"
        Me.ID.Name = "ID"
        Me.ID.Text = "ID:"
        Me.label4.Name = "label4"
        Me.label4.Text = "label4"
        Me.label56.Name = "label56"
        Me.label56.Text = "label56"
        Me.EditarConexãoToolStripMenuItem.Name = "EditarConexãoToolStripMenuItem"
        Me.EditarConexãoToolStripMenuItem.Text = "Editar Conexão"
        Me.miniToolStrip.Name = "miniToolStrip"
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage1, Me.TabPage3, Me.TabPage1, Me.TabPage2, Me.TabPage5, Me.TabPage6})
        Me.XtraTabPage1.Name = "XtraTabPage1"
        Me.XtraTabPage1.Text = "Propriedades Comuns"
        Me.XtraTabPage1.AutoScroll = True
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Text = "Propriedades"
        Me.TabPage3.AutoScroll = True
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Text = "Query"
        Me.TabPage1.AutoScroll = True
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Text = "Query dicionário"
        Me.TabPage2.AutoScroll = True
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Text = "Fórmulas"
        Me.TabPage5.AutoScroll = True
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Text = "Aparência"
        Me.TabPage6.AutoScroll = True
        Me.GroupBox1.Location = New System.Drawing.Point(10, 10)
        Me.GroupBox1.Size = New System.Drawing.Size(220, 24)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Text = "Nomes para exibir (opcional)"
        Me.XtraTabPage1.Controls.Add(Me.GroupBox1)
        Me.TextBox8.Location = New System.Drawing.Point(250, 10)
        Me.TextBox8.Size = New System.Drawing.Size(220, 24)
        Me.TextBox8.Name = "TextBox8"
        Me.XtraTabPage1.Controls.Add(Me.TextBox8)
        Me.Label37.Location = New System.Drawing.Point(490, 10)
        Me.Label37.Size = New System.Drawing.Size(220, 24)
        Me.Label37.Name = "Label37"
        Me.Label37.Text = "Nome para Trimestre:"
        Me.XtraTabPage1.Controls.Add(Me.Label37)
        Me.TextBox7.Location = New System.Drawing.Point(10, 40)
        Me.TextBox7.Size = New System.Drawing.Size(220, 24)
        Me.TextBox7.Name = "TextBox7"
        Me.XtraTabPage1.Controls.Add(Me.TextBox7)
        Me.TextBox4.Location = New System.Drawing.Point(250, 40)
        Me.TextBox4.Size = New System.Drawing.Size(220, 24)
        Me.TextBox4.Name = "TextBox4"
        Me.XtraTabPage1.Controls.Add(Me.TextBox4)
        Me.TextBox2.Location = New System.Drawing.Point(490, 40)
        Me.TextBox2.Size = New System.Drawing.Size(220, 24)
        Me.TextBox2.Name = "TextBox2"
        Me.XtraTabPage1.Controls.Add(Me.TextBox2)
        Me.Label36.Location = New System.Drawing.Point(10, 70)
        Me.Label36.Size = New System.Drawing.Size(220, 24)
        Me.Label36.Name = "Label36"
        Me.Label36.Text = "Nome para Semestre:"
        Me.XtraTabPage1.Controls.Add(Me.Label36)
        Me.Label14.Location = New System.Drawing.Point(250, 70)
        Me.Label14.Size = New System.Drawing.Size(220, 24)
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "Nome para Quadrimestre:"
        Me.XtraTabPage1.Controls.Add(Me.Label14)
        Me.Label10.Location = New System.Drawing.Point(490, 70)
        Me.Label10.Size = New System.Drawing.Size(220, 24)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Nome para Bimestre:"
        Me.XtraTabPage1.Controls.Add(Me.Label10)
        Me.Button2.Location = New System.Drawing.Point(10, 100)
        Me.Button2.Size = New System.Drawing.Size(220, 24)
        Me.Button2.Name = "Button2"
        Me.Button2.Text = "Salvar cor campo"
        Me.XtraTabPage1.Controls.Add(Me.Button2)
        Me.campoletra.Location = New System.Drawing.Point(250, 100)
        Me.campoletra.Size = New System.Drawing.Size(220, 24)
        Me.campoletra.Name = "campoletra"
        Me.XtraTabPage1.Controls.Add(Me.campoletra)
        Me.Label13.Location = New System.Drawing.Point(490, 100)
        Me.Label13.Size = New System.Drawing.Size(220, 24)
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "Cor da Letra:"
        Me.XtraTabPage1.Controls.Add(Me.Label13)
        Me.Label9.Location = New System.Drawing.Point(10, 130)
        Me.Label9.Size = New System.Drawing.Size(220, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Campo:"
        Me.XtraTabPage1.Controls.Add(Me.Label9)
        Me.campo.Location = New System.Drawing.Point(250, 130)
        Me.campo.Size = New System.Drawing.Size(220, 24)
        Me.campo.Name = "campo"
        Me.XtraTabPage1.Controls.Add(Me.campo)
        Me.GroupBox7.Location = New System.Drawing.Point(490, 130)
        Me.GroupBox7.Size = New System.Drawing.Size(220, 24)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Text = "Menu de contexto"
        Me.XtraTabPage1.Controls.Add(Me.GroupBox7)
        Me.CheckBox54.Location = New System.Drawing.Point(10, 160)
        Me.CheckBox54.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox54.Name = "CheckBox54"
        Me.CheckBox54.Text = "Localizar campo"
        Me.XtraTabPage1.Controls.Add(Me.CheckBox54)
        Me.CheckBox53.Location = New System.Drawing.Point(250, 160)
        Me.CheckBox53.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox53.Name = "CheckBox53"
        Me.CheckBox53.Text = "Ver em gráfico"
        Me.XtraTabPage1.Controls.Add(Me.CheckBox53)
        Me.CheckBox52.Location = New System.Drawing.Point(490, 160)
        Me.CheckBox52.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox52.Name = "CheckBox52"
        Me.CheckBox52.Text = "Limpar filtros"
        Me.XtraTabPage1.Controls.Add(Me.CheckBox52)
        Me.CheckBox51.Location = New System.Drawing.Point(10, 190)
        Me.CheckBox51.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox51.Name = "CheckBox51"
        Me.CheckBox51.Text = "Mostrar filtros"
        Me.XtraTabPage1.Controls.Add(Me.CheckBox51)
        Me.CheckBox50.Location = New System.Drawing.Point(250, 190)
        Me.CheckBox50.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox50.Name = "CheckBox50"
        Me.CheckBox50.Text = "Visualização"
        Me.XtraTabPage1.Controls.Add(Me.CheckBox50)
        Me.CheckBox49.Location = New System.Drawing.Point(490, 190)
        Me.CheckBox49.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox49.Name = "CheckBox49"
        Me.CheckBox49.Text = "Percentual"
        Me.XtraTabPage1.Controls.Add(Me.CheckBox49)
        Me.CheckBox48.Location = New System.Drawing.Point(10, 220)
        Me.CheckBox48.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox48.Name = "CheckBox48"
        Me.CheckBox48.Text = "Imprimir"
        Me.XtraTabPage1.Controls.Add(Me.CheckBox48)
        Me.CheckBox47.Location = New System.Drawing.Point(250, 220)
        Me.CheckBox47.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox47.Name = "CheckBox47"
        Me.CheckBox47.Text = "Exportar"
        Me.XtraTabPage1.Controls.Add(Me.CheckBox47)
        Me.CheckBox46.Location = New System.Drawing.Point(490, 220)
        Me.CheckBox46.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox46.Name = "CheckBox46"
        Me.CheckBox46.Text = "Análise de Tendência"
        Me.XtraTabPage1.Controls.Add(Me.CheckBox46)
        Me.CheckBox45.Location = New System.Drawing.Point(10, 250)
        Me.CheckBox45.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox45.Name = "CheckBox45"
        Me.CheckBox45.Text = "Ranking"
        Me.XtraTabPage1.Controls.Add(Me.CheckBox45)
        Me.CheckBox44.Location = New System.Drawing.Point(10, 10)
        Me.CheckBox44.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox44.Name = "CheckBox44"
        Me.CheckBox44.Text = "Não mostrar cenário"
        Me.TabPage3.Controls.Add(Me.CheckBox44)
        Me.GroupBox5.Location = New System.Drawing.Point(250, 10)
        Me.GroupBox5.Size = New System.Drawing.Size(220, 24)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Text = "Conteúdo dos Campos"
        Me.TabPage3.Controls.Add(Me.GroupBox5)
        Me.CheckBox11.Location = New System.Drawing.Point(490, 10)
        Me.CheckBox11.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Text = "Centralizar"
        Me.TabPage3.Controls.Add(Me.CheckBox11)
        Me.CheckBox8.Location = New System.Drawing.Point(10, 40)
        Me.CheckBox8.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Text = "Negrito"
        Me.TabPage3.Controls.Add(Me.CheckBox8)
        Me.tbcfonte3.Location = New System.Drawing.Point(250, 40)
        Me.tbcfonte3.Size = New System.Drawing.Size(220, 24)
        Me.tbcfonte3.Name = "tbcfonte3"
        Me.TabPage3.Controls.Add(Me.tbcfonte3)
        Me.ComboBox13.Location = New System.Drawing.Point(490, 40)
        Me.ComboBox13.Size = New System.Drawing.Size(220, 24)
        Me.ComboBox13.Name = "ComboBox13"
        Me.TabPage3.Controls.Add(Me.ComboBox13)
        Me.Label31.Location = New System.Drawing.Point(10, 70)
        Me.Label31.Size = New System.Drawing.Size(220, 24)
        Me.Label31.Name = "Label31"
        Me.Label31.Text = "Cor do Fundo:"
        Me.TabPage3.Controls.Add(Me.Label31)
        Me.Label32.Location = New System.Drawing.Point(250, 70)
        Me.Label32.Size = New System.Drawing.Size(220, 24)
        Me.Label32.Name = "Label32"
        Me.Label32.Text = "Nome da Fonte:"
        Me.TabPage3.Controls.Add(Me.Label32)
        Me.ComboBox14.Location = New System.Drawing.Point(490, 70)
        Me.ComboBox14.Size = New System.Drawing.Size(220, 24)
        Me.ComboBox14.Name = "ComboBox14"
        Me.TabPage3.Controls.Add(Me.ComboBox14)
        Me.Label33.Location = New System.Drawing.Point(10, 100)
        Me.Label33.Size = New System.Drawing.Size(220, 24)
        Me.Label33.Name = "Label33"
        Me.Label33.Text = "Tamanho da Fonte:"
        Me.TabPage3.Controls.Add(Me.Label33)
        Me.ComboBox15.Location = New System.Drawing.Point(250, 100)
        Me.ComboBox15.Size = New System.Drawing.Size(220, 24)
        Me.ComboBox15.Name = "ComboBox15"
        Me.TabPage3.Controls.Add(Me.ComboBox15)
        Me.Label34.Location = New System.Drawing.Point(490, 100)
        Me.Label34.Size = New System.Drawing.Size(220, 24)
        Me.Label34.Name = "Label34"
        Me.Label34.Text = "Cor da Letra:"
        Me.TabPage3.Controls.Add(Me.Label34)
        Me.GroupBox4.Location = New System.Drawing.Point(10, 130)
        Me.GroupBox4.Size = New System.Drawing.Size(220, 24)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Text = "Nome dos campos"
        Me.TabPage3.Controls.Add(Me.GroupBox4)
        Me.tbcfonte2.Location = New System.Drawing.Point(250, 130)
        Me.tbcfonte2.Size = New System.Drawing.Size(220, 24)
        Me.tbcfonte2.Name = "tbcfonte2"
        Me.TabPage3.Controls.Add(Me.tbcfonte2)
        Me.ComboBox10.Location = New System.Drawing.Point(490, 130)
        Me.ComboBox10.Size = New System.Drawing.Size(220, 24)
        Me.ComboBox10.Name = "ComboBox10"
        Me.TabPage3.Controls.Add(Me.ComboBox10)
        Me.Label25.Location = New System.Drawing.Point(10, 160)
        Me.Label25.Size = New System.Drawing.Size(220, 24)
        Me.Label25.Name = "Label25"
        Me.Label25.Text = "Cor do Fundo:"
        Me.TabPage3.Controls.Add(Me.Label25)
        Me.Label28.Location = New System.Drawing.Point(250, 160)
        Me.Label28.Size = New System.Drawing.Size(220, 24)
        Me.Label28.Name = "Label28"
        Me.Label28.Text = "Nome da Fonte:"
        Me.TabPage3.Controls.Add(Me.Label28)
        Me.ComboBox11.Location = New System.Drawing.Point(490, 160)
        Me.ComboBox11.Size = New System.Drawing.Size(220, 24)
        Me.ComboBox11.Name = "ComboBox11"
        Me.TabPage3.Controls.Add(Me.ComboBox11)
        Me.Label29.Location = New System.Drawing.Point(10, 190)
        Me.Label29.Size = New System.Drawing.Size(220, 24)
        Me.Label29.Name = "Label29"
        Me.Label29.Text = "Tamanho da Fonte:"
        Me.TabPage3.Controls.Add(Me.Label29)
        Me.ComboBox12.Location = New System.Drawing.Point(250, 190)
        Me.ComboBox12.Size = New System.Drawing.Size(220, 24)
        Me.ComboBox12.Name = "ComboBox12"
        Me.TabPage3.Controls.Add(Me.ComboBox12)
        Me.Label30.Location = New System.Drawing.Point(490, 190)
        Me.Label30.Size = New System.Drawing.Size(220, 24)
        Me.Label30.Name = "Label30"
        Me.Label30.Text = "Cor da Letra:"
        Me.TabPage3.Controls.Add(Me.Label30)
        Me.GroupBox3.Location = New System.Drawing.Point(10, 220)
        Me.GroupBox3.Size = New System.Drawing.Size(220, 24)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Text = "Área de Filtros"
        Me.TabPage3.Controls.Add(Me.GroupBox3)
        Me.tbcfonte1.Location = New System.Drawing.Point(250, 220)
        Me.tbcfonte1.Size = New System.Drawing.Size(220, 24)
        Me.tbcfonte1.Name = "tbcfonte1"
        Me.TabPage3.Controls.Add(Me.tbcfonte1)
        Me.ComboBox6.Location = New System.Drawing.Point(490, 220)
        Me.ComboBox6.Size = New System.Drawing.Size(220, 24)
        Me.ComboBox6.Name = "ComboBox6"
        Me.TabPage3.Controls.Add(Me.ComboBox6)
        Me.Label21.Location = New System.Drawing.Point(10, 250)
        Me.Label21.Size = New System.Drawing.Size(220, 24)
        Me.Label21.Name = "Label21"
        Me.Label21.Text = "Cor do Fundo:"
        Me.TabPage3.Controls.Add(Me.Label21)
        Me.Label22.Location = New System.Drawing.Point(10, 10)
        Me.Label22.Size = New System.Drawing.Size(220, 24)
        Me.Label22.Name = "Label22"
        Me.Label22.Text = "Nome da Fonte:"
        Me.TabPage1.Controls.Add(Me.Label22)
        Me.ComboBox8.Location = New System.Drawing.Point(250, 10)
        Me.ComboBox8.Size = New System.Drawing.Size(220, 24)
        Me.ComboBox8.Name = "ComboBox8"
        Me.TabPage1.Controls.Add(Me.ComboBox8)
        Me.Label23.Location = New System.Drawing.Point(490, 10)
        Me.Label23.Size = New System.Drawing.Size(220, 24)
        Me.Label23.Name = "Label23"
        Me.Label23.Text = "Tamanho da Fonte:"
        Me.TabPage1.Controls.Add(Me.Label23)
        Me.ComboBox9.Location = New System.Drawing.Point(10, 40)
        Me.ComboBox9.Size = New System.Drawing.Size(220, 24)
        Me.ComboBox9.Name = "ComboBox9"
        Me.TabPage1.Controls.Add(Me.ComboBox9)
        Me.Label24.Location = New System.Drawing.Point(250, 40)
        Me.Label24.Size = New System.Drawing.Size(220, 24)
        Me.Label24.Name = "Label24"
        Me.Label24.Text = "Cor da Letra:"
        Me.TabPage1.Controls.Add(Me.Label24)
        Me.GroupBox2.Location = New System.Drawing.Point(490, 40)
        Me.GroupBox2.Size = New System.Drawing.Size(220, 24)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Text = "Célula"
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.tbcfonte.Location = New System.Drawing.Point(10, 70)
        Me.tbcfonte.Size = New System.Drawing.Size(220, 24)
        Me.tbcfonte.Name = "tbcfonte"
        Me.TabPage1.Controls.Add(Me.tbcfonte)
        Me.ComboBox4.Location = New System.Drawing.Point(250, 70)
        Me.ComboBox4.Size = New System.Drawing.Size(220, 24)
        Me.ComboBox4.Name = "ComboBox4"
        Me.TabPage1.Controls.Add(Me.ComboBox4)
        Me.Label18.Location = New System.Drawing.Point(490, 70)
        Me.Label18.Size = New System.Drawing.Size(220, 24)
        Me.Label18.Name = "Label18"
        Me.Label18.Text = "Cor do Fundo:"
        Me.TabPage1.Controls.Add(Me.Label18)
        Me.Label20.Location = New System.Drawing.Point(10, 100)
        Me.Label20.Size = New System.Drawing.Size(220, 24)
        Me.Label20.Name = "Label20"
        Me.Label20.Text = "Nome da Fonte:"
        Me.TabPage1.Controls.Add(Me.Label20)
        Me.ComboBox7.Location = New System.Drawing.Point(250, 100)
        Me.ComboBox7.Size = New System.Drawing.Size(220, 24)
        Me.ComboBox7.Name = "ComboBox7"
        Me.TabPage1.Controls.Add(Me.ComboBox7)
        Me.Label19.Location = New System.Drawing.Point(490, 100)
        Me.Label19.Size = New System.Drawing.Size(220, 24)
        Me.Label19.Name = "Label19"
        Me.Label19.Text = "Tamanho da Fonte:"
        Me.TabPage1.Controls.Add(Me.Label19)
        Me.ComboBox5.Location = New System.Drawing.Point(10, 130)
        Me.ComboBox5.Size = New System.Drawing.Size(220, 24)
        Me.ComboBox5.Name = "ComboBox5"
        Me.TabPage1.Controls.Add(Me.ComboBox5)
        Me.Label17.Location = New System.Drawing.Point(250, 130)
        Me.Label17.Size = New System.Drawing.Size(220, 24)
        Me.Label17.Name = "Label17"
        Me.Label17.Text = "Cor da Letra:"
        Me.TabPage1.Controls.Add(Me.Label17)
        Me.CheckBox35.Location = New System.Drawing.Point(490, 130)
        Me.CheckBox35.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox35.Name = "CheckBox35"
        Me.CheckBox35.Text = "Solicitar login para alterar cenario"
        Me.TabPage1.Controls.Add(Me.CheckBox35)
        Me.ComboBox17.Location = New System.Drawing.Point(10, 160)
        Me.ComboBox17.Size = New System.Drawing.Size(220, 24)
        Me.ComboBox17.Name = "ComboBox17"
        Me.TabPage1.Controls.Add(Me.ComboBox17)
        Me.Label39.Location = New System.Drawing.Point(250, 160)
        Me.Label39.Size = New System.Drawing.Size(220, 24)
        Me.Label39.Name = "Label39"
        Me.Label39.Text = "Tipo(opcional):"
        Me.TabPage1.Controls.Add(Me.Label39)
        Me.TextBox3.Location = New System.Drawing.Point(490, 160)
        Me.TextBox3.Size = New System.Drawing.Size(220, 24)
        Me.TextBox3.Name = "TextBox3"
        Me.TabPage1.Controls.Add(Me.TextBox3)
        Me.Label2.Location = New System.Drawing.Point(10, 190)
        Me.Label2.Size = New System.Drawing.Size(220, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Conexão:"
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TextBox5.Location = New System.Drawing.Point(250, 190)
        Me.TextBox5.Size = New System.Drawing.Size(220, 24)
        Me.TextBox5.Name = "TextBox5"
        Me.TabPage1.Controls.Add(Me.TextBox5)
        Me.Label6.Location = New System.Drawing.Point(490, 190)
        Me.Label6.Size = New System.Drawing.Size(220, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Posic Esq:"
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TextBox6.Location = New System.Drawing.Point(10, 220)
        Me.TextBox6.Size = New System.Drawing.Size(220, 24)
        Me.TextBox6.Name = "TextBox6"
        Me.TabPage1.Controls.Add(Me.TextBox6)
        Me.Label12.Location = New System.Drawing.Point(250, 220)
        Me.Label12.Size = New System.Drawing.Size(220, 24)
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "Posic Acima:"
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TextBox9.Location = New System.Drawing.Point(490, 220)
        Me.TextBox9.Size = New System.Drawing.Size(220, 24)
        Me.TextBox9.Name = "TextBox9"
        Me.TabPage1.Controls.Add(Me.TextBox9)
        Me.TextBox18.Location = New System.Drawing.Point(10, 250)
        Me.TextBox18.Size = New System.Drawing.Size(220, 24)
        Me.TextBox18.Name = "TextBox18"
        Me.TabPage1.Controls.Add(Me.TextBox18)
        Me.Label16.Location = New System.Drawing.Point(10, 10)
        Me.Label16.Size = New System.Drawing.Size(220, 24)
        Me.Label16.Name = "Label16"
        Me.Label16.Text = "Descrição:"
        Me.TabPage2.Controls.Add(Me.Label16)
        Me.CheckBox16.Location = New System.Drawing.Point(250, 10)
        Me.CheckBox16.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox16.Name = "CheckBox16"
        Me.CheckBox16.Text = "Sim"
        Me.TabPage2.Controls.Add(Me.CheckBox16)
        Me.CheckBox13.Location = New System.Drawing.Point(490, 10)
        Me.CheckBox13.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox13.Text = "Não ordenar campos"
        Me.TabPage2.Controls.Add(Me.CheckBox13)
        Me.CheckBox43.Location = New System.Drawing.Point(10, 40)
        Me.CheckBox43.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox43.Name = "CheckBox43"
        Me.CheckBox43.Text = "Desativar eventos de aparência"
        Me.TabPage2.Controls.Add(Me.CheckBox43)
        Me.Label46.Location = New System.Drawing.Point(250, 40)
        Me.Label46.Size = New System.Drawing.Size(220, 24)
        Me.Label46.Name = "Label46"
        Me.Label46.Text = "(nem mudar cenário inicial)"
        Me.TabPage2.Controls.Add(Me.Label46)
        Me.TextBox17.Location = New System.Drawing.Point(490, 40)
        Me.TextBox17.Size = New System.Drawing.Size(220, 24)
        Me.TextBox17.Name = "TextBox17"
        Me.TabPage2.Controls.Add(Me.TextBox17)
        Me.Label45.Location = New System.Drawing.Point(10, 70)
        Me.Label45.Size = New System.Drawing.Size(220, 24)
        Me.Label45.Name = "Label45"
        Me.Label45.Text = "Altura janela campos:"
        Me.TabPage2.Controls.Add(Me.Label45)
        Me.TextBox16.Location = New System.Drawing.Point(250, 70)
        Me.TextBox16.Size = New System.Drawing.Size(220, 24)
        Me.TextBox16.Name = "TextBox16"
        Me.TabPage2.Controls.Add(Me.TextBox16)
        Me.Label44.Location = New System.Drawing.Point(490, 70)
        Me.Label44.Size = New System.Drawing.Size(220, 24)
        Me.Label44.Name = "Label44"
        Me.Label44.Text = "Largura janela campos:"
        Me.TabPage2.Controls.Add(Me.Label44)
        Me.Label43.Location = New System.Drawing.Point(10, 100)
        Me.Label43.Size = New System.Drawing.Size(220, 24)
        Me.Label43.Name = "Label43"
        Me.Label43.Text = "no caminho:"
        Me.TabPage2.Controls.Add(Me.Label43)
        Me.TextBox15.Location = New System.Drawing.Point(250, 100)
        Me.TextBox15.Size = New System.Drawing.Size(220, 24)
        Me.TextBox15.Name = "TextBox15"
        Me.TabPage2.Controls.Add(Me.TextBox15)
        Me.CheckBox32.Location = New System.Drawing.Point(490, 100)
        Me.CheckBox32.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox32.Name = "CheckBox32"
        Me.CheckBox32.Text = "passar 2o filtro"
        Me.TabPage2.Controls.Add(Me.CheckBox32)
        Me.CheckBox31.Location = New System.Drawing.Point(10, 130)
        Me.CheckBox31.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox31.Name = "CheckBox31"
        Me.CheckBox31.Text = "passar 1o filtro"
        Me.TabPage2.Controls.Add(Me.CheckBox31)
        Me.CheckBox30.Location = New System.Drawing.Point(250, 130)
        Me.CheckBox30.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox30.Name = "CheckBox30"
        Me.CheckBox30.Text = "passar coluna"
        Me.TabPage2.Controls.Add(Me.CheckBox30)
        Me.CheckBox29.Location = New System.Drawing.Point(490, 130)
        Me.CheckBox29.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox29.Name = "CheckBox29"
        Me.CheckBox29.Text = "passar linha"
        Me.TabPage2.Controls.Add(Me.CheckBox29)
        Me.TextBox14.Location = New System.Drawing.Point(10, 160)
        Me.TextBox14.Size = New System.Drawing.Size(220, 24)
        Me.TextBox14.Name = "TextBox14"
        Me.TabPage2.Controls.Add(Me.TextBox14)
        Me.Label42.Location = New System.Drawing.Point(250, 160)
        Me.Label42.Size = New System.Drawing.Size(220, 24)
        Me.Label42.Name = "Label42"
        Me.Label42.Text = "Ao clicar chamar:"
        Me.TabPage2.Controls.Add(Me.Label42)
        Me.CheckBox28.Location = New System.Drawing.Point(490, 160)
        Me.CheckBox28.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox28.Name = "CheckBox28"
        Me.CheckBox28.Text = "Abrir com campos fora do cubo na lista de campos"
        Me.TabPage2.Controls.Add(Me.CheckBox28)
        Me.GroupBox6.Location = New System.Drawing.Point(10, 190)
        Me.GroupBox6.Size = New System.Drawing.Size(220, 24)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Text = "Abrir em Ranking: "
        Me.TabPage2.Controls.Add(Me.GroupBox6)
        Me.CheckBox27.Location = New System.Drawing.Point(250, 190)
        Me.CheckBox27.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox27.Name = "CheckBox27"
        Me.CheckBox27.Text = "Agrupar outros itens em outros"
        Me.TabPage2.Controls.Add(Me.CheckBox27)
        Me.TextBox13.Location = New System.Drawing.Point(490, 190)
        Me.TextBox13.Size = New System.Drawing.Size(220, 24)
        Me.TextBox13.Name = "TextBox13"
        Me.TabPage2.Controls.Add(Me.TextBox13)
        Me.Label41.Location = New System.Drawing.Point(10, 220)
        Me.Label41.Size = New System.Drawing.Size(220, 24)
        Me.Label41.Name = "Label41"
        Me.Label41.Text = "Nro itens:"
        Me.TabPage2.Controls.Add(Me.Label41)
        Me.Label35.Location = New System.Drawing.Point(250, 220)
        Me.Label35.Size = New System.Drawing.Size(220, 24)
        Me.Label35.Name = "Label35"
        Me.Label35.Text = "Campo:"
        Me.TabPage2.Controls.Add(Me.Label35)
        Me.ComboBox16.Location = New System.Drawing.Point(490, 220)
        Me.ComboBox16.Size = New System.Drawing.Size(220, 24)
        Me.ComboBox16.Name = "ComboBox16"
        Me.TabPage2.Controls.Add(Me.ComboBox16)
        Me.CheckBox17.Location = New System.Drawing.Point(10, 250)
        Me.CheckBox17.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox17.Name = "CheckBox17"
        Me.CheckBox17.Text = "Ordem crescente"
        Me.TabPage2.Controls.Add(Me.CheckBox17)
        Me.CheckBox26.Location = New System.Drawing.Point(10, 10)
        Me.CheckBox26.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox26.Name = "CheckBox26"
        Me.CheckBox26.Text = "Abrir com lista de campos"
        Me.TabPage5.Controls.Add(Me.CheckBox26)
        Me.Label40.Location = New System.Drawing.Point(250, 10)
        Me.Label40.Size = New System.Drawing.Size(220, 24)
        Me.Label40.Name = "Label40"
        Me.Label40.Text = "Opções de Análise"
        Me.TabPage5.Controls.Add(Me.Label40)
        Me.Label15.Location = New System.Drawing.Point(490, 10)
        Me.Label15.Size = New System.Drawing.Size(220, 24)
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "Opções de campos"
        Me.TabPage5.Controls.Add(Me.Label15)
        Me.Label7.Location = New System.Drawing.Point(10, 40)
        Me.Label7.Size = New System.Drawing.Size(220, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Cenário"
        Me.TabPage5.Controls.Add(Me.Label7)
        Me.CheckBox25.Location = New System.Drawing.Point(250, 40)
        Me.CheckBox25.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox25.Name = "CheckBox25"
        Me.CheckBox25.Text = "Não permitir SALVAR cenário padrão (modo cliente)"
        Me.TabPage5.Controls.Add(Me.CheckBox25)
        Me.CheckBox14.Location = New System.Drawing.Point(490, 40)
        Me.CheckBox14.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox14.Name = "CheckBox14"
        Me.CheckBox14.Text = "Totais em Negrito"
        Me.TabPage5.Controls.Add(Me.CheckBox14)
        Me.CheckBox12.Location = New System.Drawing.Point(10, 70)
        Me.CheckBox12.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.Text = "Não mostrar subtotais"
        Me.TabPage5.Controls.Add(Me.CheckBox12)
        Me.CheckBox10.Location = New System.Drawing.Point(250, 70)
        Me.CheckBox10.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Text = "Negativos usar ("
        Me.TabPage5.Controls.Add(Me.CheckBox10)
        Me.CheckBox9.Location = New System.Drawing.Point(490, 70)
        Me.CheckBox9.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Text = "Abrir BI sem ordenar automático"
        Me.TabPage5.Controls.Add(Me.CheckBox9)
        Me.CheckBox7.Location = New System.Drawing.Point(10, 100)
        Me.CheckBox7.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Text = "Não Mostrar Totais Linha"
        Me.TabPage5.Controls.Add(Me.CheckBox7)
        Me.CheckBox6.Location = New System.Drawing.Point(250, 100)
        Me.CheckBox6.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Text = "Bloquear movimentação"
        Me.TabPage5.Controls.Add(Me.CheckBox6)
        Me.CheckBox5.Location = New System.Drawing.Point(490, 100)
        Me.CheckBox5.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Text = "Não Mostrar Cabeçalhos"
        Me.TabPage5.Controls.Add(Me.CheckBox5)
        Me.ComboBox3.Location = New System.Drawing.Point(10, 130)
        Me.ComboBox3.Size = New System.Drawing.Size(220, 24)
        Me.ComboBox3.Name = "ComboBox3"
        Me.TabPage5.Controls.Add(Me.ComboBox3)
        Me.Label3.Location = New System.Drawing.Point(250, 130)
        Me.Label3.Size = New System.Drawing.Size(220, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Estilo:"
        Me.TabPage5.Controls.Add(Me.Label3)
        Me.ComboBox2.Location = New System.Drawing.Point(490, 130)
        Me.ComboBox2.Size = New System.Drawing.Size(220, 24)
        Me.ComboBox2.Name = "ComboBox2"
        Me.TabPage5.Controls.Add(Me.ComboBox2)
        Me.Label1.Location = New System.Drawing.Point(10, 160)
        Me.Label1.Size = New System.Drawing.Size(220, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Borda:"
        Me.TabPage5.Controls.Add(Me.Label1)
        Me.CheckBox4.Location = New System.Drawing.Point(250, 160)
        Me.CheckBox4.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Text = "Não Salvar Cenário Automaticamente"
        Me.TabPage5.Controls.Add(Me.CheckBox4)
        Me.mtotais.Location = New System.Drawing.Point(490, 160)
        Me.mtotais.Size = New System.Drawing.Size(220, 24)
        Me.mtotais.Name = "mtotais"
        Me.mtotais.Text = "Não Mostrar Totais Coluna"
        Me.TabPage5.Controls.Add(Me.mtotais)
        Me.CheckBox1.Location = New System.Drawing.Point(10, 190)
        Me.CheckBox1.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Text = "Otimizar Performance (com uma tabela somente)"
        Me.TabPage5.Controls.Add(Me.CheckBox1)
        Me.CheckBox3.Location = New System.Drawing.Point(250, 190)
        Me.CheckBox3.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Text = "Abrir Resumido (Quando Houverem Mais Campos)"
        Me.TabPage5.Controls.Add(Me.CheckBox3)
        Me.CheckBox2.Location = New System.Drawing.Point(490, 190)
        Me.CheckBox2.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Text = "Salvar Filtros"
        Me.TabPage5.Controls.Add(Me.CheckBox2)
        Me.GridView1.Location = New System.Drawing.Point(10, 220)
        Me.GridView1.Size = New System.Drawing.Size(220, 24)
        Me.GridView1.Name = "GridView1"
        Me.TabPage5.Controls.Add(Me.GridView1)
        Me.SimpleButton7.Location = New System.Drawing.Point(250, 220)
        Me.SimpleButton7.Size = New System.Drawing.Size(220, 24)
        Me.SimpleButton7.Name = "SimpleButton7"
        Me.SimpleButton7.Text = "Editor de Querys"
        Me.TabPage5.Controls.Add(Me.SimpleButton7)
        Me.SimpleButton8.Location = New System.Drawing.Point(490, 220)
        Me.SimpleButton8.Size = New System.Drawing.Size(220, 24)
        Me.SimpleButton8.Name = "SimpleButton8"
        Me.SimpleButton8.Text = "Dicionário"
        Me.TabPage5.Controls.Add(Me.SimpleButton8)
        Me.TextBox1.Location = New System.Drawing.Point(10, 250)
        Me.TextBox1.Size = New System.Drawing.Size(220, 24)
        Me.TextBox1.Name = "TextBox1"
        Me.TabPage5.Controls.Add(Me.TextBox1)
        Me.ComboBox21.Location = New System.Drawing.Point(10, 10)
        Me.ComboBox21.Size = New System.Drawing.Size(220, 24)
        Me.ComboBox21.Name = "ComboBox21"
        Me.TabPage6.Controls.Add(Me.ComboBox21)
        Me.Label50.Location = New System.Drawing.Point(250, 10)
        Me.Label50.Size = New System.Drawing.Size(220, 24)
        Me.Label50.Name = "Label50"
        Me.Label50.Text = "Datasource2:"
        Me.TabPage6.Controls.Add(Me.Label50)
        Me.TextBox20.Location = New System.Drawing.Point(490, 10)
        Me.TextBox20.Size = New System.Drawing.Size(220, 24)
        Me.TextBox20.Name = "TextBox20"
        Me.TabPage6.Controls.Add(Me.TextBox20)
        Me.TextBox19.Location = New System.Drawing.Point(10, 40)
        Me.TextBox19.Size = New System.Drawing.Size(220, 24)
        Me.TextBox19.Name = "TextBox19"
        Me.TabPage6.Controls.Add(Me.TextBox19)
        Me.Label49.Location = New System.Drawing.Point(250, 40)
        Me.Label49.Size = New System.Drawing.Size(220, 24)
        Me.Label49.Name = "Label49"
        Me.Label49.Text = "Nome campo Contador:"
        Me.TabPage6.Controls.Add(Me.Label49)
        Me.Label48.Location = New System.Drawing.Point(490, 40)
        Me.Label48.Size = New System.Drawing.Size(220, 24)
        Me.Label48.Name = "Label48"
        Me.Label48.Text = "Nome campo Qtdade:"
        Me.TabPage6.Controls.Add(Me.Label48)
        Me.SimpleButton5.Location = New System.Drawing.Point(10, 70)
        Me.SimpleButton5.Size = New System.Drawing.Size(220, 24)
        Me.SimpleButton5.Name = "SimpleButton5"
        Me.SimpleButton5.Text = "Gerenciar Datasources"
        Me.TabPage6.Controls.Add(Me.SimpleButton5)
        Me.ComboBox18.Location = New System.Drawing.Point(250, 70)
        Me.ComboBox18.Size = New System.Drawing.Size(220, 24)
        Me.ComboBox18.Name = "ComboBox18"
        Me.TabPage6.Controls.Add(Me.ComboBox18)
        Me.Label8.Location = New System.Drawing.Point(490, 70)
        Me.Label8.Size = New System.Drawing.Size(220, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Datasource:"
        Me.TabPage6.Controls.Add(Me.Label8)
        Me.SimpleButton4.Location = New System.Drawing.Point(10, 100)
        Me.SimpleButton4.Size = New System.Drawing.Size(220, 24)
        Me.SimpleButton4.Name = "SimpleButton4"
        Me.SimpleButton4.Text = "Filtrar (coluna ativa)"
        Me.TabPage6.Controls.Add(Me.SimpleButton4)
        Me.vcheia.Location = New System.Drawing.Point(250, 100)
        Me.vcheia.Size = New System.Drawing.Size(220, 24)
        Me.vcheia.Name = "vcheia"
        Me.vcheia.Text = "Tela Cheia"
        Me.TabPage6.Controls.Add(Me.vcheia)
        Me.SimpleButton1.Location = New System.Drawing.Point(490, 100)
        Me.SimpleButton1.Size = New System.Drawing.Size(220, 24)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Text = "Rodar query"
        Me.TabPage6.Controls.Add(Me.SimpleButton1)
        Me.GridView2.Location = New System.Drawing.Point(10, 130)
        Me.GridView2.Size = New System.Drawing.Size(220, 24)
        Me.GridView2.Name = "GridView2"
        Me.TabPage6.Controls.Add(Me.GridView2)
        Me.SimpleButton3.Location = New System.Drawing.Point(250, 130)
        Me.SimpleButton3.Size = New System.Drawing.Size(220, 24)
        Me.SimpleButton3.Name = "SimpleButton3"
        Me.SimpleButton3.Text = "Rodar query"
        Me.TabPage6.Controls.Add(Me.SimpleButton3)
        Me.MemoEdit1.Location = New System.Drawing.Point(490, 130)
        Me.MemoEdit1.Size = New System.Drawing.Size(220, 24)
        Me.MemoEdit1.Name = "MemoEdit1"
        Me.TabPage6.Controls.Add(Me.MemoEdit1)
        Me.Button1.Location = New System.Drawing.Point(10, 160)
        Me.Button1.Size = New System.Drawing.Size(220, 24)
        Me.Button1.Name = "Button1"
        Me.Button1.Text = "Editor de expressões"
        Me.TabPage6.Controls.Add(Me.Button1)
        Me.Label5.Location = New System.Drawing.Point(250, 160)
        Me.Label5.Size = New System.Drawing.Size(220, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Nome 1o contador:"
        Me.TabPage6.Controls.Add(Me.Label5)
        Me.CheckBox34.Location = New System.Drawing.Point(490, 160)
        Me.CheckBox34.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox34.Name = "CheckBox34"
        Me.CheckBox34.Text = "Usar como função agregada"
        Me.TabPage6.Controls.Add(Me.CheckBox34)
        Me.Label11.Location = New System.Drawing.Point(10, 190)
        Me.Label11.Size = New System.Drawing.Size(220, 24)
        Me.Label11.Name = "Label11"
        Me.TabPage6.Controls.Add(Me.Label11)
        Me.Label26.Location = New System.Drawing.Point(250, 190)
        Me.Label26.Size = New System.Drawing.Size(220, 24)
        Me.Label26.Name = "Label26"
        Me.Label26.Text = "Largura:"
        Me.TabPage6.Controls.Add(Me.Label26)
        Me.TextBox10.Location = New System.Drawing.Point(490, 190)
        Me.TextBox10.Size = New System.Drawing.Size(220, 24)
        Me.TextBox10.Name = "TextBox10"
        Me.TabPage6.Controls.Add(Me.TextBox10)
        Me.Label27.Location = New System.Drawing.Point(10, 220)
        Me.Label27.Size = New System.Drawing.Size(220, 24)
        Me.Label27.Name = "Label27"
        Me.Label27.Text = "Altura:"
        Me.TabPage6.Controls.Add(Me.Label27)
        Me.CheckBox24.Location = New System.Drawing.Point(250, 220)
        Me.CheckBox24.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox24.Name = "CheckBox24"
        Me.CheckBox24.Text = "Permitir só ADM excluir cenário"
        Me.TabPage6.Controls.Add(Me.CheckBox24)
        Me.ClientSize = New System.Drawing.Size(780, 560)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form_bi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
