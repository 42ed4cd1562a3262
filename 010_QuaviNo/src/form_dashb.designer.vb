Partial Class form_dashb
    Inherits System.Windows.Forms.Form

    'NOTA: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(form_dashb))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArquivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalvarESairToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalvarToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NovoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExcluirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CancelarToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AparênciaQuerysToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FonteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CorFundoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CorLetrasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripTextBox1 = New System.Windows.Forms.ToolStripTextBox()
        Me.TestarQueryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DicionárioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DefinirAlertaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditorDeQuerysToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditarConexõesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UnirDatasourceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UnirDatasourceToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.UnirConexõesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SepararColunasUnirExternoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ParâmetrosProcedureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GerarScriptETLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AgendarTarefasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.XtraTabControl2 = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPage5 = New DevExpress.XtraTab.XtraTabPage()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.TablePanel2 = New DevExpress.Utils.Layout.TablePanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.bi = New System.Windows.Forms.Label()
        Me.textbox3 = New DevExpress.XtraEditors.LabelControl()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.textbox2 = New DevExpress.XtraEditors.LabelControl()
        Me.textbox1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.XtraTabPage6 = New DevExpress.XtraTab.XtraTabPage()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.combobox3 = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.SimpleButton15 = New DevExpress.XtraEditors.SimpleButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.etl = New System.Windows.Forms.CheckBox()
        Me.wav = New System.Windows.Forms.TextBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.enviarnotificacao = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPage1 = New DevExpress.XtraTab.XtraTabPage()
        Me.textbox5 = New DevExpress.XtraEditors.MemoEdit()
        Me.XtraTabPage3 = New DevExpress.XtraTab.XtraTabPage()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.query_deletar = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.SimpleButton11 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton10 = New DevExpress.XtraEditors.SimpleButton()
        Me.cemacem = New System.Windows.Forms.CheckBox()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ComboBox4 = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.tabela_etl = New System.Windows.Forms.TextBox()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.manter_etl = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.MenuStrip2 = New System.Windows.Forms.MenuStrip()
        Me.AtualizarQueryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RecriarTabelaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SimpleButton12 = New DevExpress.XtraEditors.SimpleButton()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.conexao_etl = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.XtraTabPage4 = New DevExpress.XtraTab.XtraTabPage()
        Me.MemoEdit2 = New DevExpress.XtraEditors.MemoEdit()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.XtraTabControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl2.SuspendLayout()
        Me.XtraTabPage5.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.TablePanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TablePanel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.XtraTabPage6.SuspendLayout()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.combobox3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.XtraTabPage1.SuspendLayout()
        CType(Me.textbox5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage3.SuspendLayout()
        CType(Me.ComboBox4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.MenuStrip2.SuspendLayout()
        Me.XtraTabPage4.SuspendLayout()
        CType(Me.MemoEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArquivoToolStripMenuItem, Me.AparênciaQuerysToolStripMenuItem, Me.ToolStripTextBox1, Me.TestarQueryToolStripMenuItem, Me.DicionárioToolStripMenuItem, Me.DefinirAlertaToolStripMenuItem, Me.EditorDeQuerysToolStripMenuItem, Me.EditarConexõesToolStripMenuItem, Me.UnirDatasourceToolStripMenuItem, Me.ParâmetrosProcedureToolStripMenuItem, Me.GerarScriptETLToolStripMenuItem, Me.AgendarTarefasToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(4, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(1284, 27)
        Me.MenuStrip1.TabIndex = 89
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ArquivoToolStripMenuItem
        '
        Me.ArquivoToolStripMenuItem.BackColor = System.Drawing.SystemColors.Info
        Me.ArquivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SalvarESairToolStripMenuItem, Me.SalvarToolStripMenuItem1, Me.NovoToolStripMenuItem1, Me.ExcluirToolStripMenuItem, Me.CancelarToolStripMenuItem1})
        Me.ArquivoToolStripMenuItem.Image = CType(resources.GetObject("ArquivoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ArquivoToolStripMenuItem.Name = "ArquivoToolStripMenuItem"
        Me.ArquivoToolStripMenuItem.Size = New System.Drawing.Size(77, 23)
        Me.ArquivoToolStripMenuItem.Text = "Arquivo"
        '
        'SalvarESairToolStripMenuItem
        '
        Me.SalvarESairToolStripMenuItem.Image = CType(resources.GetObject("SalvarESairToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SalvarESairToolStripMenuItem.Name = "SalvarESairToolStripMenuItem"
        Me.SalvarESairToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.SalvarESairToolStripMenuItem.Text = "Salvar e Sair"
        '
        'SalvarToolStripMenuItem1
        '
        Me.SalvarToolStripMenuItem1.Image = CType(resources.GetObject("SalvarToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.SalvarToolStripMenuItem1.Name = "SalvarToolStripMenuItem1"
        Me.SalvarToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SalvarToolStripMenuItem1.Size = New System.Drawing.Size(145, 22)
        Me.SalvarToolStripMenuItem1.Text = "Salvar"
        '
        'NovoToolStripMenuItem1
        '
        Me.NovoToolStripMenuItem1.Image = CType(resources.GetObject("NovoToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.NovoToolStripMenuItem1.Name = "NovoToolStripMenuItem1"
        Me.NovoToolStripMenuItem1.Size = New System.Drawing.Size(145, 22)
        Me.NovoToolStripMenuItem1.Text = "Novo"
        '
        'ExcluirToolStripMenuItem
        '
        Me.ExcluirToolStripMenuItem.Image = CType(resources.GetObject("ExcluirToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ExcluirToolStripMenuItem.Name = "ExcluirToolStripMenuItem"
        Me.ExcluirToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.ExcluirToolStripMenuItem.Text = "Excluir"
        '
        'CancelarToolStripMenuItem1
        '
        Me.CancelarToolStripMenuItem1.Image = CType(resources.GetObject("CancelarToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.CancelarToolStripMenuItem1.Name = "CancelarToolStripMenuItem1"
        Me.CancelarToolStripMenuItem1.Size = New System.Drawing.Size(145, 22)
        Me.CancelarToolStripMenuItem1.Text = "Sair"
        '
        'AparênciaQuerysToolStripMenuItem
        '
        Me.AparênciaQuerysToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FonteToolStripMenuItem, Me.CorFundoToolStripMenuItem, Me.CorLetrasToolStripMenuItem})
        Me.AparênciaQuerysToolStripMenuItem.Image = CType(resources.GetObject("AparênciaQuerysToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AparênciaQuerysToolStripMenuItem.Name = "AparênciaQuerysToolStripMenuItem"
        Me.AparênciaQuerysToolStripMenuItem.Size = New System.Drawing.Size(128, 23)
        Me.AparênciaQuerysToolStripMenuItem.Text = "Aparência Querys"
        '
        'FonteToolStripMenuItem
        '
        Me.FonteToolStripMenuItem.Name = "FonteToolStripMenuItem"
        Me.FonteToolStripMenuItem.Size = New System.Drawing.Size(130, 22)
        Me.FonteToolStripMenuItem.Text = "Fonte"
        '
        'CorFundoToolStripMenuItem
        '
        Me.CorFundoToolStripMenuItem.Name = "CorFundoToolStripMenuItem"
        Me.CorFundoToolStripMenuItem.Size = New System.Drawing.Size(130, 22)
        Me.CorFundoToolStripMenuItem.Text = "Cor Fundo"
        '
        'CorLetrasToolStripMenuItem
        '
        Me.CorLetrasToolStripMenuItem.Name = "CorLetrasToolStripMenuItem"
        Me.CorLetrasToolStripMenuItem.Size = New System.Drawing.Size(130, 22)
        Me.CorLetrasToolStripMenuItem.Text = "Cor Letras"
        '
        'ToolStripTextBox1
        '
        Me.ToolStripTextBox1.Enabled = False
        Me.ToolStripTextBox1.Name = "ToolStripTextBox1"
        Me.ToolStripTextBox1.Size = New System.Drawing.Size(151, 23)
        '
        'TestarQueryToolStripMenuItem
        '
        Me.TestarQueryToolStripMenuItem.Image = CType(resources.GetObject("TestarQueryToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TestarQueryToolStripMenuItem.Name = "TestarQueryToolStripMenuItem"
        Me.TestarQueryToolStripMenuItem.Size = New System.Drawing.Size(100, 23)
        Me.TestarQueryToolStripMenuItem.Text = "Testar Query"
        '
        'DicionárioToolStripMenuItem
        '
        Me.DicionárioToolStripMenuItem.Image = CType(resources.GetObject("DicionárioToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DicionárioToolStripMenuItem.Name = "DicionárioToolStripMenuItem"
        Me.DicionárioToolStripMenuItem.Size = New System.Drawing.Size(89, 23)
        Me.DicionárioToolStripMenuItem.Text = "Dicionário"
        '
        'DefinirAlertaToolStripMenuItem
        '
        Me.DefinirAlertaToolStripMenuItem.Name = "DefinirAlertaToolStripMenuItem"
        Me.DefinirAlertaToolStripMenuItem.Size = New System.Drawing.Size(86, 23)
        Me.DefinirAlertaToolStripMenuItem.Text = "Definir alerta"
        Me.DefinirAlertaToolStripMenuItem.Visible = False
        '
        'EditorDeQuerysToolStripMenuItem
        '
        Me.EditorDeQuerysToolStripMenuItem.Image = CType(resources.GetObject("EditorDeQuerysToolStripMenuItem.Image"), System.Drawing.Image)
        Me.EditorDeQuerysToolStripMenuItem.Name = "EditorDeQuerysToolStripMenuItem"
        Me.EditorDeQuerysToolStripMenuItem.Size = New System.Drawing.Size(122, 23)
        Me.EditorDeQuerysToolStripMenuItem.Text = "Editor de Querys"
        '
        'EditarConexõesToolStripMenuItem
        '
        Me.EditarConexõesToolStripMenuItem.Image = CType(resources.GetObject("EditarConexõesToolStripMenuItem.Image"), System.Drawing.Image)
        Me.EditarConexõesToolStripMenuItem.Name = "EditarConexõesToolStripMenuItem"
        Me.EditarConexõesToolStripMenuItem.Size = New System.Drawing.Size(120, 23)
        Me.EditarConexõesToolStripMenuItem.Text = "Editar Conexões"
        '
        'UnirDatasourceToolStripMenuItem
        '
        Me.UnirDatasourceToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UnirDatasourceToolStripMenuItem1, Me.UnirConexõesToolStripMenuItem, Me.SepararColunasUnirExternoToolStripMenuItem1})
        Me.UnirDatasourceToolStripMenuItem.Image = CType(resources.GetObject("UnirDatasourceToolStripMenuItem.Image"), System.Drawing.Image)
        Me.UnirDatasourceToolStripMenuItem.Name = "UnirDatasourceToolStripMenuItem"
        Me.UnirDatasourceToolStripMenuItem.Size = New System.Drawing.Size(71, 23)
        Me.UnirDatasourceToolStripMenuItem.Text = "Uniões"
        '
        'UnirDatasourceToolStripMenuItem1
        '
        Me.UnirDatasourceToolStripMenuItem1.Name = "UnirDatasourceToolStripMenuItem1"
        Me.UnirDatasourceToolStripMenuItem1.Size = New System.Drawing.Size(227, 22)
        Me.UnirDatasourceToolStripMenuItem1.Text = "Unir Datasources"
        '
        'UnirConexõesToolStripMenuItem
        '
        Me.UnirConexõesToolStripMenuItem.Name = "UnirConexõesToolStripMenuItem"
        Me.UnirConexõesToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.UnirConexõesToolStripMenuItem.Text = "Unir Conexões"
        '
        'SepararColunasUnirExternoToolStripMenuItem1
        '
        Me.SepararColunasUnirExternoToolStripMenuItem1.Name = "SepararColunasUnirExternoToolStripMenuItem1"
        Me.SepararColunasUnirExternoToolStripMenuItem1.Size = New System.Drawing.Size(227, 22)
        Me.SepararColunasUnirExternoToolStripMenuItem1.Text = "Separar colunas/Unir Externo"
        '
        'ParâmetrosProcedureToolStripMenuItem
        '
        Me.ParâmetrosProcedureToolStripMenuItem.Image = CType(resources.GetObject("ParâmetrosProcedureToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ParâmetrosProcedureToolStripMenuItem.Name = "ParâmetrosProcedureToolStripMenuItem"
        Me.ParâmetrosProcedureToolStripMenuItem.Size = New System.Drawing.Size(152, 23)
        Me.ParâmetrosProcedureToolStripMenuItem.Text = "Parâmetros Procedure"
        '
        'GerarScriptETLToolStripMenuItem
        '
        Me.GerarScriptETLToolStripMenuItem.Image = CType(resources.GetObject("GerarScriptETLToolStripMenuItem.Image"), System.Drawing.Image)
        Me.GerarScriptETLToolStripMenuItem.Name = "GerarScriptETLToolStripMenuItem"
        Me.GerarScriptETLToolStripMenuItem.Size = New System.Drawing.Size(117, 23)
        Me.GerarScriptETLToolStripMenuItem.Text = "Gerar Script ETL"
        Me.GerarScriptETLToolStripMenuItem.Visible = False
        '
        'AgendarTarefasToolStripMenuItem
        '
        Me.AgendarTarefasToolStripMenuItem.Image = CType(resources.GetObject("AgendarTarefasToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AgendarTarefasToolStripMenuItem.Name = "AgendarTarefasToolStripMenuItem"
        Me.AgendarTarefasToolStripMenuItem.Size = New System.Drawing.Size(119, 23)
        Me.AgendarTarefasToolStripMenuItem.Text = "Agendar Tarefas"
        Me.AgendarTarefasToolStripMenuItem.Visible = False
        '
        'XtraTabControl2
        '
        Me.XtraTabControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.XtraTabControl2.Location = New System.Drawing.Point(0, 27)
        Me.XtraTabControl2.Name = "XtraTabControl2"
        Me.XtraTabControl2.SelectedTabPage = Me.XtraTabPage5
        Me.XtraTabControl2.Size = New System.Drawing.Size(1284, 166)
        Me.XtraTabControl2.TabIndex = 92
        Me.XtraTabControl2.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage5, Me.XtraTabPage6})
        '
        'XtraTabPage5
        '
        Me.XtraTabPage5.Controls.Add(Me.GroupControl1)
        Me.XtraTabPage5.Name = "XtraTabPage5"
        Me.XtraTabPage5.Size = New System.Drawing.Size(1278, 138)
        Me.XtraTabPage5.Text = "Conexão"
        '
        'GroupControl1
        '
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.TablePanel2)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(1278, 138)
        Me.GroupControl1.TabIndex = 93
        '
        'TablePanel2
        '
        Me.TablePanel2.Columns.AddRange(New DevExpress.Utils.Layout.TablePanelColumn() {New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 56.3!)})
        Me.TablePanel2.Controls.Add(Me.Panel1)
        Me.TablePanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TablePanel2.Location = New System.Drawing.Point(2, 20)
        Me.TablePanel2.Name = "TablePanel2"
        Me.TablePanel2.Rows.AddRange(New DevExpress.Utils.Layout.TablePanelRow() {New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 113.0!)})
        Me.TablePanel2.Size = New System.Drawing.Size(1274, 116)
        Me.TablePanel2.TabIndex = 0
        '
        'Panel1
        '
        Me.TablePanel2.SetColumn(Me.Panel1, 0)
        Me.Panel1.Controls.Add(Me.bi)
        Me.Panel1.Controls.Add(Me.textbox3)
        Me.Panel1.Controls.Add(Me.ComboBox2)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.textbox2)
        Me.Panel1.Controls.Add(Me.textbox1)
        Me.Panel1.Controls.Add(Me.ComboBox1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.TablePanel2.SetRow(Me.Panel1, 0)
        Me.Panel1.Size = New System.Drawing.Size(1268, 110)
        Me.Panel1.TabIndex = 0
        '
        'bi
        '
        Me.bi.AutoSize = True
        Me.bi.Location = New System.Drawing.Point(405, 16)
        Me.bi.Name = "bi"
        Me.bi.Size = New System.Drawing.Size(0, 13)
        Me.bi.TabIndex = 213
        Me.bi.Visible = False
        '
        'textbox3
        '
        Me.textbox3.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.textbox3.Location = New System.Drawing.Point(374, 66)
        Me.textbox3.Name = "textbox3"
        Me.textbox3.Size = New System.Drawing.Size(708, 30)
        Me.textbox3.TabIndex = 125
        '
        'ComboBox2
        '
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(95, 72)
        Me.ComboBox2.Margin = New System.Windows.Forms.Padding(2)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(272, 21)
        Me.ComboBox2.TabIndex = 124
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(19, 75)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(79, 13)
        Me.Label5.TabIndex = 123
        Me.Label5.Text = "Conexão Web:"
        '
        'textbox2
        '
        Me.textbox2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.textbox2.Location = New System.Drawing.Point(374, 30)
        Me.textbox2.Name = "textbox2"
        Me.textbox2.Size = New System.Drawing.Size(708, 30)
        Me.textbox2.TabIndex = 122
        '
        'textbox1
        '
        Me.textbox1.FormattingEnabled = True
        Me.textbox1.Location = New System.Drawing.Point(95, 8)
        Me.textbox1.Margin = New System.Windows.Forms.Padding(2)
        Me.textbox1.Name = "textbox1"
        Me.textbox1.Size = New System.Drawing.Size(272, 21)
        Me.textbox1.TabIndex = 121
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(95, 39)
        Me.ComboBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(272, 21)
        Me.ComboBox1.TabIndex = 120
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(46, 42)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 13)
        Me.Label2.TabIndex = 119
        Me.Label2.Text = "Conexão:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 11)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(95, 13)
        Me.Label1.TabIndex = 118
        Me.Label1.Text = "Nome datasource:"
        '
        'XtraTabPage6
        '
        Me.XtraTabPage6.Controls.Add(Me.GroupControl2)
        Me.XtraTabPage6.Name = "XtraTabPage6"
        Me.XtraTabPage6.Size = New System.Drawing.Size(1278, 138)
        Me.XtraTabPage6.Text = "Opções"
        '
        'GroupControl2
        '
        Me.GroupControl2.Controls.Add(Me.combobox3)
        Me.GroupControl2.Controls.Add(Me.SimpleButton15)
        Me.GroupControl2.Controls.Add(Me.Label7)
        Me.GroupControl2.Controls.Add(Me.etl)
        Me.GroupControl2.Controls.Add(Me.wav)
        Me.GroupControl2.Controls.Add(Me.CheckBox4)
        Me.GroupControl2.Controls.Add(Me.Label4)
        Me.GroupControl2.Controls.Add(Me.enviarnotificacao)
        Me.GroupControl2.Controls.Add(Me.CheckBox3)
        Me.GroupControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl2.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(1278, 138)
        Me.GroupControl2.TabIndex = 215
        '
        'combobox3
        '
        Me.combobox3.Location = New System.Drawing.Point(142, 180)
        Me.combobox3.Name = "combobox3"
        Me.combobox3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.combobox3.Size = New System.Drawing.Size(219, 20)
        Me.combobox3.TabIndex = 227
        '
        'SimpleButton15
        '
        Me.SimpleButton15.Location = New System.Drawing.Point(471, 215)
        Me.SimpleButton15.Name = "SimpleButton15"
        Me.SimpleButton15.Size = New System.Drawing.Size(75, 23)
        Me.SimpleButton15.TabIndex = 230
        Me.SimpleButton15.Text = "Selecionar"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(70, 187)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(67, 13)
        Me.Label7.TabIndex = 226
        Me.Label7.Text = "Enviar email:"
        '
        'etl
        '
        Me.etl.AutoSize = True
        Me.etl.Location = New System.Drawing.Point(30, 39)
        Me.etl.Margin = New System.Windows.Forms.Padding(2)
        Me.etl.Name = "etl"
        Me.etl.Size = New System.Drawing.Size(72, 17)
        Me.etl.TabIndex = 224
        Me.etl.Text = "modo ETL"
        Me.etl.UseVisualStyleBackColor = True
        '
        'wav
        '
        Me.wav.Enabled = False
        Me.wav.Location = New System.Drawing.Point(142, 219)
        Me.wav.Name = "wav"
        Me.wav.Size = New System.Drawing.Size(323, 21)
        Me.wav.TabIndex = 229
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Location = New System.Drawing.Point(30, 60)
        Me.CheckBox4.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(122, 17)
        Me.CheckBox4.TabIndex = 214
        Me.CheckBox4.Text = "Emitir som ao mudar"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(25, 222)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(112, 13)
        Me.Label4.TabIndex = 228
        Me.Label4.Text = "Arquivo de som (wav):"
        '
        'enviarnotificacao
        '
        Me.enviarnotificacao.AutoSize = True
        Me.enviarnotificacao.Location = New System.Drawing.Point(181, 39)
        Me.enviarnotificacao.Margin = New System.Windows.Forms.Padding(2)
        Me.enviarnotificacao.Name = "enviarnotificacao"
        Me.enviarnotificacao.Size = New System.Drawing.Size(112, 17)
        Me.enviarnotificacao.TabIndex = 225
        Me.enviarnotificacao.Text = "Enviar Notificação"
        Me.enviarnotificacao.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(181, 60)
        Me.CheckBox3.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(108, 17)
        Me.CheckBox3.TabIndex = 213
        Me.CheckBox3.Text = "Exibir Notificação"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControl1.Location = New System.Drawing.Point(0, 193)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.XtraTabPage1
        Me.XtraTabControl1.Size = New System.Drawing.Size(1284, 556)
        Me.XtraTabControl1.TabIndex = 93
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage1, Me.XtraTabPage3, Me.XtraTabPage4})
        '
        'XtraTabPage1
        '
        Me.XtraTabPage1.Controls.Add(Me.textbox5)
        Me.XtraTabPage1.Name = "XtraTabPage1"
        Me.XtraTabPage1.Size = New System.Drawing.Size(1278, 528)
        Me.XtraTabPage1.Text = "Query"
        '
        'textbox5
        '
        Me.textbox5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.textbox5.Location = New System.Drawing.Point(0, 0)
        Me.textbox5.Name = "textbox5"
        Me.textbox5.Properties.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.textbox5.Properties.Appearance.Options.UseBackColor = True
        Me.textbox5.Size = New System.Drawing.Size(1278, 528)
        Me.textbox5.TabIndex = 0
        '
        'XtraTabPage3
        '
        Me.XtraTabPage3.Controls.Add(Me.Label15)
        Me.XtraTabPage3.Controls.Add(Me.query_deletar)
        Me.XtraTabPage3.Controls.Add(Me.Label14)
        Me.XtraTabPage3.Controls.Add(Me.SimpleButton11)
        Me.XtraTabPage3.Controls.Add(Me.SimpleButton10)
        Me.XtraTabPage3.Controls.Add(Me.cemacem)
        Me.XtraTabPage3.Controls.Add(Me.TextBox9)
        Me.XtraTabPage3.Controls.Add(Me.Label13)
        Me.XtraTabPage3.Controls.Add(Me.Label12)
        Me.XtraTabPage3.Controls.Add(Me.CheckBox7)
        Me.XtraTabPage3.Controls.Add(Me.TextBox8)
        Me.XtraTabPage3.Controls.Add(Me.Label11)
        Me.XtraTabPage3.Controls.Add(Me.ComboBox4)
        Me.XtraTabPage3.Controls.Add(Me.Label10)
        Me.XtraTabPage3.Controls.Add(Me.tabela_etl)
        Me.XtraTabPage3.Controls.Add(Me.CheckBox6)
        Me.XtraTabPage3.Controls.Add(Me.manter_etl)
        Me.XtraTabPage3.Controls.Add(Me.GroupBox1)
        Me.XtraTabPage3.Controls.Add(Me.SimpleButton12)
        Me.XtraTabPage3.Controls.Add(Me.Label9)
        Me.XtraTabPage3.Controls.Add(Me.TextBox7)
        Me.XtraTabPage3.Controls.Add(Me.conexao_etl)
        Me.XtraTabPage3.Controls.Add(Me.Label8)
        Me.XtraTabPage3.Name = "XtraTabPage3"
        Me.XtraTabPage3.Size = New System.Drawing.Size(1278, 528)
        Me.XtraTabPage3.Text = "ETL"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Red
        Me.Label15.Location = New System.Drawing.Point(613, 83)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(202, 13)
        Me.Label15.TabIndex = 237
        Me.Label15.Text = "exemplo: where minha_data>=getdate()-3"
        '
        'query_deletar
        '
        Me.query_deletar.Location = New System.Drawing.Point(230, 80)
        Me.query_deletar.Margin = New System.Windows.Forms.Padding(2)
        Me.query_deletar.Name = "query_deletar"
        Me.query_deletar.Size = New System.Drawing.Size(378, 21)
        Me.query_deletar.TabIndex = 236
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(60, 83)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(165, 13)
        Me.Label14.TabIndex = 235
        Me.Label14.Text = "WHERE para deletar tabela ETL:"
        '
        'SimpleButton11
        '
        Me.SimpleButton11.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.SimpleButton11.Appearance.Options.UseFont = True
        Me.SimpleButton11.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.SimpleButton11.ImageOptions.Image = CType(resources.GetObject("SimpleButton11.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton11.Location = New System.Drawing.Point(745, 157)
        Me.SimpleButton11.Margin = New System.Windows.Forms.Padding(2)
        Me.SimpleButton11.Name = "SimpleButton11"
        Me.SimpleButton11.Size = New System.Drawing.Size(140, 34)
        Me.SimpleButton11.TabIndex = 234
        Me.SimpleButton11.Text = "Agendar Tarefa"
        '
        'SimpleButton10
        '
        Me.SimpleButton10.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.SimpleButton10.Appearance.Options.UseFont = True
        Me.SimpleButton10.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.SimpleButton10.ImageOptions.Image = CType(resources.GetObject("SimpleButton10.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton10.Location = New System.Drawing.Point(603, 156)
        Me.SimpleButton10.Margin = New System.Windows.Forms.Padding(2)
        Me.SimpleButton10.Name = "SimpleButton10"
        Me.SimpleButton10.Size = New System.Drawing.Size(138, 36)
        Me.SimpleButton10.TabIndex = 233
        Me.SimpleButton10.Text = "Gerar Script ETL"
        '
        'cemacem
        '
        Me.cemacem.AutoSize = True
        Me.cemacem.Location = New System.Drawing.Point(63, 9)
        Me.cemacem.Name = "cemacem"
        Me.cemacem.Size = New System.Drawing.Size(136, 17)
        Me.cemacem.TabIndex = 232
        Me.cemacem.Text = "Inserir em lotes de 100"
        Me.cemacem.UseVisualStyleBackColor = True
        '
        'TextBox9
        '
        Me.TextBox9.Location = New System.Drawing.Point(603, 46)
        Me.TextBox9.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(413, 21)
        Me.TextBox9.TabIndex = 231
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(410, 54)
        Me.Label13.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(189, 13)
        Me.Label13.TabIndex = 230
        Me.Label13.Text = "Campos data (separados por virgula):"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(508, 34)
        Me.Label12.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(53, 13)
        Me.Label12.TabIndex = 229
        Me.Label12.Text = "TO_DATE"
        '
        'CheckBox7
        '
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.Location = New System.Drawing.Point(467, 34)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(123, 17)
        Me.CheckBox7.TabIndex = 228
        Me.CheckBox7.Text = "Usar formato Oracle"
        Me.CheckBox7.UseVisualStyleBackColor = True
        '
        'TextBox8
        '
        Me.TextBox8.Location = New System.Drawing.Point(603, 9)
        Me.TextBox8.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(251, 21)
        Me.TextBox8.TabIndex = 227
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(359, 12)
        Me.Label11.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(231, 13)
        Me.Label11.TabIndex = 226
        Me.Label11.Text = "Formato data(opcional. Exemplo: yyy-MM-dd):"
        '
        'ComboBox4
        '
        Me.ComboBox4.Location = New System.Drawing.Point(212, 106)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ComboBox4.Size = New System.Drawing.Size(182, 20)
        Me.ComboBox4.TabIndex = 225
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(51, 113)
        Me.Label10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(156, 13)
        Me.Label10.TabIndex = 216
        Me.Label10.Text = "Outros datasources de origem:"
        '
        'tabela_etl
        '
        Me.tabela_etl.Location = New System.Drawing.Point(143, 157)
        Me.tabela_etl.Margin = New System.Windows.Forms.Padding(2)
        Me.tabela_etl.Name = "tabela_etl"
        Me.tabela_etl.Size = New System.Drawing.Size(251, 21)
        Me.tabela_etl.TabIndex = 215
        '
        'CheckBox6
        '
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Location = New System.Drawing.Point(63, 30)
        Me.CheckBox6.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(171, 17)
        Me.CheckBox6.TabIndex = 214
        Me.CheckBox6.Text = "Não Gerar em banco de dados"
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'manter_etl
        '
        Me.manter_etl.AutoSize = True
        Me.manter_etl.Location = New System.Drawing.Point(63, 60)
        Me.manter_etl.Name = "manter_etl"
        Me.manter_etl.Size = New System.Drawing.Size(136, 17)
        Me.manter_etl.TabIndex = 208
        Me.manter_etl.Text = "Manter dados ao rodar"
        Me.manter_etl.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TextBox6)
        Me.GroupBox1.Controls.Add(Me.MenuStrip2)
        Me.GroupBox1.Location = New System.Drawing.Point(20, 195)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(865, 325)
        Me.GroupBox1.TabIndex = 207
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Query para criar tabela"
        '
        'TextBox6
        '
        Me.TextBox6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextBox6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox6.Location = New System.Drawing.Point(3, 41)
        Me.TextBox6.Multiline = True
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox6.Size = New System.Drawing.Size(859, 281)
        Me.TextBox6.TabIndex = 111
        '
        'MenuStrip2
        '
        Me.MenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AtualizarQueryToolStripMenuItem, Me.RecriarTabelaToolStripMenuItem})
        Me.MenuStrip2.Location = New System.Drawing.Point(3, 17)
        Me.MenuStrip2.Name = "MenuStrip2"
        Me.MenuStrip2.Size = New System.Drawing.Size(859, 24)
        Me.MenuStrip2.TabIndex = 0
        Me.MenuStrip2.Text = "MenuStrip2"
        '
        'AtualizarQueryToolStripMenuItem
        '
        Me.AtualizarQueryToolStripMenuItem.Image = CType(resources.GetObject("AtualizarQueryToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AtualizarQueryToolStripMenuItem.Name = "AtualizarQueryToolStripMenuItem"
        Me.AtualizarQueryToolStripMenuItem.Size = New System.Drawing.Size(114, 20)
        Me.AtualizarQueryToolStripMenuItem.Text = "Atualizar query"
        '
        'RecriarTabelaToolStripMenuItem
        '
        Me.RecriarTabelaToolStripMenuItem.Image = CType(resources.GetObject("RecriarTabelaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RecriarTabelaToolStripMenuItem.Name = "RecriarTabelaToolStripMenuItem"
        Me.RecriarTabelaToolStripMenuItem.Size = New System.Drawing.Size(117, 20)
        Me.RecriarTabelaToolStripMenuItem.Text = "(Re)Criar Tabela"
        '
        'SimpleButton12
        '
        Me.SimpleButton12.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.SimpleButton12.Appearance.Options.UseFont = True
        Me.SimpleButton12.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.SimpleButton12.ImageOptions.Image = CType(resources.GetObject("SimpleButton12.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton12.Location = New System.Drawing.Point(444, 156)
        Me.SimpleButton12.Margin = New System.Windows.Forms.Padding(2)
        Me.SimpleButton12.Name = "SimpleButton12"
        Me.SimpleButton12.Size = New System.Drawing.Size(146, 36)
        Me.SimpleButton12.TabIndex = 206
        Me.SimpleButton12.Text = "Executar Agora"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(60, 160)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(83, 13)
        Me.Label9.TabIndex = 122
        Me.Label9.Text = "Tabela a Inserir:"
        '
        'TextBox7
        '
        Me.TextBox7.Enabled = False
        Me.TextBox7.Location = New System.Drawing.Point(289, 131)
        Me.TextBox7.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(727, 21)
        Me.TextBox7.TabIndex = 120
        '
        'conexao_etl
        '
        Me.conexao_etl.FormattingEnabled = True
        Me.conexao_etl.Location = New System.Drawing.Point(143, 131)
        Me.conexao_etl.Margin = New System.Windows.Forms.Padding(2)
        Me.conexao_etl.Name = "conexao_etl"
        Me.conexao_etl.Size = New System.Drawing.Size(142, 21)
        Me.conexao_etl.TabIndex = 118
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(55, 134)
        Me.Label8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(89, 13)
        Me.Label8.TabIndex = 116
        Me.Label8.Text = "Conexão destino:"
        '
        'XtraTabPage4
        '
        Me.XtraTabPage4.Controls.Add(Me.MemoEdit2)
        Me.XtraTabPage4.Name = "XtraTabPage4"
        Me.XtraTabPage4.Size = New System.Drawing.Size(1278, 528)
        Me.XtraTabPage4.Text = "Query tabela ETL (opcional)"
        '
        'MemoEdit2
        '
        Me.MemoEdit2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MemoEdit2.Location = New System.Drawing.Point(0, 0)
        Me.MemoEdit2.Name = "MemoEdit2"
        Me.MemoEdit2.Properties.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.MemoEdit2.Properties.Appearance.Options.UseBackColor = True
        Me.MemoEdit2.Size = New System.Drawing.Size(1278, 528)
        Me.MemoEdit2.TabIndex = 1
        '
        'form_dashb
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1284, 749)
        Me.Controls.Add(Me.XtraTabControl1)
        Me.Controls.Add(Me.XtraTabControl2)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Name = "form_dashb"
        Me.Text = "form_dashb"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.XtraTabControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl2.ResumeLayout(False)
        Me.XtraTabPage5.ResumeLayout(False)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.TablePanel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TablePanel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.XtraTabPage6.ResumeLayout(False)
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        Me.GroupControl2.PerformLayout()
        CType(Me.combobox3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.XtraTabPage1.ResumeLayout(False)
        CType(Me.textbox5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage3.ResumeLayout(False)
        Me.XtraTabPage3.PerformLayout()
        CType(Me.ComboBox4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.MenuStrip2.ResumeLayout(False)
        Me.MenuStrip2.PerformLayout()
        Me.XtraTabPage4.ResumeLayout(False)
        CType(Me.MemoEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
