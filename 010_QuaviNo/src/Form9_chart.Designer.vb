Partial Class Form9_chart
    Inherits System.Windows.Forms.Form

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim XyDiagram1 As DevExpress.XtraCharts.XYDiagram = New DevExpress.XtraCharts.XYDiagram()
        Dim Series1 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Me.ChartControl1 = New DevExpress.XtraCharts.ChartControl()
        Me.ToolTipController1 = New DevExpress.Utils.ToolTipController(Me.components)
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArquivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalvarToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalvarESairToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TestarToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExcluirToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AparênciaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.QueryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SairToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.status = New System.Windows.Forms.ToolStripMenuItem()
        Me.ID = New System.Windows.Forms.ToolStripMenuItem()
        Me.label4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.label56 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.QueryBuilderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.TextBox18 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TextBox1 = New DevExpress.XtraEditors.MemoEdit()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.textbox1e = New DevExpress.XtraEditors.MemoEdit()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.TextBox17 = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.CheckBox17 = New System.Windows.Forms.CheckBox()
        Me.CheckBox18 = New System.Windows.Forms.CheckBox()
        Me.textbox1d = New DevExpress.XtraEditors.MemoEdit()
        Me.TabPage10 = New System.Windows.Forms.TabPage()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.MemoEdit1 = New DevExpress.XtraEditors.MemoEdit()
        Me.GridView2 = New System.Windows.Forms.DataGridView()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.tbcfontev = New System.Windows.Forms.ComboBox()
        Me.tbcfonte = New System.Windows.Forms.ComboBox()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.asdf = New System.Windows.Forms.Label()
        Me.tbc = New DevExpress.XtraEditors.TrackBarControl()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.DropDownList14 = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.DropDownList12 = New System.Windows.Forms.ComboBox()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.CheckBox30 = New System.Windows.Forms.CheckBox()
        Me.CheckBox29 = New System.Windows.Forms.CheckBox()
        Me.CheckBox24 = New System.Windows.Forms.CheckBox()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.CheckBox23 = New System.Windows.Forms.CheckBox()
        Me.CheckBox22 = New System.Windows.Forms.CheckBox()
        Me.CheckBox21 = New System.Windows.Forms.CheckBox()
        Me.CheckBox20 = New System.Windows.Forms.CheckBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.ComboBox11 = New System.Windows.Forms.ComboBox()
        Me.CheckBox16 = New System.Windows.Forms.CheckBox()
        Me.CheckBox15 = New System.Windows.Forms.CheckBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Track2 = New System.Windows.Forms.TrackBar()
        Me.CheckBox14 = New System.Windows.Forms.CheckBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.CheckBox13 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox8 = New System.Windows.Forms.CheckBox()
        Me.vcheia = New System.Windows.Forms.CheckBox()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.CheckBox9 = New System.Windows.Forms.CheckBox()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.CheckBox11 = New System.Windows.Forms.CheckBox()
        Me.CheckBox10 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.TabPage11 = New System.Windows.Forms.TabPage()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.CheckBox28 = New System.Windows.Forms.CheckBox()
        Me.CheckBox27 = New System.Windows.Forms.CheckBox()
        Me.CheckBox25 = New System.Windows.Forms.CheckBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TextBox22 = New System.Windows.Forms.TextBox()
        Me.CheckBox26 = New System.Windows.Forms.CheckBox()
        Me.TextBox21 = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.CheckBox19 = New System.Windows.Forms.CheckBox()
        Me.CheckBox12 = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DropDownList7 = New System.Windows.Forms.ComboBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBox5 = New System.Windows.Forms.ComboBox()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ComboBox6 = New System.Windows.Forms.ComboBox()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ComboBox7 = New System.Windows.Forms.ComboBox()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.ComboBox8 = New System.Windows.Forms.ComboBox()
        Me.TabPage13 = New System.Windows.Forms.TabPage()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.TabPage14 = New System.Windows.Forms.TabPage()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.ComboBox9 = New System.Windows.Forms.ComboBox()
        Me.TabPage15 = New System.Windows.Forms.TabPage()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.ComboBox10 = New System.Windows.Forms.ComboBox()
        Me.TabPage12 = New System.Windows.Forms.TabPage()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.tbcfonteg = New System.Windows.Forms.ComboBox()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        CType(Me.ChartControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(XyDiagram1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.TextBox1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.textbox1e.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.textbox1d.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage10.SuspendLayout()
        CType(Me.MemoEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage8.SuspendLayout()
        CType(Me.tbc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage9.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.Track2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage11.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.TabPage13.SuspendLayout()
        Me.TabPage14.SuspendLayout()
        Me.TabPage15.SuspendLayout()
        Me.TabPage12.SuspendLayout()
        Me.SuspendLayout()
        '
        'ChartControl1
        '
        Me.ChartControl1.AppearanceNameSerializable = "Chameleon"
        Me.ChartControl1.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChartControl1.DataBindings = Nothing
        XyDiagram1.AxisX.VisibleInPanesSerializable = "-1"
        XyDiagram1.AxisY.VisibleInPanesSerializable = "-1"
        Me.ChartControl1.Diagram = XyDiagram1
        Me.ChartControl1.Legend.Name = "Default Legend"
        Me.ChartControl1.Location = New System.Drawing.Point(7, 327)
        Me.ChartControl1.Name = "ChartControl1"
        Me.ChartControl1.PaletteName = "Metro"
        Series1.LabelsVisibility = DevExpress.Utils.DefaultBoolean.[False]
        Series1.Name = "Series 1"
        Me.ChartControl1.SeriesSerializable = New DevExpress.XtraCharts.Series() {Series1}
        Me.ChartControl1.Size = New System.Drawing.Size(854, 355)
        Me.ChartControl1.TabIndex = 42
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(70, 50)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(273, 20)
        Me.TextBox2.TabIndex = 79
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(12, 50)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(41, 14)
        Me.Label10.TabIndex = 78
        Me.Label10.Text = "Titulo:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(352, 52)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(41, 14)
        Me.Label12.TabIndex = 83
        Me.Label12.Text = "Fonte:"
        '
        'ComboBox3
        '
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Location = New System.Drawing.Point(399, 50)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(140, 21)
        Me.ComboBox3.TabIndex = 82
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(545, 53)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(108, 14)
        Me.Label14.TabIndex = 85
        Me.Label14.Text = "Tamanho da fonte:"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArquivoToolStripMenuItem, Me.status, Me.ID, Me.label4, Me.label56})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1018, 25)
        Me.MenuStrip1.TabIndex = 88
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ArquivoToolStripMenuItem
        '
        Me.ArquivoToolStripMenuItem.BackColor = System.Drawing.SystemColors.Info
        Me.ArquivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SalvarToolStripMenuItem1, Me.SalvarESairToolStripMenuItem, Me.TestarToolStripMenuItem1, Me.ExcluirToolStripMenuItem1, Me.AparênciaToolStripMenuItem1, Me.SairToolStripMenuItem1})
        Me.ArquivoToolStripMenuItem.Name = "ArquivoToolStripMenuItem"
        Me.ArquivoToolStripMenuItem.Size = New System.Drawing.Size(61, 21)
        Me.ArquivoToolStripMenuItem.Text = "Arquivo"
        '
        'SalvarToolStripMenuItem1
        '
        Me.SalvarToolStripMenuItem1.Image = My.Resources.reg_salvar
        Me.SalvarToolStripMenuItem1.Name = "SalvarToolStripMenuItem1"
        Me.SalvarToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SalvarToolStripMenuItem1.Size = New System.Drawing.Size(146, 22)
        Me.SalvarToolStripMenuItem1.Text = "Salvar"
        '
        'SalvarESairToolStripMenuItem
        '
        Me.SalvarESairToolStripMenuItem.Image = My.Resources.reg_salvar
        Me.SalvarESairToolStripMenuItem.Name = "SalvarESairToolStripMenuItem"
        Me.SalvarESairToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.SalvarESairToolStripMenuItem.Text = "Salvar e Sair"
        '
        'TestarToolStripMenuItem1
        '
        Me.TestarToolStripMenuItem1.Image = My.Resources.executar
        Me.TestarToolStripMenuItem1.Name = "TestarToolStripMenuItem1"
        Me.TestarToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.TestarToolStripMenuItem1.Size = New System.Drawing.Size(146, 22)
        Me.TestarToolStripMenuItem1.Text = "Testar"
        '
        'ExcluirToolStripMenuItem1
        '
        Me.ExcluirToolStripMenuItem1.Image = My.Resources.apagar
        Me.ExcluirToolStripMenuItem1.Name = "ExcluirToolStripMenuItem1"
        Me.ExcluirToolStripMenuItem1.Size = New System.Drawing.Size(146, 22)
        Me.ExcluirToolStripMenuItem1.Text = "Excluir"
        '
        'AparênciaToolStripMenuItem1
        '
        Me.AparênciaToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.QueryToolStripMenuItem})
        Me.AparênciaToolStripMenuItem1.Name = "AparênciaToolStripMenuItem1"
        Me.AparênciaToolStripMenuItem1.Size = New System.Drawing.Size(146, 22)
        Me.AparênciaToolStripMenuItem1.Text = "Aparência"
        '
        'QueryToolStripMenuItem
        '
        Me.QueryToolStripMenuItem.Name = "QueryToolStripMenuItem"
        Me.QueryToolStripMenuItem.Size = New System.Drawing.Size(106, 22)
        Me.QueryToolStripMenuItem.Text = "Query"
        '
        'SairToolStripMenuItem1
        '
        Me.SairToolStripMenuItem1.Image = My.Resources.sair1
        Me.SairToolStripMenuItem1.Name = "SairToolStripMenuItem1"
        Me.SairToolStripMenuItem1.Size = New System.Drawing.Size(146, 22)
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
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.QueryBuilderToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(186, 26)
        '
        'QueryBuilderToolStripMenuItem
        '
        Me.QueryBuilderToolStripMenuItem.Name = "QueryBuilderToolStripMenuItem"
        Me.QueryBuilderToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.QueryBuilderToolStripMenuItem.Text = "Facilitador de Querys"
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Location = New System.Drawing.Point(10, 4)
        Me.SimpleButton1.Margin = New System.Windows.Forms.Padding(2)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(112, 19)
        Me.SimpleButton1.TabIndex = 91
        Me.SimpleButton1.Text = "Facilitador de Querys"
        '
        'SimpleButton2
        '
        Me.SimpleButton2.Location = New System.Drawing.Point(866, 322)
        Me.SimpleButton2.Margin = New System.Windows.Forms.Padding(2)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Size = New System.Drawing.Size(113, 32)
        Me.SimpleButton2.TabIndex = 92
        Me.SimpleButton2.Text = "Seletor de gráficos"
        Me.SimpleButton2.Visible = False
        '
        'TextBox18
        '
        Me.TextBox18.Location = New System.Drawing.Point(77, 26)
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.Size = New System.Drawing.Size(233, 20)
        Me.TextBox18.TabIndex = 96
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label16.ForeColor = System.Drawing.Color.DarkRed
        Me.Label16.Location = New System.Drawing.Point(10, 31)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(64, 14)
        Me.Label16.TabIndex = 95
        Me.Label16.Text = "Descrição:"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage10)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Controls.Add(Me.TabPage9)
        Me.TabControl1.Controls.Add(Me.TabPage11)
        Me.TabControl1.Controls.Add(Me.TabPage12)
        Me.TabControl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(9, 80)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(976, 242)
        Me.TabControl1.TabIndex = 102
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TextBox1)
        Me.TabPage1.Controls.Add(Me.SimpleButton1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(2)
        Me.TabPage1.Size = New System.Drawing.Size(968, 213)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Query"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(10, 25)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Properties.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextBox1.Properties.Appearance.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.TextBox1.Properties.Appearance.Options.UseBackColor = True
        Me.TextBox1.Properties.Appearance.Options.UseFont = True
        Me.TextBox1.Size = New System.Drawing.Size(952, 149)
        Me.TextBox1.TabIndex = 75
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label15)
        Me.TabPage2.Controls.Add(Me.textbox1e)
        Me.TabPage2.Controls.Add(Me.Label55)
        Me.TabPage2.Controls.Add(Me.TextBox17)
        Me.TabPage2.Controls.Add(Me.TextBox4)
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Controls.Add(Me.CheckBox17)
        Me.TabPage2.Controls.Add(Me.CheckBox18)
        Me.TabPage2.Controls.Add(Me.textbox1d)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(2)
        Me.TabPage2.Size = New System.Drawing.Size(968, 213)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Query drill (opcional)"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(586, 75)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(108, 14)
        Me.Label15.TabIndex = 102
        Me.Label15.Text = "Query drill gráfico:"
        '
        'textbox1e
        '
        Me.textbox1e.EditValue = ""
        Me.textbox1e.Location = New System.Drawing.Point(589, 89)
        Me.textbox1e.Margin = New System.Windows.Forms.Padding(2)
        Me.textbox1e.Name = "textbox1e"
        Me.textbox1e.Properties.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.textbox1e.Properties.Appearance.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.textbox1e.Properties.Appearance.Options.UseBackColor = True
        Me.textbox1e.Properties.Appearance.Options.UseFont = True
        Me.textbox1e.Size = New System.Drawing.Size(364, 119)
        Me.textbox1e.TabIndex = 101
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        Me.Label55.ForeColor = System.Drawing.Color.Black
        Me.Label55.Location = New System.Drawing.Point(5, 171)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(294, 14)
        Me.Label55.TabIndex = 99
        Me.Label55.Text = "Conexao(opcional,não usar se a mesma do projeto):"
        '
        'TextBox17
        '
        Me.TextBox17.Location = New System.Drawing.Point(7, 188)
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.Size = New System.Drawing.Size(562, 23)
        Me.TextBox17.TabIndex = 100
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(589, 24)
        Me.TextBox4.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox4.Multiline = True
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(365, 49)
        Me.TextBox4.TabIndex = 83
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(586, 6)
        Me.Label8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(274, 17)
        Me.Label8.TabIndex = 82
        Me.Label8.Text = "Campos para drill (separados por virgula):"
        '
        'CheckBox17
        '
        Me.CheckBox17.AutoSize = True
        Me.CheckBox17.Location = New System.Drawing.Point(167, 150)
        Me.CheckBox17.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox17.Name = "CheckBox17"
        Me.CheckBox17.Size = New System.Drawing.Size(137, 21)
        Me.CheckBox17.TabIndex = 81
        Me.CheckBox17.Text = "Ativar Drill com BI"
        Me.CheckBox17.UseVisualStyleBackColor = True
        '
        'CheckBox18
        '
        Me.CheckBox18.AutoSize = True
        Me.CheckBox18.Location = New System.Drawing.Point(8, 150)
        Me.CheckBox18.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox18.Name = "CheckBox18"
        Me.CheckBox18.Size = New System.Drawing.Size(152, 21)
        Me.CheckBox18.TabIndex = 80
        Me.CheckBox18.Text = "Ativar Drill com Grid"
        Me.CheckBox18.UseVisualStyleBackColor = True
        '
        'textbox1d
        '
        Me.textbox1d.EditValue = ""
        Me.textbox1d.Location = New System.Drawing.Point(8, 4)
        Me.textbox1d.Margin = New System.Windows.Forms.Padding(2)
        Me.textbox1d.Name = "textbox1d"
        Me.textbox1d.Properties.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.textbox1d.Properties.Appearance.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.textbox1d.Properties.Appearance.Options.UseBackColor = True
        Me.textbox1d.Properties.Appearance.Options.UseFont = True
        Me.textbox1d.Size = New System.Drawing.Size(560, 141)
        Me.textbox1d.TabIndex = 76
        '
        'TabPage10
        '
        Me.TabPage10.Controls.Add(Me.Button1)
        Me.TabPage10.Controls.Add(Me.MemoEdit1)
        Me.TabPage10.Controls.Add(Me.GridView2)
        Me.TabPage10.Location = New System.Drawing.Point(4, 25)
        Me.TabPage10.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Padding = New System.Windows.Forms.Padding(2)
        Me.TabPage10.Size = New System.Drawing.Size(968, 213)
        Me.TabPage10.TabIndex = 2
        Me.TabPage10.Text = "Formatação Query drill"
        Me.TabPage10.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(320, 150)
        Me.Button1.Margin = New System.Windows.Forms.Padding(2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(92, 24)
        Me.Button1.TabIndex = 116
        Me.Button1.Text = "Executar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'MemoEdit1
        '
        Me.MemoEdit1.Location = New System.Drawing.Point(320, 4)
        Me.MemoEdit1.Margin = New System.Windows.Forms.Padding(2)
        Me.MemoEdit1.Name = "MemoEdit1"
        Me.MemoEdit1.Properties.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.MemoEdit1.Properties.Appearance.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.MemoEdit1.Properties.Appearance.Options.UseBackColor = True
        Me.MemoEdit1.Properties.Appearance.Options.UseFont = True
        Me.MemoEdit1.Size = New System.Drawing.Size(646, 141)
        Me.MemoEdit1.TabIndex = 115
        '
        'GridView2
        '
        Me.GridView2.AllowUserToOrderColumns = True
        Me.GridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridView2.Location = New System.Drawing.Point(2, 2)
        Me.GridView2.Margin = New System.Windows.Forms.Padding(2)
        Me.GridView2.Name = "GridView2"
        Me.GridView2.RowTemplate.Height = 24
        Me.GridView2.Size = New System.Drawing.Size(313, 171)
        Me.GridView2.TabIndex = 114
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.LinkLabel4)
        Me.TabPage8.Controls.Add(Me.LinkLabel2)
        Me.TabPage8.Controls.Add(Me.LinkLabel1)
        Me.TabPage8.Controls.Add(Me.tbcfontev)
        Me.TabPage8.Controls.Add(Me.tbcfonte)
        Me.TabPage8.Controls.Add(Me.TextBox9)
        Me.TabPage8.Controls.Add(Me.Label26)
        Me.TabPage8.Controls.Add(Me.TextBox10)
        Me.TabPage8.Controls.Add(Me.Label27)
        Me.TabPage8.Controls.Add(Me.Label11)
        Me.TabPage8.Controls.Add(Me.Label1)
        Me.TabPage8.Controls.Add(Me.asdf)
        Me.TabPage8.Controls.Add(Me.tbc)
        Me.TabPage8.Controls.Add(Me.Label5)
        Me.TabPage8.Controls.Add(Me.ComboBox2)
        Me.TabPage8.Controls.Add(Me.DropDownList14)
        Me.TabPage8.Controls.Add(Me.Label13)
        Me.TabPage8.Controls.Add(Me.Label7)
        Me.TabPage8.Controls.Add(Me.DropDownList12)
        Me.TabPage8.Location = New System.Drawing.Point(4, 25)
        Me.TabPage8.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(2)
        Me.TabPage8.Size = New System.Drawing.Size(968, 213)
        Me.TabPage8.TabIndex = 3
        Me.TabPage8.Text = "Aparência"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'LinkLabel4
        '
        Me.LinkLabel4.AutoSize = True
        Me.LinkLabel4.Location = New System.Drawing.Point(450, 41)
        Me.LinkLabel4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(143, 17)
        Me.LinkLabel4.TabIndex = 108
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "Cor Numero do Label"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(314, 41)
        Me.LinkLabel2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(89, 17)
        Me.LinkLabel2.TabIndex = 107
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Cor do Label"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(62, 133)
        Me.LinkLabel1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(94, 17)
        Me.LinkLabel1.TabIndex = 106
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Cor de Fundo"
        '
        'tbcfontev
        '
        Me.tbcfontev.FormattingEnabled = True
        Me.tbcfontev.Items.AddRange(New Object() {"6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16"})
        Me.tbcfontev.Location = New System.Drawing.Point(400, 127)
        Me.tbcfontev.Name = "tbcfontev"
        Me.tbcfontev.Size = New System.Drawing.Size(80, 24)
        Me.tbcfontev.TabIndex = 8
        '
        'tbcfonte
        '
        Me.tbcfonte.FormattingEnabled = True
        Me.tbcfonte.Items.AddRange(New Object() {"6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16"})
        Me.tbcfonte.Location = New System.Drawing.Point(399, 67)
        Me.tbcfonte.Name = "tbcfonte"
        Me.tbcfonte.Size = New System.Drawing.Size(80, 24)
        Me.tbcfonte.TabIndex = 6
        '
        'TextBox9
        '
        Me.TextBox9.Location = New System.Drawing.Point(209, 16)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(60, 23)
        Me.TextBox9.TabIndex = 2
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(154, 15)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(53, 14)
        Me.Label26.TabIndex = 96
        Me.Label26.Text = "Largura:"
        '
        'TextBox10
        '
        Me.TextBox10.Location = New System.Drawing.Point(88, 15)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(60, 23)
        Me.TextBox10.TabIndex = 1
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(43, 15)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(43, 14)
        Me.Label27.TabIndex = 98
        Me.Label27.Text = "Altura:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(287, 136)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(111, 14)
        Me.Label11.TabIndex = 95
        Me.Label11.Text = "Tam fonte lbl valor:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(293, 72)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(108, 14)
        Me.Label1.TabIndex = 93
        Me.Label1.Text = "Tamanho da fonte:"
        '
        'asdf
        '
        Me.asdf.AutoSize = True
        Me.asdf.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.asdf.ForeColor = System.Drawing.Color.Black
        Me.asdf.Location = New System.Drawing.Point(347, 112)
        Me.asdf.Name = "asdf"
        Me.asdf.Size = New System.Drawing.Size(49, 14)
        Me.asdf.TabIndex = 89
        Me.asdf.Text = "Ângulo:"
        '
        'tbc
        '
        Me.tbc.EditValue = Nothing
        Me.tbc.Location = New System.Drawing.Point(400, 95)
        Me.tbc.MaximumSize = New System.Drawing.Size(0, 30)
        Me.tbc.MinimumSize = New System.Drawing.Size(150, 30)
        Me.tbc.Name = "tbc"
        Me.tbc.Properties.LabelAppearance.Options.UseTextOptions = True
        Me.tbc.Properties.LabelAppearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.tbc.Properties.Maximum = 179
        Me.tbc.Properties.TickFrequency = 10
        Me.tbc.Size = New System.Drawing.Size(150, 30)
        Me.tbc.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(324, 15)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 14)
        Me.Label5.TabIndex = 87
        Me.Label5.Text = "Fonte label:"
        '
        'ComboBox2
        '
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(399, 8)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(140, 24)
        Me.ComboBox2.TabIndex = 3
        '
        'DropDownList14
        '
        Me.DropDownList14.FormattingEnabled = True
        Me.DropDownList14.Location = New System.Drawing.Point(130, 80)
        Me.DropDownList14.Name = "DropDownList14"
        Me.DropDownList14.Size = New System.Drawing.Size(140, 24)
        Me.DropDownList14.TabIndex = 5
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(62, 86)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(65, 14)
        Me.Label13.TabIndex = 85
        Me.Label13.Text = "Aparência:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(82, 60)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(43, 14)
        Me.Label7.TabIndex = 84
        Me.Label7.Text = "Paleta:"
        '
        'DropDownList12
        '
        Me.DropDownList12.FormattingEnabled = True
        Me.DropDownList12.Location = New System.Drawing.Point(130, 54)
        Me.DropDownList12.Name = "DropDownList12"
        Me.DropDownList12.Size = New System.Drawing.Size(140, 24)
        Me.DropDownList12.TabIndex = 4
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.CheckBox30)
        Me.TabPage9.Controls.Add(Me.CheckBox29)
        Me.TabPage9.Controls.Add(Me.CheckBox24)
        Me.TabPage9.Controls.Add(Me.TextBox6)
        Me.TabPage9.Controls.Add(Me.Label28)
        Me.TabPage9.Controls.Add(Me.GroupBox1)
        Me.TabPage9.Controls.Add(Me.CheckBox22)
        Me.TabPage9.Controls.Add(Me.CheckBox21)
        Me.TabPage9.Controls.Add(Me.CheckBox20)
        Me.TabPage9.Controls.Add(Me.Label24)
        Me.TabPage9.Controls.Add(Me.ComboBox11)
        Me.TabPage9.Controls.Add(Me.CheckBox16)
        Me.TabPage9.Controls.Add(Me.CheckBox15)
        Me.TabPage9.Controls.Add(Me.TextBox3)
        Me.TabPage9.Controls.Add(Me.Label22)
        Me.TabPage9.Controls.Add(Me.Track2)
        Me.TabPage9.Controls.Add(Me.CheckBox14)
        Me.TabPage9.Controls.Add(Me.Label19)
        Me.TabPage9.Controls.Add(Me.CheckBox13)
        Me.TabPage9.Controls.Add(Me.CheckBox3)
        Me.TabPage9.Controls.Add(Me.CheckBox8)
        Me.TabPage9.Controls.Add(Me.vcheia)
        Me.TabPage9.Controls.Add(Me.CheckBox6)
        Me.TabPage9.Controls.Add(Me.CheckBox9)
        Me.TabPage9.Controls.Add(Me.CheckBox7)
        Me.TabPage9.Controls.Add(Me.CheckBox11)
        Me.TabPage9.Controls.Add(Me.CheckBox10)
        Me.TabPage9.Controls.Add(Me.CheckBox2)
        Me.TabPage9.Controls.Add(Me.CheckBox5)
        Me.TabPage9.Controls.Add(Me.CheckBox4)
        Me.TabPage9.Controls.Add(Me.CheckBox1)
        Me.TabPage9.Controls.Add(Me.Label9)
        Me.TabPage9.Controls.Add(Me.ComboBox4)
        Me.TabPage9.Location = New System.Drawing.Point(4, 25)
        Me.TabPage9.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Padding = New System.Windows.Forms.Padding(2)
        Me.TabPage9.Size = New System.Drawing.Size(968, 213)
        Me.TabPage9.TabIndex = 4
        Me.TabPage9.Text = "Diversos"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'CheckBox30
        '
        Me.CheckBox30.AutoSize = True
        Me.CheckBox30.Location = New System.Drawing.Point(7, 32)
        Me.CheckBox30.Name = "CheckBox30"
        Me.CheckBox30.Size = New System.Drawing.Size(218, 21)
        Me.CheckBox30.TabIndex = 133
        Me.CheckBox30.Text = "Não Mostrar percentual online"
        Me.CheckBox30.UseVisualStyleBackColor = True
        '
        'CheckBox29
        '
        Me.CheckBox29.AutoSize = True
        Me.CheckBox29.Location = New System.Drawing.Point(436, 113)
        Me.CheckBox29.Name = "CheckBox29"
        Me.CheckBox29.Size = New System.Drawing.Size(148, 21)
        Me.CheckBox29.TabIndex = 132
        Me.CheckBox29.Text = "Respeitar totais(BI)"
        Me.CheckBox29.UseVisualStyleBackColor = True
        '
        'CheckBox24
        '
        Me.CheckBox24.AutoSize = True
        Me.CheckBox24.Location = New System.Drawing.Point(3, 174)
        Me.CheckBox24.Name = "CheckBox24"
        Me.CheckBox24.Size = New System.Drawing.Size(229, 21)
        Me.CheckBox24.TabIndex = 131
        Me.CheckBox24.Text = "Mostrar ultimo nivel na Legenda"
        Me.CheckBox24.UseVisualStyleBackColor = True
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(204, 184)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(36, 23)
        Me.TextBox6.TabIndex = 129
        Me.TextBox6.Visible = False
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(4, 188)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(201, 14)
        Me.Label28.TabIndex = 130
        Me.Label28.Text = "Mostrar legenda a partir N caracter:"
        Me.Label28.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TextBox5)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.CheckBox23)
        Me.GroupBox1.Location = New System.Drawing.Point(619, 120)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Size = New System.Drawing.Size(298, 81)
        Me.GroupBox1.TabIndex = 128
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "TOP: "
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(101, 26)
        Me.TextBox5.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(76, 23)
        Me.TextBox5.TabIndex = 2
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(8, 29)
        Me.Label20.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(99, 17)
        Me.Label20.TabIndex = 1
        Me.Label20.Text = "Nro a mostrar:"
        '
        'CheckBox23
        '
        Me.CheckBox23.AutoSize = True
        Me.CheckBox23.Location = New System.Drawing.Point(11, 48)
        Me.CheckBox23.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox23.Name = "CheckBox23"
        Me.CheckBox23.Size = New System.Drawing.Size(211, 21)
        Me.CheckBox23.TabIndex = 0
        Me.CheckBox23.Text = "Mostrar demais em OUTROS"
        Me.CheckBox23.UseVisualStyleBackColor = True
        '
        'CheckBox22
        '
        Me.CheckBox22.AutoSize = True
        Me.CheckBox22.Location = New System.Drawing.Point(436, 87)
        Me.CheckBox22.Name = "CheckBox22"
        Me.CheckBox22.Size = New System.Drawing.Size(164, 21)
        Me.CheckBox22.TabIndex = 127
        Me.CheckBox22.Text = "Mostrar em tendência"
        Me.CheckBox22.UseVisualStyleBackColor = True
        '
        'CheckBox21
        '
        Me.CheckBox21.AutoSize = True
        Me.CheckBox21.Location = New System.Drawing.Point(619, 58)
        Me.CheckBox21.Name = "CheckBox21"
        Me.CheckBox21.Size = New System.Drawing.Size(216, 21)
        Me.CheckBox21.TabIndex = 126
        Me.CheckBox21.Text = "Não fazer pré-processamento"
        Me.CheckBox21.UseVisualStyleBackColor = True
        '
        'CheckBox20
        '
        Me.CheckBox20.AutoSize = True
        Me.CheckBox20.Location = New System.Drawing.Point(619, 36)
        Me.CheckBox20.Name = "CheckBox20"
        Me.CheckBox20.Size = New System.Drawing.Size(179, 21)
        Me.CheckBox20.TabIndex = 125
        Me.CheckBox20.Text = "Eixo X formato de DATA"
        Me.CheckBox20.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(332, 192)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(99, 14)
        Me.Label24.TabIndex = 124
        Me.Label24.Text = "Aba drilldown BI:"
        '
        'ComboBox11
        '
        Me.ComboBox11.FormattingEnabled = True
        Me.ComboBox11.Location = New System.Drawing.Point(436, 188)
        Me.ComboBox11.Name = "ComboBox11"
        Me.ComboBox11.Size = New System.Drawing.Size(140, 24)
        Me.ComboBox11.TabIndex = 20
        '
        'CheckBox16
        '
        Me.CheckBox16.AutoSize = True
        Me.CheckBox16.Location = New System.Drawing.Point(260, 9)
        Me.CheckBox16.Name = "CheckBox16"
        Me.CheckBox16.Size = New System.Drawing.Size(144, 21)
        Me.CheckBox16.TabIndex = 4
        Me.CheckBox16.Text = "Direção Horizontal"
        Me.CheckBox16.UseVisualStyleBackColor = True
        '
        'CheckBox15
        '
        Me.CheckBox15.AutoSize = True
        Me.CheckBox15.Location = New System.Drawing.Point(436, 32)
        Me.CheckBox15.Name = "CheckBox15"
        Me.CheckBox15.Size = New System.Drawing.Size(164, 21)
        Me.CheckBox15.TabIndex = 16
        Me.CheckBox15.Text = "Não usar marcadores"
        Me.CheckBox15.UseVisualStyleBackColor = True
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(78, 153)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(60, 23)
        Me.TextBox3.TabIndex = 13
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(-1, 158)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(84, 14)
        Me.Label22.TabIndex = 119
        Me.Label22.Text = "Limite séries:"
        '
        'Track2
        '
        Me.Track2.Location = New System.Drawing.Point(720, 87)
        Me.Track2.Margin = New System.Windows.Forms.Padding(2)
        Me.Track2.Minimum = 1
        Me.Track2.Name = "Track2"
        Me.Track2.Size = New System.Drawing.Size(206, 45)
        Me.Track2.TabIndex = 18
        Me.Track2.Value = 1
        '
        'CheckBox14
        '
        Me.CheckBox14.AutoSize = True
        Me.CheckBox14.Location = New System.Drawing.Point(5, 131)
        Me.CheckBox14.Name = "CheckBox14"
        Me.CheckBox14.Size = New System.Drawing.Size(305, 21)
        Me.CheckBox14.TabIndex = 12
        Me.CheckBox14.Text = "Tornar Invisível se não Retornar Resultados"
        Me.CheckBox14.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(616, 93)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(99, 14)
        Me.Label19.TabIndex = 116
        Me.Label19.Text = "Tamanho da borda:"
        '
        'CheckBox13
        '
        Me.CheckBox13.AutoSize = True
        Me.CheckBox13.Location = New System.Drawing.Point(436, 58)
        Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox13.Size = New System.Drawing.Size(147, 21)
        Me.CheckBox13.TabIndex = 17
        Me.CheckBox13.Text = "Não Mostrar Borda"
        Me.CheckBox13.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(192, 108)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(112, 21)
        Me.CheckBox3.TabIndex = 11
        Me.CheckBox3.Text = "Inverter Eixos"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'CheckBox8
        '
        Me.CheckBox8.AutoSize = True
        Me.CheckBox8.Location = New System.Drawing.Point(106, 107)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(80, 21)
        Me.CheckBox8.TabIndex = 10
        Me.CheckBox8.Text = "Rotacao"
        Me.CheckBox8.UseVisualStyleBackColor = True
        '
        'vcheia
        '
        Me.vcheia.AutoSize = True
        Me.vcheia.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vcheia.Location = New System.Drawing.Point(7, 108)
        Me.vcheia.Name = "vcheia"
        Me.vcheia.Size = New System.Drawing.Size(95, 21)
        Me.vcheia.TabIndex = 9
        Me.vcheia.Text = "Tela Cheia"
        Me.vcheia.UseVisualStyleBackColor = True
        '
        'CheckBox6
        '
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Location = New System.Drawing.Point(619, 9)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(179, 21)
        Me.CheckBox6.TabIndex = 15
        Me.CheckBox6.Text = "Formatar Eixo Y com R$"
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'CheckBox9
        '
        Me.CheckBox9.AutoSize = True
        Me.CheckBox9.Location = New System.Drawing.Point(436, 9)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(169, 21)
        Me.CheckBox9.TabIndex = 14
        Me.CheckBox9.Text = "Mostrar tooltip com R$"
        Me.CheckBox9.UseVisualStyleBackColor = True
        '
        'CheckBox7
        '
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.Location = New System.Drawing.Point(192, 56)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(223, 21)
        Me.CheckBox7.TabIndex = 6
        Me.CheckBox7.Text = "Formatar Valores com Milhares"
        Me.CheckBox7.UseVisualStyleBackColor = True
        '
        'CheckBox11
        '
        Me.CheckBox11.AutoSize = True
        Me.CheckBox11.Location = New System.Drawing.Point(192, 80)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Size = New System.Drawing.Size(157, 21)
        Me.CheckBox11.TabIndex = 8
        Me.CheckBox11.Text = "Não Mostrar Label Y"
        Me.CheckBox11.UseVisualStyleBackColor = True
        '
        'CheckBox10
        '
        Me.CheckBox10.AutoSize = True
        Me.CheckBox10.Location = New System.Drawing.Point(7, 80)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(157, 21)
        Me.CheckBox10.TabIndex = 7
        Me.CheckBox10.Text = "Não Mostrar Label X"
        Me.CheckBox10.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(7, 56)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(127, 21)
        Me.CheckBox2.TabIndex = 5
        Me.CheckBox2.Text = "Mostrar Valores"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Location = New System.Drawing.Point(250, 30)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(180, 21)
        Me.CheckBox5.TabIndex = 3
        Me.CheckBox5.Text = "Mostrar Legenda abaixo"
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Location = New System.Drawing.Point(7, 9)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(111, 21)
        Me.CheckBox4.TabIndex = 1
        Me.CheckBox4.Text = "Porcentagem"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(119, 9)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(135, 21)
        Me.CheckBox1.TabIndex = 2
        Me.CheckBox1.Text = "Mostrar Legenda"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(344, 167)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(86, 14)
        Me.Label9.TabIndex = 78
        Me.Label9.Text = "Aba drilldown:"
        Me.Label9.Visible = False
        '
        'ComboBox4
        '
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Location = New System.Drawing.Point(436, 158)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(140, 24)
        Me.ComboBox4.TabIndex = 19
        Me.ComboBox4.Visible = False
        '
        'TabPage11
        '
        Me.TabPage11.Controls.Add(Me.TabControl2)
        Me.TabPage11.Location = New System.Drawing.Point(4, 25)
        Me.TabPage11.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Size = New System.Drawing.Size(968, 213)
        Me.TabPage11.TabIndex = 5
        Me.TabPage11.Text = "Séries"
        Me.TabPage11.UseVisualStyleBackColor = True
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage3)
        Me.TabControl2.Controls.Add(Me.TabPage4)
        Me.TabControl2.Controls.Add(Me.TabPage5)
        Me.TabControl2.Controls.Add(Me.TabPage6)
        Me.TabControl2.Controls.Add(Me.TabPage7)
        Me.TabControl2.Controls.Add(Me.TabPage13)
        Me.TabControl2.Controls.Add(Me.TabPage14)
        Me.TabControl2.Controls.Add(Me.TabPage15)
        Me.TabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl2.Location = New System.Drawing.Point(0, 0)
        Me.TabControl2.Margin = New System.Windows.Forms.Padding(2)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(968, 213)
        Me.TabControl2.TabIndex = 104
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.CheckBox28)
        Me.TabPage3.Controls.Add(Me.CheckBox27)
        Me.TabPage3.Controls.Add(Me.CheckBox25)
        Me.TabPage3.Controls.Add(Me.Label21)
        Me.TabPage3.Controls.Add(Me.TextBox22)
        Me.TabPage3.Controls.Add(Me.CheckBox26)
        Me.TabPage3.Controls.Add(Me.TextBox21)
        Me.TabPage3.Controls.Add(Me.Label25)
        Me.TabPage3.Controls.Add(Me.CheckBox19)
        Me.TabPage3.Controls.Add(Me.CheckBox12)
        Me.TabPage3.Controls.Add(Me.Label2)
        Me.TabPage3.Controls.Add(Me.DropDownList7)
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(2)
        Me.TabPage3.Size = New System.Drawing.Size(960, 184)
        Me.TabPage3.TabIndex = 0
        Me.TabPage3.Text = "Serie 1"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'CheckBox28
        '
        Me.CheckBox28.AutoSize = True
        Me.CheckBox28.Location = New System.Drawing.Point(484, 154)
        Me.CheckBox28.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox28.Name = "CheckBox28"
        Me.CheckBox28.Size = New System.Drawing.Size(146, 21)
        Me.CheckBox28.TabIndex = 208
        Me.CheckBox28.Text = "passar label eixo Y"
        Me.CheckBox28.UseVisualStyleBackColor = True
        '
        'CheckBox27
        '
        Me.CheckBox27.AutoSize = True
        Me.CheckBox27.Location = New System.Drawing.Point(484, 132)
        Me.CheckBox27.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox27.Name = "CheckBox27"
        Me.CheckBox27.Size = New System.Drawing.Size(146, 21)
        Me.CheckBox27.TabIndex = 207
        Me.CheckBox27.Text = "passar label eixo X"
        Me.CheckBox27.UseVisualStyleBackColor = True
        '
        'CheckBox25
        '
        Me.CheckBox25.AutoSize = True
        Me.CheckBox25.Location = New System.Drawing.Point(304, 132)
        Me.CheckBox25.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox25.Name = "CheckBox25"
        Me.CheckBox25.Size = New System.Drawing.Size(91, 21)
        Me.CheckBox25.TabIndex = 205
        Me.CheckBox25.Text = "passar ID "
        Me.CheckBox25.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(302, 62)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(74, 14)
        Me.Label21.TabIndex = 204
        Me.Label21.Text = "no caminho:"
        '
        'TextBox22
        '
        Me.TextBox22.Location = New System.Drawing.Point(304, 77)
        Me.TextBox22.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox22.Name = "TextBox22"
        Me.TextBox22.Size = New System.Drawing.Size(276, 23)
        Me.TextBox22.TabIndex = 203
        '
        'CheckBox26
        '
        Me.CheckBox26.AutoSize = True
        Me.CheckBox26.Location = New System.Drawing.Point(304, 110)
        Me.CheckBox26.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox26.Name = "CheckBox26"
        Me.CheckBox26.Size = New System.Drawing.Size(179, 21)
        Me.CheckBox26.TabIndex = 202
        Me.CheckBox26.Text = "passar query executada"
        Me.CheckBox26.UseVisualStyleBackColor = True
        '
        'TextBox21
        '
        Me.TextBox21.Location = New System.Drawing.Point(304, 25)
        Me.TextBox21.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox21.Name = "TextBox21"
        Me.TextBox21.Size = New System.Drawing.Size(276, 23)
        Me.TextBox21.TabIndex = 201
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(302, 10)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(101, 14)
        Me.Label25.TabIndex = 200
        Me.Label25.Text = "Ao clicar chamar:"
        '
        'CheckBox19
        '
        Me.CheckBox19.AutoSize = True
        Me.CheckBox19.Location = New System.Drawing.Point(8, 91)
        Me.CheckBox19.Name = "CheckBox19"
        Me.CheckBox19.Size = New System.Drawing.Size(138, 21)
        Me.CheckBox19.TabIndex = 115
        Me.CheckBox19.Text = "Séries Numéricas"
        Me.CheckBox19.UseVisualStyleBackColor = True
        Me.CheckBox19.Visible = False
        '
        'CheckBox12
        '
        Me.CheckBox12.AutoSize = True
        Me.CheckBox12.Location = New System.Drawing.Point(8, 65)
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.Size = New System.Drawing.Size(241, 21)
        Me.CheckBox12.TabIndex = 114
        Me.CheckBox12.Text = "Multi-series em Painéis Diferentes"
        Me.CheckBox12.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(5, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(93, 14)
        Me.Label2.TabIndex = 46
        Me.Label2.Text = "Tipo do Gráfico:"
        '
        'DropDownList7
        '
        Me.DropDownList7.FormattingEnabled = True
        Me.DropDownList7.Location = New System.Drawing.Point(99, 15)
        Me.DropDownList7.Name = "DropDownList7"
        Me.DropDownList7.Size = New System.Drawing.Size(140, 24)
        Me.DropDownList7.TabIndex = 45
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Label3)
        Me.TabPage4.Controls.Add(Me.ComboBox5)
        Me.TabPage4.Location = New System.Drawing.Point(4, 25)
        Me.TabPage4.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(2)
        Me.TabPage4.Size = New System.Drawing.Size(960, 184)
        Me.TabPage4.TabIndex = 1
        Me.TabPage4.Text = "Serie 2"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(50, 33)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(93, 14)
        Me.Label3.TabIndex = 48
        Me.Label3.Text = "Tipo do Gráfico:"
        '
        'ComboBox5
        '
        Me.ComboBox5.FormattingEnabled = True
        Me.ComboBox5.Location = New System.Drawing.Point(143, 33)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(140, 24)
        Me.ComboBox5.TabIndex = 47
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Label6)
        Me.TabPage5.Controls.Add(Me.ComboBox6)
        Me.TabPage5.Location = New System.Drawing.Point(4, 25)
        Me.TabPage5.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(2)
        Me.TabPage5.Size = New System.Drawing.Size(960, 184)
        Me.TabPage5.TabIndex = 2
        Me.TabPage5.Text = "Serie 3"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(50, 33)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(93, 14)
        Me.Label6.TabIndex = 48
        Me.Label6.Text = "Tipo do Gráfico:"
        '
        'ComboBox6
        '
        Me.ComboBox6.FormattingEnabled = True
        Me.ComboBox6.Location = New System.Drawing.Point(143, 33)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.Size = New System.Drawing.Size(140, 24)
        Me.ComboBox6.TabIndex = 47
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.Label17)
        Me.TabPage6.Controls.Add(Me.ComboBox7)
        Me.TabPage6.Location = New System.Drawing.Point(4, 25)
        Me.TabPage6.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(2)
        Me.TabPage6.Size = New System.Drawing.Size(960, 184)
        Me.TabPage6.TabIndex = 3
        Me.TabPage6.Text = "Serie 4"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(50, 33)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(93, 14)
        Me.Label17.TabIndex = 48
        Me.Label17.Text = "Tipo do Gráfico:"
        '
        'ComboBox7
        '
        Me.ComboBox7.FormattingEnabled = True
        Me.ComboBox7.Location = New System.Drawing.Point(143, 33)
        Me.ComboBox7.Name = "ComboBox7"
        Me.ComboBox7.Size = New System.Drawing.Size(140, 24)
        Me.ComboBox7.TabIndex = 47
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.Label18)
        Me.TabPage7.Controls.Add(Me.ComboBox8)
        Me.TabPage7.Location = New System.Drawing.Point(4, 25)
        Me.TabPage7.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(2)
        Me.TabPage7.Size = New System.Drawing.Size(960, 184)
        Me.TabPage7.TabIndex = 4
        Me.TabPage7.Text = "Serie 5"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(50, 33)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(93, 14)
        Me.Label18.TabIndex = 48
        Me.Label18.Text = "Tipo do Gráfico:"
        '
        'ComboBox8
        '
        Me.ComboBox8.FormattingEnabled = True
        Me.ComboBox8.Location = New System.Drawing.Point(143, 33)
        Me.ComboBox8.Name = "ComboBox8"
        Me.ComboBox8.Size = New System.Drawing.Size(140, 24)
        Me.ComboBox8.TabIndex = 47
        '
        'TabPage13
        '
        Me.TabPage13.Controls.Add(Me.Label29)
        Me.TabPage13.Controls.Add(Me.ComboBox1)
        Me.TabPage13.Location = New System.Drawing.Point(4, 25)
        Me.TabPage13.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage13.Name = "TabPage13"
        Me.TabPage13.Padding = New System.Windows.Forms.Padding(2)
        Me.TabPage13.Size = New System.Drawing.Size(960, 184)
        Me.TabPage13.TabIndex = 5
        Me.TabPage13.Text = "Série 6"
        Me.TabPage13.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(52, 28)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(93, 14)
        Me.Label29.TabIndex = 50
        Me.Label29.Text = "Tipo do Gráfico:"
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(146, 28)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(140, 24)
        Me.ComboBox1.TabIndex = 49
        '
        'TabPage14
        '
        Me.TabPage14.Controls.Add(Me.Label30)
        Me.TabPage14.Controls.Add(Me.ComboBox9)
        Me.TabPage14.Location = New System.Drawing.Point(4, 25)
        Me.TabPage14.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage14.Name = "TabPage14"
        Me.TabPage14.Padding = New System.Windows.Forms.Padding(2)
        Me.TabPage14.Size = New System.Drawing.Size(960, 184)
        Me.TabPage14.TabIndex = 6
        Me.TabPage14.Text = "Série 7"
        Me.TabPage14.UseVisualStyleBackColor = True
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(27, 24)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(93, 14)
        Me.Label30.TabIndex = 50
        Me.Label30.Text = "Tipo do Gráfico:"
        '
        'ComboBox9
        '
        Me.ComboBox9.FormattingEnabled = True
        Me.ComboBox9.Location = New System.Drawing.Point(120, 24)
        Me.ComboBox9.Name = "ComboBox9"
        Me.ComboBox9.Size = New System.Drawing.Size(140, 24)
        Me.ComboBox9.TabIndex = 49
        '
        'TabPage15
        '
        Me.TabPage15.Controls.Add(Me.Label31)
        Me.TabPage15.Controls.Add(Me.ComboBox10)
        Me.TabPage15.Location = New System.Drawing.Point(4, 25)
        Me.TabPage15.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage15.Name = "TabPage15"
        Me.TabPage15.Padding = New System.Windows.Forms.Padding(2)
        Me.TabPage15.Size = New System.Drawing.Size(960, 184)
        Me.TabPage15.TabIndex = 7
        Me.TabPage15.Text = "Série 8"
        Me.TabPage15.UseVisualStyleBackColor = True
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Location = New System.Drawing.Point(22, 20)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(93, 14)
        Me.Label31.TabIndex = 50
        Me.Label31.Text = "Tipo do Gráfico:"
        '
        'ComboBox10
        '
        Me.ComboBox10.FormattingEnabled = True
        Me.ComboBox10.Location = New System.Drawing.Point(115, 20)
        Me.ComboBox10.Name = "ComboBox10"
        Me.ComboBox10.Size = New System.Drawing.Size(140, 24)
        Me.ComboBox10.TabIndex = 49
        '
        'TabPage12
        '
        Me.TabPage12.Controls.Add(Me.Label23)
        Me.TabPage12.Controls.Add(Me.ListBox1)
        Me.TabPage12.Location = New System.Drawing.Point(4, 25)
        Me.TabPage12.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Padding = New System.Windows.Forms.Padding(2)
        Me.TabPage12.Size = New System.Drawing.Size(968, 213)
        Me.TabPage12.TabIndex = 6
        Me.TabPage12.Text = "Séries visíveis"
        Me.TabPage12.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(5, 13)
        Me.Label23.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(167, 17)
        Me.Label23.TabIndex = 1
        Me.Label23.Text = "Séries visíveis(Opcional):"
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 16
        Me.ListBox1.Location = New System.Drawing.Point(163, 13)
        Me.ListBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.ListBox1.Size = New System.Drawing.Size(190, 132)
        Me.ListBox1.TabIndex = 0
        '
        'FontDialog1
        '
        Me.FontDialog1.Color = System.Drawing.SystemColors.ControlText
        '
        'tbcfonteg
        '
        Me.tbcfonteg.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tbcfonteg.FormattingEnabled = True
        Me.tbcfonteg.Items.AddRange(New Object() {"6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22"})
        Me.tbcfonteg.Location = New System.Drawing.Point(653, 49)
        Me.tbcfonteg.Name = "tbcfonteg"
        Me.tbcfonteg.Size = New System.Drawing.Size(102, 21)
        Me.tbcfonteg.TabIndex = 110
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel3.Location = New System.Drawing.Point(772, 56)
        Me.LinkLabel3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(89, 17)
        Me.LinkLabel3.TabIndex = 111
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "Cor do Titulo"
        '
        'Form9_chart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1018, 694)
        Me.Controls.Add(Me.LinkLabel3)
        Me.Controls.Add(Me.tbcfonteg)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.TextBox18)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.SimpleButton2)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.ComboBox3)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.ChartControl1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form9_chart"
        Me.Text = "Propriedades de Gráfico"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(XyDiagram1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChartControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.TextBox1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.textbox1e.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.textbox1d.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage10.ResumeLayout(False)
        CType(Me.MemoEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage8.PerformLayout()
        CType(Me.tbc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage9.ResumeLayout(False)
        Me.TabPage9.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.Track2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage11.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        Me.TabPage13.ResumeLayout(False)
        Me.TabPage13.PerformLayout()
        Me.TabPage14.ResumeLayout(False)
        Me.TabPage14.PerformLayout()
        Me.TabPage15.ResumeLayout(False)
        Me.TabPage15.PerformLayout()
        Me.TabPage12.ResumeLayout(False)
        Me.TabPage12.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
