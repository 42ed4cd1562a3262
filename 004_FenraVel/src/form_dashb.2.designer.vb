Partial Class form_dashb
    Inherits System.Windows.Forms.Form

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Ele pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(form_dashb))
        MenuStrip1 = New MenuStrip()
        ArquivoToolStripMenuItem = New ToolStripMenuItem()
        SalvarESairToolStripMenuItem = New ToolStripMenuItem()
        SalvarToolStripMenuItem1 = New ToolStripMenuItem()
        NovoToolStripMenuItem1 = New ToolStripMenuItem()
        ExcluirToolStripMenuItem = New ToolStripMenuItem()
        CancelarToolStripMenuItem1 = New ToolStripMenuItem()
        AparênciaQuerysToolStripMenuItem = New ToolStripMenuItem()
        FonteToolStripMenuItem = New ToolStripMenuItem()
        CorFundoToolStripMenuItem = New ToolStripMenuItem()
        CorLetrasToolStripMenuItem = New ToolStripMenuItem()
        ToolStripTextBox1 = New ToolStripTextBox()
        TestarQueryToolStripMenuItem = New ToolStripMenuItem()
        DicionárioToolStripMenuItem = New ToolStripMenuItem()
        DefinirAlertaToolStripMenuItem = New ToolStripMenuItem()
        EditorDeQuerysToolStripMenuItem = New ToolStripMenuItem()
        EditarConexõesToolStripMenuItem = New ToolStripMenuItem()
        UnirDatasourceToolStripMenuItem = New ToolStripMenuItem()
        UnirDatasourceToolStripMenuItem1 = New ToolStripMenuItem()
        UnirConexõesToolStripMenuItem = New ToolStripMenuItem()
        SepararColunasUnirExternoToolStripMenuItem1 = New ToolStripMenuItem()
        ParâmetrosProcedureToolStripMenuItem = New ToolStripMenuItem()
        GerarScriptETLToolStripMenuItem = New ToolStripMenuItem()
        AgendarTarefasToolStripMenuItem = New ToolStripMenuItem()
        XtraTabControl2 = New DevExpress.XtraTab.XtraTabControl()
        XtraTabPage5 = New DevExpress.XtraTab.XtraTabPage()
        GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        TablePanel2 = New DevExpress.Utils.Layout.TablePanel()
        Panel1 = New Panel()
        bi = New Label()
        textbox3 = New DevExpress.XtraEditors.LabelControl()
        ComboBox2 = New ComboBox()
        Label5 = New Label()
        textbox2 = New DevExpress.XtraEditors.LabelControl()
        textbox1 = New ComboBox()
        ComboBox1 = New ComboBox()
        Label2 = New Label()
        Label1 = New Label()
        XtraTabPage6 = New DevExpress.XtraTab.XtraTabPage()
        GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        etlunico = New CheckBox()
        offline = New CheckBox()
        combobox3 = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        SimpleButton15 = New DevExpress.XtraEditors.SimpleButton()
        Label7 = New Label()
        etl = New CheckBox()
        wav = New TextBox()
        CheckBox4 = New CheckBox()
        Label4 = New Label()
        enviarnotificacao = New CheckBox()
        CheckBox3 = New CheckBox()
        XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        xx = New DevExpress.XtraTab.XtraTabPage()
        textbox5t = New DevExpress.XtraEditors.MemoEdit()
        XtraTabPage1 = New DevExpress.XtraTab.XtraTabPage()
        textbox5 = New DevExpress.XtraEditors.MemoEdit()
        XtraTabPage3 = New DevExpress.XtraTab.XtraTabPage()
        Label15 = New Label()
        query_deletar = New TextBox()
        Label14 = New Label()
        SimpleButton11 = New DevExpress.XtraEditors.SimpleButton()
        SimpleButton10 = New DevExpress.XtraEditors.SimpleButton()
        cemacem = New CheckBox()
        TextBox9 = New TextBox()
        Label13 = New Label()
        CheckBox7 = New CheckBox()
        TextBox8 = New TextBox()
        Label11 = New Label()
        ComboBox4 = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Label10 = New Label()
        tabela_etl = New TextBox()
        CheckBox6 = New CheckBox()
        manter_etl = New CheckBox()
        GroupBox1 = New GroupBox()
        TextBox6 = New TextBox()
        MenuStrip2 = New MenuStrip()
        AtualizarQueryToolStripMenuItem = New ToolStripMenuItem()
        RecriarTabelaToolStripMenuItem = New ToolStripMenuItem()
        SimpleButton12 = New DevExpress.XtraEditors.SimpleButton()
        Label9 = New Label()
        TextBox7 = New TextBox()
        conexao_etl = New ComboBox()
        Label8 = New Label()
        XtraTabPage4 = New DevExpress.XtraTab.XtraTabPage()
        MemoEdit2 = New DevExpress.XtraEditors.MemoEdit()
        MenuStrip1.SuspendLayout()
        CType(XtraTabControl2, ComponentModel.ISupportInitialize).BeginInit()
        XtraTabControl2.SuspendLayout()
        XtraTabPage5.SuspendLayout()
        CType(GroupControl1, ComponentModel.ISupportInitialize).BeginInit()
        GroupControl1.SuspendLayout()
        CType(TablePanel2, ComponentModel.ISupportInitialize).BeginInit()
        TablePanel2.SuspendLayout()
        Panel1.SuspendLayout()
        XtraTabPage6.SuspendLayout()
        CType(GroupControl2, ComponentModel.ISupportInitialize).BeginInit()
        GroupControl2.SuspendLayout()
        CType(combobox3.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(XtraTabControl1, ComponentModel.ISupportInitialize).BeginInit()
        XtraTabControl1.SuspendLayout()
        xx.SuspendLayout()
        CType(textbox5t.Properties, ComponentModel.ISupportInitialize).BeginInit()
        XtraTabPage1.SuspendLayout()
        CType(textbox5.Properties, ComponentModel.ISupportInitialize).BeginInit()
        XtraTabPage3.SuspendLayout()
        CType(ComboBox4.Properties, ComponentModel.ISupportInitialize).BeginInit()
        GroupBox1.SuspendLayout()
        MenuStrip2.SuspendLayout()
        XtraTabPage4.SuspendLayout()
        CType(MemoEdit2.Properties, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' MenuStrip1
        ' 
        MenuStrip1.Items.AddRange(New ToolStripItem() {ArquivoToolStripMenuItem, AparênciaQuerysToolStripMenuItem, ToolStripTextBox1, TestarQueryToolStripMenuItem, DicionárioToolStripMenuItem, DefinirAlertaToolStripMenuItem, EditorDeQuerysToolStripMenuItem, EditarConexõesToolStripMenuItem, UnirDatasourceToolStripMenuItem, ParâmetrosProcedureToolStripMenuItem, GerarScriptETLToolStripMenuItem, AgendarTarefasToolStripMenuItem})
        MenuStrip1.Location = New Point(0, 0)
        MenuStrip1.Name = "MenuStrip1"
        MenuStrip1.Padding = New Padding(4, 2, 0, 2)
        MenuStrip1.Size = New Size(1028, 27)
        MenuStrip1.TabIndex = 89
        MenuStrip1.Text = "MenuStrip1"
        ' 
        ' ArquivoToolStripMenuItem
        ' 
        ArquivoToolStripMenuItem.BackColor = SystemColors.Info
        ArquivoToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {SalvarESairToolStripMenuItem, SalvarToolStripMenuItem1, NovoToolStripMenuItem1, ExcluirToolStripMenuItem, CancelarToolStripMenuItem1})
        ArquivoToolStripMenuItem.Image = CType(resources.GetObject("ArquivoToolStripMenuItem.Image"), Image)
        ArquivoToolStripMenuItem.Name = "ArquivoToolStripMenuItem"
        ArquivoToolStripMenuItem.Size = New Size(77, 23)
        ArquivoToolStripMenuItem.Text = "Arquivo"
        ' 
        ' SalvarESairToolStripMenuItem
        ' 
        SalvarESairToolStripMenuItem.Image = CType(resources.GetObject("SalvarESairToolStripMenuItem.Image"), Image)
        SalvarESairToolStripMenuItem.Name = "SalvarESairToolStripMenuItem"
        SalvarESairToolStripMenuItem.Size = New Size(145, 22)
        SalvarESairToolStripMenuItem.Text = "Salvar e Sair"
        ' 
        ' SalvarToolStripMenuItem1
        ' 
        SalvarToolStripMenuItem1.Image = CType(resources.GetObject("SalvarToolStripMenuItem1.Image"), Image)
        SalvarToolStripMenuItem1.Name = "SalvarToolStripMenuItem1"
        SalvarToolStripMenuItem1.ShortcutKeys = Keys.Control Or Keys.S
        SalvarToolStripMenuItem1.Size = New Size(145, 22)
        SalvarToolStripMenuItem1.Text = "Salvar"
        ' 
        ' NovoToolStripMenuItem1
        ' 
        NovoToolStripMenuItem1.Image = CType(resources.GetObject("NovoToolStripMenuItem1.Image"), Image)
        NovoToolStripMenuItem1.Name = "NovoToolStripMenuItem1"
        NovoToolStripMenuItem1.Size = New Size(145, 22)
        NovoToolStripMenuItem1.Text = "Novo"
        ' 
        ' ExcluirToolStripMenuItem
        ' 
        ExcluirToolStripMenuItem.Image = CType(resources.GetObject("ExcluirToolStripMenuItem.Image"), Image)
        ExcluirToolStripMenuItem.Name = "ExcluirToolStripMenuItem"
        ExcluirToolStripMenuItem.Size = New Size(145, 22)
        ExcluirToolStripMenuItem.Text = "Excluir"
        ' 
        ' CancelarToolStripMenuItem1
        ' 
        CancelarToolStripMenuItem1.Image = CType(resources.GetObject("CancelarToolStripMenuItem1.Image"), Image)
        CancelarToolStripMenuItem1.Name = "CancelarToolStripMenuItem1"
        CancelarToolStripMenuItem1.Size = New Size(145, 22)
        CancelarToolStripMenuItem1.Text = "Sair"
        ' 
        ' AparênciaQuerysToolStripMenuItem
        ' 
        AparênciaQuerysToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {FonteToolStripMenuItem, CorFundoToolStripMenuItem, CorLetrasToolStripMenuItem})
        AparênciaQuerysToolStripMenuItem.Image = CType(resources.GetObject("AparênciaQuerysToolStripMenuItem.Image"), Image)
        AparênciaQuerysToolStripMenuItem.Name = "AparênciaQuerysToolStripMenuItem"
        AparênciaQuerysToolStripMenuItem.Size = New Size(128, 23)
        AparênciaQuerysToolStripMenuItem.Text = "Aparência Querys"
        ' 
        ' FonteToolStripMenuItem
        ' 
        FonteToolStripMenuItem.Name = "FonteToolStripMenuItem"
        FonteToolStripMenuItem.Size = New Size(130, 22)
        FonteToolStripMenuItem.Text = "Fonte"
        ' 
        ' CorFundoToolStripMenuItem
        ' 
        CorFundoToolStripMenuItem.Name = "CorFundoToolStripMenuItem"
        CorFundoToolStripMenuItem.Size = New Size(130, 22)
        CorFundoToolStripMenuItem.Text = "Cor Fundo"
        ' 
        ' CorLetrasToolStripMenuItem
        ' 
        CorLetrasToolStripMenuItem.Name = "CorLetrasToolStripMenuItem"
        CorLetrasToolStripMenuItem.Size = New Size(130, 22)
        CorLetrasToolStripMenuItem.Text = "Cor Letras"
        ' 
        ' ToolStripTextBox1
        ' 
        ToolStripTextBox1.Enabled = False
        ToolStripTextBox1.Font = New Font("Segoe UI", 9F)
        ToolStripTextBox1.Name = "ToolStripTextBox1"
        ToolStripTextBox1.Size = New Size(151, 23)
        ' 
        ' TestarQueryToolStripMenuItem
        ' 
        TestarQueryToolStripMenuItem.Image = CType(resources.GetObject("TestarQueryToolStripMenuItem.Image"), Image)
        TestarQueryToolStripMenuItem.Name = "TestarQueryToolStripMenuItem"
        TestarQueryToolStripMenuItem.Size = New Size(100, 23)
        TestarQueryToolStripMenuItem.Text = "Testar Query"
        ' 
        ' DicionárioToolStripMenuItem
        ' 
        DicionárioToolStripMenuItem.Image = CType(resources.GetObject("DicionárioToolStripMenuItem.Image"), Image)
        DicionárioToolStripMenuItem.Name = "DicionárioToolStripMenuItem"
        DicionárioToolStripMenuItem.Size = New Size(89, 23)
        DicionárioToolStripMenuItem.Text = "Dicionário"
        ' 
        ' DefinirAlertaToolStripMenuItem
        ' 
        DefinirAlertaToolStripMenuItem.Name = "DefinirAlertaToolStripMenuItem"
        DefinirAlertaToolStripMenuItem.Size = New Size(86, 23)
        DefinirAlertaToolStripMenuItem.Text = "Definir alerta"
        DefinirAlertaToolStripMenuItem.Visible = False
        ' 
        ' EditorDeQuerysToolStripMenuItem
        ' 
        EditorDeQuerysToolStripMenuItem.Image = CType(resources.GetObject("EditorDeQuerysToolStripMenuItem.Image"), Image)
        EditorDeQuerysToolStripMenuItem.Name = "EditorDeQuerysToolStripMenuItem"
        EditorDeQuerysToolStripMenuItem.Size = New Size(122, 23)
        EditorDeQuerysToolStripMenuItem.Text = "Editor de Querys"
        ' 
        ' EditarConexõesToolStripMenuItem
        ' 
        EditarConexõesToolStripMenuItem.Image = CType(resources.GetObject("EditarConexõesToolStripMenuItem.Image"), Image)
        EditarConexõesToolStripMenuItem.Name = "EditarConexõesToolStripMenuItem"
        EditarConexõesToolStripMenuItem.Size = New Size(120, 23)
        EditarConexõesToolStripMenuItem.Text = "Editar Conexões"
        ' 
        ' UnirDatasourceToolStripMenuItem
        ' 
        UnirDatasourceToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {UnirDatasourceToolStripMenuItem1, UnirConexõesToolStripMenuItem, SepararColunasUnirExternoToolStripMenuItem1})
        UnirDatasourceToolStripMenuItem.Image = CType(resources.GetObject("UnirDatasourceToolStripMenuItem.Image"), Image)
        UnirDatasourceToolStripMenuItem.Name = "UnirDatasourceToolStripMenuItem"
        UnirDatasourceToolStripMenuItem.Size = New Size(71, 23)
        UnirDatasourceToolStripMenuItem.Text = "Uniões"
        ' 
        ' UnirDatasourceToolStripMenuItem1
        ' 
        UnirDatasourceToolStripMenuItem1.Name = "UnirDatasourceToolStripMenuItem1"
        UnirDatasourceToolStripMenuItem1.Size = New Size(227, 22)
        UnirDatasourceToolStripMenuItem1.Text = "Unir Datasources"
        ' 
        ' UnirConexõesToolStripMenuItem
        ' 
        UnirConexõesToolStripMenuItem.Name = "UnirConexõesToolStripMenuItem"
        UnirConexõesToolStripMenuItem.Size = New Size(227, 22)
        UnirConexõesToolStripMenuItem.Text = "Unir Conexões"
        ' 
        ' SepararColunasUnirExternoToolStripMenuItem1
        ' 
        SepararColunasUnirExternoToolStripMenuItem1.Name = "SepararColunasUnirExternoToolStripMenuItem1"
        SepararColunasUnirExternoToolStripMenuItem1.Size = New Size(227, 22)
        SepararColunasUnirExternoToolStripMenuItem1.Text = "Separar colunas/Unir Externo"
        ' 
        ' ParâmetrosProcedureToolStripMenuItem
        ' 
        ParâmetrosProcedureToolStripMenuItem.Image = CType(resources.GetObject("ParâmetrosProcedureToolStripMenuItem.Image"), Image)
        ParâmetrosProcedureToolStripMenuItem.Name = "ParâmetrosProcedureToolStripMenuItem"
        ParâmetrosProcedureToolStripMenuItem.Size = New Size(152, 23)
        ParâmetrosProcedureToolStripMenuItem.Text = "Parâmetros Procedure"
        ' 
        ' GerarScriptETLToolStripMenuItem
        ' 
        GerarScriptETLToolStripMenuItem.Image = CType(resources.GetObject("GerarScriptETLToolStripMenuItem.Image"), Image)
        GerarScriptETLToolStripMenuItem.Name = "GerarScriptETLToolStripMenuItem"
        GerarScriptETLToolStripMenuItem.Size = New Size(117, 23)
        GerarScriptETLToolStripMenuItem.Text = "Gerar Script ETL"
        GerarScriptETLToolStripMenuItem.Visible = False
        ' 
        ' AgendarTarefasToolStripMenuItem
        ' 
        AgendarTarefasToolStripMenuItem.Image = CType(resources.GetObject("AgendarTarefasToolStripMenuItem.Image"), Image)
        AgendarTarefasToolStripMenuItem.Name = "AgendarTarefasToolStripMenuItem"
        AgendarTarefasToolStripMenuItem.Size = New Size(119, 23)
        AgendarTarefasToolStripMenuItem.Text = "Agendar Tarefas"
        AgendarTarefasToolStripMenuItem.Visible = False
        ' 
        ' XtraTabControl2
        ' 
        XtraTabControl2.Dock = DockStyle.Top
        XtraTabControl2.Location = New Point(0, 27)
        XtraTabControl2.Name = "XtraTabControl2"
        XtraTabControl2.SelectedTabPage = XtraTabPage5
        XtraTabControl2.Size = New Size(1028, 166)
        XtraTabControl2.TabIndex = 92
        XtraTabControl2.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {XtraTabPage5, XtraTabPage6})
        ' 
        ' XtraTabPage5
        ' 
        XtraTabPage5.Controls.Add(GroupControl1)
        XtraTabPage5.Name = "XtraTabPage5"
        XtraTabPage5.Size = New Size(1026, 141)
        XtraTabPage5.Text = "Conexão"
        ' 
        ' GroupControl1
        ' 
        GroupControl1.AppearanceCaption.Font = New Font("Tahoma", 8.25F, FontStyle.Bold)
        GroupControl1.AppearanceCaption.Options.UseFont = True
        GroupControl1.Controls.Add(TablePanel2)
        GroupControl1.Dock = DockStyle.Fill
        GroupControl1.Location = New Point(0, 0)
        GroupControl1.Name = "GroupControl1"
        GroupControl1.Size = New Size(1026, 141)
        GroupControl1.TabIndex = 93
        ' 
        ' TablePanel2
        ' 
        TablePanel2.Columns.AddRange(New DevExpress.Utils.Layout.TablePanelColumn() {New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 56.3F)})
        TablePanel2.Controls.Add(Panel1)
        TablePanel2.Dock = DockStyle.Fill
        TablePanel2.Location = New Point(2, 23)
        TablePanel2.Name = "TablePanel2"
        TablePanel2.Rows.AddRange(New DevExpress.Utils.Layout.TablePanelRow() {New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 113F)})
        TablePanel2.Size = New Size(1022, 116)
        TablePanel2.TabIndex = 0
        ' 
        ' Panel1
        ' 
        TablePanel2.SetColumn(Panel1, 0)
        Panel1.Controls.Add(bi)
        Panel1.Controls.Add(textbox3)
        Panel1.Controls.Add(ComboBox2)
        Panel1.Controls.Add(Label5)
        Panel1.Controls.Add(textbox2)
        Panel1.Controls.Add(textbox1)
        Panel1.Controls.Add(ComboBox1)
        Panel1.Controls.Add(Label2)
        Panel1.Controls.Add(Label1)
        Panel1.Dock = DockStyle.Fill
        Panel1.Location = New Point(3, 3)
        Panel1.Name = "Panel1"
        TablePanel2.SetRow(Panel1, 0)
        Panel1.Size = New Size(1016, 110)
        Panel1.TabIndex = 0
        ' 
        ' bi
        ' 
        bi.AutoSize = True
        bi.Location = New Point(405, 16)
        bi.Name = "bi"
        bi.Size = New Size(0, 13)
        bi.TabIndex = 213
        bi.Visible = False
        ' 
        ' textbox3
        ' 
        textbox3.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        textbox3.Location = New Point(374, 66)
        textbox3.Name = "textbox3"
        textbox3.Size = New Size(708, 30)
        textbox3.TabIndex = 125
        ' 
        ' ComboBox2
        ' 
        ComboBox2.FormattingEnabled = True
        ComboBox2.Location = New Point(95, 72)
        ComboBox2.Margin = New Padding(2)
        ComboBox2.Name = "ComboBox2"
        ComboBox2.Size = New Size(272, 21)
        ComboBox2.TabIndex = 124
        ' 
        ' Label5
        ' 
        Label5.AutoSize = True
        Label5.Location = New Point(19, 75)
        Label5.Margin = New Padding(2, 0, 2, 0)
        Label5.Name = "Label5"
        Label5.Size = New Size(79, 13)
        Label5.TabIndex = 123
        Label5.Text = "Conexão Web:"
        ' 
        ' textbox2
        ' 
        textbox2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        textbox2.Location = New Point(374, 30)
        textbox2.Name = "textbox2"
        textbox2.Size = New Size(708, 30)
        textbox2.TabIndex = 122
        ' 
        ' textbox1
        ' 
        textbox1.FormattingEnabled = True
        textbox1.Location = New Point(95, 8)
        textbox1.Margin = New Padding(2)
        textbox1.Name = "textbox1"
        textbox1.Size = New Size(272, 21)
        textbox1.TabIndex = 121
        ' 
        ' ComboBox1
        ' 
        ComboBox1.FormattingEnabled = True
        ComboBox1.Location = New Point(95, 39)
        ComboBox1.Margin = New Padding(2)
        ComboBox1.Name = "ComboBox1"
        ComboBox1.Size = New Size(272, 21)
        ComboBox1.TabIndex = 120
        ' 
        ' Label2
        ' 
        Label2.AutoSize = True
        Label2.Font = New Font("Microsoft Sans Serif", 7.8F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label2.ForeColor = SystemColors.ControlText
        Label2.Location = New Point(46, 42)
        Label2.Margin = New Padding(2, 0, 2, 0)
        Label2.Name = "Label2"
        Label2.Size = New Size(52, 13)
        Label2.TabIndex = 119
        Label2.Text = "Conexão:"
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.Location = New Point(3, 11)
        Label1.Margin = New Padding(2, 0, 2, 0)
        Label1.Name = "Label1"
        Label1.Size = New Size(95, 13)
        Label1.TabIndex = 118
        Label1.Text = "Nome datasource:"
        ' 
        ' XtraTabPage6
        ' 
        XtraTabPage6.Controls.Add(GroupControl2)
        XtraTabPage6.Name = "XtraTabPage6"
        XtraTabPage6.Size = New Size(1022, 138)
        XtraTabPage6.Text = "Opções"
        ' 
        ' GroupControl2
        ' 
        GroupControl2.Controls.Add(etlunico)
        GroupControl2.Controls.Add(offline)
        GroupControl2.Controls.Add(combobox3)
        GroupControl2.Controls.Add(SimpleButton15)
        GroupControl2.Controls.Add(Label7)
        GroupControl2.Controls.Add(etl)
        GroupControl2.Controls.Add(wav)
        GroupControl2.Controls.Add(CheckBox4)
        GroupControl2.Controls.Add(Label4)
        GroupControl2.Controls.Add(enviarnotificacao)
        GroupControl2.Controls.Add(CheckBox3)
        GroupControl2.Dock = DockStyle.Fill
        GroupControl2.Location = New Point(0, 0)
        GroupControl2.Name = "GroupControl2"
        GroupControl2.Size = New Size(1022, 138)
        GroupControl2.TabIndex = 215
        ' 
        ' etlunico
        ' 
        etlunico.AutoSize = True
        etlunico.Location = New Point(60, 60)
        etlunico.Margin = New Padding(2)
        etlunico.Name = "etlunico"
        etlunico.Size = New Size(165, 17)
        etlunico.TabIndex = 232
        etlunico.Text = "Somente executar query ETL"
        etlunico.UseVisualStyleBackColor = True
        ' 
        ' offline
        ' 
        offline.AutoSize = True
        offline.Location = New Point(30, 81)
        offline.Margin = New Padding(2)
        offline.Name = "offline"
        offline.Size = New Size(85, 17)
        offline.TabIndex = 231
        offline.Text = "Modo offline"
        offline.UseVisualStyleBackColor = True
        ' 
        ' combobox3
        ' 
        combobox3.Location = New Point(142, 180)
        combobox3.Name = "combobox3"
        combobox3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        combobox3.Size = New Size(219, 20)
        combobox3.TabIndex = 227
        ' 
        ' SimpleButton15
        ' 
        SimpleButton15.Location = New Point(471, 215)
        SimpleButton15.Name = "SimpleButton15"
        SimpleButton15.Size = New Size(75, 23)
        SimpleButton15.TabIndex = 230
        SimpleButton15.Text = "Selecionar"
        ' 
        ' Label7
        ' 
        Label7.AutoSize = True
        Label7.Font = New Font("Microsoft Sans Serif", 7.8F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label7.ForeColor = SystemColors.ControlText
        Label7.Location = New Point(70, 187)
        Label7.Margin = New Padding(2, 0, 2, 0)
        Label7.Name = "Label7"
        Label7.Size = New Size(67, 13)
        Label7.TabIndex = 226
        Label7.Text = "Enviar email:"
        ' 
        ' etl
        ' 
        etl.AutoSize = True
        etl.Location = New Point(30, 39)
        etl.Margin = New Padding(2)
        etl.Name = "etl"
        etl.Size = New Size(72, 17)
        etl.TabIndex = 224
        etl.Text = "Modo ETL"
        etl.UseVisualStyleBackColor = True
        ' 
        ' wav
        ' 
        wav.Enabled = False
        wav.Location = New Point(142, 219)
        wav.Name = "wav"
        wav.Size = New Size(323, 21)
        wav.TabIndex = 229
        ' 
        ' CheckBox4
        ' 
        CheckBox4.AutoSize = True
        CheckBox4.Location = New Point(328, 81)
        CheckBox4.Margin = New Padding(2)
        CheckBox4.Name = "CheckBox4"
        CheckBox4.Size = New Size(122, 17)
        CheckBox4.TabIndex = 214
        CheckBox4.Text = "Emitir som ao mudar"
        CheckBox4.UseVisualStyleBackColor = True
        ' 
        ' Label4
        ' 
        Label4.AutoSize = True
        Label4.Font = New Font("Microsoft Sans Serif", 7.8F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label4.ForeColor = SystemColors.ControlText
        Label4.Location = New Point(25, 222)
        Label4.Margin = New Padding(2, 0, 2, 0)
        Label4.Name = "Label4"
        Label4.Size = New Size(112, 13)
        Label4.TabIndex = 228
        Label4.Text = "Arquivo de som (wav):"
        ' 
        ' enviarnotificacao
        ' 
        enviarnotificacao.AutoSize = True
        enviarnotificacao.Location = New Point(328, 39)
        enviarnotificacao.Margin = New Padding(2)
        enviarnotificacao.Name = "enviarnotificacao"
        enviarnotificacao.Size = New Size(112, 17)
        enviarnotificacao.TabIndex = 225
        enviarnotificacao.Text = "Enviar Notificação"
        enviarnotificacao.UseVisualStyleBackColor = True
        ' 
        ' CheckBox3
        ' 
        CheckBox3.AutoSize = True
        CheckBox3.Location = New Point(328, 60)
        CheckBox3.Margin = New Padding(2)
        CheckBox3.Name = "CheckBox3"
        CheckBox3.Size = New Size(108, 17)
        CheckBox3.TabIndex = 213
        CheckBox3.Text = "Exibir Notificação"
        CheckBox3.UseVisualStyleBackColor = True
        ' 
        ' XtraTabControl1
        ' 
        XtraTabControl1.Dock = DockStyle.Fill
        XtraTabControl1.Location = New Point(0, 193)
        XtraTabControl1.Name = "XtraTabControl1"
        XtraTabControl1.SelectedTabPage = xx
        XtraTabControl1.Size = New Size(1028, 556)
        XtraTabControl1.TabIndex = 93
        XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {XtraTabPage1, XtraTabPage3, XtraTabPage4, xx})
        ' 
        ' xx
        ' 
        xx.Controls.Add(textbox5t)
        xx.Name = "xx"
        xx.Size = New Size(1022, 528)
        xx.Text = "Query (TOP ou Limit) para Relatório"
        ' 
        ' textbox5t
        ' 
        textbox5t.Dock = DockStyle.Fill
        textbox5t.Location = New Point(0, 0)
        textbox5t.Name = "textbox5t"
        textbox5t.Properties.Appearance.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        textbox5t.Properties.Appearance.Options.UseBackColor = True
        textbox5t.Size = New Size(1022, 528)
        textbox5t.TabIndex = 1
        ' 
        ' XtraTabPage1
        ' 
        XtraTabPage1.Controls.Add(textbox5)
        XtraTabPage1.Name = "XtraTabPage1"
        XtraTabPage1.Size = New Size(1022, 528)
        XtraTabPage1.Text = "Query"
        ' 
        ' textbox5
        ' 
        textbox5.Dock = DockStyle.Fill
        textbox5.Location = New Point(0, 0)
        textbox5.Name = "textbox5"
        textbox5.Properties.Appearance.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        textbox5.Properties.Appearance.Options.UseBackColor = True
        textbox5.Size = New Size(1022, 528)
        textbox5.TabIndex = 0
        ' 
        ' XtraTabPage3
        ' 
        XtraTabPage3.Controls.Add(Label15)
        XtraTabPage3.Controls.Add(query_deletar)
        XtraTabPage3.Controls.Add(Label14)
        XtraTabPage3.Controls.Add(SimpleButton11)
        XtraTabPage3.Controls.Add(SimpleButton10)
        XtraTabPage3.Controls.Add(cemacem)
        XtraTabPage3.Controls.Add(TextBox9)
        XtraTabPage3.Controls.Add(Label13)
        XtraTabPage3.Controls.Add(CheckBox7)
        XtraTabPage3.Controls.Add(TextBox8)
        XtraTabPage3.Controls.Add(Label11)
        XtraTabPage3.Controls.Add(ComboBox4)
        XtraTabPage3.Controls.Add(Label10)
        XtraTabPage3.Controls.Add(tabela_etl)
        XtraTabPage3.Controls.Add(CheckBox6)
        XtraTabPage3.Controls.Add(manter_etl)
        XtraTabPage3.Controls.Add(GroupBox1)
        XtraTabPage3.Controls.Add(SimpleButton12)
        XtraTabPage3.Controls.Add(Label9)
        XtraTabPage3.Controls.Add(TextBox7)
        XtraTabPage3.Controls.Add(conexao_etl)
        XtraTabPage3.Controls.Add(Label8)
        XtraTabPage3.Name = "XtraTabPage3"
        XtraTabPage3.Size = New Size(1026, 531)
        XtraTabPage3.Text = "ETL"
        ' 
        ' Label15
        ' 
        Label15.AutoSize = True
        Label15.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label15.ForeColor = Color.Red
        Label15.Location = New Point(613, 83)
        Label15.Name = "Label15"
        Label15.Size = New Size(202, 13)
        Label15.TabIndex = 237
        Label15.Text = "exemplo: where minha_data>=getdate()-3"
        ' 
        ' query_deletar
        ' 
        query_deletar.Location = New Point(230, 80)
        query_deletar.Margin = New Padding(2)
        query_deletar.Name = "query_deletar"
        query_deletar.Size = New Size(378, 21)
        query_deletar.TabIndex = 236
        ' 
        ' Label14
        ' 
        Label14.AutoSize = True
        Label14.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label14.Location = New Point(60, 83)
        Label14.Name = "Label14"
        Label14.Size = New Size(165, 13)
        Label14.TabIndex = 235
        Label14.Text = "WHERE para deletar tabela ETL:"
        ' 
        ' SimpleButton11
        ' 
        SimpleButton11.Appearance.Font = New Font("Verdana", 7.8F)
        SimpleButton11.Appearance.Options.UseFont = True
        SimpleButton11.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        SimpleButton11.ImageOptions.Image = CType(resources.GetObject("SimpleButton11.ImageOptions.Image"), Image)
        SimpleButton11.Location = New Point(745, 157)
        SimpleButton11.Margin = New Padding(2)
        SimpleButton11.Name = "SimpleButton11"
        SimpleButton11.Size = New Size(140, 34)
        SimpleButton11.TabIndex = 234
        SimpleButton11.Text = "Agendar Tarefa"
        ' 
        ' SimpleButton10
        ' 
        SimpleButton10.Appearance.Font = New Font("Verdana", 7.8F)
        SimpleButton10.Appearance.Options.UseFont = True
        SimpleButton10.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        SimpleButton10.ImageOptions.Image = CType(resources.GetObject("SimpleButton10.ImageOptions.Image"), Image)
        SimpleButton10.Location = New Point(603, 156)
        SimpleButton10.Margin = New Padding(2)
        SimpleButton10.Name = "SimpleButton10"
        SimpleButton10.Size = New Size(138, 36)
        SimpleButton10.TabIndex = 233
        SimpleButton10.Text = "Gerar Script ETL"
        ' 
        ' cemacem
        ' 
        cemacem.AutoSize = True
        cemacem.Location = New Point(63, 9)
        cemacem.Name = "cemacem"
        cemacem.Size = New Size(136, 17)
        cemacem.TabIndex = 232
        cemacem.Text = "Inserir em lotes de 100"
        cemacem.UseVisualStyleBackColor = True
        ' 
        ' TextBox9
        ' 
        TextBox9.Location = New Point(603, 46)
        TextBox9.Margin = New Padding(2)
        TextBox9.Name = "TextBox9"
        TextBox9.Size = New Size(413, 21)
        TextBox9.TabIndex = 231
        ' 
        ' Label13
        ' 
        Label13.AutoSize = True
        Label13.Location = New Point(410, 54)
        Label13.Margin = New Padding(2, 0, 2, 0)
        Label13.Name = "Label13"
        Label13.Size = New Size(189, 13)
        Label13.TabIndex = 230
        Label13.Text = "Campos data (separados por virgula):"
        ' 
        ' CheckBox7
        ' 
        CheckBox7.AutoSize = True
        CheckBox7.Location = New Point(413, 34)
        CheckBox7.Name = "CheckBox7"
        CheckBox7.Size = New Size(174, 17)
        CheckBox7.TabIndex = 228
        CheckBox7.Text = "Usar formato To_Date - Oracle"
        CheckBox7.UseVisualStyleBackColor = True
        ' 
        ' TextBox8
        ' 
        TextBox8.Location = New Point(603, 9)
        TextBox8.Margin = New Padding(2)
        TextBox8.Name = "TextBox8"
        TextBox8.Size = New Size(251, 21)
        TextBox8.TabIndex = 227
        ' 
        ' Label11
        ' 
        Label11.AutoSize = True
        Label11.Location = New Point(359, 12)
        Label11.Margin = New Padding(2, 0, 2, 0)
        Label11.Name = "Label11"
        Label11.Size = New Size(231, 13)
        Label11.TabIndex = 226
        Label11.Text = "Formato data(opcional. Exemplo: yyy-MM-dd):"
        ' 
        ' ComboBox4
        ' 
        ComboBox4.Location = New Point(212, 106)
        ComboBox4.Name = "ComboBox4"
        ComboBox4.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        ComboBox4.Size = New Size(182, 20)
        ComboBox4.TabIndex = 225
        ' 
        ' Label10
        ' 
        Label10.AutoSize = True
        Label10.Location = New Point(51, 113)
        Label10.Margin = New Padding(2, 0, 2, 0)
        Label10.Name = "Label10"
        Label10.Size = New Size(156, 13)
        Label10.TabIndex = 216
        Label10.Text = "Outros datasources de origem:"
        ' 
        ' tabela_etl
        ' 
        tabela_etl.Location = New Point(143, 157)
        tabela_etl.Margin = New Padding(2)
        tabela_etl.Name = "tabela_etl"
        tabela_etl.Size = New Size(251, 21)
        tabela_etl.TabIndex = 215
        ' 
        ' CheckBox6
        ' 
        CheckBox6.AutoSize = True
        CheckBox6.Location = New Point(63, 30)
        CheckBox6.Margin = New Padding(2)
        CheckBox6.Name = "CheckBox6"
        CheckBox6.Size = New Size(171, 17)
        CheckBox6.TabIndex = 214
        CheckBox6.Text = "Não Gerar em banco de dados"
        CheckBox6.UseVisualStyleBackColor = True
        ' 
        ' manter_etl
        ' 
        manter_etl.AutoSize = True
        manter_etl.Location = New Point(63, 60)
        manter_etl.Name = "manter_etl"
        manter_etl.Size = New Size(136, 17)
        manter_etl.TabIndex = 208
        manter_etl.Text = "Manter dados ao rodar"
        manter_etl.UseVisualStyleBackColor = True
        ' 
        ' GroupBox1
        ' 
        GroupBox1.Controls.Add(TextBox6)
        GroupBox1.Controls.Add(MenuStrip2)
        GroupBox1.Location = New Point(20, 195)
        GroupBox1.Name = "GroupBox1"
        GroupBox1.Size = New Size(865, 325)
        GroupBox1.TabIndex = 207
        GroupBox1.TabStop = False
        GroupBox1.Text = "Query para criar tabela"
        ' 
        ' TextBox6
        ' 
        TextBox6.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        TextBox6.Dock = DockStyle.Fill
        TextBox6.Location = New Point(3, 41)
        TextBox6.Multiline = True
        TextBox6.Name = "TextBox6"
        TextBox6.ScrollBars = ScrollBars.Both
        TextBox6.Size = New Size(859, 281)
        TextBox6.TabIndex = 111
        ' 
        ' MenuStrip2
        ' 
        MenuStrip2.Items.AddRange(New ToolStripItem() {AtualizarQueryToolStripMenuItem, RecriarTabelaToolStripMenuItem})
        MenuStrip2.Location = New Point(3, 17)
        MenuStrip2.Name = "MenuStrip2"
        MenuStrip2.Size = New Size(859, 24)
        MenuStrip2.TabIndex = 0
        MenuStrip2.Text = "MenuStrip2"
        ' 
        ' AtualizarQueryToolStripMenuItem
        ' 
        AtualizarQueryToolStripMenuItem.Image = CType(resources.GetObject("AtualizarQueryToolStripMenuItem.Image"), Image)
        AtualizarQueryToolStripMenuItem.Name = "AtualizarQueryToolStripMenuItem"
        AtualizarQueryToolStripMenuItem.Size = New Size(114, 20)
        AtualizarQueryToolStripMenuItem.Text = "Atualizar query"
        ' 
        ' RecriarTabelaToolStripMenuItem
        ' 
        RecriarTabelaToolStripMenuItem.Image = CType(resources.GetObject("RecriarTabelaToolStripMenuItem.Image"), Image)
        RecriarTabelaToolStripMenuItem.Name = "RecriarTabelaToolStripMenuItem"
        RecriarTabelaToolStripMenuItem.Size = New Size(117, 20)
        RecriarTabelaToolStripMenuItem.Text = "(Re)Criar Tabela"
        ' 
        ' SimpleButton12
        ' 
        SimpleButton12.Appearance.Font = New Font("Verdana", 7.8F)
        SimpleButton12.Appearance.Options.UseFont = True
        SimpleButton12.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        SimpleButton12.ImageOptions.Image = CType(resources.GetObject("SimpleButton12.ImageOptions.Image"), Image)
        SimpleButton12.Location = New Point(444, 156)
        SimpleButton12.Margin = New Padding(2)
        SimpleButton12.Name = "SimpleButton12"
        SimpleButton12.Size = New Size(146, 36)
        SimpleButton12.TabIndex = 206
        SimpleButton12.Text = "Executar Agora"
        ' 
        ' Label9
        ' 
        Label9.AutoSize = True
        Label9.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label9.Location = New Point(60, 160)
        Label9.Name = "Label9"
        Label9.Size = New Size(83, 13)
        Label9.TabIndex = 122
        Label9.Text = "Tabela a Inserir:"
        ' 
        ' TextBox7
        ' 
        TextBox7.Enabled = False
        TextBox7.Location = New Point(289, 131)
        TextBox7.Margin = New Padding(2)
        TextBox7.Name = "TextBox7"
        TextBox7.Size = New Size(727, 21)
        TextBox7.TabIndex = 120
        ' 
        ' conexao_etl
        ' 
        conexao_etl.FormattingEnabled = True
        conexao_etl.Location = New Point(143, 131)
        conexao_etl.Margin = New Padding(2)
        conexao_etl.Name = "conexao_etl"
        conexao_etl.Size = New Size(142, 21)
        conexao_etl.TabIndex = 118
        ' 
        ' Label8
        ' 
        Label8.AutoSize = True
        Label8.Font = New Font("Microsoft Sans Serif", 7.8F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label8.ForeColor = SystemColors.ControlText
        Label8.Location = New Point(55, 134)
        Label8.Margin = New Padding(2, 0, 2, 0)
        Label8.Name = "Label8"
        Label8.Size = New Size(89, 13)
        Label8.TabIndex = 116
        Label8.Text = "Conexão destino:"
        ' 
        ' XtraTabPage4
        ' 
        XtraTabPage4.Controls.Add(MemoEdit2)
        XtraTabPage4.Name = "XtraTabPage4"
        XtraTabPage4.Size = New Size(1022, 528)
        XtraTabPage4.Text = "Query ETL (opcional)"
        ' 
        ' MemoEdit2
        ' 
        MemoEdit2.Dock = DockStyle.Fill
        MemoEdit2.Location = New Point(0, 0)
        MemoEdit2.Name = "MemoEdit2"
        MemoEdit2.Properties.Appearance.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        MemoEdit2.Properties.Appearance.Options.UseBackColor = True
        MemoEdit2.Size = New Size(1022, 528)
        MemoEdit2.TabIndex = 1
        ' 
        ' form_dashb
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(1028, 749)
        Controls.Add(XtraTabControl1)
        Controls.Add(XtraTabControl2)
        Controls.Add(MenuStrip1)
        Name = "form_dashb"
        Text = "form_dashb"
        WindowState = FormWindowState.Maximized
        MenuStrip1.ResumeLayout(False)
        MenuStrip1.PerformLayout()
        CType(XtraTabControl2, ComponentModel.ISupportInitialize).EndInit()
        XtraTabControl2.ResumeLayout(False)
        XtraTabPage5.ResumeLayout(False)
        CType(GroupControl1, ComponentModel.ISupportInitialize).EndInit()
        GroupControl1.ResumeLayout(False)
        CType(TablePanel2, ComponentModel.ISupportInitialize).EndInit()
        TablePanel2.ResumeLayout(False)
        Panel1.ResumeLayout(False)
        Panel1.PerformLayout()
        XtraTabPage6.ResumeLayout(False)
        CType(GroupControl2, ComponentModel.ISupportInitialize).EndInit()
        GroupControl2.ResumeLayout(False)
        GroupControl2.PerformLayout()
        CType(combobox3.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(XtraTabControl1, ComponentModel.ISupportInitialize).EndInit()
        XtraTabControl1.ResumeLayout(False)
        xx.ResumeLayout(False)
        CType(textbox5t.Properties, ComponentModel.ISupportInitialize).EndInit()
        XtraTabPage1.ResumeLayout(False)
        CType(textbox5.Properties, ComponentModel.ISupportInitialize).EndInit()
        XtraTabPage3.ResumeLayout(False)
        XtraTabPage3.PerformLayout()
        CType(ComboBox4.Properties, ComponentModel.ISupportInitialize).EndInit()
        GroupBox1.ResumeLayout(False)
        GroupBox1.PerformLayout()
        MenuStrip2.ResumeLayout(False)
        MenuStrip2.PerformLayout()
        XtraTabPage4.ResumeLayout(False)
        CType(MemoEdit2.Properties, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
        PerformLayout()
    End Sub

End Class
