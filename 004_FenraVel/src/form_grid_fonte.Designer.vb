<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class form_grid_fonte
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(form_grid_fonte))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.CancelarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalvarESairToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoverFormataçõesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PublicarWebToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ToggleSwitch11 = New DevExpress.XtraEditors.ToggleSwitch()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.SpinEdit5 = New DevExpress.XtraEditors.SpinEdit()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.comboan3 = New System.Windows.Forms.ComboBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.comboan2 = New System.Windows.Forms.ComboBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Comboval1 = New System.Windows.Forms.ComboBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.SimpleButton27 = New DevExpress.XtraEditors.SimpleButton()
        Me.Comboan = New System.Windows.Forms.ComboBox()
        Me.Comboval = New System.Windows.Forms.ComboBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Comboper = New System.Windows.Forms.ComboBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Gridview1 = New DevExpress.XtraGrid.GridControl()
        Me.GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.ToggleSwitch11.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpinEdit5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        CType(Me.Gridview1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CancelarToolStripMenuItem, Me.SalvarESairToolStripMenuItem, Me.RemoverFormataçõesToolStripMenuItem, Me.PublicarWebToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1131, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'CancelarToolStripMenuItem
        '
        Me.CancelarToolStripMenuItem.Image = CType(resources.GetObject("CancelarToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CancelarToolStripMenuItem.Name = "CancelarToolStripMenuItem"
        Me.CancelarToolStripMenuItem.Size = New System.Drawing.Size(54, 20)
        Me.CancelarToolStripMenuItem.Text = "Sair"
        '
        'SalvarESairToolStripMenuItem
        '
        Me.SalvarESairToolStripMenuItem.Image = CType(resources.GetObject("SalvarESairToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SalvarESairToolStripMenuItem.Name = "SalvarESairToolStripMenuItem"
        Me.SalvarESairToolStripMenuItem.Size = New System.Drawing.Size(66, 20)
        Me.SalvarESairToolStripMenuItem.Text = "Salvar"
        '
        'RemoverFormataçõesToolStripMenuItem
        '
        Me.RemoverFormataçõesToolStripMenuItem.Image = CType(resources.GetObject("RemoverFormataçõesToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RemoverFormataçõesToolStripMenuItem.Name = "RemoverFormataçõesToolStripMenuItem"
        Me.RemoverFormataçõesToolStripMenuItem.Size = New System.Drawing.Size(151, 20)
        Me.RemoverFormataçõesToolStripMenuItem.Text = "Remover formatações"
        '
        'PublicarWebToolStripMenuItem
        '
        Me.PublicarWebToolStripMenuItem.Image = CType(resources.GetObject("PublicarWebToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PublicarWebToolStripMenuItem.Name = "PublicarWebToolStripMenuItem"
        Me.PublicarWebToolStripMenuItem.Size = New System.Drawing.Size(105, 20)
        Me.PublicarWebToolStripMenuItem.Text = "Publicar Web"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 42)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Label1"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CheckBox1)
        Me.GroupBox2.Controls.Add(Me.GroupBox8)
        Me.GroupBox2.Controls.Add(Me.Button4)
        Me.GroupBox2.Controls.Add(Me.Button6)
        Me.GroupBox2.Controls.Add(Me.Button5)
        Me.GroupBox2.Location = New System.Drawing.Point(10, 625)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1097, 176)
        Me.GroupBox2.TabIndex = 30
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Web Fontes"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(16, 139)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(150, 17)
        Me.CheckBox1.TabIndex = 17
        Me.CheckBox1.Text = "Aplicar fundo transparente"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(16, 91)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(387, 31)
        Me.Button4.TabIndex = 16
        Me.Button4.Text = "Fonte Sumário"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.Location = New System.Drawing.Point(16, 22)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(387, 26)
        Me.Button6.TabIndex = 14
        Me.Button6.Text = "Fonte Colunas"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(16, 54)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(387, 31)
        Me.Button5.TabIndex = 15
        Me.Button5.Text = "Fonte Cabeçalho"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.ComboBox3)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.ComboBox2)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.ComboBox1)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Location = New System.Drawing.Point(10, 237)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(569, 176)
        Me.GroupBox4.TabIndex = 39
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Windows e Web Alinhamento"
        '
        'ComboBox3
        '
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Location = New System.Drawing.Point(257, 107)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(200, 21)
        Me.ComboBox3.TabIndex = 27
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(208, 110)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(43, 13)
        Me.Label10.TabIndex = 26
        Me.Label10.Text = "Campo:"
        '
        'ComboBox2
        '
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Items.AddRange(New Object() {"Padrão", "à Direita", "à Esquerda", "Centralizado", "Topo à Direita", "Topo à Esquerda", "Abaixo à Direita", "Abaixo à Esquerda"})
        Me.ComboBox2.Location = New System.Drawing.Point(257, 134)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(200, 21)
        Me.ComboBox2.TabIndex = 25
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(18, 137)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(236, 13)
        Me.Label9.TabIndex = 24
        Me.Label9.Text = "Selecione o alinhamento do campo selecionado:"
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"Padrão", "à Direita", "à Esquerda", "Centralizado", "Topo à Direita", "Topo à Esquerda", "Abaixo à Direita", "Abaixo à Esquerda"})
        Me.ComboBox1.Location = New System.Drawing.Point(257, 51)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(200, 21)
        Me.ComboBox1.TabIndex = 23
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(18, 54)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(233, 13)
        Me.Label7.TabIndex = 22
        Me.Label7.Text = "Selecione o alinhamento dos campos na Grade:"
        '
        'ToggleSwitch11
        '
        Me.ToggleSwitch11.Location = New System.Drawing.Point(341, 88)
        Me.ToggleSwitch11.Name = "ToggleSwitch11"
        Me.ToggleSwitch11.Properties.OffText = "Off"
        Me.ToggleSwitch11.Properties.OnText = "On"
        Me.ToggleSwitch11.Size = New System.Drawing.Size(95, 24)
        Me.ToggleSwitch11.TabIndex = 43
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(283, 92)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(47, 13)
        Me.Label19.TabIndex = 42
        Me.Label19.Text = "Rodízio:"
        '
        'SpinEdit5
        '
        Me.SpinEdit5.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.SpinEdit5.Location = New System.Drawing.Point(341, 32)
        Me.SpinEdit5.Name = "SpinEdit5"
        Me.SpinEdit5.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.SpinEdit5.Properties.ButtonsStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.SpinEdit5.Size = New System.Drawing.Size(80, 20)
        Me.SpinEdit5.TabIndex = 41
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(16, 35)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(319, 13)
        Me.Label18.TabIndex = 40
        Me.Label18.Text = "Tempo  (em milisegundos. Quanto mais, mais lento!)(zero desativa)"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.GroupBox6)
        Me.GroupBox5.Location = New System.Drawing.Point(10, 419)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(1097, 189)
        Me.GroupBox5.TabIndex = 46
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Machine Intelligence"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.comboan3)
        Me.GroupBox6.Controls.Add(Me.Label46)
        Me.GroupBox6.Controls.Add(Me.comboan2)
        Me.GroupBox6.Controls.Add(Me.Label45)
        Me.GroupBox6.Controls.Add(Me.Comboval1)
        Me.GroupBox6.Controls.Add(Me.Label40)
        Me.GroupBox6.Controls.Add(Me.SimpleButton27)
        Me.GroupBox6.Controls.Add(Me.Comboan)
        Me.GroupBox6.Controls.Add(Me.Comboval)
        Me.GroupBox6.Controls.Add(Me.Label32)
        Me.GroupBox6.Controls.Add(Me.Label33)
        Me.GroupBox6.Controls.Add(Me.Comboper)
        Me.GroupBox6.Controls.Add(Me.Label34)
        Me.GroupBox6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox6.Location = New System.Drawing.Point(3, 35)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(1091, 151)
        Me.GroupBox6.TabIndex = 7
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Análise de Tendência e Correlação"
        '
        'comboan3
        '
        Me.comboan3.FormattingEnabled = True
        Me.comboan3.Location = New System.Drawing.Point(609, 117)
        Me.comboan3.Name = "comboan3"
        Me.comboan3.Size = New System.Drawing.Size(121, 21)
        Me.comboan3.TabIndex = 19
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(480, 120)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(120, 13)
        Me.Label46.TabIndex = 18
        Me.Label46.Text = "3o Campo(s) de análise:"
        '
        'comboan2
        '
        Me.comboan2.FormattingEnabled = True
        Me.comboan2.Location = New System.Drawing.Point(609, 85)
        Me.comboan2.Name = "comboan2"
        Me.comboan2.Size = New System.Drawing.Size(121, 21)
        Me.comboan2.TabIndex = 17
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(480, 88)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(120, 13)
        Me.Label45.TabIndex = 16
        Me.Label45.Text = "2o Campo(s) de análise:"
        '
        'Comboval1
        '
        Me.Comboval1.FormattingEnabled = True
        Me.Comboval1.Location = New System.Drawing.Point(609, 55)
        Me.Comboval1.Name = "Comboval1"
        Me.Comboval1.Size = New System.Drawing.Size(121, 21)
        Me.Comboval1.TabIndex = 15
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(441, 58)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(158, 13)
        Me.Label40.TabIndex = 14
        Me.Label40.Text = "2o Campo de valor (correlação):"
        '
        'SimpleButton27
        '
        Me.SimpleButton27.Location = New System.Drawing.Point(9, 67)
        Me.SimpleButton27.Name = "SimpleButton27"
        Me.SimpleButton27.Size = New System.Drawing.Size(75, 23)
        Me.SimpleButton27.TabIndex = 11
        Me.SimpleButton27.Text = "Salvar"
        '
        'Comboan
        '
        Me.Comboan.FormattingEnabled = True
        Me.Comboan.Location = New System.Drawing.Point(298, 82)
        Me.Comboan.Name = "Comboan"
        Me.Comboan.Size = New System.Drawing.Size(121, 21)
        Me.Comboan.TabIndex = 10
        '
        'Comboval
        '
        Me.Comboval.FormattingEnabled = True
        Me.Comboval.Location = New System.Drawing.Point(298, 55)
        Me.Comboval.Name = "Comboval"
        Me.Comboval.Size = New System.Drawing.Size(121, 21)
        Me.Comboval.TabIndex = 9
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(184, 85)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(105, 13)
        Me.Label32.TabIndex = 8
        Me.Label32.Text = "Campo(s) de análise:"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(206, 58)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(84, 13)
        Me.Label33.TabIndex = 7
        Me.Label33.Text = "Campo de valor:"
        '
        'Comboper
        '
        Me.Comboper.FormattingEnabled = True
        Me.Comboper.Location = New System.Drawing.Point(298, 28)
        Me.Comboper.Name = "Comboper"
        Me.Comboper.Size = New System.Drawing.Size(121, 21)
        Me.Comboper.TabIndex = 6
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(65, 31)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(221, 13)
        Me.Label34.TabIndex = 5
        Me.Label34.Text = "Campo de período: (somente para tendência)"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label18)
        Me.GroupBox7.Controls.Add(Me.SpinEdit5)
        Me.GroupBox7.Controls.Add(Me.ToggleSwitch11)
        Me.GroupBox7.Controls.Add(Me.Label19)
        Me.GroupBox7.Location = New System.Drawing.Point(595, 246)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(512, 167)
        Me.GroupBox7.TabIndex = 47
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Web diversos"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Gridview1)
        Me.GroupBox8.Location = New System.Drawing.Point(431, 19)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(670, 147)
        Me.GroupBox8.TabIndex = 48
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Preview"
        '
        'Gridview1
        '
        Me.Gridview1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Gridview1.Enabled = False
        Me.Gridview1.Location = New System.Drawing.Point(3, 16)
        Me.Gridview1.MainView = Me.GridView
        Me.Gridview1.Name = "Gridview1"
        Me.Gridview1.Size = New System.Drawing.Size(664, 128)
        Me.Gridview1.TabIndex = 0
        Me.Gridview1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView})
        '
        'GridView
        '
        Me.GridView.GridControl = Me.Gridview1
        Me.GridView.Name = "GridView"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.GroupBox3)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 24)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1131, 207)
        Me.Panel1.TabIndex = 40
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.Button7)
        Me.GroupBox3.Controls.Add(Me.Button9)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.Button8)
        Me.GroupBox3.Controls.Add(Me.Button10)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.Button11)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Location = New System.Drawing.Point(459, 13)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(569, 188)
        Me.GroupBox3.TabIndex = 40
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Windows e Web Cores"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(439, 89)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(0, 13)
        Me.Label4.TabIndex = 26
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(6, 26)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(133, 42)
        Me.Button7.TabIndex = 10
        Me.Button7.Text = "Cor Cabeçalho (letras)"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(300, 74)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(133, 42)
        Me.Button9.TabIndex = 24
        Me.Button9.Text = "Cor Rodapé (fundo)"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(439, 41)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(0, 13)
        Me.Label3.TabIndex = 25
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(145, 41)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(12, 13)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "x"
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(6, 74)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(133, 42)
        Me.Button8.TabIndex = 22
        Me.Button8.Text = "Cor Cabeçalho (Fundo)"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(300, 26)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(133, 42)
        Me.Button10.TabIndex = 23
        Me.Button10.Text = "Cor Rodapé (letras)"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(145, 89)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(0, 13)
        Me.Label11.TabIndex = 23
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(6, 122)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(133, 42)
        Me.Button11.TabIndex = 8
        Me.Button11.Text = "Cor Linhas (letras)"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(145, 137)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(0, 13)
        Me.Label5.TabIndex = 11
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TextBox2)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 13)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(432, 188)
        Me.GroupBox1.TabIndex = 39
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Windows Fontes"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(311, 151)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(92, 20)
        Me.TextBox2.TabIndex = 34
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(238, 154)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 13)
        Me.Label2.TabIndex = 33
        Me.Label2.Text = "Altura linhas:"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(6, 107)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(397, 35)
        Me.Button3.TabIndex = 7
        Me.Button3.Text = "Fonte Sumário"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(6, 27)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(397, 33)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "Fonte Colunas"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(112, 151)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(92, 20)
        Me.TextBox1.TabIndex = 32
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(16, 154)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(90, 13)
        Me.Label12.TabIndex = 31
        Me.Label12.Text = "Altura cabeçalho:"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(6, 66)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(397, 35)
        Me.Button2.TabIndex = 6
        Me.Button2.Text = "Fonte Cabeçalho"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'form_grid_fonte
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1131, 821)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Name = "form_grid_fonte"
        Me.Text = "form_grid_fonte"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.ToggleSwitch11.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpinEdit5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        CType(Me.Gridview1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents SalvarESairToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CancelarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label1 As Label
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Button6 As Button
    Friend WithEvents Button5 As Button
    Friend WithEvents RemoverFormataçõesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Button4 As Button
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents ComboBox3 As ComboBox
    Friend WithEvents Label10 As Label
    Friend WithEvents ComboBox2 As ComboBox
    Friend WithEvents Label9 As Label
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents Label7 As Label
    Friend WithEvents ToggleSwitch11 As DevExpress.XtraEditors.ToggleSwitch
    Friend WithEvents Label19 As Label
    Friend WithEvents SpinEdit5 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Label18 As Label
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents comboan3 As ComboBox
    Friend WithEvents Label46 As Label
    Friend WithEvents comboan2 As ComboBox
    Friend WithEvents Label45 As Label
    Friend WithEvents Comboval1 As ComboBox
    Friend WithEvents Label40 As Label
    Friend WithEvents SimpleButton27 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Comboan As ComboBox
    Friend WithEvents Comboval As ComboBox
    Friend WithEvents Label32 As Label
    Friend WithEvents Label33 As Label
    Friend WithEvents Comboper As ComboBox
    Friend WithEvents Label34 As Label
    Friend WithEvents GroupBox7 As GroupBox
    Friend WithEvents GroupBox8 As GroupBox
    Friend WithEvents Gridview1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents PublicarWebToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Panel1 As Panel
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Button7 As Button
    Friend WithEvents Button9 As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Button8 As Button
    Friend WithEvents Button10 As Button
    Friend WithEvents Label11 As Label
    Friend WithEvents Button11 As Button
    Friend WithEvents Label5 As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Button3 As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents Button2 As Button
End Class
