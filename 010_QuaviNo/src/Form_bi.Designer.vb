Partial Class Form_bi
    Inherits System.Windows.Forms.Form

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_bi))
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Open1 = New System.Windows.Forms.OpenFileDialog()
        Me.miniToolStrip = New System.Windows.Forms.MenuStrip()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArquivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalvarToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalvarESairToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AbrirToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExcelXlsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExcelXlsxToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArquivoTXTToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArquivoAccessToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExcluirToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SairToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.status = New System.Windows.Forms.ToolStripMenuItem()
        Me.ID = New System.Windows.Forms.ToolStripMenuItem()
        Me.label4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.label56 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditarConexãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DicionárioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QueryBuilderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextBox18 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.TabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.TabPage3 = New DevExpress.XtraTab.XtraTabPage()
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
        Me.TabPage2 = New DevExpress.XtraTab.XtraTabPage()
        Me.SimpleButton3 = New DevExpress.XtraEditors.SimpleButton()
        Me.MemoEdit1 = New DevExpress.XtraEditors.MemoEdit()
        Me.TabPage5 = New DevExpress.XtraTab.XtraTabPage()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CheckBox34 = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GridView2 = New System.Windows.Forms.DataGridView()
        Me.TabPage6 = New DevExpress.XtraTab.XtraTabPage()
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
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.CheckBox24 = New System.Windows.Forms.CheckBox()
        Me.GridView1 = New System.Windows.Forms.DataGridView()
        Me.CheckBox15 = New System.Windows.Forms.CheckBox()
        Me.MenuStrip1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.TabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.TextBox1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.MemoEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.XtraTabPage1.SuspendLayout()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Open1
        '
        Me.Open1.FileName = "OpenFileDialog1"
        '
        'miniToolStrip
        '
        Me.miniToolStrip.AutoSize = False
        Me.miniToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.miniToolStrip.Location = New System.Drawing.Point(244, 33)
        Me.miniToolStrip.Name = "miniToolStrip"
        Me.miniToolStrip.Size = New System.Drawing.Size(237, 28)
        Me.miniToolStrip.TabIndex = 2
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArquivoToolStripMenuItem, Me.status, Me.ID, Me.label4, Me.label56, Me.EditarConexãoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(4, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(1342, 25)
        Me.MenuStrip1.TabIndex = 118
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ArquivoToolStripMenuItem
        '
        Me.ArquivoToolStripMenuItem.BackColor = System.Drawing.SystemColors.Info
        Me.ArquivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SalvarToolStripMenuItem1, Me.SalvarESairToolStripMenuItem, Me.AbrirToolStripMenuItem1, Me.ExcluirToolStripMenuItem1, Me.SairToolStripMenuItem1})
        Me.ArquivoToolStripMenuItem.Image = CType(resources.GetObject("ArquivoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ArquivoToolStripMenuItem.Name = "ArquivoToolStripMenuItem"
        Me.ArquivoToolStripMenuItem.Size = New System.Drawing.Size(77, 21)
        Me.ArquivoToolStripMenuItem.Text = "Arquivo"
        '
        'SalvarToolStripMenuItem1
        '
        Me.SalvarToolStripMenuItem1.Image = CType(resources.GetObject("SalvarToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.SalvarToolStripMenuItem1.Name = "SalvarToolStripMenuItem1"
        Me.SalvarToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SalvarToolStripMenuItem1.Size = New System.Drawing.Size(145, 22)
        Me.SalvarToolStripMenuItem1.Text = "Salvar"
        '
        'SalvarESairToolStripMenuItem
        '
        Me.SalvarESairToolStripMenuItem.Image = CType(resources.GetObject("SalvarESairToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SalvarESairToolStripMenuItem.Name = "SalvarESairToolStripMenuItem"
        Me.SalvarESairToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.SalvarESairToolStripMenuItem.Text = "Salvar e Sair"
        '
        'AbrirToolStripMenuItem1
        '
        Me.AbrirToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExcelXlsToolStripMenuItem, Me.ExcelXlsxToolStripMenuItem, Me.ArquivoTXTToolStripMenuItem1, Me.ArquivoAccessToolStripMenuItem1})
        Me.AbrirToolStripMenuItem1.Image = CType(resources.GetObject("AbrirToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.AbrirToolStripMenuItem1.Name = "AbrirToolStripMenuItem1"
        Me.AbrirToolStripMenuItem1.Size = New System.Drawing.Size(145, 22)
        Me.AbrirToolStripMenuItem1.Text = "Abrir"
        '
        'ExcelXlsToolStripMenuItem
        '
        Me.ExcelXlsToolStripMenuItem.Name = "ExcelXlsToolStripMenuItem"
        Me.ExcelXlsToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.ExcelXlsToolStripMenuItem.Text = "Excel xls"
        '
        'ExcelXlsxToolStripMenuItem
        '
        Me.ExcelXlsxToolStripMenuItem.Name = "ExcelXlsxToolStripMenuItem"
        Me.ExcelXlsxToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.ExcelXlsxToolStripMenuItem.Text = "Excel xlsx"
        '
        'ArquivoTXTToolStripMenuItem1
        '
        Me.ArquivoTXTToolStripMenuItem1.Name = "ArquivoTXTToolStripMenuItem1"
        Me.ArquivoTXTToolStripMenuItem1.Size = New System.Drawing.Size(155, 22)
        Me.ArquivoTXTToolStripMenuItem1.Text = "Arquivo TXT"
        '
        'ArquivoAccessToolStripMenuItem1
        '
        Me.ArquivoAccessToolStripMenuItem1.Name = "ArquivoAccessToolStripMenuItem1"
        Me.ArquivoAccessToolStripMenuItem1.Size = New System.Drawing.Size(155, 22)
        Me.ArquivoAccessToolStripMenuItem1.Text = "Arquivo Access"
        '
        'ExcluirToolStripMenuItem1
        '
        Me.ExcluirToolStripMenuItem1.Image = CType(resources.GetObject("ExcluirToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.ExcluirToolStripMenuItem1.Name = "ExcluirToolStripMenuItem1"
        Me.ExcluirToolStripMenuItem1.Size = New System.Drawing.Size(145, 22)
        Me.ExcluirToolStripMenuItem1.Text = "Excluir"
        '
        'SairToolStripMenuItem1
        '
        Me.SairToolStripMenuItem1.Image = CType(resources.GetObject("SairToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.SairToolStripMenuItem1.Name = "SairToolStripMenuItem1"
        Me.SairToolStripMenuItem1.Size = New System.Drawing.Size(145, 22)
        Me.SairToolStripMenuItem1.Text = "Sair"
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
        'EditarConexãoToolStripMenuItem
        '
        Me.EditarConexãoToolStripMenuItem.Image = CType(resources.GetObject("EditarConexãoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.EditarConexãoToolStripMenuItem.Name = "EditarConexãoToolStripMenuItem"
        Me.EditarConexãoToolStripMenuItem.Size = New System.Drawing.Size(115, 21)
        Me.EditarConexãoToolStripMenuItem.Text = "Editar Conexão"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DicionárioToolStripMenuItem, Me.QueryBuilderToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(186, 48)
        '
        'DicionárioToolStripMenuItem
        '
        Me.DicionárioToolStripMenuItem.Name = "DicionárioToolStripMenuItem"
        Me.DicionárioToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.DicionárioToolStripMenuItem.Text = "Dicionário"
        '
        'QueryBuilderToolStripMenuItem
        '
        Me.QueryBuilderToolStripMenuItem.Name = "QueryBuilderToolStripMenuItem"
        Me.QueryBuilderToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.QueryBuilderToolStripMenuItem.Text = "Facilitador de Querys"
        '
        'TextBox18
        '
        Me.TextBox18.Location = New System.Drawing.Point(94, 49)
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.Size = New System.Drawing.Size(233, 20)
        Me.TextBox18.TabIndex = 122
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label16.ForeColor = System.Drawing.Color.DarkRed
        Me.Label16.Location = New System.Drawing.Point(24, 51)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(64, 14)
        Me.Label16.TabIndex = 121
        Me.Label16.Text = "Descrição:"
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Location = New System.Drawing.Point(4, 223)
        Me.SimpleButton1.Margin = New System.Windows.Forms.Padding(2)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(74, 19)
        Me.SimpleButton1.TabIndex = 132
        Me.SimpleButton1.Text = "Rodar query"
        '
        'FontDialog1
        '
        Me.FontDialog1.Color = System.Drawing.SystemColors.ControlText
        '
        'TabControl1
        '
        Me.TabControl1.Location = New System.Drawing.Point(28, 75)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedTabPage = Me.TabPage3
        Me.TabControl1.Size = New System.Drawing.Size(1304, 335)
        Me.TabControl1.TabIndex = 144
        Me.TabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.TabPage3, Me.TabPage1, Me.TabPage2, Me.TabPage5, Me.TabPage6, Me.XtraTabPage1})
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.CheckBox13)
        Me.TabPage3.Controls.Add(Me.CheckBox43)
        Me.TabPage3.Controls.Add(Me.Label46)
        Me.TabPage3.Controls.Add(Me.TextBox17)
        Me.TabPage3.Controls.Add(Me.Label45)
        Me.TabPage3.Controls.Add(Me.TextBox16)
        Me.TabPage3.Controls.Add(Me.Label44)
        Me.TabPage3.Controls.Add(Me.Label43)
        Me.TabPage3.Controls.Add(Me.TextBox15)
        Me.TabPage3.Controls.Add(Me.CheckBox32)
        Me.TabPage3.Controls.Add(Me.CheckBox31)
        Me.TabPage3.Controls.Add(Me.CheckBox30)
        Me.TabPage3.Controls.Add(Me.CheckBox29)
        Me.TabPage3.Controls.Add(Me.TextBox14)
        Me.TabPage3.Controls.Add(Me.Label42)
        Me.TabPage3.Controls.Add(Me.CheckBox28)
        Me.TabPage3.Controls.Add(Me.GroupBox6)
        Me.TabPage3.Controls.Add(Me.CheckBox26)
        Me.TabPage3.Controls.Add(Me.Label40)
        Me.TabPage3.Controls.Add(Me.Label15)
        Me.TabPage3.Controls.Add(Me.Label7)
        Me.TabPage3.Controls.Add(Me.CheckBox25)
        Me.TabPage3.Controls.Add(Me.CheckBox14)
        Me.TabPage3.Controls.Add(Me.CheckBox12)
        Me.TabPage3.Controls.Add(Me.CheckBox10)
        Me.TabPage3.Controls.Add(Me.CheckBox9)
        Me.TabPage3.Controls.Add(Me.CheckBox7)
        Me.TabPage3.Controls.Add(Me.CheckBox6)
        Me.TabPage3.Controls.Add(Me.CheckBox5)
        Me.TabPage3.Controls.Add(Me.ComboBox3)
        Me.TabPage3.Controls.Add(Me.Label3)
        Me.TabPage3.Controls.Add(Me.ComboBox2)
        Me.TabPage3.Controls.Add(Me.Label1)
        Me.TabPage3.Controls.Add(Me.CheckBox4)
        Me.TabPage3.Controls.Add(Me.mtotais)
        Me.TabPage3.Controls.Add(Me.CheckBox1)
        Me.TabPage3.Controls.Add(Me.CheckBox3)
        Me.TabPage3.Controls.Add(Me.CheckBox2)
        Me.TabPage3.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(1298, 307)
        Me.TabPage3.Text = "Propriedades"
        '
        'CheckBox13
        '
        Me.CheckBox13.AutoSize = True
        Me.CheckBox13.Location = New System.Drawing.Point(696, 150)
        Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox13.Size = New System.Drawing.Size(125, 17)
        Me.CheckBox13.TabIndex = 199
        Me.CheckBox13.Text = "Não ordenar campos"
        Me.CheckBox13.UseVisualStyleBackColor = True
        '
        'CheckBox43
        '
        Me.CheckBox43.AutoSize = True
        Me.CheckBox43.Location = New System.Drawing.Point(339, 263)
        Me.CheckBox43.Name = "CheckBox43"
        Me.CheckBox43.Size = New System.Drawing.Size(179, 17)
        Me.CheckBox43.TabIndex = 198
        Me.CheckBox43.Text = "Desativar eventos de aparência"
        Me.CheckBox43.UseVisualStyleBackColor = True
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(191, 166)
        Me.Label46.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(134, 13)
        Me.Label46.TabIndex = 197
        Me.Label46.Text = "(nem mudar cenário inicial)"
        '
        'TextBox17
        '
        Me.TextBox17.Location = New System.Drawing.Point(262, 89)
        Me.TextBox17.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.Size = New System.Drawing.Size(54, 21)
        Me.TextBox17.TabIndex = 196
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label45.ForeColor = System.Drawing.Color.Black
        Me.Label45.Location = New System.Drawing.Point(139, 93)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(125, 14)
        Me.Label45.TabIndex = 195
        Me.Label45.Text = "Altura janela campos:"
        '
        'TextBox16
        '
        Me.TextBox16.Location = New System.Drawing.Point(262, 67)
        Me.TextBox16.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.Size = New System.Drawing.Size(54, 21)
        Me.TextBox16.TabIndex = 194
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label44.ForeColor = System.Drawing.Color.Black
        Me.Label44.Location = New System.Drawing.Point(129, 72)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(135, 14)
        Me.Label44.TabIndex = 193
        Me.Label44.Text = "Largura janela campos:"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label43.ForeColor = System.Drawing.Color.Black
        Me.Label43.Location = New System.Drawing.Point(363, 69)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(74, 14)
        Me.Label43.TabIndex = 192
        Me.Label43.Text = "no caminho:"
        '
        'TextBox15
        '
        Me.TextBox15.Location = New System.Drawing.Point(438, 67)
        Me.TextBox15.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.Size = New System.Drawing.Size(276, 21)
        Me.TextBox15.TabIndex = 191
        '
        'CheckBox32
        '
        Me.CheckBox32.AutoSize = True
        Me.CheckBox32.Location = New System.Drawing.Point(620, 93)
        Me.CheckBox32.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox32.Name = "CheckBox32"
        Me.CheckBox32.Size = New System.Drawing.Size(98, 17)
        Me.CheckBox32.TabIndex = 190
        Me.CheckBox32.Text = "passar 2o filtro"
        Me.CheckBox32.UseVisualStyleBackColor = True
        '
        'CheckBox31
        '
        Me.CheckBox31.AutoSize = True
        Me.CheckBox31.Location = New System.Drawing.Point(523, 93)
        Me.CheckBox31.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox31.Name = "CheckBox31"
        Me.CheckBox31.Size = New System.Drawing.Size(98, 17)
        Me.CheckBox31.TabIndex = 189
        Me.CheckBox31.Text = "passar 1o filtro"
        Me.CheckBox31.UseVisualStyleBackColor = True
        '
        'CheckBox30
        '
        Me.CheckBox30.AutoSize = True
        Me.CheckBox30.Location = New System.Drawing.Point(429, 93)
        Me.CheckBox30.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox30.Name = "CheckBox30"
        Me.CheckBox30.Size = New System.Drawing.Size(92, 17)
        Me.CheckBox30.TabIndex = 188
        Me.CheckBox30.Text = "passar coluna"
        Me.CheckBox30.UseVisualStyleBackColor = True
        '
        'CheckBox29
        '
        Me.CheckBox29.AutoSize = True
        Me.CheckBox29.Location = New System.Drawing.Point(334, 93)
        Me.CheckBox29.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox29.Name = "CheckBox29"
        Me.CheckBox29.Size = New System.Drawing.Size(83, 17)
        Me.CheckBox29.TabIndex = 187
        Me.CheckBox29.Text = "passar linha"
        Me.CheckBox29.UseVisualStyleBackColor = True
        '
        'TextBox14
        '
        Me.TextBox14.Location = New System.Drawing.Point(438, 44)
        Me.TextBox14.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Size = New System.Drawing.Size(276, 21)
        Me.TextBox14.TabIndex = 186
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label42.ForeColor = System.Drawing.Color.Black
        Me.Label42.Location = New System.Drawing.Point(338, 47)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(101, 14)
        Me.Label42.TabIndex = 185
        Me.Label42.Text = "Ao clicar chamar:"
        '
        'CheckBox28
        '
        Me.CheckBox28.AutoSize = True
        Me.CheckBox28.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox28.Location = New System.Drawing.Point(536, 291)
        Me.CheckBox28.Name = "CheckBox28"
        Me.CheckBox28.Size = New System.Drawing.Size(265, 17)
        Me.CheckBox28.TabIndex = 184
        Me.CheckBox28.Text = "Abrir com campos fora do cubo na lista de campos"
        Me.CheckBox28.UseVisualStyleBackColor = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.CheckBox27)
        Me.GroupBox6.Controls.Add(Me.TextBox13)
        Me.GroupBox6.Controls.Add(Me.Label41)
        Me.GroupBox6.Controls.Add(Me.Label35)
        Me.GroupBox6.Controls.Add(Me.ComboBox16)
        Me.GroupBox6.Controls.Add(Me.CheckBox17)
        Me.GroupBox6.Location = New System.Drawing.Point(34, 202)
        Me.GroupBox6.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox6.Size = New System.Drawing.Size(291, 98)
        Me.GroupBox6.TabIndex = 183
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Abrir em Ranking: "
        '
        'CheckBox27
        '
        Me.CheckBox27.AutoSize = True
        Me.CheckBox27.Location = New System.Drawing.Point(93, 69)
        Me.CheckBox27.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox27.Name = "CheckBox27"
        Me.CheckBox27.Size = New System.Drawing.Size(176, 17)
        Me.CheckBox27.TabIndex = 179
        Me.CheckBox27.Text = "Agrupar outros itens em outros"
        Me.CheckBox27.UseVisualStyleBackColor = True
        '
        'TextBox13
        '
        Me.TextBox13.Location = New System.Drawing.Point(180, 47)
        Me.TextBox13.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.Size = New System.Drawing.Size(76, 21)
        Me.TextBox13.TabIndex = 178
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(124, 47)
        Me.Label41.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(54, 13)
        Me.Label41.TabIndex = 177
        Me.Label41.Text = "Nro itens:"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(4, 24)
        Me.Label35.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(44, 13)
        Me.Label35.TabIndex = 174
        Me.Label35.Text = "Campo:"
        '
        'ComboBox16
        '
        Me.ComboBox16.FormattingEnabled = True
        Me.ComboBox16.Location = New System.Drawing.Point(73, 21)
        Me.ComboBox16.Margin = New System.Windows.Forms.Padding(2)
        Me.ComboBox16.Name = "ComboBox16"
        Me.ComboBox16.Size = New System.Drawing.Size(163, 21)
        Me.ComboBox16.TabIndex = 4
        '
        'CheckBox17
        '
        Me.CheckBox17.AutoSize = True
        Me.CheckBox17.Location = New System.Drawing.Point(7, 44)
        Me.CheckBox17.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox17.Name = "CheckBox17"
        Me.CheckBox17.Size = New System.Drawing.Size(108, 17)
        Me.CheckBox17.TabIndex = 176
        Me.CheckBox17.Text = "Ordem crescente"
        Me.CheckBox17.UseVisualStyleBackColor = True
        '
        'CheckBox26
        '
        Me.CheckBox26.AutoSize = True
        Me.CheckBox26.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox26.Location = New System.Drawing.Point(518, 267)
        Me.CheckBox26.Name = "CheckBox26"
        Me.CheckBox26.Size = New System.Drawing.Size(147, 17)
        Me.CheckBox26.TabIndex = 173
        Me.CheckBox26.Text = "Abrir com lista de campos"
        Me.CheckBox26.UseVisualStyleBackColor = False
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.Red
        Me.Label40.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(515, 121)
        Me.Label40.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(123, 14)
        Me.Label40.TabIndex = 182
        Me.Label40.Text = "Opções de Análise"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Red
        Me.Label15.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(338, 121)
        Me.Label15.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(126, 14)
        Me.Label15.TabIndex = 181
        Me.Label15.Text = "Opções de campos"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Red
        Me.Label7.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(55, 104)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(56, 14)
        Me.Label7.TabIndex = 180
        Me.Label7.Text = "Cenário"
        '
        'CheckBox25
        '
        Me.CheckBox25.AutoSize = True
        Me.CheckBox25.Location = New System.Drawing.Point(56, 145)
        Me.CheckBox25.Name = "CheckBox25"
        Me.CheckBox25.Size = New System.Drawing.Size(271, 17)
        Me.CheckBox25.TabIndex = 179
        Me.CheckBox25.Text = "Não permitir SALVAR cenário padrão (modo cliente)"
        Me.CheckBox25.UseVisualStyleBackColor = True
        '
        'CheckBox14
        '
        Me.CheckBox14.AutoSize = True
        Me.CheckBox14.Location = New System.Drawing.Point(340, 219)
        Me.CheckBox14.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox14.Name = "CheckBox14"
        Me.CheckBox14.Size = New System.Drawing.Size(110, 17)
        Me.CheckBox14.TabIndex = 173
        Me.CheckBox14.Text = "Totais em Negrito"
        Me.CheckBox14.UseVisualStyleBackColor = True
        '
        'CheckBox12
        '
        Me.CheckBox12.AutoSize = True
        Me.CheckBox12.Location = New System.Drawing.Point(340, 150)
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.Size = New System.Drawing.Size(132, 17)
        Me.CheckBox12.TabIndex = 21
        Me.CheckBox12.Text = "Não mostrar subtotais"
        Me.CheckBox12.UseVisualStyleBackColor = True
        '
        'CheckBox10
        '
        Me.CheckBox10.AutoSize = True
        Me.CheckBox10.Location = New System.Drawing.Point(518, 197)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(105, 17)
        Me.CheckBox10.TabIndex = 20
        Me.CheckBox10.Text = "Negativos usar ("
        Me.CheckBox10.UseVisualStyleBackColor = True
        '
        'CheckBox9
        '
        Me.CheckBox9.AutoSize = True
        Me.CheckBox9.Location = New System.Drawing.Point(518, 220)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(181, 17)
        Me.CheckBox9.TabIndex = 19
        Me.CheckBox9.Text = "Abrir BI sem ordenar automático"
        Me.CheckBox9.UseVisualStyleBackColor = True
        Me.CheckBox9.Visible = False
        '
        'CheckBox7
        '
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.Location = New System.Drawing.Point(340, 197)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(145, 17)
        Me.CheckBox7.TabIndex = 16
        Me.CheckBox7.Text = "Não Mostrar Totais Linha"
        Me.CheckBox7.UseVisualStyleBackColor = True
        '
        'CheckBox6
        '
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Location = New System.Drawing.Point(518, 150)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(140, 17)
        Me.CheckBox6.TabIndex = 14
        Me.CheckBox6.Text = "Bloquear movimentação"
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Location = New System.Drawing.Point(340, 240)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(143, 17)
        Me.CheckBox5.TabIndex = 18
        Me.CheckBox5.Text = "Não Mostrar Cabeçalhos"
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'ComboBox3
        '
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Items.AddRange(New Object() {"Default", "Black", "Blue", "Caramel", "Coffee", "Dark Side", "Darkroom", "Foggy", "Glass Oceans", "High Contrast", "iMaginary", "Lilian", "Liquid Sky", "London Liquid Sky", "Metropolis", "Metropolis Dark", "Money Twins", "Seven", "Sharp", "Sharp Plus", "Stardust", "The Aslpaht World", "Basic", "The Beizer", "Office 2019 Colerful", "Office 2019 Black", "Office 2019 White", "Office 2019 Dark Gray", "DevExpress Style", "DevExpress Dark Style", "Office 2016 Colerful", "Office 2016 Dark", "Office 2016 Black", "Seven Classic"})
        Me.ComboBox3.Location = New System.Drawing.Point(78, 19)
        Me.ComboBox3.Margin = New System.Windows.Forms.Padding(2)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(238, 21)
        Me.ComboBox3.TabIndex = 10
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(33, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 14)
        Me.Label3.TabIndex = 163
        Me.Label3.Text = "Estilo:"
        '
        'ComboBox2
        '
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Items.AddRange(New Object() {"Default", "Flat", "HotFlat", "Sem borda", "Office2003", "Simples", "3D", "UltraFlat"})
        Me.ComboBox2.Location = New System.Drawing.Point(78, 44)
        Me.ComboBox2.Margin = New System.Windows.Forms.Padding(2)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(92, 21)
        Me.ComboBox2.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(32, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 14)
        Me.Label1.TabIndex = 159
        Me.Label1.Text = "Borda:"
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Location = New System.Drawing.Point(57, 122)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(205, 17)
        Me.CheckBox4.TabIndex = 13
        Me.CheckBox4.Text = "Não Salvar Cenário Automaticamente"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'mtotais
        '
        Me.mtotais.AutoSize = True
        Me.mtotais.Location = New System.Drawing.Point(340, 173)
        Me.mtotais.Name = "mtotais"
        Me.mtotais.Size = New System.Drawing.Size(153, 17)
        Me.mtotais.TabIndex = 15
        Me.mtotais.Text = "Não Mostrar Totais Coluna"
        Me.mtotais.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.CheckBox1.Location = New System.Drawing.Point(518, 244)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(307, 17)
        Me.CheckBox1.TabIndex = 11
        Me.CheckBox1.Text = "Otimizar Performance (com uma tabela somente)"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(518, 173)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(264, 17)
        Me.CheckBox3.TabIndex = 17
        Me.CheckBox3.Text = "Abrir Resumido (Quando Houverem Mais Campos)"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(56, 169)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(88, 17)
        Me.CheckBox2.TabIndex = 12
        Me.CheckBox2.Text = "Salvar Filtros"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.SimpleButton7)
        Me.TabPage1.Controls.Add(Me.SimpleButton8)
        Me.TabPage1.Controls.Add(Me.TextBox1)
        Me.TabPage1.Controls.Add(Me.ComboBox21)
        Me.TabPage1.Controls.Add(Me.Label50)
        Me.TabPage1.Controls.Add(Me.TextBox20)
        Me.TabPage1.Controls.Add(Me.TextBox19)
        Me.TabPage1.Controls.Add(Me.Label49)
        Me.TabPage1.Controls.Add(Me.Label48)
        Me.TabPage1.Controls.Add(Me.SimpleButton5)
        Me.TabPage1.Controls.Add(Me.ComboBox18)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.SimpleButton4)
        Me.TabPage1.Controls.Add(Me.vcheia)
        Me.TabPage1.Controls.Add(Me.SimpleButton1)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(2)
        Me.TabPage1.Size = New System.Drawing.Size(1298, 307)
        Me.TabPage1.Text = "Query"
        '
        'SimpleButton7
        '
        Me.SimpleButton7.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.SimpleButton7.Appearance.Options.UseFont = True
        Me.SimpleButton7.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.SimpleButton7.ImageOptions.Image = CType(resources.GetObject("SimpleButton7.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton7.Location = New System.Drawing.Point(761, 221)
        Me.SimpleButton7.Margin = New System.Windows.Forms.Padding(2)
        Me.SimpleButton7.Name = "SimpleButton7"
        Me.SimpleButton7.Size = New System.Drawing.Size(151, 40)
        Me.SimpleButton7.TabIndex = 214
        Me.SimpleButton7.Text = "Editor de Querys"
        '
        'SimpleButton8
        '
        Me.SimpleButton8.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.SimpleButton8.Appearance.Options.UseFont = True
        Me.SimpleButton8.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.SimpleButton8.ImageOptions.Image = CType(resources.GetObject("SimpleButton8.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton8.Location = New System.Drawing.Point(567, 265)
        Me.SimpleButton8.Margin = New System.Windows.Forms.Padding(2)
        Me.SimpleButton8.Name = "SimpleButton8"
        Me.SimpleButton8.Size = New System.Drawing.Size(177, 37)
        Me.SimpleButton8.TabIndex = 213
        Me.SimpleButton8.Text = "Dicionário"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(2, 2)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Properties.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextBox1.Properties.Appearance.Font = New System.Drawing.Font("Arial", 7.8!)
        Me.TextBox1.Properties.Appearance.Options.UseBackColor = True
        Me.TextBox1.Properties.Appearance.Options.UseFont = True
        Me.TextBox1.Size = New System.Drawing.Size(915, 215)
        Me.TextBox1.TabIndex = 212
        '
        'ComboBox21
        '
        Me.ComboBox21.FormattingEnabled = True
        Me.ComboBox21.Items.AddRange(New Object() {"SQL", "MySQL", "Oracle", "Firebird", "Postgre", "ODBC", "OLEDB", "Sybase"})
        Me.ComboBox21.Location = New System.Drawing.Point(394, 224)
        Me.ComboBox21.Margin = New System.Windows.Forms.Padding(2)
        Me.ComboBox21.Name = "ComboBox21"
        Me.ComboBox21.Size = New System.Drawing.Size(157, 21)
        Me.ComboBox21.TabIndex = 211
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(326, 227)
        Me.Label50.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(72, 13)
        Me.Label50.TabIndex = 210
        Me.Label50.Text = "Datasource2:"
        '
        'TextBox20
        '
        Me.TextBox20.Location = New System.Drawing.Point(394, 279)
        Me.TextBox20.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.Size = New System.Drawing.Size(155, 21)
        Me.TextBox20.TabIndex = 209
        '
        'TextBox19
        '
        Me.TextBox19.Location = New System.Drawing.Point(394, 253)
        Me.TextBox19.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.Size = New System.Drawing.Size(155, 21)
        Me.TextBox19.TabIndex = 208
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(270, 282)
        Me.Label49.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(120, 13)
        Me.Label49.TabIndex = 207
        Me.Label49.Text = "Nome campo Contador:"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(279, 261)
        Me.Label48.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(111, 13)
        Me.Label48.TabIndex = 206
        Me.Label48.Text = "Nome campo Qtdade:"
        '
        'SimpleButton5
        '
        Me.SimpleButton5.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.SimpleButton5.Appearance.Options.UseFont = True
        Me.SimpleButton5.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.SimpleButton5.ImageOptions.Image = CType(resources.GetObject("SimpleButton5.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton5.Location = New System.Drawing.Point(567, 221)
        Me.SimpleButton5.Margin = New System.Windows.Forms.Padding(2)
        Me.SimpleButton5.Name = "SimpleButton5"
        Me.SimpleButton5.Size = New System.Drawing.Size(177, 40)
        Me.SimpleButton5.TabIndex = 202
        Me.SimpleButton5.Text = "Gerenciar Datasources"
        '
        'ComboBox18
        '
        Me.ComboBox18.FormattingEnabled = True
        Me.ComboBox18.Items.AddRange(New Object() {"SQL", "MySQL", "Oracle", "Firebird", "Postgre", "ODBC", "OLEDB", "Sybase"})
        Me.ComboBox18.Location = New System.Drawing.Point(158, 224)
        Me.ComboBox18.Margin = New System.Windows.Forms.Padding(2)
        Me.ComboBox18.Name = "ComboBox18"
        Me.ComboBox18.Size = New System.Drawing.Size(157, 21)
        Me.ComboBox18.TabIndex = 201
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(90, 227)
        Me.Label8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(66, 13)
        Me.Label8.TabIndex = 200
        Me.Label8.Text = "Datasource:"
        '
        'SimpleButton4
        '
        Me.SimpleButton4.ImageOptions.Image = CType(resources.GetObject("SimpleButton4.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton4.Location = New System.Drawing.Point(761, 265)
        Me.SimpleButton4.Margin = New System.Windows.Forms.Padding(2)
        Me.SimpleButton4.Name = "SimpleButton4"
        Me.SimpleButton4.Size = New System.Drawing.Size(154, 38)
        Me.SimpleButton4.TabIndex = 199
        Me.SimpleButton4.Text = "Filtrar (coluna ativa)"
        '
        'vcheia
        '
        Me.vcheia.AutoSize = True
        Me.vcheia.Location = New System.Drawing.Point(5, 275)
        Me.vcheia.Name = "vcheia"
        Me.vcheia.Size = New System.Drawing.Size(76, 17)
        Me.vcheia.TabIndex = 148
        Me.vcheia.Text = "Tela Cheia"
        Me.vcheia.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.SimpleButton3)
        Me.TabPage2.Controls.Add(Me.MemoEdit1)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(2)
        Me.TabPage2.Size = New System.Drawing.Size(1298, 307)
        Me.TabPage2.Text = "Query dicionário"
        '
        'SimpleButton3
        '
        Me.SimpleButton3.Location = New System.Drawing.Point(4, 246)
        Me.SimpleButton3.Margin = New System.Windows.Forms.Padding(2)
        Me.SimpleButton3.Name = "SimpleButton3"
        Me.SimpleButton3.Size = New System.Drawing.Size(74, 19)
        Me.SimpleButton3.TabIndex = 133
        Me.SimpleButton3.Text = "Rodar query"
        '
        'MemoEdit1
        '
        Me.MemoEdit1.Location = New System.Drawing.Point(2, 2)
        Me.MemoEdit1.Margin = New System.Windows.Forms.Padding(2)
        Me.MemoEdit1.Name = "MemoEdit1"
        Me.MemoEdit1.Properties.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.MemoEdit1.Properties.Appearance.Font = New System.Drawing.Font("Arial", 7.8!)
        Me.MemoEdit1.Properties.Appearance.Options.UseBackColor = True
        Me.MemoEdit1.Properties.Appearance.Options.UseFont = True
        Me.MemoEdit1.Size = New System.Drawing.Size(714, 240)
        Me.MemoEdit1.TabIndex = 87
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Button1)
        Me.TabPage5.Controls.Add(Me.Label5)
        Me.TabPage5.Controls.Add(Me.CheckBox34)
        Me.TabPage5.Controls.Add(Me.Label11)
        Me.TabPage5.Controls.Add(Me.GridView2)
        Me.TabPage5.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(2)
        Me.TabPage5.Size = New System.Drawing.Size(1298, 307)
        Me.TabPage5.Text = "Fórmulas"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(5, 31)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(123, 23)
        Me.Button1.TabIndex = 190
        Me.Button1.Text = "Editor de expressões"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label5.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label5.Location = New System.Drawing.Point(180, 279)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(713, 14)
        Me.Label5.TabIndex = 189
        Me.Label5.Text = "Marque essa opção para que o sistema faça a Soma (ou outra operação Multiplicação" &
    ", Divisão, etc) pelo total do campo desejado."
        '
        'CheckBox34
        '
        Me.CheckBox34.AutoSize = True
        Me.CheckBox34.Location = New System.Drawing.Point(4, 279)
        Me.CheckBox34.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox34.Name = "CheckBox34"
        Me.CheckBox34.Size = New System.Drawing.Size(161, 17)
        Me.CheckBox34.TabIndex = 188
        Me.CheckBox34.Text = "Usar como função agregada"
        Me.CheckBox34.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label11.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label11.Location = New System.Drawing.Point(5, 2)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(0, 14)
        Me.Label11.TabIndex = 116
        '
        'GridView2
        '
        Me.GridView2.AllowUserToOrderColumns = True
        Me.GridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridView2.Location = New System.Drawing.Point(4, 59)
        Me.GridView2.Margin = New System.Windows.Forms.Padding(2)
        Me.GridView2.Name = "GridView2"
        Me.GridView2.RowTemplate.Height = 24
        Me.GridView2.Size = New System.Drawing.Size(901, 206)
        Me.GridView2.TabIndex = 113
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.GroupBox1)
        Me.TabPage6.Controls.Add(Me.Button2)
        Me.TabPage6.Controls.Add(Me.campoletra)
        Me.TabPage6.Controls.Add(Me.Label13)
        Me.TabPage6.Controls.Add(Me.Label9)
        Me.TabPage6.Controls.Add(Me.campo)
        Me.TabPage6.Controls.Add(Me.GroupBox7)
        Me.TabPage6.Controls.Add(Me.GroupBox5)
        Me.TabPage6.Controls.Add(Me.GroupBox4)
        Me.TabPage6.Controls.Add(Me.GroupBox3)
        Me.TabPage6.Controls.Add(Me.GroupBox2)
        Me.TabPage6.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(1298, 307)
        Me.TabPage6.Text = "Aparência"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TextBox8)
        Me.GroupBox1.Controls.Add(Me.Label37)
        Me.GroupBox1.Controls.Add(Me.TextBox7)
        Me.GroupBox1.Controls.Add(Me.TextBox4)
        Me.GroupBox1.Controls.Add(Me.TextBox2)
        Me.GroupBox1.Controls.Add(Me.Label36)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Location = New System.Drawing.Point(922, 2)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Size = New System.Drawing.Size(364, 292)
        Me.GroupBox1.TabIndex = 124
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Nomes para exibir (opcional)"
        '
        'TextBox8
        '
        Me.TextBox8.Location = New System.Drawing.Point(8, 123)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(233, 21)
        Me.TextBox8.TabIndex = 127
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.Label37.Location = New System.Drawing.Point(5, 105)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(110, 14)
        Me.Label37.TabIndex = 126
        Me.Label37.Text = "Nome para Trimestre:"
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(8, 252)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(233, 21)
        Me.TextBox7.TabIndex = 125
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(8, 180)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(233, 21)
        Me.TextBox4.TabIndex = 124
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(8, 60)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(233, 21)
        Me.TextBox2.TabIndex = 123
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.Label36.Location = New System.Drawing.Point(5, 235)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(111, 14)
        Me.Label36.TabIndex = 108
        Me.Label36.Text = "Nome para Semestre:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.Label14.Location = New System.Drawing.Point(5, 162)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(130, 14)
        Me.Label14.TabIndex = 107
        Me.Label14.Text = "Nome para Quadrimestre:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.Label10.Location = New System.Drawing.Point(5, 42)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(107, 14)
        Me.Label10.TabIndex = 106
        Me.Label10.Text = "Nome para Bimestre:"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(444, 276)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(112, 23)
        Me.Button2.TabIndex = 123
        Me.Button2.Text = "Salvar cor campo"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'campoletra
        '
        Me.campoletra.FormattingEnabled = True
        Me.campoletra.Location = New System.Drawing.Point(286, 278)
        Me.campoletra.Name = "campoletra"
        Me.campoletra.Size = New System.Drawing.Size(140, 21)
        Me.campoletra.TabIndex = 122
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.Label13.Location = New System.Drawing.Point(211, 282)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(70, 14)
        Me.Label13.TabIndex = 121
        Me.Label13.Text = "Cor da Letra:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(3, 282)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(43, 14)
        Me.Label9.TabIndex = 118
        Me.Label9.Text = "Campo:"
        '
        'campo
        '
        Me.campo.FormattingEnabled = True
        Me.campo.Location = New System.Drawing.Point(51, 279)
        Me.campo.Name = "campo"
        Me.campo.Size = New System.Drawing.Size(140, 21)
        Me.campo.TabIndex = 119
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.CheckBox54)
        Me.GroupBox7.Controls.Add(Me.CheckBox53)
        Me.GroupBox7.Controls.Add(Me.CheckBox52)
        Me.GroupBox7.Controls.Add(Me.CheckBox51)
        Me.GroupBox7.Controls.Add(Me.CheckBox50)
        Me.GroupBox7.Controls.Add(Me.CheckBox49)
        Me.GroupBox7.Controls.Add(Me.CheckBox48)
        Me.GroupBox7.Controls.Add(Me.CheckBox47)
        Me.GroupBox7.Controls.Add(Me.CheckBox46)
        Me.GroupBox7.Controls.Add(Me.CheckBox45)
        Me.GroupBox7.Controls.Add(Me.CheckBox44)
        Me.GroupBox7.Location = New System.Drawing.Point(615, 2)
        Me.GroupBox7.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox7.Size = New System.Drawing.Size(292, 292)
        Me.GroupBox7.TabIndex = 117
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Menu de contexto"
        '
        'CheckBox54
        '
        Me.CheckBox54.AutoSize = True
        Me.CheckBox54.Location = New System.Drawing.Point(4, 226)
        Me.CheckBox54.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox54.Name = "CheckBox54"
        Me.CheckBox54.Size = New System.Drawing.Size(101, 17)
        Me.CheckBox54.TabIndex = 137
        Me.CheckBox54.Text = "Localizar campo"
        Me.CheckBox54.UseVisualStyleBackColor = True
        '
        'CheckBox53
        '
        Me.CheckBox53.AutoSize = True
        Me.CheckBox53.Location = New System.Drawing.Point(4, 207)
        Me.CheckBox53.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox53.Name = "CheckBox53"
        Me.CheckBox53.Size = New System.Drawing.Size(95, 17)
        Me.CheckBox53.TabIndex = 136
        Me.CheckBox53.Text = "Ver em gráfico"
        Me.CheckBox53.UseVisualStyleBackColor = True
        '
        'CheckBox52
        '
        Me.CheckBox52.AutoSize = True
        Me.CheckBox52.Location = New System.Drawing.Point(4, 186)
        Me.CheckBox52.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox52.Name = "CheckBox52"
        Me.CheckBox52.Size = New System.Drawing.Size(87, 17)
        Me.CheckBox52.TabIndex = 135
        Me.CheckBox52.Text = "Limpar filtros"
        Me.CheckBox52.UseVisualStyleBackColor = True
        '
        'CheckBox51
        '
        Me.CheckBox51.AutoSize = True
        Me.CheckBox51.Location = New System.Drawing.Point(4, 165)
        Me.CheckBox51.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox51.Name = "CheckBox51"
        Me.CheckBox51.Size = New System.Drawing.Size(93, 17)
        Me.CheckBox51.TabIndex = 134
        Me.CheckBox51.Text = "Mostrar filtros"
        Me.CheckBox51.UseVisualStyleBackColor = True
        '
        'CheckBox50
        '
        Me.CheckBox50.AutoSize = True
        Me.CheckBox50.Location = New System.Drawing.Point(4, 144)
        Me.CheckBox50.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox50.Name = "CheckBox50"
        Me.CheckBox50.Size = New System.Drawing.Size(83, 17)
        Me.CheckBox50.TabIndex = 133
        Me.CheckBox50.Text = "Visualização"
        Me.CheckBox50.UseVisualStyleBackColor = True
        '
        'CheckBox49
        '
        Me.CheckBox49.AutoSize = True
        Me.CheckBox49.Location = New System.Drawing.Point(4, 123)
        Me.CheckBox49.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox49.Name = "CheckBox49"
        Me.CheckBox49.Size = New System.Drawing.Size(77, 17)
        Me.CheckBox49.TabIndex = 132
        Me.CheckBox49.Text = "Percentual"
        Me.CheckBox49.UseVisualStyleBackColor = True
        '
        'CheckBox48
        '
        Me.CheckBox48.AutoSize = True
        Me.CheckBox48.Location = New System.Drawing.Point(4, 102)
        Me.CheckBox48.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox48.Name = "CheckBox48"
        Me.CheckBox48.Size = New System.Drawing.Size(64, 17)
        Me.CheckBox48.TabIndex = 131
        Me.CheckBox48.Text = "Imprimir"
        Me.CheckBox48.UseVisualStyleBackColor = True
        '
        'CheckBox47
        '
        Me.CheckBox47.AutoSize = True
        Me.CheckBox47.Location = New System.Drawing.Point(4, 81)
        Me.CheckBox47.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox47.Name = "CheckBox47"
        Me.CheckBox47.Size = New System.Drawing.Size(68, 17)
        Me.CheckBox47.TabIndex = 130
        Me.CheckBox47.Text = "Exportar"
        Me.CheckBox47.UseVisualStyleBackColor = True
        '
        'CheckBox46
        '
        Me.CheckBox46.AutoSize = True
        Me.CheckBox46.Location = New System.Drawing.Point(4, 60)
        Me.CheckBox46.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox46.Name = "CheckBox46"
        Me.CheckBox46.Size = New System.Drawing.Size(127, 17)
        Me.CheckBox46.TabIndex = 129
        Me.CheckBox46.Text = "Análise de Tendência"
        Me.CheckBox46.UseVisualStyleBackColor = True
        '
        'CheckBox45
        '
        Me.CheckBox45.AutoSize = True
        Me.CheckBox45.Location = New System.Drawing.Point(4, 39)
        Me.CheckBox45.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox45.Name = "CheckBox45"
        Me.CheckBox45.Size = New System.Drawing.Size(64, 17)
        Me.CheckBox45.TabIndex = 128
        Me.CheckBox45.Text = "Ranking"
        Me.CheckBox45.UseVisualStyleBackColor = True
        '
        'CheckBox44
        '
        Me.CheckBox44.AutoSize = True
        Me.CheckBox44.Location = New System.Drawing.Point(4, 18)
        Me.CheckBox44.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox44.Name = "CheckBox44"
        Me.CheckBox44.Size = New System.Drawing.Size(123, 17)
        Me.CheckBox44.TabIndex = 127
        Me.CheckBox44.Text = "Não mostrar cenário"
        Me.CheckBox44.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.CheckBox11)
        Me.GroupBox5.Controls.Add(Me.CheckBox8)
        Me.GroupBox5.Controls.Add(Me.tbcfonte3)
        Me.GroupBox5.Controls.Add(Me.ComboBox13)
        Me.GroupBox5.Controls.Add(Me.Label31)
        Me.GroupBox5.Controls.Add(Me.Label32)
        Me.GroupBox5.Controls.Add(Me.ComboBox14)
        Me.GroupBox5.Controls.Add(Me.Label33)
        Me.GroupBox5.Controls.Add(Me.ComboBox15)
        Me.GroupBox5.Controls.Add(Me.Label34)
        Me.GroupBox5.Location = New System.Drawing.Point(308, 136)
        Me.GroupBox5.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox5.Size = New System.Drawing.Size(292, 139)
        Me.GroupBox5.TabIndex = 116
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Conteúdo dos Campos"
        '
        'CheckBox11
        '
        Me.CheckBox11.AutoSize = True
        Me.CheckBox11.Location = New System.Drawing.Point(121, 117)
        Me.CheckBox11.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Size = New System.Drawing.Size(78, 17)
        Me.CheckBox11.TabIndex = 128
        Me.CheckBox11.Text = "Centralizar"
        Me.CheckBox11.UseVisualStyleBackColor = True
        '
        'CheckBox8
        '
        Me.CheckBox8.AutoSize = True
        Me.CheckBox8.Location = New System.Drawing.Point(19, 117)
        Me.CheckBox8.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(61, 17)
        Me.CheckBox8.TabIndex = 127
        Me.CheckBox8.Text = "Negrito"
        Me.CheckBox8.UseVisualStyleBackColor = True
        '
        'tbcfonte3
        '
        Me.tbcfonte3.FormattingEnabled = True
        Me.tbcfonte3.Items.AddRange(New Object() {"8", "9", "10", "11", "12", "13", "14", "15", "16"})
        Me.tbcfonte3.Location = New System.Drawing.Point(121, 94)
        Me.tbcfonte3.Name = "tbcfonte3"
        Me.tbcfonte3.Size = New System.Drawing.Size(87, 21)
        Me.tbcfonte3.TabIndex = 126
        '
        'ComboBox13
        '
        Me.ComboBox13.FormattingEnabled = True
        Me.ComboBox13.Location = New System.Drawing.Point(121, 50)
        Me.ComboBox13.Name = "ComboBox13"
        Me.ComboBox13.Size = New System.Drawing.Size(140, 21)
        Me.ComboBox13.TabIndex = 124
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.Label31.Location = New System.Drawing.Point(40, 29)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(75, 14)
        Me.Label31.TabIndex = 105
        Me.Label31.Text = "Cor do Fundo:"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(33, 74)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(82, 14)
        Me.Label32.TabIndex = 106
        Me.Label32.Text = "Nome da Fonte:"
        '
        'ComboBox14
        '
        Me.ComboBox14.FormattingEnabled = True
        Me.ComboBox14.Location = New System.Drawing.Point(121, 72)
        Me.ComboBox14.Name = "ComboBox14"
        Me.ComboBox14.Size = New System.Drawing.Size(140, 21)
        Me.ComboBox14.TabIndex = 125
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.Location = New System.Drawing.Point(16, 97)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(98, 14)
        Me.Label33.TabIndex = 107
        Me.Label33.Text = "Tamanho da Fonte:"
        '
        'ComboBox15
        '
        Me.ComboBox15.FormattingEnabled = True
        Me.ComboBox15.Location = New System.Drawing.Point(121, 23)
        Me.ComboBox15.Name = "ComboBox15"
        Me.ComboBox15.Size = New System.Drawing.Size(140, 21)
        Me.ComboBox15.TabIndex = 123
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.Label34.Location = New System.Drawing.Point(46, 54)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(70, 14)
        Me.Label34.TabIndex = 108
        Me.Label34.Text = "Cor da Letra:"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.tbcfonte2)
        Me.GroupBox4.Controls.Add(Me.ComboBox10)
        Me.GroupBox4.Controls.Add(Me.Label25)
        Me.GroupBox4.Controls.Add(Me.Label28)
        Me.GroupBox4.Controls.Add(Me.ComboBox11)
        Me.GroupBox4.Controls.Add(Me.Label29)
        Me.GroupBox4.Controls.Add(Me.ComboBox12)
        Me.GroupBox4.Controls.Add(Me.Label30)
        Me.GroupBox4.Location = New System.Drawing.Point(308, 2)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox4.Size = New System.Drawing.Size(292, 130)
        Me.GroupBox4.TabIndex = 115
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Nome dos campos"
        '
        'tbcfonte2
        '
        Me.tbcfonte2.FormattingEnabled = True
        Me.tbcfonte2.Items.AddRange(New Object() {"8", "9", "10", "11", "12", "13", "14", "15", "16"})
        Me.tbcfonte2.Location = New System.Drawing.Point(121, 98)
        Me.tbcfonte2.Name = "tbcfonte2"
        Me.tbcfonte2.Size = New System.Drawing.Size(87, 21)
        Me.tbcfonte2.TabIndex = 122
        '
        'ComboBox10
        '
        Me.ComboBox10.FormattingEnabled = True
        Me.ComboBox10.Location = New System.Drawing.Point(121, 50)
        Me.ComboBox10.Name = "ComboBox10"
        Me.ComboBox10.Size = New System.Drawing.Size(140, 21)
        Me.ComboBox10.TabIndex = 120
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.Label25.Location = New System.Drawing.Point(40, 29)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(75, 14)
        Me.Label25.TabIndex = 105
        Me.Label25.Text = "Cor do Fundo:"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(33, 74)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(82, 14)
        Me.Label28.TabIndex = 106
        Me.Label28.Text = "Nome da Fonte:"
        '
        'ComboBox11
        '
        Me.ComboBox11.FormattingEnabled = True
        Me.ComboBox11.Location = New System.Drawing.Point(121, 72)
        Me.ComboBox11.Name = "ComboBox11"
        Me.ComboBox11.Size = New System.Drawing.Size(140, 21)
        Me.ComboBox11.TabIndex = 121
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(16, 97)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(98, 14)
        Me.Label29.TabIndex = 107
        Me.Label29.Text = "Tamanho da Fonte:"
        '
        'ComboBox12
        '
        Me.ComboBox12.FormattingEnabled = True
        Me.ComboBox12.Location = New System.Drawing.Point(121, 23)
        Me.ComboBox12.Name = "ComboBox12"
        Me.ComboBox12.Size = New System.Drawing.Size(140, 21)
        Me.ComboBox12.TabIndex = 119
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.Label30.Location = New System.Drawing.Point(46, 54)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(70, 14)
        Me.Label30.TabIndex = 108
        Me.Label30.Text = "Cor da Letra:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.tbcfonte1)
        Me.GroupBox3.Controls.Add(Me.ComboBox6)
        Me.GroupBox3.Controls.Add(Me.Label21)
        Me.GroupBox3.Controls.Add(Me.Label22)
        Me.GroupBox3.Controls.Add(Me.ComboBox8)
        Me.GroupBox3.Controls.Add(Me.Label23)
        Me.GroupBox3.Controls.Add(Me.ComboBox9)
        Me.GroupBox3.Controls.Add(Me.Label24)
        Me.GroupBox3.Location = New System.Drawing.Point(2, 146)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox3.Size = New System.Drawing.Size(292, 124)
        Me.GroupBox3.TabIndex = 114
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Área de Filtros"
        '
        'tbcfonte1
        '
        Me.tbcfonte1.FormattingEnabled = True
        Me.tbcfonte1.Items.AddRange(New Object() {"8", "9", "10", "11", "12", "13", "14", "15", "16"})
        Me.tbcfonte1.Location = New System.Drawing.Point(121, 97)
        Me.tbcfonte1.Name = "tbcfonte1"
        Me.tbcfonte1.Size = New System.Drawing.Size(87, 21)
        Me.tbcfonte1.TabIndex = 118
        '
        'ComboBox6
        '
        Me.ComboBox6.FormattingEnabled = True
        Me.ComboBox6.Location = New System.Drawing.Point(121, 50)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.Size = New System.Drawing.Size(140, 21)
        Me.ComboBox6.TabIndex = 116
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.Label21.Location = New System.Drawing.Point(40, 29)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(75, 14)
        Me.Label21.TabIndex = 105
        Me.Label21.Text = "Cor do Fundo:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(33, 74)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(82, 14)
        Me.Label22.TabIndex = 106
        Me.Label22.Text = "Nome da Fonte:"
        '
        'ComboBox8
        '
        Me.ComboBox8.FormattingEnabled = True
        Me.ComboBox8.Location = New System.Drawing.Point(121, 72)
        Me.ComboBox8.Name = "ComboBox8"
        Me.ComboBox8.Size = New System.Drawing.Size(140, 21)
        Me.ComboBox8.TabIndex = 117
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(16, 97)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(98, 14)
        Me.Label23.TabIndex = 107
        Me.Label23.Text = "Tamanho da Fonte:"
        '
        'ComboBox9
        '
        Me.ComboBox9.FormattingEnabled = True
        Me.ComboBox9.Location = New System.Drawing.Point(121, 23)
        Me.ComboBox9.Name = "ComboBox9"
        Me.ComboBox9.Size = New System.Drawing.Size(140, 21)
        Me.ComboBox9.TabIndex = 115
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.Label24.Location = New System.Drawing.Point(46, 54)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(70, 14)
        Me.Label24.TabIndex = 108
        Me.Label24.Text = "Cor da Letra:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.tbcfonte)
        Me.GroupBox2.Controls.Add(Me.ComboBox4)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.ComboBox7)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.ComboBox5)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Location = New System.Drawing.Point(2, 2)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox2.Size = New System.Drawing.Size(292, 130)
        Me.GroupBox2.TabIndex = 113
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Célula"
        '
        'tbcfonte
        '
        Me.tbcfonte.FormattingEnabled = True
        Me.tbcfonte.Items.AddRange(New Object() {"8", "9", "10", "11", "12", "13", "14", "15", "16"})
        Me.tbcfonte.Location = New System.Drawing.Point(121, 98)
        Me.tbcfonte.Name = "tbcfonte"
        Me.tbcfonte.Size = New System.Drawing.Size(87, 21)
        Me.tbcfonte.TabIndex = 114
        '
        'ComboBox4
        '
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Location = New System.Drawing.Point(121, 50)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(140, 21)
        Me.ComboBox4.TabIndex = 112
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.Label18.Location = New System.Drawing.Point(40, 29)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(75, 14)
        Me.Label18.TabIndex = 105
        Me.Label18.Text = "Cor do Fundo:"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(33, 74)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(82, 14)
        Me.Label20.TabIndex = 106
        Me.Label20.Text = "Nome da Fonte:"
        '
        'ComboBox7
        '
        Me.ComboBox7.FormattingEnabled = True
        Me.ComboBox7.Location = New System.Drawing.Point(121, 72)
        Me.ComboBox7.Name = "ComboBox7"
        Me.ComboBox7.Size = New System.Drawing.Size(140, 21)
        Me.ComboBox7.TabIndex = 113
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(16, 97)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(98, 14)
        Me.Label19.TabIndex = 107
        Me.Label19.Text = "Tamanho da Fonte:"
        '
        'ComboBox5
        '
        Me.ComboBox5.FormattingEnabled = True
        Me.ComboBox5.Location = New System.Drawing.Point(121, 23)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(140, 21)
        Me.ComboBox5.TabIndex = 1
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.Label17.Location = New System.Drawing.Point(46, 54)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(70, 14)
        Me.Label17.TabIndex = 108
        Me.Label17.Text = "Cor da Letra:"
        '
        'XtraTabPage1
        '
        Me.XtraTabPage1.Controls.Add(Me.CheckBox35)
        Me.XtraTabPage1.Controls.Add(Me.ComboBox17)
        Me.XtraTabPage1.Controls.Add(Me.Label39)
        Me.XtraTabPage1.Controls.Add(Me.TextBox3)
        Me.XtraTabPage1.Controls.Add(Me.Label2)
        Me.XtraTabPage1.Controls.Add(Me.TextBox5)
        Me.XtraTabPage1.Controls.Add(Me.Label6)
        Me.XtraTabPage1.Controls.Add(Me.TextBox6)
        Me.XtraTabPage1.Controls.Add(Me.Label12)
        Me.XtraTabPage1.Controls.Add(Me.TextBox9)
        Me.XtraTabPage1.Controls.Add(Me.Label26)
        Me.XtraTabPage1.Controls.Add(Me.TextBox10)
        Me.XtraTabPage1.Controls.Add(Me.Label27)
        Me.XtraTabPage1.Controls.Add(Me.CheckBox24)
        Me.XtraTabPage1.Margin = New System.Windows.Forms.Padding(2)
        Me.XtraTabPage1.Name = "XtraTabPage1"
        Me.XtraTabPage1.Size = New System.Drawing.Size(1298, 307)
        Me.XtraTabPage1.Text = "Propriedades Comuns"
        '
        'CheckBox35
        '
        Me.CheckBox35.AutoSize = True
        Me.CheckBox35.Location = New System.Drawing.Point(22, 78)
        Me.CheckBox35.Name = "CheckBox35"
        Me.CheckBox35.Size = New System.Drawing.Size(186, 17)
        Me.CheckBox35.TabIndex = 193
        Me.CheckBox35.Text = "Solicitar login para alterar cenario"
        Me.CheckBox35.UseVisualStyleBackColor = True
        '
        'ComboBox17
        '
        Me.ComboBox17.FormattingEnabled = True
        Me.ComboBox17.Items.AddRange(New Object() {"SQL", "MySQL", "Oracle", "Firebird", "Postgre", "ODBC", "OLEDB", "Sybase"})
        Me.ComboBox17.Location = New System.Drawing.Point(88, 177)
        Me.ComboBox17.Margin = New System.Windows.Forms.Padding(2)
        Me.ComboBox17.Name = "ComboBox17"
        Me.ComboBox17.Size = New System.Drawing.Size(117, 21)
        Me.ComboBox17.TabIndex = 192
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(7, 180)
        Me.Label39.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(78, 13)
        Me.Label39.TabIndex = 191
        Me.Label39.Text = "Tipo(opcional):"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(68, 147)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(642, 21)
        Me.TextBox3.TabIndex = 190
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(7, 150)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 14)
        Me.Label2.TabIndex = 189
        Me.Label2.Text = "Conexão:"
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(336, 25)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(60, 21)
        Me.TextBox5.TabIndex = 181
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(268, 27)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(63, 14)
        Me.Label6.TabIndex = 187
        Me.Label6.Text = "Posic Esq:"
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(478, 24)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(60, 21)
        Me.TextBox6.TabIndex = 182
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(401, 30)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(77, 14)
        Me.Label12.TabIndex = 188
        Me.Label12.Text = "Posic Acima:"
        '
        'TextBox9
        '
        Me.TextBox9.Location = New System.Drawing.Point(336, 48)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(60, 21)
        Me.TextBox9.TabIndex = 183
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(278, 50)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(53, 14)
        Me.Label26.TabIndex = 185
        Me.Label26.Text = "Largura:"
        '
        'TextBox10
        '
        Me.TextBox10.Location = New System.Drawing.Point(478, 47)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(60, 21)
        Me.TextBox10.TabIndex = 184
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(432, 50)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(43, 14)
        Me.Label27.TabIndex = 186
        Me.Label27.Text = "Altura:"
        '
        'CheckBox24
        '
        Me.CheckBox24.AutoSize = True
        Me.CheckBox24.Location = New System.Drawing.Point(22, 23)
        Me.CheckBox24.Name = "CheckBox24"
        Me.CheckBox24.Size = New System.Drawing.Size(173, 17)
        Me.CheckBox24.TabIndex = 180
        Me.CheckBox24.Text = "Permitir só ADM excluir cenário"
        Me.CheckBox24.UseVisualStyleBackColor = True
        '
        'GridView1
        '
        Me.GridView1.AllowUserToAddRows = False
        Me.GridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.GridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GridView1.DefaultCellStyle = DataGridViewCellStyle5
        Me.GridView1.Location = New System.Drawing.Point(26, 414)
        Me.GridView1.Margin = New System.Windows.Forms.Padding(2)
        Me.GridView1.Name = "GridView1"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.GridView1.RowTemplate.Height = 24
        Me.GridView1.Size = New System.Drawing.Size(1306, 184)
        Me.GridView1.TabIndex = 90
        '
        'CheckBox15
        '
        Me.CheckBox15.AutoSize = True
        Me.CheckBox15.Location = New System.Drawing.Point(725, 48)
        Me.CheckBox15.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox15.Name = "CheckBox15"
        Me.CheckBox15.Size = New System.Drawing.Size(216, 17)
        Me.CheckBox15.TabIndex = 204
        Me.CheckBox15.Text = "Testar otimização (somente SQL Server)"
        Me.CheckBox15.UseVisualStyleBackColor = True
        Me.CheckBox15.Visible = False
        '
        'Form_bi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1342, 602)
        Me.Controls.Add(Me.CheckBox15)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.TextBox18)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.GridView1)
        Me.MainMenuStrip = Me.miniToolStrip
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "Form_bi"
        Me.Text = "Form_bi"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.TabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.TextBox1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.MemoEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.XtraTabPage1.ResumeLayout(False)
        Me.XtraTabPage1.PerformLayout()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
