<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form_tfiltro
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_tfiltro))
        h4 = New ComboBox
        h2 = New ComboBox
        h3 = New Label
        h1 = New Label
        ComboBox1 = New ComboBox
        ListBox2 = New ComboBox
        Label2 = New Label
        ListBox1 = New ComboBox
        Label1 = New Label
        tfiltroe = New Label
        tfiltrod = New Label
        tfiltroa = New Label
        tfiltroc = New Label
        tfiltrob = New Label
        MenuStrip1 = New MenuStrip
        OKToolStripMenuItem = New ToolStripMenuItem
        AplicarToolStripMenuItem = New ToolStripMenuItem
        ToolStripMenuItem1 = New ToolStripMenuItem
        FiltrosAdicionaisToolStripMenuItem = New ToolStripMenuItem
        CamposAutorizadosToolStripMenuItem = New ToolStripMenuItem
        tfiltro = New Label
        Panel1 = New Panel
        listbox3j = New DevExpress.XtraEditors.CheckedComboBoxEdit
        tfiltroj = New Label
        listbox3i = New DevExpress.XtraEditors.CheckedComboBoxEdit
        tfiltroi = New Label
        listbox3 = New DevExpress.XtraEditors.CheckedComboBoxEdit
        listbox3f = New DevExpress.XtraEditors.CheckedComboBoxEdit
        listbox3e = New DevExpress.XtraEditors.CheckedComboBoxEdit
        listbox3d = New DevExpress.XtraEditors.CheckedComboBoxEdit
        listbox3c = New DevExpress.XtraEditors.CheckedComboBoxEdit
        listbox3b = New DevExpress.XtraEditors.CheckedComboBoxEdit
        listbox3a = New DevExpress.XtraEditors.CheckedComboBoxEdit
        tfiltrof = New Label
        TextBox2 = New TextBox
        Label3 = New Label
        TextBox1 = New TextBox
        Label4 = New Label
        Panel2 = New Panel
        CheckBox1 = New CheckBox
        ComboBox4 = New ComboBox
        Label8 = New Label
        Button2 = New Button
        Button1 = New Button
        ListBox4 = New ListBox
        Checked1 = New DevExpress.XtraEditors.CheckedComboBoxEdit
        Label7 = New Label
        ComboBox3 = New ComboBox
        Label6 = New Label
        ComboBox2 = New ComboBox
        Label5 = New Label
        pick2 = New DateTimePicker
        pick1 = New DateTimePicker
        BarManager1 = New DevExpress.XtraBars.BarManager(components)
        barDockControlTop = New DevExpress.XtraBars.BarDockControl
        barDockControlBottom = New DevExpress.XtraBars.BarDockControl
        barDockControlLeft = New DevExpress.XtraBars.BarDockControl
        barDockControlRight = New DevExpress.XtraBars.BarDockControl
        BarManager2 = New DevExpress.XtraBars.BarManager(components)
        BarDockControl1 = New DevExpress.XtraBars.BarDockControl
        BarDockControl2 = New DevExpress.XtraBars.BarDockControl
        BarDockControl3 = New DevExpress.XtraBars.BarDockControl
        BarDockControl4 = New DevExpress.XtraBars.BarDockControl
        MenuStrip1.SuspendLayout()
        Panel1.SuspendLayout()
        CType(listbox3j.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(listbox3i.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(listbox3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(listbox3f.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(listbox3e.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(listbox3d.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(listbox3c.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(listbox3b.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(listbox3a.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Panel2.SuspendLayout()
        CType(Checked1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(BarManager2, System.ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        '
        'h4
        '
        h4.FormattingEnabled = True
        h4.Location = New Point(170, 51)
        h4.Name = "h4"
        h4.Size = New Size(74, 21)
        h4.TabIndex = 93
        h4.Visible = False
        '
        'h2
        '
        h2.FormattingEnabled = True
        h2.Location = New Point(77, 51)
        h2.Name = "h2"
        h2.Size = New Size(68, 21)
        h2.TabIndex = 92
        h2.Visible = False
        '
        'h3
        '
        h3.AutoSize = True
        h3.Font = New Font("Arial", 8.25!, FontStyle.Bold)
        h3.Location = New Point(151, 51)
        h3.Name = "h3"
        h3.Size = New Size(13, 14)
        h3.TabIndex = 91
        h3.Text = "a"
        h3.Visible = False
        '
        'h1
        '
        h1.AutoSize = True
        h1.Font = New Font("Arial", 8.25!, FontStyle.Bold)
        h1.Location = New Point(38, 52)
        h1.Name = "h1"
        h1.Size = New Size(35, 14)
        h1.TabIndex = 90
        h1.Text = "Hora:"
        h1.Visible = False
        '
        'ComboBox1
        '
        ComboBox1.FormattingEnabled = True
        ComboBox1.Items.AddRange(New Object() {"Hoje", "Ontem", "Semana Atual", "Mês Atual", "Ano Atual", "Últimos 12 meses fechados"})
        ComboBox1.Location = New Point(366, 28)
        ComboBox1.Margin = New Padding(2)
        ComboBox1.Name = "ComboBox1"
        ComboBox1.Size = New Size(164, 21)
        ComboBox1.TabIndex = 89
        ComboBox1.Text = "Selecione período automático"
        '
        'ListBox2
        '
        ListBox2.FormattingEnabled = True
        ListBox2.Location = New Point(239, 28)
        ListBox2.Name = "ListBox2"
        ListBox2.Size = New Size(108, 21)
        ListBox2.TabIndex = 87
        ListBox2.Visible = False
        '
        'Label2
        '
        Label2.AutoSize = True
        Label2.Font = New Font("Arial", 8.25!, FontStyle.Bold)
        Label2.Location = New Point(220, 29)
        Label2.Name = "Label2"
        Label2.Size = New Size(13, 14)
        Label2.TabIndex = 87
        Label2.Text = "a"
        Label2.Visible = False
        '
        'ListBox1
        '
        ListBox1.FormattingEnabled = True
        ListBox1.Location = New Point(109, 28)
        ListBox1.Name = "ListBox1"
        ListBox1.Size = New Size(105, 21)
        ListBox1.TabIndex = 86
        '
        'Label1
        '
        Label1.AutoSize = True
        Label1.Font = New Font("Arial", 8.25!, FontStyle.Bold)
        Label1.Location = New Point(40, 29)
        Label1.Name = "Label1"
        Label1.Size = New Size(33, 14)
        Label1.TabIndex = 85
        Label1.Text = "Data:"
        '
        'tfiltroe
        '
        tfiltroe.AutoSize = True
        tfiltroe.Font = New Font("Arial", 8.25!, FontStyle.Bold)
        tfiltroe.Location = New Point(9, 195)
        tfiltroe.Name = "tfiltroe"
        tfiltroe.Size = New Size(13, 14)
        tfiltroe.TabIndex = 104
        tfiltroe.Text = "x"
        tfiltroe.TextAlign = ContentAlignment.MiddleRight
        '
        'tfiltrod
        '
        tfiltrod.AutoSize = True
        tfiltrod.Font = New Font("Arial", 8.25!, FontStyle.Bold)
        tfiltrod.Location = New Point(9, 155)
        tfiltrod.Name = "tfiltrod"
        tfiltrod.Size = New Size(13, 14)
        tfiltrod.TabIndex = 107
        tfiltrod.Text = "x"
        tfiltrod.TextAlign = ContentAlignment.MiddleRight
        '
        'tfiltroa
        '
        tfiltroa.AutoSize = True
        tfiltroa.Font = New Font("Arial", 8.25!, FontStyle.Bold)
        tfiltroa.Location = New Point(9, 46)
        tfiltroa.Name = "tfiltroa"
        tfiltroa.Size = New Size(13, 14)
        tfiltroa.TabIndex = 108
        tfiltroa.Text = "x"
        tfiltroa.TextAlign = ContentAlignment.MiddleRight
        '
        'tfiltroc
        '
        tfiltroc.AutoSize = True
        tfiltroc.Font = New Font("Arial", 8.25!, FontStyle.Bold)
        tfiltroc.Location = New Point(9, 118)
        tfiltroc.Name = "tfiltroc"
        tfiltroc.Size = New Size(13, 14)
        tfiltroc.TabIndex = 109
        tfiltroc.Text = "x"
        tfiltroc.TextAlign = ContentAlignment.MiddleRight
        '
        'tfiltrob
        '
        tfiltrob.AutoSize = True
        tfiltrob.Font = New Font("Arial", 8.25!, FontStyle.Bold)
        tfiltrob.Location = New Point(9, 81)
        tfiltrob.Name = "tfiltrob"
        tfiltrob.Size = New Size(13, 14)
        tfiltrob.TabIndex = 105
        tfiltrob.Text = "x"
        tfiltrob.TextAlign = ContentAlignment.MiddleRight
        '
        'MenuStrip1
        '
        MenuStrip1.Items.AddRange(New ToolStripItem() {OKToolStripMenuItem, AplicarToolStripMenuItem, ToolStripMenuItem1, FiltrosAdicionaisToolStripMenuItem, CamposAutorizadosToolStripMenuItem})
        MenuStrip1.Location = New Point(0, 0)
        MenuStrip1.Name = "MenuStrip1"
        MenuStrip1.Padding = New Padding(4, 2, 0, 2)
        MenuStrip1.Size = New Size(10, 24)
        MenuStrip1.TabIndex = 116
        MenuStrip1.Text = "MenuStrip1"
        '
        'OKToolStripMenuItem
        '
        OKToolStripMenuItem.Image = CType(resources.GetObject("OKToolStripMenuItem.Image"), Image)
        OKToolStripMenuItem.Name = "OKToolStripMenuItem"
        OKToolStripMenuItem.Size = New Size(51, 20)
        OKToolStripMenuItem.Text = "OK"
        '
        'AplicarToolStripMenuItem
        '
        AplicarToolStripMenuItem.Image = CType(resources.GetObject("AplicarToolStripMenuItem.Image"), Image)
        AplicarToolStripMenuItem.Name = "AplicarToolStripMenuItem"
        AplicarToolStripMenuItem.Size = New Size(72, 20)
        AplicarToolStripMenuItem.Text = "Aplicar"
        '
        'ToolStripMenuItem1
        '
        ToolStripMenuItem1.Image = CType(resources.GetObject("ToolStripMenuItem1.Image"), Image)
        ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        ToolStripMenuItem1.Size = New Size(81, 20)
        ToolStripMenuItem1.Text = "Cancelar"
        '
        'FiltrosAdicionaisToolStripMenuItem
        '
        FiltrosAdicionaisToolStripMenuItem.Image = CType(resources.GetObject("FiltrosAdicionaisToolStripMenuItem.Image"), Image)
        FiltrosAdicionaisToolStripMenuItem.Name = "FiltrosAdicionaisToolStripMenuItem"
        FiltrosAdicionaisToolStripMenuItem.Size = New Size(125, 20)
        FiltrosAdicionaisToolStripMenuItem.Text = "Filtros Adicionais"
        FiltrosAdicionaisToolStripMenuItem.Visible = False
        '
        'CamposAutorizadosToolStripMenuItem
        '
        CamposAutorizadosToolStripMenuItem.Image = CType(resources.GetObject("CamposAutorizadosToolStripMenuItem.Image"), Image)
        CamposAutorizadosToolStripMenuItem.Name = "CamposAutorizadosToolStripMenuItem"
        CamposAutorizadosToolStripMenuItem.Size = New Size(145, 20)
        CamposAutorizadosToolStripMenuItem.Text = "Campos Autorizados"
        CamposAutorizadosToolStripMenuItem.Visible = False
        '
        'tfiltro
        '
        tfiltro.AutoSize = True
        tfiltro.Font = New Font("Arial", 8.25!, FontStyle.Bold)
        tfiltro.Location = New Point(9, 6)
        tfiltro.Name = "tfiltro"
        tfiltro.Size = New Size(13, 14)
        tfiltro.TabIndex = 106
        tfiltro.Text = "x"
        tfiltro.TextAlign = ContentAlignment.MiddleRight
        '
        'Panel1
        '
        Panel1.Controls.Add(listbox3j)
        Panel1.Controls.Add(tfiltroj)
        Panel1.Controls.Add(listbox3i)
        Panel1.Controls.Add(tfiltroi)
        Panel1.Controls.Add(listbox3)
        Panel1.Controls.Add(listbox3f)
        Panel1.Controls.Add(listbox3e)
        Panel1.Controls.Add(listbox3d)
        Panel1.Controls.Add(listbox3c)
        Panel1.Controls.Add(listbox3b)
        Panel1.Controls.Add(listbox3a)
        Panel1.Controls.Add(tfiltrof)
        Panel1.Controls.Add(TextBox2)
        Panel1.Controls.Add(Label3)
        Panel1.Controls.Add(TextBox1)
        Panel1.Controls.Add(Label4)
        Panel1.Controls.Add(tfiltro)
        Panel1.Controls.Add(tfiltroa)
        Panel1.Controls.Add(tfiltrob)
        Panel1.Controls.Add(tfiltroe)
        Panel1.Controls.Add(tfiltroc)
        Panel1.Controls.Add(tfiltrod)
        Panel1.Location = New Point(18, 84)
        Panel1.Margin = New Padding(2)
        Panel1.Name = "Panel1"
        Panel1.Size = New Size(452, 375)
        Panel1.TabIndex = 121
        '
        'listbox3j
        '
        listbox3j.Location = New Point(10, 331)
        listbox3j.Name = "listbox3j"
        listbox3j.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        listbox3j.Size = New Size(407, 20)
        listbox3j.TabIndex = 137
        '
        'tfiltroj
        '
        tfiltroj.AutoSize = True
        tfiltroj.Font = New Font("Arial", 8.25!, FontStyle.Bold)
        tfiltroj.Location = New Point(9, 318)
        tfiltroj.Name = "tfiltroj"
        tfiltroj.Size = New Size(13, 14)
        tfiltroj.TabIndex = 136
        tfiltroj.Text = "x"
        tfiltroj.TextAlign = ContentAlignment.MiddleRight
        '
        'listbox3i
        '
        listbox3i.Location = New Point(10, 288)
        listbox3i.Name = "listbox3i"
        listbox3i.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        listbox3i.Size = New Size(407, 20)
        listbox3i.TabIndex = 135
        '
        'tfiltroi
        '
        tfiltroi.AutoSize = True
        tfiltroi.Font = New Font("Arial", 8.25!, FontStyle.Bold)
        tfiltroi.Location = New Point(9, 274)
        tfiltroi.Name = "tfiltroi"
        tfiltroi.Size = New Size(13, 14)
        tfiltroi.TabIndex = 134
        tfiltroi.Text = "x"
        tfiltroi.TextAlign = ContentAlignment.MiddleRight
        '
        'listbox3
        '
        listbox3.Location = New Point(12, 23)
        listbox3.Name = "listbox3"
        listbox3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        listbox3.Size = New Size(407, 20)
        listbox3.TabIndex = 129
        '
        'listbox3f
        '
        listbox3f.Location = New Point(10, 249)
        listbox3f.Name = "listbox3f"
        listbox3f.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        listbox3f.Size = New Size(407, 20)
        listbox3f.TabIndex = 133
        '
        'listbox3e
        '
        listbox3e.Location = New Point(12, 212)
        listbox3e.Name = "listbox3e"
        listbox3e.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        listbox3e.Size = New Size(407, 20)
        listbox3e.TabIndex = 132
        '
        'listbox3d
        '
        listbox3d.Location = New Point(12, 171)
        listbox3d.Name = "listbox3d"
        listbox3d.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        listbox3d.Size = New Size(407, 20)
        listbox3d.TabIndex = 131
        '
        'listbox3c
        '
        listbox3c.Location = New Point(12, 132)
        listbox3c.Name = "listbox3c"
        listbox3c.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        listbox3c.Size = New Size(407, 20)
        listbox3c.TabIndex = 130
        '
        'listbox3b
        '
        listbox3b.Location = New Point(12, 95)
        listbox3b.Name = "listbox3b"
        listbox3b.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        listbox3b.Size = New Size(407, 20)
        listbox3b.TabIndex = 129
        '
        'listbox3a
        '
        listbox3a.Location = New Point(12, 58)
        listbox3a.Name = "listbox3a"
        listbox3a.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        listbox3a.Size = New Size(407, 20)
        listbox3a.TabIndex = 128
        '
        'tfiltrof
        '
        tfiltrof.AutoSize = True
        tfiltrof.Font = New Font("Arial", 8.25!, FontStyle.Bold)
        tfiltrof.Location = New Point(9, 235)
        tfiltrof.Name = "tfiltrof"
        tfiltrof.Size = New Size(13, 14)
        tfiltrof.TabIndex = 126
        tfiltrof.Text = "x"
        tfiltrof.TextAlign = ContentAlignment.MiddleRight
        '
        'TextBox2
        '
        TextBox2.Location = New Point(10, 331)
        TextBox2.Margin = New Padding(2)
        TextBox2.Name = "TextBox2"
        TextBox2.Size = New Size(162, 20)
        TextBox2.TabIndex = 124
        TextBox2.Visible = False
        '
        'Label3
        '
        Label3.AutoSize = True
        Label3.Font = New Font("Microsoft Sans Serif", 7.8!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Label3.Location = New Point(10, 275)
        Label3.Margin = New Padding(2, 0, 2, 0)
        Label3.Name = "Label3"
        Label3.Size = New Size(45, 13)
        Label3.TabIndex = 121
        Label3.Text = "Label3"
        Label3.Visible = False
        '
        'TextBox1
        '
        TextBox1.Location = New Point(10, 288)
        TextBox1.Margin = New Padding(2)
        TextBox1.Name = "TextBox1"
        TextBox1.Size = New Size(162, 20)
        TextBox1.TabIndex = 122
        TextBox1.Visible = False
        '
        'Label4
        '
        Label4.AutoSize = True
        Label4.Font = New Font("Microsoft Sans Serif", 7.8!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Label4.Location = New Point(10, 318)
        Label4.Margin = New Padding(2, 0, 2, 0)
        Label4.Name = "Label4"
        Label4.Size = New Size(45, 13)
        Label4.TabIndex = 123
        Label4.Text = "Label4"
        Label4.Visible = False
        '
        'Panel2
        '
        Panel2.Controls.Add(CheckBox1)
        Panel2.Controls.Add(ComboBox4)
        Panel2.Controls.Add(Label8)
        Panel2.Controls.Add(Button2)
        Panel2.Controls.Add(Button1)
        Panel2.Controls.Add(ListBox4)
        Panel2.Controls.Add(Checked1)
        Panel2.Controls.Add(Label7)
        Panel2.Controls.Add(ComboBox3)
        Panel2.Controls.Add(Label6)
        Panel2.Controls.Add(ComboBox2)
        Panel2.Controls.Add(Label5)
        Panel2.Location = New Point(496, 84)
        Panel2.Name = "Panel2"
        Panel2.Size = New Size(526, 386)
        Panel2.TabIndex = 122
        Panel2.Visible = False
        '
        'CheckBox1
        '
        CheckBox1.AutoSize = True
        CheckBox1.Location = New Point(174, 141)
        CheckBox1.Name = "CheckBox1"
        CheckBox1.Size = New Size(186, 17)
        CheckBox1.TabIndex = 134
        CheckBox1.Text = "Considerar como campo numérico"
        CheckBox1.UseVisualStyleBackColor = True
        '
        'ComboBox4
        '
        ComboBox4.FormattingEnabled = True
        ComboBox4.Items.AddRange(New Object() {"Contém", ">", "<", ">=", "<="})
        ComboBox4.Location = New Point(174, 81)
        ComboBox4.Name = "ComboBox4"
        ComboBox4.Size = New Size(241, 21)
        ComboBox4.TabIndex = 133
        '
        'Label8
        '
        Label8.AutoSize = True
        Label8.Font = New Font("Microsoft Sans Serif", 7.8!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Label8.Location = New Point(102, 89)
        Label8.Margin = New Padding(2, 0, 2, 0)
        Label8.Name = "Label8"
        Label8.Size = New Size(66, 13)
        Label8.TabIndex = 132
        Label8.Text = "Operação:"
        '
        'Button2
        '
        Button2.Enabled = False
        Button2.Location = New Point(294, 174)
        Button2.Name = "Button2"
        Button2.Size = New Size(121, 31)
        Button2.TabIndex = 131
        Button2.Text = "Excluir filtro"
        Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Button1.Enabled = False
        Button1.Location = New Point(16, 174)
        Button1.Name = "Button1"
        Button1.Size = New Size(121, 31)
        Button1.TabIndex = 130
        Button1.Text = "Adicionar filtro"
        Button1.UseVisualStyleBackColor = True
        '
        'ListBox4
        '
        ListBox4.FormattingEnabled = True
        ListBox4.Location = New Point(16, 215)
        ListBox4.Name = "ListBox4"
        ListBox4.Size = New Size(399, 160)
        ListBox4.TabIndex = 129
        '
        'Checked1
        '
        Checked1.Location = New Point(174, 115)
        Checked1.Name = "Checked1"
        Checked1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Checked1.Size = New Size(241, 20)
        Checked1.TabIndex = 128
        '
        'Label7
        '
        Label7.AutoSize = True
        Label7.Font = New Font("Microsoft Sans Serif", 7.8!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Label7.Location = New Point(45, 119)
        Label7.Margin = New Padding(2, 0, 2, 0)
        Label7.Name = "Label7"
        Label7.Size = New Size(124, 13)
        Label7.TabIndex = 126
        Label7.Text = "Selecione conteúdo:"
        '
        'ComboBox3
        '
        ComboBox3.FormattingEnabled = True
        ComboBox3.Location = New Point(174, 44)
        ComboBox3.Name = "ComboBox3"
        ComboBox3.Size = New Size(241, 21)
        ComboBox3.TabIndex = 125
        '
        'Label6
        '
        Label6.AutoSize = True
        Label6.Font = New Font("Microsoft Sans Serif", 7.8!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Label6.Location = New Point(61, 52)
        Label6.Margin = New Padding(2, 0, 2, 0)
        Label6.Name = "Label6"
        Label6.Size = New Size(108, 13)
        Label6.TabIndex = 124
        Label6.Text = "Selecione campo:"
        '
        'ComboBox2
        '
        ComboBox2.FormattingEnabled = True
        ComboBox2.Location = New Point(174, 13)
        ComboBox2.Name = "ComboBox2"
        ComboBox2.Size = New Size(241, 21)
        ComboBox2.TabIndex = 123
        '
        'Label5
        '
        Label5.AutoSize = True
        Label5.Font = New Font("Microsoft Sans Serif", 7.8!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Label5.Location = New Point(13, 16)
        Label5.Margin = New Padding(2, 0, 2, 0)
        Label5.Name = "Label5"
        Label5.Size = New Size(156, 13)
        Label5.TabIndex = 122
        Label5.Text = "Selecione fonte de dados:"
        '
        'pick2
        '
        pick2.Format = DateTimePickerFormat.[Short]
        pick2.Location = New Point(258, 48)
        pick2.Margin = New Padding(3, 2, 3, 2)
        pick2.Name = "pick2"
        pick2.Size = New Size(200, 20)
        pick2.TabIndex = 104
        pick2.Visible = False
        '
        'pick1
        '
        pick1.Format = DateTimePickerFormat.[Short]
        pick1.Location = New Point(239, 49)
        pick1.Margin = New Padding(3, 2, 3, 2)
        pick1.Name = "pick1"
        pick1.Size = New Size(176, 20)
        pick1.TabIndex = 103
        pick1.Visible = False
        '
        'BarManager1
        '
        BarManager1.DockControls.Add(barDockControlTop)
        BarManager1.DockControls.Add(barDockControlBottom)
        BarManager1.DockControls.Add(barDockControlLeft)
        BarManager1.DockControls.Add(barDockControlRight)
        BarManager1.Form = Me
        '
        'barDockControlTop
        '
        barDockControlTop.CausesValidation = False
        barDockControlTop.Dock = DockStyle.Top
        barDockControlTop.Location = New Point(0, 0)
        barDockControlTop.Manager = BarManager1
        barDockControlTop.Size = New Size(10, 0)
        '
        'barDockControlBottom
        '
        barDockControlBottom.CausesValidation = False
        barDockControlBottom.Dock = DockStyle.Bottom
        barDockControlBottom.Location = New Point(0, 10)
        barDockControlBottom.Manager = BarManager1
        barDockControlBottom.Size = New Size(10, 0)
        '
        'barDockControlLeft
        '
        barDockControlLeft.CausesValidation = False
        barDockControlLeft.Dock = DockStyle.Left
        barDockControlLeft.Location = New Point(0, 0)
        barDockControlLeft.Manager = BarManager1
        barDockControlLeft.Size = New Size(0, 10)
        '
        'barDockControlRight
        '
        barDockControlRight.CausesValidation = False
        barDockControlRight.Dock = DockStyle.Right
        barDockControlRight.Location = New Point(10, 0)
        barDockControlRight.Manager = BarManager1
        barDockControlRight.Size = New Size(0, 10)
        '
        'BarManager2
        '
        BarManager2.DockControls.Add(BarDockControl1)
        BarManager2.DockControls.Add(BarDockControl2)
        BarManager2.DockControls.Add(BarDockControl3)
        BarManager2.DockControls.Add(BarDockControl4)
        BarManager2.Form = Me
        BarManager2.MaxItemId = 2
        '
        'BarDockControl1
        '
        BarDockControl1.CausesValidation = False
        BarDockControl1.Dock = DockStyle.Top
        BarDockControl1.Location = New Point(0, 0)
        BarDockControl1.Manager = BarManager2
        BarDockControl1.Size = New Size(10, 0)
        '
        'BarDockControl2
        '
        BarDockControl2.CausesValidation = False
        BarDockControl2.Dock = DockStyle.Bottom
        BarDockControl2.Location = New Point(0, 10)
        BarDockControl2.Manager = BarManager2
        BarDockControl2.Size = New Size(10, 0)
        '
        'BarDockControl3
        '
        BarDockControl3.CausesValidation = False
        BarDockControl3.Dock = DockStyle.Left
        BarDockControl3.Location = New Point(0, 0)
        BarDockControl3.Manager = BarManager2
        BarDockControl3.Size = New Size(0, 10)
        '
        'BarDockControl4
        '
        BarDockControl4.CausesValidation = False
        BarDockControl4.Dock = DockStyle.Right
        BarDockControl4.Location = New Point(10, 0)
        BarDockControl4.Manager = BarManager2
        BarDockControl4.Size = New Size(0, 10)
        '
        'Form_tfiltro
        '
        AutoScaleDimensions = New SizeF(6.0!, 13.0!)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(10, 10)
        ControlBox = False
        Controls.Add(Panel2)
        Controls.Add(Panel1)
        Controls.Add(pick1)
        Controls.Add(pick2)
        Controls.Add(h4)
        Controls.Add(h2)
        Controls.Add(h3)
        Controls.Add(h1)
        Controls.Add(ComboBox1)
        Controls.Add(ListBox2)
        Controls.Add(Label2)
        Controls.Add(ListBox1)
        Controls.Add(Label1)
        Controls.Add(MenuStrip1)
        Controls.Add(barDockControlLeft)
        Controls.Add(barDockControlRight)
        Controls.Add(barDockControlBottom)
        Controls.Add(barDockControlTop)
        Controls.Add(BarDockControl3)
        Controls.Add(BarDockControl4)
        Controls.Add(BarDockControl2)
        Controls.Add(BarDockControl1)
        FormBorderStyle = FormBorderStyle.None
        Location = New Point(50, 500)
        MainMenuStrip = MenuStrip1
        Margin = New Padding(2)
        Name = "Form_tfiltro"
        StartPosition = FormStartPosition.CenterScreen
        Text = "7"
        MenuStrip1.ResumeLayout(False)
        MenuStrip1.PerformLayout()
        Panel1.ResumeLayout(False)
        Panel1.PerformLayout()
        CType(listbox3j.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(listbox3i.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(listbox3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(listbox3f.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(listbox3e.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(listbox3d.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(listbox3c.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(listbox3b.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(listbox3a.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Panel2.ResumeLayout(False)
        Panel2.PerformLayout()
        CType(Checked1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(BarManager2, System.ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Private components As System.ComponentModel.IContainer
End Class
