Partial Class Form_tfiltro
    Inherits System.Windows.Forms.Form

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_tfiltro))
        Me.h4 = New System.Windows.Forms.ComboBox()
        Me.h2 = New System.Windows.Forms.ComboBox()
        Me.h3 = New System.Windows.Forms.Label()
        Me.h1 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.ListBox2 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ListBox1 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pick1 = New System.Windows.Forms.DateTimePicker()
        Me.pick2 = New System.Windows.Forms.DateTimePicker()
        Me.tfiltroe = New System.Windows.Forms.Label()
        Me.tfiltrod = New System.Windows.Forms.Label()
        Me.tfiltroa = New System.Windows.Forms.Label()
        Me.tfiltroc = New System.Windows.Forms.Label()
        Me.tfiltrob = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.OKToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AplicarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FiltrosAdicionaisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CamposAutorizadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tfiltro = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.listbox3f = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.listbox3e = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.listbox3d = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.listbox3c = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.listbox3b = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.listbox3a = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.listbox3 = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.tfiltrof = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ListBox4 = New System.Windows.Forms.ListBox()
        Me.Checked1 = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.listbox3f.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.listbox3e.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.listbox3d.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.listbox3c.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.listbox3b.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.listbox3a.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.listbox3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.Checked1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'h4
        '
        Me.h4.FormattingEnabled = True
        Me.h4.Location = New System.Drawing.Point(170, 51)
        Me.h4.Name = "h4"
        Me.h4.Size = New System.Drawing.Size(74, 21)
        Me.h4.TabIndex = 93
        Me.h4.Visible = False
        '
        'h2
        '
        Me.h2.FormattingEnabled = True
        Me.h2.Location = New System.Drawing.Point(77, 51)
        Me.h2.Name = "h2"
        Me.h2.Size = New System.Drawing.Size(68, 21)
        Me.h2.TabIndex = 92
        Me.h2.Visible = False
        '
        'h3
        '
        Me.h3.AutoSize = True
        Me.h3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.h3.Location = New System.Drawing.Point(151, 51)
        Me.h3.Name = "h3"
        Me.h3.Size = New System.Drawing.Size(13, 14)
        Me.h3.TabIndex = 91
        Me.h3.Text = "a"
        Me.h3.Visible = False
        '
        'h1
        '
        Me.h1.AutoSize = True
        Me.h1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.h1.Location = New System.Drawing.Point(38, 52)
        Me.h1.Name = "h1"
        Me.h1.Size = New System.Drawing.Size(35, 14)
        Me.h1.TabIndex = 90
        Me.h1.Text = "Hora:"
        Me.h1.Visible = False
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"Hoje", "Ontem", "Semana Atual", "Mês Atual", "Ano Atual", "Últimos 12 meses fechados"})
        Me.ComboBox1.Location = New System.Drawing.Point(366, 28)
        Me.ComboBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(164, 21)
        Me.ComboBox1.TabIndex = 89
        Me.ComboBox1.Text = "Selecione período automático"
        '
        'ListBox2
        '
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.Location = New System.Drawing.Point(239, 28)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(108, 21)
        Me.ListBox2.TabIndex = 87
        Me.ListBox2.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(220, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(13, 14)
        Me.Label2.TabIndex = 87
        Me.Label2.Text = "a"
        Me.Label2.Visible = False
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(109, 28)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(105, 21)
        Me.ListBox1.TabIndex = 86
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(40, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(33, 14)
        Me.Label1.TabIndex = 85
        Me.Label1.Text = "Data:"
        '
        'pick1
        '
        Me.pick1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.pick1.Location = New System.Drawing.Point(239, 49)
        Me.pick1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pick1.Name = "pick1"
        Me.pick1.Size = New System.Drawing.Size(176, 20)
        Me.pick1.TabIndex = 103
        Me.pick1.Visible = False
        '
        'pick2
        '
        Me.pick2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.pick2.Location = New System.Drawing.Point(258, 48)
        Me.pick2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pick2.Name = "pick2"
        Me.pick2.Size = New System.Drawing.Size(200, 20)
        Me.pick2.TabIndex = 104
        Me.pick2.Visible = False
        '
        'tfiltroe
        '
        Me.tfiltroe.AutoSize = True
        Me.tfiltroe.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.tfiltroe.Location = New System.Drawing.Point(9, 195)
        Me.tfiltroe.Name = "tfiltroe"
        Me.tfiltroe.Size = New System.Drawing.Size(13, 14)
        Me.tfiltroe.TabIndex = 104
        Me.tfiltroe.Text = "x"
        Me.tfiltroe.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tfiltrod
        '
        Me.tfiltrod.AutoSize = True
        Me.tfiltrod.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.tfiltrod.Location = New System.Drawing.Point(9, 155)
        Me.tfiltrod.Name = "tfiltrod"
        Me.tfiltrod.Size = New System.Drawing.Size(13, 14)
        Me.tfiltrod.TabIndex = 107
        Me.tfiltrod.Text = "x"
        Me.tfiltrod.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tfiltroa
        '
        Me.tfiltroa.AutoSize = True
        Me.tfiltroa.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.tfiltroa.Location = New System.Drawing.Point(9, 46)
        Me.tfiltroa.Name = "tfiltroa"
        Me.tfiltroa.Size = New System.Drawing.Size(13, 14)
        Me.tfiltroa.TabIndex = 108
        Me.tfiltroa.Text = "x"
        Me.tfiltroa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tfiltroc
        '
        Me.tfiltroc.AutoSize = True
        Me.tfiltroc.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.tfiltroc.Location = New System.Drawing.Point(9, 118)
        Me.tfiltroc.Name = "tfiltroc"
        Me.tfiltroc.Size = New System.Drawing.Size(13, 14)
        Me.tfiltroc.TabIndex = 109
        Me.tfiltroc.Text = "x"
        Me.tfiltroc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tfiltrob
        '
        Me.tfiltrob.AutoSize = True
        Me.tfiltrob.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.tfiltrob.Location = New System.Drawing.Point(9, 81)
        Me.tfiltrob.Name = "tfiltrob"
        Me.tfiltrob.Size = New System.Drawing.Size(13, 14)
        Me.tfiltrob.TabIndex = 105
        Me.tfiltrob.Text = "x"
        Me.tfiltrob.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OKToolStripMenuItem, Me.AplicarToolStripMenuItem, Me.ToolStripMenuItem1, Me.FiltrosAdicionaisToolStripMenuItem, Me.CamposAutorizadosToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(4, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(10, 24)
        Me.MenuStrip1.TabIndex = 116
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'OKToolStripMenuItem
        '
        Me.OKToolStripMenuItem.Image = CType(resources.GetObject("OKToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OKToolStripMenuItem.Name = "OKToolStripMenuItem"
        Me.OKToolStripMenuItem.Size = New System.Drawing.Size(51, 20)
        Me.OKToolStripMenuItem.Text = "OK"
        '
        'AplicarToolStripMenuItem
        '
        Me.AplicarToolStripMenuItem.Image = CType(resources.GetObject("AplicarToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AplicarToolStripMenuItem.Name = "AplicarToolStripMenuItem"
        Me.AplicarToolStripMenuItem.Size = New System.Drawing.Size(72, 20)
        Me.AplicarToolStripMenuItem.Text = "Aplicar"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Image = CType(resources.GetObject("ToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(81, 20)
        Me.ToolStripMenuItem1.Text = "Cancelar"
        '
        'FiltrosAdicionaisToolStripMenuItem
        '
        Me.FiltrosAdicionaisToolStripMenuItem.Image = CType(resources.GetObject("FiltrosAdicionaisToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FiltrosAdicionaisToolStripMenuItem.Name = "FiltrosAdicionaisToolStripMenuItem"
        Me.FiltrosAdicionaisToolStripMenuItem.Size = New System.Drawing.Size(125, 20)
        Me.FiltrosAdicionaisToolStripMenuItem.Text = "Filtros Adicionais"
        Me.FiltrosAdicionaisToolStripMenuItem.Visible = False
        '
        'CamposAutorizadosToolStripMenuItem
        '
        Me.CamposAutorizadosToolStripMenuItem.Image = CType(resources.GetObject("CamposAutorizadosToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CamposAutorizadosToolStripMenuItem.Name = "CamposAutorizadosToolStripMenuItem"
        Me.CamposAutorizadosToolStripMenuItem.Size = New System.Drawing.Size(145, 20)
        Me.CamposAutorizadosToolStripMenuItem.Text = "Campos Autorizados"
        Me.CamposAutorizadosToolStripMenuItem.Visible = False
        '
        'tfiltro
        '
        Me.tfiltro.AutoSize = True
        Me.tfiltro.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.tfiltro.Location = New System.Drawing.Point(9, 6)
        Me.tfiltro.Name = "tfiltro"
        Me.tfiltro.Size = New System.Drawing.Size(13, 14)
        Me.tfiltro.TabIndex = 106
        Me.tfiltro.Text = "x"
        Me.tfiltro.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.listbox3f)
        Me.Panel1.Controls.Add(Me.listbox3e)
        Me.Panel1.Controls.Add(Me.listbox3d)
        Me.Panel1.Controls.Add(Me.listbox3c)
        Me.Panel1.Controls.Add(Me.listbox3b)
        Me.Panel1.Controls.Add(Me.listbox3a)
        Me.Panel1.Controls.Add(Me.listbox3)
        Me.Panel1.Controls.Add(Me.tfiltrof)
        Me.Panel1.Controls.Add(Me.TextBox2)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.TextBox1)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.tfiltro)
        Me.Panel1.Controls.Add(Me.tfiltroa)
        Me.Panel1.Controls.Add(Me.tfiltrob)
        Me.Panel1.Controls.Add(Me.tfiltroe)
        Me.Panel1.Controls.Add(Me.tfiltroc)
        Me.Panel1.Controls.Add(Me.tfiltrod)
        Me.Panel1.Location = New System.Drawing.Point(18, 84)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(452, 375)
        Me.Panel1.TabIndex = 121
        '
        'listbox3f
        '
        Me.listbox3f.Location = New System.Drawing.Point(10, 249)
        Me.listbox3f.Name = "listbox3f"
        Me.listbox3f.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.listbox3f.Size = New System.Drawing.Size(407, 20)
        Me.listbox3f.TabIndex = 133
        '
        'listbox3e
        '
        Me.listbox3e.Location = New System.Drawing.Point(12, 212)
        Me.listbox3e.Name = "listbox3e"
        Me.listbox3e.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.listbox3e.Size = New System.Drawing.Size(407, 20)
        Me.listbox3e.TabIndex = 132
        '
        'listbox3d
        '
        Me.listbox3d.Location = New System.Drawing.Point(12, 171)
        Me.listbox3d.Name = "listbox3d"
        Me.listbox3d.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.listbox3d.Size = New System.Drawing.Size(407, 20)
        Me.listbox3d.TabIndex = 131
        '
        'listbox3c
        '
        Me.listbox3c.Location = New System.Drawing.Point(12, 132)
        Me.listbox3c.Name = "listbox3c"
        Me.listbox3c.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.listbox3c.Size = New System.Drawing.Size(407, 20)
        Me.listbox3c.TabIndex = 130
        '
        'listbox3b
        '
        Me.listbox3b.Location = New System.Drawing.Point(12, 95)
        Me.listbox3b.Name = "listbox3b"
        Me.listbox3b.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.listbox3b.Size = New System.Drawing.Size(407, 20)
        Me.listbox3b.TabIndex = 129
        '
        'listbox3a
        '
        Me.listbox3a.Location = New System.Drawing.Point(12, 58)
        Me.listbox3a.Name = "listbox3a"
        Me.listbox3a.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.listbox3a.Size = New System.Drawing.Size(407, 20)
        Me.listbox3a.TabIndex = 128
        '
        'listbox3
        '
        Me.listbox3.Location = New System.Drawing.Point(12, 23)
        Me.listbox3.Name = "listbox3"
        Me.listbox3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.listbox3.Size = New System.Drawing.Size(407, 20)
        Me.listbox3.TabIndex = 127
        '
        'tfiltrof
        '
        Me.tfiltrof.AutoSize = True
        Me.tfiltrof.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.tfiltrof.Location = New System.Drawing.Point(9, 235)
        Me.tfiltrof.Name = "tfiltrof"
        Me.tfiltrof.Size = New System.Drawing.Size(13, 14)
        Me.tfiltrof.TabIndex = 126
        Me.tfiltrof.Text = "x"
        Me.tfiltrof.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(10, 350)
        Me.TextBox2.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(162, 20)
        Me.TextBox2.TabIndex = 124
        Me.TextBox2.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(9, 291)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 13)
        Me.Label3.TabIndex = 121
        Me.Label3.Text = "Label3"
        Me.Label3.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(10, 307)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(162, 20)
        Me.TextBox1.TabIndex = 122
        Me.TextBox1.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(9, 334)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 13)
        Me.Label4.TabIndex = 123
        Me.Label4.Text = "Label4"
        Me.Label4.Visible = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.CheckBox1)
        Me.Panel2.Controls.Add(Me.ComboBox4)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Button2)
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Controls.Add(Me.ListBox4)
        Me.Panel2.Controls.Add(Me.Checked1)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.ComboBox3)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.ComboBox2)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Location = New System.Drawing.Point(496, 84)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(439, 396)
        Me.Panel2.TabIndex = 122
        Me.Panel2.Visible = False
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(174, 141)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(186, 17)
        Me.CheckBox1.TabIndex = 134
        Me.CheckBox1.Text = "Considerar como campo numérico"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'ComboBox4
        '
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Items.AddRange(New Object() {"Contém", ">", "<", ">=", "<="})
        Me.ComboBox4.Location = New System.Drawing.Point(174, 81)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(241, 21)
        Me.ComboBox4.TabIndex = 133
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(102, 89)
        Me.Label8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(66, 13)
        Me.Label8.TabIndex = 132
        Me.Label8.Text = "Operação:"
        '
        'Button2
        '
        Me.Button2.Enabled = False
        Me.Button2.Location = New System.Drawing.Point(294, 174)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(121, 31)
        Me.Button2.TabIndex = 131
        Me.Button2.Text = "Excluir filtro"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Enabled = False
        Me.Button1.Location = New System.Drawing.Point(16, 174)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(121, 31)
        Me.Button1.TabIndex = 130
        Me.Button1.Text = "Adicionar filtro"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ListBox4
        '
        Me.ListBox4.FormattingEnabled = True
        Me.ListBox4.Location = New System.Drawing.Point(16, 215)
        Me.ListBox4.Name = "ListBox4"
        Me.ListBox4.Size = New System.Drawing.Size(399, 160)
        Me.ListBox4.TabIndex = 129
        '
        'Checked1
        '
        Me.Checked1.Location = New System.Drawing.Point(174, 115)
        Me.Checked1.Name = "Checked1"
        Me.Checked1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Checked1.Size = New System.Drawing.Size(241, 20)
        Me.Checked1.TabIndex = 128
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(45, 119)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(124, 13)
        Me.Label7.TabIndex = 126
        Me.Label7.Text = "Selecione conteúdo:"
        '
        'ComboBox3
        '
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Location = New System.Drawing.Point(174, 44)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(241, 21)
        Me.ComboBox3.TabIndex = 125
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(61, 52)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(108, 13)
        Me.Label6.TabIndex = 124
        Me.Label6.Text = "Selecione campo:"
        '
        'ComboBox2
        '
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(174, 13)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(241, 21)
        Me.ComboBox2.TabIndex = 123
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(13, 16)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(156, 13)
        Me.Label5.TabIndex = 122
        Me.Label5.Text = "Selecione fonte de dados:"
        '
        'Form_tfiltro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(10, 10)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pick1)
        Me.Controls.Add(Me.pick2)
        Me.Controls.Add(Me.h4)
        Me.Controls.Add(Me.h2)
        Me.Controls.Add(Me.h3)
        Me.Controls.Add(Me.h1)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.ListBox2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Location = New System.Drawing.Point(50, 500)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "Form_tfiltro"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "7"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.listbox3f.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.listbox3e.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.listbox3d.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.listbox3c.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.listbox3b.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.listbox3a.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.listbox3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.Checked1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
