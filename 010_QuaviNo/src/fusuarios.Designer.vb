<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fusuarios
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fusuarios))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArquivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NovoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalvarToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExcluirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SairToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.status = New System.Windows.Forms.ToolStripMenuItem()
        Me.TablePanel1 = New DevExpress.Utils.Layout.TablePanel()
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.navgrafico = New System.Windows.Forms.CheckBox()
        Me.navimagem = New System.Windows.Forms.CheckBox()
        Me.navcalendario = New System.Windows.Forms.CheckBox()
        Me.navweb = New System.Windows.Forms.CheckBox()
        Me.navmapa = New System.Windows.Forms.CheckBox()
        Me.navrelatorio = New System.Windows.Forms.CheckBox()
        Me.navlinha = New System.Windows.Forms.CheckBox()
        Me.navdashb = New System.Windows.Forms.CheckBox()
        Me.navplanilha = New System.Windows.Forms.CheckBox()
        Me.navbi = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.mabas = New System.Windows.Forms.CheckBox()
        Me.mdesenvolvimento = New System.Windows.Forms.CheckBox()
        Me.mprojetos = New System.Windows.Forms.CheckBox()
        Me.CheckBox14 = New System.Windows.Forms.CheckBox()
        Me.CheckBox13 = New System.Windows.Forms.CheckBox()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.CheckBox16 = New System.Windows.Forms.CheckBox()
        Me.CheckBox60 = New System.Windows.Forms.CheckBox()
        Me.CheckBox59 = New System.Windows.Forms.CheckBox()
        Me.CheckBox58 = New System.Windows.Forms.CheckBox()
        Me.CheckBox57 = New System.Windows.Forms.CheckBox()
        Me.CheckBox56 = New System.Windows.Forms.CheckBox()
        Me.CheckBox55 = New System.Windows.Forms.CheckBox()
        Me.CheckBox54 = New System.Windows.Forms.CheckBox()
        Me.CheckBox53 = New System.Windows.Forms.CheckBox()
        Me.CheckBox52 = New System.Windows.Forms.CheckBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.CheckBox51 = New System.Windows.Forms.CheckBox()
        Me.CheckBox50 = New System.Windows.Forms.CheckBox()
        Me.CheckBox49 = New System.Windows.Forms.CheckBox()
        Me.CheckBox48 = New System.Windows.Forms.CheckBox()
        Me.CheckBox47 = New System.Windows.Forms.CheckBox()
        Me.CheckBox46 = New System.Windows.Forms.CheckBox()
        Me.CheckBox45 = New System.Windows.Forms.CheckBox()
        Me.CheckBox44 = New System.Windows.Forms.CheckBox()
        Me.CheckBox43 = New System.Windows.Forms.CheckBox()
        Me.CheckBox42 = New System.Windows.Forms.CheckBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.CheckBox41 = New System.Windows.Forms.CheckBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.TablePanel2 = New DevExpress.Utils.Layout.TablePanel()
        Me.TablePanel3 = New DevExpress.Utils.Layout.TablePanel()
        Me.GroupControl5 = New DevExpress.XtraEditors.GroupControl()
        Me.CheckBox40 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox11 = New System.Windows.Forms.CheckBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox12 = New System.Windows.Forms.CheckBox()
        Me.GroupControl4 = New DevExpress.XtraEditors.GroupControl()
        Me.CheckBox17 = New System.Windows.Forms.CheckBox()
        Me.CheckBox15 = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox8 = New System.Windows.Forms.CheckBox()
        Me.CheckBox9 = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CheckBox10 = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.List6 = New System.Windows.Forms.ListBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.text2 = New System.Windows.Forms.ComboBox()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.TablePanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TablePanel1.SuspendLayout()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl3.SuspendLayout()
        Me.Panel8.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.TablePanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TablePanel2.SuspendLayout()
        CType(Me.TablePanel3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TablePanel3.SuspendLayout()
        CType(Me.GroupControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl5.SuspendLayout()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArquivoToolStripMenuItem, Me.status})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(4, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(1187, 24)
        Me.MenuStrip1.TabIndex = 9
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ArquivoToolStripMenuItem
        '
        Me.ArquivoToolStripMenuItem.BackColor = System.Drawing.SystemColors.Info
        Me.ArquivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NovoToolStripMenuItem, Me.SalvarToolStripMenuItem1, Me.ExcluirToolStripMenuItem, Me.SairToolStripMenuItem1})
        Me.ArquivoToolStripMenuItem.Image = CType(resources.GetObject("ArquivoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ArquivoToolStripMenuItem.Name = "ArquivoToolStripMenuItem"
        Me.ArquivoToolStripMenuItem.Size = New System.Drawing.Size(77, 20)
        Me.ArquivoToolStripMenuItem.Text = "Arquivo"
        '
        'NovoToolStripMenuItem
        '
        Me.NovoToolStripMenuItem.Image = CType(resources.GetObject("NovoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NovoToolStripMenuItem.Name = "NovoToolStripMenuItem"
        Me.NovoToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.NovoToolStripMenuItem.Text = "Novo"
        '
        'SalvarToolStripMenuItem1
        '
        Me.SalvarToolStripMenuItem1.Image = CType(resources.GetObject("SalvarToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.SalvarToolStripMenuItem1.Name = "SalvarToolStripMenuItem1"
        Me.SalvarToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SalvarToolStripMenuItem1.Size = New System.Drawing.Size(145, 22)
        Me.SalvarToolStripMenuItem1.Text = "Salvar"
        '
        'ExcluirToolStripMenuItem
        '
        Me.ExcluirToolStripMenuItem.Image = CType(resources.GetObject("ExcluirToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ExcluirToolStripMenuItem.Name = "ExcluirToolStripMenuItem"
        Me.ExcluirToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.ExcluirToolStripMenuItem.Text = "Excluir"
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
        Me.status.Size = New System.Drawing.Size(12, 20)
        '
        'TablePanel1
        '
        Me.TablePanel1.AutoSize = True
        Me.TablePanel1.Columns.AddRange(New DevExpress.Utils.Layout.TablePanelColumn() {New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 55.11!)})
        Me.TablePanel1.Controls.Add(Me.GroupControl3)
        Me.TablePanel1.Controls.Add(Me.GroupControl1)
        Me.TablePanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TablePanel1.Location = New System.Drawing.Point(0, 24)
        Me.TablePanel1.Name = "TablePanel1"
        Me.TablePanel1.Rows.AddRange(New DevExpress.Utils.Layout.TablePanelRow() {New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 47.23!), New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 57.77!)})
        Me.TablePanel1.Size = New System.Drawing.Size(1187, 725)
        Me.TablePanel1.TabIndex = 91
        '
        'GroupControl3
        '
        Me.GroupControl3.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GroupControl3.AppearanceCaption.Options.UseFont = True
        Me.TablePanel1.SetColumn(Me.GroupControl3, 0)
        Me.GroupControl3.Controls.Add(Me.Panel8)
        Me.GroupControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl3.Location = New System.Drawing.Point(3, 329)
        Me.GroupControl3.Name = "GroupControl3"
        Me.TablePanel1.SetRow(Me.GroupControl3, 1)
        Me.GroupControl3.Size = New System.Drawing.Size(1181, 393)
        Me.GroupControl3.TabIndex = 2
        Me.GroupControl3.Text = "Perfil"
        Me.GroupControl3.Visible = False
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.navgrafico)
        Me.Panel8.Controls.Add(Me.navimagem)
        Me.Panel8.Controls.Add(Me.navcalendario)
        Me.Panel8.Controls.Add(Me.navweb)
        Me.Panel8.Controls.Add(Me.navmapa)
        Me.Panel8.Controls.Add(Me.navrelatorio)
        Me.Panel8.Controls.Add(Me.navlinha)
        Me.Panel8.Controls.Add(Me.navdashb)
        Me.Panel8.Controls.Add(Me.navplanilha)
        Me.Panel8.Controls.Add(Me.navbi)
        Me.Panel8.Controls.Add(Me.Label6)
        Me.Panel8.Controls.Add(Me.mabas)
        Me.Panel8.Controls.Add(Me.mdesenvolvimento)
        Me.Panel8.Controls.Add(Me.mprojetos)
        Me.Panel8.Controls.Add(Me.CheckBox14)
        Me.Panel8.Controls.Add(Me.CheckBox13)
        Me.Panel8.Controls.Add(Me.CheckBox5)
        Me.Panel8.Controls.Add(Me.CheckBox6)
        Me.Panel8.Controls.Add(Me.CheckBox7)
        Me.Panel8.Controls.Add(Me.CheckBox16)
        Me.Panel8.Controls.Add(Me.CheckBox60)
        Me.Panel8.Controls.Add(Me.CheckBox59)
        Me.Panel8.Controls.Add(Me.CheckBox58)
        Me.Panel8.Controls.Add(Me.CheckBox57)
        Me.Panel8.Controls.Add(Me.CheckBox56)
        Me.Panel8.Controls.Add(Me.CheckBox55)
        Me.Panel8.Controls.Add(Me.CheckBox54)
        Me.Panel8.Controls.Add(Me.CheckBox53)
        Me.Panel8.Controls.Add(Me.CheckBox52)
        Me.Panel8.Controls.Add(Me.Label63)
        Me.Panel8.Controls.Add(Me.CheckBox51)
        Me.Panel8.Controls.Add(Me.CheckBox50)
        Me.Panel8.Controls.Add(Me.CheckBox49)
        Me.Panel8.Controls.Add(Me.CheckBox48)
        Me.Panel8.Controls.Add(Me.CheckBox47)
        Me.Panel8.Controls.Add(Me.CheckBox46)
        Me.Panel8.Controls.Add(Me.CheckBox45)
        Me.Panel8.Controls.Add(Me.CheckBox44)
        Me.Panel8.Controls.Add(Me.CheckBox43)
        Me.Panel8.Controls.Add(Me.CheckBox42)
        Me.Panel8.Controls.Add(Me.Label62)
        Me.Panel8.Controls.Add(Me.CheckBox41)
        Me.Panel8.Controls.Add(Me.Label60)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel8.Location = New System.Drawing.Point(2, 20)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(1177, 371)
        Me.Panel8.TabIndex = 12
        Me.Panel8.Visible = False
        '
        'navgrafico
        '
        Me.navgrafico.AutoSize = True
        Me.navgrafico.Location = New System.Drawing.Point(586, 294)
        Me.navgrafico.Name = "navgrafico"
        Me.navgrafico.Size = New System.Drawing.Size(60, 17)
        Me.navgrafico.TabIndex = 43
        Me.navgrafico.Text = "Gráfico"
        Me.navgrafico.UseVisualStyleBackColor = True
        '
        'navimagem
        '
        Me.navimagem.AutoSize = True
        Me.navimagem.Location = New System.Drawing.Point(586, 271)
        Me.navimagem.Name = "navimagem"
        Me.navimagem.Size = New System.Drawing.Size(64, 17)
        Me.navimagem.TabIndex = 42
        Me.navimagem.Text = "Imagem"
        Me.navimagem.UseVisualStyleBackColor = True
        '
        'navcalendario
        '
        Me.navcalendario.AutoSize = True
        Me.navcalendario.Location = New System.Drawing.Point(586, 248)
        Me.navcalendario.Name = "navcalendario"
        Me.navcalendario.Size = New System.Drawing.Size(77, 17)
        Me.navcalendario.TabIndex = 41
        Me.navcalendario.Text = "Calendário"
        Me.navcalendario.UseVisualStyleBackColor = True
        '
        'navweb
        '
        Me.navweb.AutoSize = True
        Me.navweb.Location = New System.Drawing.Point(586, 225)
        Me.navweb.Name = "navweb"
        Me.navweb.Size = New System.Drawing.Size(87, 17)
        Me.navweb.TabIndex = 40
        Me.navweb.Text = "WebBrowser"
        Me.navweb.UseVisualStyleBackColor = True
        '
        'navmapa
        '
        Me.navmapa.AutoSize = True
        Me.navmapa.Location = New System.Drawing.Point(586, 202)
        Me.navmapa.Name = "navmapa"
        Me.navmapa.Size = New System.Drawing.Size(57, 17)
        Me.navmapa.TabIndex = 39
        Me.navmapa.Text = "Mapas"
        Me.navmapa.UseVisualStyleBackColor = True
        '
        'navrelatorio
        '
        Me.navrelatorio.AutoSize = True
        Me.navrelatorio.Location = New System.Drawing.Point(586, 179)
        Me.navrelatorio.Name = "navrelatorio"
        Me.navrelatorio.Size = New System.Drawing.Size(69, 17)
        Me.navrelatorio.TabIndex = 38
        Me.navrelatorio.Text = "Relatório"
        Me.navrelatorio.UseVisualStyleBackColor = True
        '
        'navlinha
        '
        Me.navlinha.AutoSize = True
        Me.navlinha.Location = New System.Drawing.Point(586, 156)
        Me.navlinha.Name = "navlinha"
        Me.navlinha.Size = New System.Drawing.Size(101, 17)
        Me.navlinha.TabIndex = 37
        Me.navlinha.Text = "Linha do Tempo"
        Me.navlinha.UseVisualStyleBackColor = True
        '
        'navdashb
        '
        Me.navdashb.AutoSize = True
        Me.navdashb.Location = New System.Drawing.Point(586, 133)
        Me.navdashb.Name = "navdashb"
        Me.navdashb.Size = New System.Drawing.Size(78, 17)
        Me.navdashb.TabIndex = 36
        Me.navdashb.Text = "Dashboard"
        Me.navdashb.UseVisualStyleBackColor = True
        '
        'navplanilha
        '
        Me.navplanilha.AutoSize = True
        Me.navplanilha.Location = New System.Drawing.Point(586, 110)
        Me.navplanilha.Name = "navplanilha"
        Me.navplanilha.Size = New System.Drawing.Size(62, 17)
        Me.navplanilha.TabIndex = 35
        Me.navplanilha.Text = "Planilha"
        Me.navplanilha.UseVisualStyleBackColor = True
        '
        'navbi
        '
        Me.navbi.AutoSize = True
        Me.navbi.Location = New System.Drawing.Point(586, 87)
        Me.navbi.Name = "navbi"
        Me.navbi.Size = New System.Drawing.Size(36, 17)
        Me.navbi.TabIndex = 34
        Me.navbi.Text = "BI"
        Me.navbi.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(583, 62)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(106, 13)
        Me.Label6.TabIndex = 33
        Me.Label6.Text = "Ocultar: (no navbar)"
        '
        'mabas
        '
        Me.mabas.AutoSize = True
        Me.mabas.Location = New System.Drawing.Point(28, 445)
        Me.mabas.Name = "mabas"
        Me.mabas.Size = New System.Drawing.Size(117, 17)
        Me.mabas.TabIndex = 32
        Me.mabas.Text = "Ocultar menu Abas"
        Me.mabas.UseVisualStyleBackColor = True
        '
        'mdesenvolvimento
        '
        Me.mdesenvolvimento.AutoSize = True
        Me.mdesenvolvimento.Location = New System.Drawing.Point(28, 422)
        Me.mdesenvolvimento.Name = "mdesenvolvimento"
        Me.mdesenvolvimento.Size = New System.Drawing.Size(175, 17)
        Me.mdesenvolvimento.TabIndex = 31
        Me.mdesenvolvimento.Text = "Ocultar menu Desenvolvimento"
        Me.mdesenvolvimento.UseVisualStyleBackColor = True
        '
        'mprojetos
        '
        Me.mprojetos.AutoSize = True
        Me.mprojetos.Location = New System.Drawing.Point(28, 399)
        Me.mprojetos.Name = "mprojetos"
        Me.mprojetos.Size = New System.Drawing.Size(133, 17)
        Me.mprojetos.TabIndex = 30
        Me.mprojetos.Text = "Ocultar menu projetos"
        Me.mprojetos.UseVisualStyleBackColor = True
        '
        'CheckBox14
        '
        Me.CheckBox14.AutoSize = True
        Me.CheckBox14.Location = New System.Drawing.Point(26, 363)
        Me.CheckBox14.Name = "CheckBox14"
        Me.CheckBox14.Size = New System.Drawing.Size(224, 17)
        Me.CheckBox14.TabIndex = 29
        Me.CheckBox14.Text = "Não alterar abas já existentes (bloquear)"
        Me.CheckBox14.UseVisualStyleBackColor = True
        '
        'CheckBox13
        '
        Me.CheckBox13.AutoSize = True
        Me.CheckBox13.Location = New System.Drawing.Point(26, 340)
        Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox13.Size = New System.Drawing.Size(95, 17)
        Me.CheckBox13.TabIndex = 28
        Me.CheckBox13.Text = "Menu usuários"
        Me.CheckBox13.UseVisualStyleBackColor = True
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Location = New System.Drawing.Point(388, 179)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(83, 17)
        Me.CheckBox5.TabIndex = 27
        Me.CheckBox5.Text = "aba Período"
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'CheckBox6
        '
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Location = New System.Drawing.Point(390, 363)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(150, 17)
        Me.CheckBox6.TabIndex = 26
        Me.CheckBox6.Text = "Bloquear conexão BI WEB"
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'CheckBox7
        '
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.Location = New System.Drawing.Point(390, 340)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(146, 17)
        Me.CheckBox7.TabIndex = 25
        Me.CheckBox7.Text = "Não permitir criar projeto"
        Me.CheckBox7.UseVisualStyleBackColor = True
        '
        'CheckBox16
        '
        Me.CheckBox16.AutoSize = True
        Me.CheckBox16.Location = New System.Drawing.Point(390, 317)
        Me.CheckBox16.Name = "CheckBox16"
        Me.CheckBox16.Size = New System.Drawing.Size(172, 17)
        Me.CheckBox16.TabIndex = 24
        Me.CheckBox16.Text = "Não permitir editar datasource"
        Me.CheckBox16.UseVisualStyleBackColor = True
        '
        'CheckBox60
        '
        Me.CheckBox60.AutoSize = True
        Me.CheckBox60.Location = New System.Drawing.Point(390, 294)
        Me.CheckBox60.Name = "CheckBox60"
        Me.CheckBox60.Size = New System.Drawing.Size(147, 17)
        Me.CheckBox60.TabIndex = 23
        Me.CheckBox60.Text = "Licenciamento e Arquivos"
        Me.CheckBox60.UseVisualStyleBackColor = True
        '
        'CheckBox59
        '
        Me.CheckBox59.AutoSize = True
        Me.CheckBox59.Location = New System.Drawing.Point(390, 271)
        Me.CheckBox59.Name = "CheckBox59"
        Me.CheckBox59.Size = New System.Drawing.Size(104, 17)
        Me.CheckBox59.TabIndex = 22
        Me.CheckBox59.Text = "Comum projetos"
        Me.CheckBox59.UseVisualStyleBackColor = True
        '
        'CheckBox58
        '
        Me.CheckBox58.AutoSize = True
        Me.CheckBox58.Location = New System.Drawing.Point(390, 248)
        Me.CheckBox58.Name = "CheckBox58"
        Me.CheckBox58.Size = New System.Drawing.Size(115, 17)
        Me.CheckBox58.TabIndex = 21
        Me.CheckBox58.Text = "Tabela de feriados"
        Me.CheckBox58.UseVisualStyleBackColor = True
        '
        'CheckBox57
        '
        Me.CheckBox57.AutoSize = True
        Me.CheckBox57.Location = New System.Drawing.Point(390, 225)
        Me.CheckBox57.Name = "CheckBox57"
        Me.CheckBox57.Size = New System.Drawing.Size(131, 17)
        Me.CheckBox57.TabIndex = 20
        Me.CheckBox57.Text = "Permissão atualização"
        Me.CheckBox57.UseVisualStyleBackColor = True
        '
        'CheckBox56
        '
        Me.CheckBox56.AutoSize = True
        Me.CheckBox56.Location = New System.Drawing.Point(390, 202)
        Me.CheckBox56.Name = "CheckBox56"
        Me.CheckBox56.Size = New System.Drawing.Size(103, 17)
        Me.CheckBox56.TabIndex = 19
        Me.CheckBox56.Text = "Agendar e-mails"
        Me.CheckBox56.UseVisualStyleBackColor = True
        '
        'CheckBox55
        '
        Me.CheckBox55.AutoSize = True
        Me.CheckBox55.Location = New System.Drawing.Point(390, 156)
        Me.CheckBox55.Name = "CheckBox55"
        Me.CheckBox55.Size = New System.Drawing.Size(143, 17)
        Me.CheckBox55.TabIndex = 18
        Me.CheckBox55.Text = "aba e-mail, SMS e Alerta"
        Me.CheckBox55.UseVisualStyleBackColor = True
        '
        'CheckBox54
        '
        Me.CheckBox54.AutoSize = True
        Me.CheckBox54.Location = New System.Drawing.Point(390, 133)
        Me.CheckBox54.Name = "CheckBox54"
        Me.CheckBox54.Size = New System.Drawing.Size(88, 17)
        Me.CheckBox54.TabIndex = 17
        Me.CheckBox54.Text = "aba Diversos"
        Me.CheckBox54.UseVisualStyleBackColor = True
        '
        'CheckBox53
        '
        Me.CheckBox53.AutoSize = True
        Me.CheckBox53.Location = New System.Drawing.Point(390, 110)
        Me.CheckBox53.Name = "CheckBox53"
        Me.CheckBox53.Size = New System.Drawing.Size(95, 17)
        Me.CheckBox53.TabIndex = 16
        Me.CheckBox53.Text = "aba Aparência"
        Me.CheckBox53.UseVisualStyleBackColor = True
        '
        'CheckBox52
        '
        Me.CheckBox52.AutoSize = True
        Me.CheckBox52.Location = New System.Drawing.Point(390, 87)
        Me.CheckBox52.Name = "CheckBox52"
        Me.CheckBox52.Size = New System.Drawing.Size(90, 17)
        Me.CheckBox52.TabIndex = 15
        Me.CheckBox52.Text = "aba Conexão"
        Me.CheckBox52.UseVisualStyleBackColor = True
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(387, 62)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(136, 13)
        Me.Label63.TabIndex = 14
        Me.Label63.Text = "Ocultar: (no menu Projeto)"
        '
        'CheckBox51
        '
        Me.CheckBox51.AutoSize = True
        Me.CheckBox51.Location = New System.Drawing.Point(26, 317)
        Me.CheckBox51.Name = "CheckBox51"
        Me.CheckBox51.Size = New System.Drawing.Size(144, 17)
        Me.CheckBox51.TabIndex = 13
        Me.CheckBox51.Text = "Editar manual, tutorial..."
        Me.CheckBox51.UseVisualStyleBackColor = True
        '
        'CheckBox50
        '
        Me.CheckBox50.AutoSize = True
        Me.CheckBox50.Location = New System.Drawing.Point(26, 294)
        Me.CheckBox50.Name = "CheckBox50"
        Me.CheckBox50.Size = New System.Drawing.Size(140, 17)
        Me.CheckBox50.TabIndex = 12
        Me.CheckBox50.Text = "Bloquear movimentação"
        Me.CheckBox50.UseVisualStyleBackColor = True
        '
        'CheckBox49
        '
        Me.CheckBox49.AutoSize = True
        Me.CheckBox49.Location = New System.Drawing.Point(26, 271)
        Me.CheckBox49.Name = "CheckBox49"
        Me.CheckBox49.Size = New System.Drawing.Size(144, 17)
        Me.CheckBox49.TabIndex = 11
        Me.CheckBox49.Text = "Mudar para modo cliente"
        Me.CheckBox49.UseVisualStyleBackColor = True
        '
        'CheckBox48
        '
        Me.CheckBox48.AutoSize = True
        Me.CheckBox48.Location = New System.Drawing.Point(26, 248)
        Me.CheckBox48.Name = "CheckBox48"
        Me.CheckBox48.Size = New System.Drawing.Size(105, 17)
        Me.CheckBox48.TabIndex = 10
        Me.CheckBox48.Text = "Gerar Instalador"
        Me.CheckBox48.UseVisualStyleBackColor = True
        '
        'CheckBox47
        '
        Me.CheckBox47.AutoSize = True
        Me.CheckBox47.Location = New System.Drawing.Point(26, 225)
        Me.CheckBox47.Name = "CheckBox47"
        Me.CheckBox47.Size = New System.Drawing.Size(74, 17)
        Me.CheckBox47.TabIndex = 9
        Me.CheckBox47.Text = "Editar DW"
        Me.CheckBox47.UseVisualStyleBackColor = True
        '
        'CheckBox46
        '
        Me.CheckBox46.AutoSize = True
        Me.CheckBox46.Location = New System.Drawing.Point(26, 202)
        Me.CheckBox46.Name = "CheckBox46"
        Me.CheckBox46.Size = New System.Drawing.Size(72, 17)
        Me.CheckBox46.TabIndex = 8
        Me.CheckBox46.Text = "Abrir LOG"
        Me.CheckBox46.UseVisualStyleBackColor = True
        '
        'CheckBox45
        '
        Me.CheckBox45.AutoSize = True
        Me.CheckBox45.Location = New System.Drawing.Point(26, 179)
        Me.CheckBox45.Name = "CheckBox45"
        Me.CheckBox45.Size = New System.Drawing.Size(139, 17)
        Me.CheckBox45.TabIndex = 7
        Me.CheckBox45.Text = "Análise de performance"
        Me.CheckBox45.UseVisualStyleBackColor = True
        '
        'CheckBox44
        '
        Me.CheckBox44.AutoSize = True
        Me.CheckBox44.Location = New System.Drawing.Point(26, 156)
        Me.CheckBox44.Name = "CheckBox44"
        Me.CheckBox44.Size = New System.Drawing.Size(104, 17)
        Me.CheckBox44.TabIndex = 6
        Me.CheckBox44.Text = "Atualizar versão"
        Me.CheckBox44.UseVisualStyleBackColor = True
        '
        'CheckBox43
        '
        Me.CheckBox43.AutoSize = True
        Me.CheckBox43.Location = New System.Drawing.Point(26, 133)
        Me.CheckBox43.Name = "CheckBox43"
        Me.CheckBox43.Size = New System.Drawing.Size(137, 17)
        Me.CheckBox43.TabIndex = 5
        Me.CheckBox43.Text = "Fazer cópia do projeto "
        Me.CheckBox43.UseVisualStyleBackColor = True
        '
        'CheckBox42
        '
        Me.CheckBox42.AutoSize = True
        Me.CheckBox42.Location = New System.Drawing.Point(26, 110)
        Me.CheckBox42.Name = "CheckBox42"
        Me.CheckBox42.Size = New System.Drawing.Size(282, 17)
        Me.CheckBox42.TabIndex = 4
        Me.CheckBox42.Text = "Abertura de Chamado/Base de Conhecimento/Fórum "
        Me.CheckBox42.UseVisualStyleBackColor = True
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(23, 62)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(182, 13)
        Me.Label62.TabIndex = 3
        Me.Label62.Text = "Ocultar: (no menu desenvolvimento)"
        '
        'CheckBox41
        '
        Me.CheckBox41.AutoSize = True
        Me.CheckBox41.Location = New System.Drawing.Point(26, 87)
        Me.CheckBox41.Name = "CheckBox41"
        Me.CheckBox41.Size = New System.Drawing.Size(127, 17)
        Me.CheckBox41.TabIndex = 2
        Me.CheckBox41.Text = "Novidades da versão"
        Me.CheckBox41.UseVisualStyleBackColor = True
        '
        'Label60
        '
        Me.Label60.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(23, 23)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(690, 26)
        Me.Label60.TabIndex = 0
        Me.Label60.Text = "Perfil"
        '
        'GroupControl1
        '
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.TablePanel1.SetColumn(Me.GroupControl1, 0)
        Me.GroupControl1.Controls.Add(Me.TablePanel2)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(3, 3)
        Me.GroupControl1.Name = "GroupControl1"
        Me.TablePanel1.SetRow(Me.GroupControl1, 0)
        Me.GroupControl1.Size = New System.Drawing.Size(1181, 320)
        Me.GroupControl1.TabIndex = 0
        '
        'TablePanel2
        '
        Me.TablePanel2.Columns.AddRange(New DevExpress.Utils.Layout.TablePanelColumn() {New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 56.3!)})
        Me.TablePanel2.Controls.Add(Me.TablePanel3)
        Me.TablePanel2.Controls.Add(Me.Panel1)
        Me.TablePanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TablePanel2.Location = New System.Drawing.Point(2, 20)
        Me.TablePanel2.Name = "TablePanel2"
        Me.TablePanel2.Rows.AddRange(New DevExpress.Utils.Layout.TablePanelRow() {New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 74.0!), New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 26.0!)})
        Me.TablePanel2.Size = New System.Drawing.Size(1177, 298)
        Me.TablePanel2.TabIndex = 0
        '
        'TablePanel3
        '
        Me.TablePanel2.SetColumn(Me.TablePanel3, 0)
        Me.TablePanel3.Columns.AddRange(New DevExpress.Utils.Layout.TablePanelColumn() {New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 35.24!), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 35.08!)})
        Me.TablePanel3.Controls.Add(Me.GroupControl5)
        Me.TablePanel3.Controls.Add(Me.GroupControl4)
        Me.TablePanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TablePanel3.Location = New System.Drawing.Point(3, 77)
        Me.TablePanel3.Name = "TablePanel3"
        Me.TablePanel2.SetRow(Me.TablePanel3, 1)
        Me.TablePanel3.Rows.AddRange(New DevExpress.Utils.Layout.TablePanelRow() {New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 26.0!)})
        Me.TablePanel3.Size = New System.Drawing.Size(1171, 218)
        Me.TablePanel3.TabIndex = 1
        '
        'GroupControl5
        '
        Me.TablePanel3.SetColumn(Me.GroupControl5, 1)
        Me.GroupControl5.Controls.Add(Me.CheckBox40)
        Me.GroupControl5.Controls.Add(Me.CheckBox3)
        Me.GroupControl5.Controls.Add(Me.CheckBox11)
        Me.GroupControl5.Controls.Add(Me.CheckBox4)
        Me.GroupControl5.Controls.Add(Me.CheckBox12)
        Me.GroupControl5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl5.Location = New System.Drawing.Point(590, 3)
        Me.GroupControl5.Name = "GroupControl5"
        Me.TablePanel3.SetRow(Me.GroupControl5, 0)
        Me.GroupControl5.Size = New System.Drawing.Size(578, 212)
        Me.GroupControl5.TabIndex = 2
        Me.GroupControl5.Text = "Global projeto"
        '
        'CheckBox40
        '
        Me.CheckBox40.AutoSize = True
        Me.CheckBox40.Location = New System.Drawing.Point(47, 155)
        Me.CheckBox40.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox40.Name = "CheckBox40"
        Me.CheckBox40.Size = New System.Drawing.Size(157, 17)
        Me.CheckBox40.TabIndex = 135
        Me.CheckBox40.Text = "Ativar Perfil Desenvolvedor"
        Me.CheckBox40.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(46, 57)
        Me.CheckBox3.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(157, 17)
        Me.CheckBox3.TabIndex = 134
        Me.CheckBox3.Text = "Alterar senha no 1o acesso"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'CheckBox11
        '
        Me.CheckBox11.AutoSize = True
        Me.CheckBox11.Location = New System.Drawing.Point(46, 123)
        Me.CheckBox11.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Size = New System.Drawing.Size(209, 17)
        Me.CheckBox11.TabIndex = 133
        Me.CheckBox11.Text = "Tempo de atualização/rodizio por login"
        Me.CheckBox11.UseVisualStyleBackColor = True
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Location = New System.Drawing.Point(46, 101)
        Me.CheckBox4.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(282, 17)
        Me.CheckBox4.TabIndex = 132
        Me.CheckBox4.Text = "Solicitar login somente em modo modo Desenvolvedor"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'CheckBox12
        '
        Me.CheckBox12.AutoSize = True
        Me.CheckBox12.Location = New System.Drawing.Point(46, 79)
        Me.CheckBox12.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.Size = New System.Drawing.Size(88, 17)
        Me.CheckBox12.TabIndex = 131
        Me.CheckBox12.Text = "Solicitar login"
        Me.CheckBox12.UseVisualStyleBackColor = True
        '
        'GroupControl4
        '
        Me.TablePanel3.SetColumn(Me.GroupControl4, 0)
        Me.GroupControl4.Controls.Add(Me.CheckBox17)
        Me.GroupControl4.Controls.Add(Me.CheckBox15)
        Me.GroupControl4.Controls.Add(Me.CheckBox1)
        Me.GroupControl4.Controls.Add(Me.CheckBox2)
        Me.GroupControl4.Controls.Add(Me.CheckBox8)
        Me.GroupControl4.Controls.Add(Me.CheckBox9)
        Me.GroupControl4.Controls.Add(Me.Label4)
        Me.GroupControl4.Controls.Add(Me.CheckBox10)
        Me.GroupControl4.Controls.Add(Me.Label5)
        Me.GroupControl4.Controls.Add(Me.List6)
        Me.GroupControl4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl4.Location = New System.Drawing.Point(3, 3)
        Me.GroupControl4.Name = "GroupControl4"
        Me.TablePanel3.SetRow(Me.GroupControl4, 0)
        Me.GroupControl4.Size = New System.Drawing.Size(581, 212)
        Me.GroupControl4.TabIndex = 1
        Me.GroupControl4.Text = "Permissões e Opções"
        '
        'CheckBox17
        '
        Me.CheckBox17.AutoSize = True
        Me.CheckBox17.Location = New System.Drawing.Point(370, 99)
        Me.CheckBox17.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox17.Name = "CheckBox17"
        Me.CheckBox17.Size = New System.Drawing.Size(146, 17)
        Me.CheckBox17.TabIndex = 24
        Me.CheckBox17.Text = "Exportações para WORD"
        Me.CheckBox17.UseVisualStyleBackColor = True
        '
        'CheckBox15
        '
        Me.CheckBox15.AutoSize = True
        Me.CheckBox15.Location = New System.Drawing.Point(370, 78)
        Me.CheckBox15.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox15.Name = "CheckBox15"
        Me.CheckBox15.Size = New System.Drawing.Size(131, 17)
        Me.CheckBox15.TabIndex = 23
        Me.CheckBox15.Text = "Exportações para XLS"
        Me.CheckBox15.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(370, 120)
        Me.CheckBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(124, 17)
        Me.CheckBox1.TabIndex = 21
        Me.CheckBox1.Text = "Perfil desenvolvedor"
        Me.CheckBox1.UseVisualStyleBackColor = True
        Me.CheckBox1.Visible = False
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(165, 57)
        Me.CheckBox2.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(126, 17)
        Me.CheckBox2.TabIndex = 20
        Me.CheckBox2.Text = "Autorizar todas abas"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox8
        '
        Me.CheckBox8.AutoSize = True
        Me.CheckBox8.Location = New System.Drawing.Point(369, 141)
        Me.CheckBox8.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(130, 17)
        Me.CheckBox8.TabIndex = 19
        Me.CheckBox8.Text = "Usuário administrador"
        Me.CheckBox8.UseVisualStyleBackColor = True
        '
        'CheckBox9
        '
        Me.CheckBox9.AutoSize = True
        Me.CheckBox9.Location = New System.Drawing.Point(369, 162)
        Me.CheckBox9.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(84, 17)
        Me.CheckBox9.TabIndex = 18
        Me.CheckBox9.Text = "Gerar CUBO"
        Me.CheckBox9.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.Label4.Location = New System.Drawing.Point(367, 35)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(98, 18)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "Não permitir:"
        '
        'CheckBox10
        '
        Me.CheckBox10.AutoSize = True
        Me.CheckBox10.Location = New System.Drawing.Point(370, 57)
        Me.CheckBox10.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(180, 17)
        Me.CheckBox10.TabIndex = 16
        Me.CheckBox10.Text = "Exportações ou Janela Cenários"
        Me.CheckBox10.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.Label5.Location = New System.Drawing.Point(3, 35)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(135, 18)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Abas Autorizadas:"
        '
        'List6
        '
        Me.List6.FormattingEnabled = True
        Me.List6.Location = New System.Drawing.Point(5, 51)
        Me.List6.Name = "List6"
        Me.List6.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.List6.Size = New System.Drawing.Size(155, 134)
        Me.List6.TabIndex = 14
        '
        'Panel1
        '
        Me.TablePanel2.SetColumn(Me.Panel1, 0)
        Me.Panel1.Controls.Add(Me.SimpleButton1)
        Me.Panel1.Controls.Add(Me.text2)
        Me.Panel1.Controls.Add(Me.Text1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.TablePanel2.SetRow(Me.Panel1, 0)
        Me.Panel1.Size = New System.Drawing.Size(1171, 68)
        Me.Panel1.TabIndex = 0
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Location = New System.Drawing.Point(415, 13)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(169, 23)
        Me.SimpleButton1.TabIndex = 25
        Me.SimpleButton1.Text = "Resetar primeiro acesso"
        Me.SimpleButton1.Visible = False
        '
        'text2
        '
        Me.text2.FormattingEnabled = True
        Me.text2.Location = New System.Drawing.Point(78, 13)
        Me.text2.Margin = New System.Windows.Forms.Padding(2)
        Me.text2.Name = "text2"
        Me.text2.Size = New System.Drawing.Size(207, 21)
        Me.text2.TabIndex = 4
        '
        'Text1
        '
        Me.Text1.Location = New System.Drawing.Point(78, 39)
        Me.Text1.Name = "Text1"
        Me.Text1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.Text1.Size = New System.Drawing.Size(101, 21)
        Me.Text1.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.Label2.Location = New System.Drawing.Point(22, 39)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 14)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Senha:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.Label1.Location = New System.Drawing.Point(16, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 14)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Usuário:"
        '
        'fusuarios
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1187, 749)
        Me.Controls.Add(Me.TablePanel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Name = "fusuarios"
        Me.Text = "formuser"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.TablePanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TablePanel1.ResumeLayout(False)
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl3.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.TablePanel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TablePanel2.ResumeLayout(False)
        CType(Me.TablePanel3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TablePanel3.ResumeLayout(False)
        CType(Me.GroupControl5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl5.ResumeLayout(False)
        Me.GroupControl5.PerformLayout()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl4.ResumeLayout(False)
        Me.GroupControl4.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents ArquivoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NovoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SalvarToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ExcluirToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SairToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents status As ToolStripMenuItem
    Friend WithEvents TablePanel1 As DevExpress.Utils.Layout.TablePanel
    Friend WithEvents GroupControl3 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents TablePanel2 As DevExpress.Utils.Layout.TablePanel
    Friend WithEvents TablePanel3 As DevExpress.Utils.Layout.TablePanel
    Friend WithEvents GroupControl5 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl4 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents Panel1 As Panel
    Friend WithEvents text2 As ComboBox
    Friend WithEvents Text1 As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents CheckBox17 As CheckBox
    Friend WithEvents CheckBox15 As CheckBox
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents CheckBox2 As CheckBox
    Friend WithEvents CheckBox8 As CheckBox
    Friend WithEvents CheckBox9 As CheckBox
    Friend WithEvents Label4 As Label
    Friend WithEvents CheckBox10 As CheckBox
    Friend WithEvents Label5 As Label
    Friend WithEvents List6 As ListBox
    Friend WithEvents CheckBox40 As CheckBox
    Friend WithEvents CheckBox3 As CheckBox
    Friend WithEvents CheckBox11 As CheckBox
    Friend WithEvents CheckBox4 As CheckBox
    Friend WithEvents CheckBox12 As CheckBox
    Friend WithEvents Panel8 As Panel
    Friend WithEvents navgrafico As CheckBox
    Friend WithEvents navimagem As CheckBox
    Friend WithEvents navcalendario As CheckBox
    Friend WithEvents navweb As CheckBox
    Friend WithEvents navmapa As CheckBox
    Friend WithEvents navrelatorio As CheckBox
    Friend WithEvents navlinha As CheckBox
    Friend WithEvents navdashb As CheckBox
    Friend WithEvents navplanilha As CheckBox
    Friend WithEvents navbi As CheckBox
    Friend WithEvents Label6 As Label
    Friend WithEvents mabas As CheckBox
    Friend WithEvents mdesenvolvimento As CheckBox
    Friend WithEvents mprojetos As CheckBox
    Friend WithEvents CheckBox14 As CheckBox
    Friend WithEvents CheckBox13 As CheckBox
    Friend WithEvents CheckBox5 As CheckBox
    Friend WithEvents CheckBox6 As CheckBox
    Friend WithEvents CheckBox7 As CheckBox
    Friend WithEvents CheckBox16 As CheckBox
    Friend WithEvents CheckBox60 As CheckBox
    Friend WithEvents CheckBox59 As CheckBox
    Friend WithEvents CheckBox58 As CheckBox
    Friend WithEvents CheckBox57 As CheckBox
    Friend WithEvents CheckBox56 As CheckBox
    Friend WithEvents CheckBox55 As CheckBox
    Friend WithEvents CheckBox54 As CheckBox
    Friend WithEvents CheckBox53 As CheckBox
    Friend WithEvents CheckBox52 As CheckBox
    Friend WithEvents Label63 As Label
    Friend WithEvents CheckBox51 As CheckBox
    Friend WithEvents CheckBox50 As CheckBox
    Friend WithEvents CheckBox49 As CheckBox
    Friend WithEvents CheckBox48 As CheckBox
    Friend WithEvents CheckBox47 As CheckBox
    Friend WithEvents CheckBox46 As CheckBox
    Friend WithEvents CheckBox45 As CheckBox
    Friend WithEvents CheckBox44 As CheckBox
    Friend WithEvents CheckBox43 As CheckBox
    Friend WithEvents CheckBox42 As CheckBox
    Friend WithEvents Label62 As Label
    Friend WithEvents CheckBox41 As CheckBox
    Friend WithEvents Label60 As Label
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
End Class
