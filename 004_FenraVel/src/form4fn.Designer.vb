<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class form4fn
    Inherits DevExpress.XtraEditors.XtraForm

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents ArquivoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SalvarToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents SalvarESairToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SairToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TestarFiltroToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents status As ToolStripMenuItem
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents XtraTabPage1 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPage2 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPage3 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPage4 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPage5 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPage6 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPage7 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPage8 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPage9 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPage10 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GroupBox16 As GroupBox
    Friend WithEvents CheckBox16 As CheckBox
    Friend WithEvents CheckBox15 As CheckBox
    Friend WithEvents GroupBox15 As GroupBox
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents Label37 As Label
    Friend WithEvents ComboBox5 As ComboBox
    Friend WithEvents Label36 As Label
    Friend WithEvents Label34 As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label63 As Label
    Friend WithEvents GroupBox17 As GroupBox
    Friend WithEvents ComboBox2 As ComboBox
    Friend WithEvents Label38 As Label
    Friend WithEvents ComboBox3 As ComboBox
    Friend WithEvents Label39 As Label
    Friend WithEvents Label40 As Label
    Friend WithEvents GroupBox8 As GroupBox
    Friend WithEvents CheckBox45 As CheckBox
    Friend WithEvents CheckBox4 As CheckBox
    Friend WithEvents CheckBox38 As CheckBox
    Friend WithEvents CheckBox27 As CheckBox
    Friend WithEvents CheckBox8 As CheckBox
    Friend WithEvents TextBox10 As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents TextBox15 As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents TextBox14 As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents TextBox13 As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents GroupBox18 As GroupBox
    Friend WithEvents ComboBox4 As ComboBox
    Friend WithEvents Label45 As Label
    Friend WithEvents ComboBox6 As ComboBox
    Friend WithEvents Label46 As Label
    Friend WithEvents Label47 As Label
    Friend WithEvents GroupBox9 As GroupBox
    Friend WithEvents CheckBox46 As CheckBox
    Friend WithEvents CheckBox39 As CheckBox
    Friend WithEvents CheckBox9 As CheckBox
    Friend WithEvents CheckBox28 As CheckBox
    Friend WithEvents Label42 As Label
    Friend WithEvents Label43 As Label
    Friend WithEvents Label44 As Label
    Friend WithEvents TextBox11 As TextBox
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents TextBox3 As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents GroupBox19 As GroupBox
    Friend WithEvents ComboBox7 As ComboBox
    Friend WithEvents Label48 As Label
    Friend WithEvents ComboBox8 As ComboBox
    Friend WithEvents Label49 As Label
    Friend WithEvents Label50 As Label
    Friend WithEvents GroupBox10 As GroupBox
    Friend WithEvents CheckBox47 As CheckBox
    Friend WithEvents CheckBox40 As CheckBox
    Friend WithEvents CheckBox29 As CheckBox
    Friend WithEvents Label3 As Label
    Friend WithEvents CheckBox10 As CheckBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents TextBox12 As TextBox
    Friend WithEvents TextBox4 As TextBox
    Friend WithEvents TextBox5 As TextBox
    Friend WithEvents CheckBox2 As CheckBox
    Friend WithEvents TextBox6 As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents GroupBox20 As GroupBox
    Friend WithEvents ComboBox9 As ComboBox
    Friend WithEvents Label51 As Label
    Friend WithEvents ComboBox10 As ComboBox
    Friend WithEvents Label52 As Label
    Friend WithEvents Label53 As Label
    Friend WithEvents GroupBox11 As GroupBox
    Friend WithEvents CheckBox48 As CheckBox
    Friend WithEvents CheckBox41 As CheckBox
    Friend WithEvents Label6 As Label
    Friend WithEvents CheckBox30 As CheckBox
    Friend WithEvents CheckBox11 As CheckBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents TextBox16 As TextBox
    Friend WithEvents CheckBox3 As CheckBox
    Friend WithEvents TextBox7 As TextBox
    Friend WithEvents TextBox8 As TextBox
    Friend WithEvents TextBox9 As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents GroupBox21 As GroupBox
    Friend WithEvents ComboBox11 As ComboBox
    Friend WithEvents Label54 As Label
    Friend WithEvents ComboBox12 As ComboBox
    Friend WithEvents Label55 As Label
    Friend WithEvents Label56 As Label
    Friend WithEvents GroupBox12 As GroupBox
    Friend WithEvents CheckBox49 As CheckBox
    Friend WithEvents CheckBox42 As CheckBox
    Friend WithEvents Label9 As Label
    Friend WithEvents CheckBox31 As CheckBox
    Friend WithEvents CheckBox12 As CheckBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents TextBox17 As TextBox
    Friend WithEvents CheckBox6 As CheckBox
    Friend WithEvents TextBox18 As TextBox
    Friend WithEvents TextBox19 As TextBox
    Friend WithEvents TextBox20 As TextBox
    Friend WithEvents Label22 As Label
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents GroupBox22 As GroupBox
    Friend WithEvents ComboBox13 As ComboBox
    Friend WithEvents Label57 As Label
    Friend WithEvents ComboBox14 As ComboBox
    Friend WithEvents Label58 As Label
    Friend WithEvents Label59 As Label
    Friend WithEvents GroupBox13 As GroupBox
    Friend WithEvents CheckBox50 As CheckBox
    Friend WithEvents CheckBox43 As CheckBox
    Friend WithEvents CheckBox13 As CheckBox
    Friend WithEvents Label19 As Label
    Friend WithEvents CheckBox32 As CheckBox
    Friend WithEvents Label20 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents TextBox21 As TextBox
    Friend WithEvents CheckBox7 As CheckBox
    Friend WithEvents TextBox22 As TextBox
    Friend WithEvents TextBox23 As TextBox
    Friend WithEvents TextBox28 As TextBox
    Friend WithEvents Label26 As Label
    Friend WithEvents GroupBox7 As GroupBox
    Friend WithEvents GroupBox23 As GroupBox
    Friend WithEvents ComboBox15 As ComboBox
    Friend WithEvents Label60 As Label
    Friend WithEvents ComboBox16 As ComboBox
    Friend WithEvents Label61 As Label
    Friend WithEvents Label62 As Label
    Friend WithEvents GroupBox14 As GroupBox
    Friend WithEvents CheckBox51 As CheckBox
    Friend WithEvents CheckBox44 As CheckBox
    Friend WithEvents CheckBox36 As CheckBox
    Friend WithEvents CheckBox33 As CheckBox
    Friend WithEvents Label23 As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents CheckBox37 As CheckBox
    Friend WithEvents Label25 As Label
    Friend WithEvents TextBox34 As TextBox
    Friend WithEvents TextBox35 As TextBox
    Friend WithEvents TextBox36 As TextBox
    Friend WithEvents TextBox32 As TextBox
    Friend WithEvents Label41 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents XtraTabControl2 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents XtraTabPage11 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents CheckBox17 As CheckBox
    Friend WithEvents TextBox30 As TextBox
    Friend WithEvents Label32 As Label
    Friend WithEvents TextBox24 As TextBox
    Friend WithEvents Label30 As Label
    Friend WithEvents TextBox27 As TextBox
    Friend WithEvents Label29 As Label
    Friend WithEvents TextBox25 As TextBox
    Friend WithEvents Label27 As Label
    Friend WithEvents XtraTabPage12 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GroupBox24 As GroupBox
    Friend WithEvents GroupBox25 As GroupBox
    Friend WithEvents ComboBox17 As ComboBox
    Friend WithEvents Label64 As Label
    Friend WithEvents ComboBox18 As ComboBox
    Friend WithEvents Label65 As Label
    Friend WithEvents Label66 As Label
    Friend WithEvents GroupBox26 As GroupBox
    Friend WithEvents CheckBox18 As CheckBox
    Friend WithEvents CheckBox19 As CheckBox
    Friend WithEvents CheckBox20 As CheckBox
    Friend WithEvents Label67 As Label
    Friend WithEvents CheckBox21 As CheckBox
    Friend WithEvents Label68 As Label
    Friend WithEvents Label69 As Label
    Friend WithEvents TextBox37 As TextBox
    Friend WithEvents CheckBox22 As CheckBox
    Friend WithEvents TextBox38 As TextBox
    Friend WithEvents TextBox39 As TextBox
    Friend WithEvents TextBox40 As TextBox
    Friend WithEvents Label70 As Label
    Friend WithEvents XtraTabControl3 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents XtraTabPage13 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPage14 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GroupBox27 As GroupBox
    Friend WithEvents GroupBox28 As GroupBox
    Friend WithEvents ComboBox19 As ComboBox
    Friend WithEvents Label71 As Label
    Friend WithEvents ComboBox20 As ComboBox
    Friend WithEvents Label72 As Label
    Friend WithEvents Label73 As Label
    Friend WithEvents GroupBox29 As GroupBox
    Friend WithEvents CheckBox23 As CheckBox
    Friend WithEvents CheckBox24 As CheckBox
    Friend WithEvents CheckBox25 As CheckBox
    Friend WithEvents Label74 As Label
    Friend WithEvents CheckBox26 As CheckBox
    Friend WithEvents Label75 As Label
    Friend WithEvents Label76 As Label
    Friend WithEvents TextBox41 As TextBox
    Friend WithEvents CheckBox34 As CheckBox
    Friend WithEvents TextBox42 As TextBox
    Friend WithEvents TextBox43 As TextBox
    Friend WithEvents TextBox44 As TextBox
    Friend WithEvents Label77 As Label
    Friend WithEvents TextBox31 As TextBox
    Friend WithEvents Label33 As Label
    Friend WithEvents TextBox29 As TextBox
    Friend WithEvents Label31 As Label
    Friend WithEvents TextBox33 As TextBox
    Friend WithEvents Label35 As Label
    Friend WithEvents Label28 As Label
    Friend WithEvents TextBox26 As TextBox
    Friend WithEvents ATENÇÃONÃOPodeHaverCamposQueRetornemNULLNaQueryToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CheckBox14 As CheckBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArquivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalvarToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalvarESairToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SairToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TestarFiltroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.status = New System.Windows.Forms.ToolStripMenuItem()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPage1 = New DevExpress.XtraTab.XtraTabPage()
        Me.XtraTabPage2 = New DevExpress.XtraTab.XtraTabPage()
        Me.XtraTabPage3 = New DevExpress.XtraTab.XtraTabPage()
        Me.XtraTabPage4 = New DevExpress.XtraTab.XtraTabPage()
        Me.XtraTabPage5 = New DevExpress.XtraTab.XtraTabPage()
        Me.XtraTabPage6 = New DevExpress.XtraTab.XtraTabPage()
        Me.XtraTabPage7 = New DevExpress.XtraTab.XtraTabPage()
        Me.XtraTabPage8 = New DevExpress.XtraTab.XtraTabPage()
        Me.XtraTabPage9 = New DevExpress.XtraTab.XtraTabPage()
        Me.XtraTabPage10 = New DevExpress.XtraTab.XtraTabPage()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.CheckBox16 = New System.Windows.Forms.CheckBox()
        Me.CheckBox15 = New System.Windows.Forms.CheckBox()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.ComboBox5 = New System.Windows.Forms.ComboBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.CheckBox45 = New System.Windows.Forms.CheckBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox38 = New System.Windows.Forms.CheckBox()
        Me.CheckBox27 = New System.Windows.Forms.CheckBox()
        Me.CheckBox8 = New System.Windows.Forms.CheckBox()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TextBox15 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TextBox14 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TextBox13 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.ComboBox6 = New System.Windows.Forms.ComboBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.CheckBox46 = New System.Windows.Forms.CheckBox()
        Me.CheckBox39 = New System.Windows.Forms.CheckBox()
        Me.CheckBox9 = New System.Windows.Forms.CheckBox()
        Me.CheckBox28 = New System.Windows.Forms.CheckBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.TextBox11 = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.ComboBox7 = New System.Windows.Forms.ComboBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.ComboBox8 = New System.Windows.Forms.ComboBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.CheckBox47 = New System.Windows.Forms.CheckBox()
        Me.CheckBox40 = New System.Windows.Forms.CheckBox()
        Me.CheckBox29 = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CheckBox10 = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TextBox12 = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GroupBox20 = New System.Windows.Forms.GroupBox()
        Me.ComboBox9 = New System.Windows.Forms.ComboBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.ComboBox10 = New System.Windows.Forms.ComboBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.CheckBox48 = New System.Windows.Forms.CheckBox()
        Me.CheckBox41 = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CheckBox30 = New System.Windows.Forms.CheckBox()
        Me.CheckBox11 = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TextBox16 = New System.Windows.Forms.TextBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.GroupBox21 = New System.Windows.Forms.GroupBox()
        Me.ComboBox11 = New System.Windows.Forms.ComboBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.ComboBox12 = New System.Windows.Forms.ComboBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.CheckBox49 = New System.Windows.Forms.CheckBox()
        Me.CheckBox42 = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.CheckBox31 = New System.Windows.Forms.CheckBox()
        Me.CheckBox12 = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TextBox17 = New System.Windows.Forms.TextBox()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.TextBox18 = New System.Windows.Forms.TextBox()
        Me.TextBox19 = New System.Windows.Forms.TextBox()
        Me.TextBox20 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.GroupBox22 = New System.Windows.Forms.GroupBox()
        Me.ComboBox13 = New System.Windows.Forms.ComboBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.ComboBox14 = New System.Windows.Forms.ComboBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.CheckBox50 = New System.Windows.Forms.CheckBox()
        Me.CheckBox43 = New System.Windows.Forms.CheckBox()
        Me.CheckBox13 = New System.Windows.Forms.CheckBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.CheckBox32 = New System.Windows.Forms.CheckBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TextBox21 = New System.Windows.Forms.TextBox()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.TextBox22 = New System.Windows.Forms.TextBox()
        Me.TextBox23 = New System.Windows.Forms.TextBox()
        Me.TextBox28 = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.GroupBox23 = New System.Windows.Forms.GroupBox()
        Me.ComboBox15 = New System.Windows.Forms.ComboBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.ComboBox16 = New System.Windows.Forms.ComboBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.CheckBox51 = New System.Windows.Forms.CheckBox()
        Me.CheckBox44 = New System.Windows.Forms.CheckBox()
        Me.CheckBox36 = New System.Windows.Forms.CheckBox()
        Me.CheckBox33 = New System.Windows.Forms.CheckBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.CheckBox37 = New System.Windows.Forms.CheckBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TextBox34 = New System.Windows.Forms.TextBox()
        Me.TextBox35 = New System.Windows.Forms.TextBox()
        Me.TextBox36 = New System.Windows.Forms.TextBox()
        Me.TextBox32 = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.XtraTabControl2 = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPage11 = New DevExpress.XtraTab.XtraTabPage()
        Me.CheckBox17 = New System.Windows.Forms.CheckBox()
        Me.TextBox30 = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.TextBox24 = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.TextBox27 = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TextBox25 = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.XtraTabPage12 = New DevExpress.XtraTab.XtraTabPage()
        Me.GroupBox24 = New System.Windows.Forms.GroupBox()
        Me.GroupBox25 = New System.Windows.Forms.GroupBox()
        Me.ComboBox17 = New System.Windows.Forms.ComboBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.ComboBox18 = New System.Windows.Forms.ComboBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.GroupBox26 = New System.Windows.Forms.GroupBox()
        Me.CheckBox18 = New System.Windows.Forms.CheckBox()
        Me.CheckBox19 = New System.Windows.Forms.CheckBox()
        Me.CheckBox20 = New System.Windows.Forms.CheckBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.CheckBox21 = New System.Windows.Forms.CheckBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.TextBox37 = New System.Windows.Forms.TextBox()
        Me.CheckBox22 = New System.Windows.Forms.CheckBox()
        Me.TextBox38 = New System.Windows.Forms.TextBox()
        Me.TextBox39 = New System.Windows.Forms.TextBox()
        Me.TextBox40 = New System.Windows.Forms.TextBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.XtraTabControl3 = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPage13 = New DevExpress.XtraTab.XtraTabPage()
        Me.XtraTabPage14 = New DevExpress.XtraTab.XtraTabPage()
        Me.GroupBox27 = New System.Windows.Forms.GroupBox()
        Me.GroupBox28 = New System.Windows.Forms.GroupBox()
        Me.ComboBox19 = New System.Windows.Forms.ComboBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.ComboBox20 = New System.Windows.Forms.ComboBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.GroupBox29 = New System.Windows.Forms.GroupBox()
        Me.CheckBox23 = New System.Windows.Forms.CheckBox()
        Me.CheckBox24 = New System.Windows.Forms.CheckBox()
        Me.CheckBox25 = New System.Windows.Forms.CheckBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.CheckBox26 = New System.Windows.Forms.CheckBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.TextBox41 = New System.Windows.Forms.TextBox()
        Me.CheckBox34 = New System.Windows.Forms.CheckBox()
        Me.TextBox42 = New System.Windows.Forms.TextBox()
        Me.TextBox43 = New System.Windows.Forms.TextBox()
        Me.TextBox44 = New System.Windows.Forms.TextBox()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.TextBox31 = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.TextBox29 = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.TextBox33 = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TextBox26 = New System.Windows.Forms.TextBox()
        Me.ATENÇÃONÃOPodeHaverCamposQueRetornemNULLNaQueryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckBox14 = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        Me.ArquivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SalvarToolStripMenuItem1, Me.SalvarESairToolStripMenuItem, Me.SairToolStripMenuItem})
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArquivoToolStripMenuItem, Me.TestarFiltroToolStripMenuItem, Me.status, Me.ATENÇÃONÃOPodeHaverCamposQueRetornemNULLNaQueryToolStripMenuItem})
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.ArquivoToolStripMenuItem.Name = "ArquivoToolStripMenuItem"
        Me.ArquivoToolStripMenuItem.Text = "Arquivo"
        Me.SalvarToolStripMenuItem1.Name = "SalvarToolStripMenuItem1"
        Me.SalvarToolStripMenuItem1.Text = "Salvar"
        Me.SalvarESairToolStripMenuItem.Name = "SalvarESairToolStripMenuItem"
        Me.SalvarESairToolStripMenuItem.Text = "Salvar e Sair"
        Me.SairToolStripMenuItem.Name = "SairToolStripMenuItem"
        Me.SairToolStripMenuItem.Text = "Sair"
        Me.TestarFiltroToolStripMenuItem.Name = "TestarFiltroToolStripMenuItem"
        Me.TestarFiltroToolStripMenuItem.Text = "Testar Filtro"
        Me.status.Name = "status"
        Me.status.Text = ""
        Me.ATENÇÃONÃOPodeHaverCamposQueRetornemNULLNaQueryToolStripMenuItem.Name = "ATENÇÃONÃOPodeHaverCamposQueRetornemNULLNaQueryToolStripMenuItem"
        Me.ATENÇÃONÃOPodeHaverCamposQueRetornemNULLNaQueryToolStripMenuItem.Text = "ATENÇÃONÃOPodeHaverCamposQueRetornemNULLNaQuery"
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage1, Me.XtraTabPage2, Me.XtraTabPage3, Me.XtraTabPage4, Me.XtraTabPage5, Me.XtraTabPage6, Me.XtraTabPage7, Me.XtraTabPage8, Me.XtraTabPage9, Me.XtraTabPage10})
        Me.XtraTabPage1.Name = "XtraTabPage1"
        Me.XtraTabPage1.Text = "Opções"
        Me.XtraTabPage1.AutoScroll = True
        Me.GroupBox16.Location = New System.Drawing.Point(10, 10)
        Me.GroupBox16.Size = New System.Drawing.Size(220, 24)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Text = "Opções"
        Me.XtraTabPage1.Controls.Add(Me.GroupBox16)
        Me.CheckBox16.Location = New System.Drawing.Point(250, 10)
        Me.CheckBox16.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox16.Name = "CheckBox16"
        Me.CheckBox16.Text = "Mostrar filtros dinâmicos"
        Me.XtraTabPage1.Controls.Add(Me.CheckBox16)
        Me.CheckBox15.Location = New System.Drawing.Point(490, 10)
        Me.CheckBox15.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox15.Name = "CheckBox15"
        Me.CheckBox15.Text = "Salvar filtros gerais"
        Me.XtraTabPage1.Controls.Add(Me.CheckBox15)
        Me.GroupBox15.Location = New System.Drawing.Point(10, 40)
        Me.GroupBox15.Size = New System.Drawing.Size(220, 24)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Text = "Conexão (opcional)"
        Me.XtraTabPage1.Controls.Add(Me.GroupBox15)
        Me.ComboBox1.Location = New System.Drawing.Point(250, 40)
        Me.ComboBox1.Size = New System.Drawing.Size(220, 24)
        Me.ComboBox1.Name = "ComboBox1"
        Me.XtraTabPage1.Controls.Add(Me.ComboBox1)
        Me.Label37.Location = New System.Drawing.Point(490, 40)
        Me.Label37.Size = New System.Drawing.Size(220, 24)
        Me.Label37.Name = "Label37"
        Me.Label37.Text = "Nome conexão WEB:"
        Me.XtraTabPage1.Controls.Add(Me.Label37)
        Me.ComboBox5.Location = New System.Drawing.Point(10, 70)
        Me.ComboBox5.Size = New System.Drawing.Size(220, 24)
        Me.ComboBox5.Name = "ComboBox5"
        Me.XtraTabPage1.Controls.Add(Me.ComboBox5)
        Me.Label36.Location = New System.Drawing.Point(250, 70)
        Me.Label36.Size = New System.Drawing.Size(220, 24)
        Me.Label36.Name = "Label36"
        Me.Label36.Text = "Nome conexão:"
        Me.XtraTabPage1.Controls.Add(Me.Label36)
        Me.Label34.Location = New System.Drawing.Point(490, 70)
        Me.Label34.Size = New System.Drawing.Size(220, 24)
        Me.Label34.Name = "Label34"
        Me.Label34.Text = "(opcional, por padrão assume do projeto)"
        Me.XtraTabPage1.Controls.Add(Me.Label34)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 100)
        Me.GroupBox1.Size = New System.Drawing.Size(220, 24)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Text = "(#tfiltro#) Filtro 1"
        Me.XtraTabPage1.Controls.Add(Me.GroupBox1)
        Me.Label63.Location = New System.Drawing.Point(250, 100)
        Me.Label63.Size = New System.Drawing.Size(220, 24)
        Me.Label63.Name = "Label63"
        Me.Label63.Text = "Não utilize VIRGULA entre campos"
        Me.XtraTabPage1.Controls.Add(Me.Label63)
        Me.GroupBox17.Location = New System.Drawing.Point(490, 100)
        Me.GroupBox17.Size = New System.Drawing.Size(220, 24)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Text = "Conexão (opcional)"
        Me.XtraTabPage1.Controls.Add(Me.GroupBox17)
        Me.ComboBox2.Location = New System.Drawing.Point(10, 130)
        Me.ComboBox2.Size = New System.Drawing.Size(220, 24)
        Me.ComboBox2.Name = "ComboBox2"
        Me.XtraTabPage1.Controls.Add(Me.ComboBox2)
        Me.Label38.Location = New System.Drawing.Point(250, 130)
        Me.Label38.Size = New System.Drawing.Size(220, 24)
        Me.Label38.Name = "Label38"
        Me.Label38.Text = "Nome conexão WEB:"
        Me.XtraTabPage1.Controls.Add(Me.Label38)
        Me.ComboBox3.Location = New System.Drawing.Point(490, 130)
        Me.ComboBox3.Size = New System.Drawing.Size(220, 24)
        Me.ComboBox3.Name = "ComboBox3"
        Me.XtraTabPage1.Controls.Add(Me.ComboBox3)
        Me.Label39.Location = New System.Drawing.Point(10, 160)
        Me.Label39.Size = New System.Drawing.Size(220, 24)
        Me.Label39.Name = "Label39"
        Me.Label39.Text = "Nome conexão:"
        Me.XtraTabPage1.Controls.Add(Me.Label39)
        Me.XtraTabPage2.Name = "XtraTabPage2"
        Me.XtraTabPage2.Text = "Filtro 1"
        Me.XtraTabPage2.AutoScroll = True
        Me.Label40.Location = New System.Drawing.Point(10, 10)
        Me.Label40.Size = New System.Drawing.Size(220, 24)
        Me.Label40.Name = "Label40"
        Me.Label40.Text = "(opcional, por padrão assume do projeto)"
        Me.XtraTabPage2.Controls.Add(Me.Label40)
        Me.GroupBox8.Location = New System.Drawing.Point(250, 10)
        Me.GroupBox8.Size = New System.Drawing.Size(220, 24)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Text = "Opções"
        Me.XtraTabPage2.Controls.Add(Me.GroupBox8)
        Me.CheckBox45.Location = New System.Drawing.Point(490, 10)
        Me.CheckBox45.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox45.Name = "CheckBox45"
        Me.CheckBox45.Text = "Não abrir selecionado"
        Me.XtraTabPage2.Controls.Add(Me.CheckBox45)
        Me.CheckBox4.Location = New System.Drawing.Point(10, 40)
        Me.CheckBox4.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Text = "Selecionar 1o item"
        Me.XtraTabPage2.Controls.Add(Me.CheckBox4)
        Me.CheckBox38.Location = New System.Drawing.Point(250, 40)
        Me.CheckBox38.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox38.Name = "CheckBox38"
        Me.CheckBox38.Text = "Não mostrar TODOS"
        Me.XtraTabPage2.Controls.Add(Me.CheckBox38)
        Me.CheckBox27.Location = New System.Drawing.Point(490, 40)
        Me.CheckBox27.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox27.Name = "CheckBox27"
        Me.CheckBox27.Text = "Tornar invisivel ao retornar 1 valor"
        Me.XtraTabPage2.Controls.Add(Me.CheckBox27)
        Me.CheckBox8.Location = New System.Drawing.Point(10, 70)
        Me.CheckBox8.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Text = "Mostrar Todos ao final"
        Me.XtraTabPage2.Controls.Add(Me.CheckBox8)
        Me.TextBox10.Location = New System.Drawing.Point(250, 70)
        Me.TextBox10.Size = New System.Drawing.Size(220, 24)
        Me.TextBox10.Name = "TextBox10"
        Me.XtraTabPage2.Controls.Add(Me.TextBox10)
        Me.Label12.Location = New System.Drawing.Point(490, 70)
        Me.Label12.Size = New System.Drawing.Size(220, 24)
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "Tamanho combo:"
        Me.XtraTabPage2.Controls.Add(Me.Label12)
        Me.TextBox15.Location = New System.Drawing.Point(10, 100)
        Me.TextBox15.Size = New System.Drawing.Size(220, 24)
        Me.TextBox15.Name = "TextBox15"
        Me.XtraTabPage2.Controls.Add(Me.TextBox15)
        Me.Label15.Location = New System.Drawing.Point(250, 100)
        Me.Label15.Size = New System.Drawing.Size(220, 24)
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "Nome campo filtro:"
        Me.XtraTabPage2.Controls.Add(Me.Label15)
        Me.TextBox14.Location = New System.Drawing.Point(490, 100)
        Me.TextBox14.Size = New System.Drawing.Size(220, 24)
        Me.TextBox14.Name = "TextBox14"
        Me.XtraTabPage2.Controls.Add(Me.TextBox14)
        Me.Label14.Location = New System.Drawing.Point(10, 130)
        Me.Label14.Size = New System.Drawing.Size(220, 24)
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "Titulo campo filtro:"
        Me.XtraTabPage2.Controls.Add(Me.Label14)
        Me.TextBox13.Location = New System.Drawing.Point(250, 130)
        Me.TextBox13.Size = New System.Drawing.Size(220, 24)
        Me.TextBox13.Name = "TextBox13"
        Me.XtraTabPage2.Controls.Add(Me.TextBox13)
        Me.Label13.Location = New System.Drawing.Point(490, 130)
        Me.Label13.Size = New System.Drawing.Size(220, 24)
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "Query opcional de filtro: (ex. loja, filial, etc.)"
        Me.XtraTabPage2.Controls.Add(Me.Label13)
        Me.GroupBox2.Location = New System.Drawing.Point(10, 160)
        Me.GroupBox2.Size = New System.Drawing.Size(220, 24)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Text = "(#tfiltro2#) Filtro 2"
        Me.XtraTabPage2.Controls.Add(Me.GroupBox2)
        Me.XtraTabPage3.Name = "XtraTabPage3"
        Me.XtraTabPage3.Text = "Filtro 2"
        Me.XtraTabPage3.AutoScroll = True
        Me.GroupBox18.Location = New System.Drawing.Point(10, 10)
        Me.GroupBox18.Size = New System.Drawing.Size(220, 24)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Text = "Conexão (opcional)"
        Me.XtraTabPage3.Controls.Add(Me.GroupBox18)
        Me.ComboBox4.Location = New System.Drawing.Point(250, 10)
        Me.ComboBox4.Size = New System.Drawing.Size(220, 24)
        Me.ComboBox4.Name = "ComboBox4"
        Me.XtraTabPage3.Controls.Add(Me.ComboBox4)
        Me.Label45.Location = New System.Drawing.Point(490, 10)
        Me.Label45.Size = New System.Drawing.Size(220, 24)
        Me.Label45.Name = "Label45"
        Me.Label45.Text = "Nome conexão WEB:"
        Me.XtraTabPage3.Controls.Add(Me.Label45)
        Me.ComboBox6.Location = New System.Drawing.Point(10, 40)
        Me.ComboBox6.Size = New System.Drawing.Size(220, 24)
        Me.ComboBox6.Name = "ComboBox6"
        Me.XtraTabPage3.Controls.Add(Me.ComboBox6)
        Me.Label46.Location = New System.Drawing.Point(250, 40)
        Me.Label46.Size = New System.Drawing.Size(220, 24)
        Me.Label46.Name = "Label46"
        Me.Label46.Text = "Nome conexão:"
        Me.XtraTabPage3.Controls.Add(Me.Label46)
        Me.Label47.Location = New System.Drawing.Point(490, 40)
        Me.Label47.Size = New System.Drawing.Size(220, 24)
        Me.Label47.Name = "Label47"
        Me.Label47.Text = "(opcional, por padrão assume do projeto)"
        Me.XtraTabPage3.Controls.Add(Me.Label47)
        Me.GroupBox9.Location = New System.Drawing.Point(10, 70)
        Me.GroupBox9.Size = New System.Drawing.Size(220, 24)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Text = "Opções"
        Me.XtraTabPage3.Controls.Add(Me.GroupBox9)
        Me.CheckBox46.Location = New System.Drawing.Point(250, 70)
        Me.CheckBox46.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox46.Name = "CheckBox46"
        Me.CheckBox46.Text = "Não abrir selecionado"
        Me.XtraTabPage3.Controls.Add(Me.CheckBox46)
        Me.CheckBox39.Location = New System.Drawing.Point(490, 70)
        Me.CheckBox39.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox39.Name = "CheckBox39"
        Me.CheckBox39.Text = "Não mostrar TODOS"
        Me.XtraTabPage3.Controls.Add(Me.CheckBox39)
        Me.CheckBox9.Location = New System.Drawing.Point(10, 100)
        Me.CheckBox9.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Text = "Mostrar ao final"
        Me.XtraTabPage3.Controls.Add(Me.CheckBox9)
        Me.CheckBox28.Location = New System.Drawing.Point(250, 100)
        Me.CheckBox28.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox28.Name = "CheckBox28"
        Me.CheckBox28.Text = "Tornar invisivel ao retornar 1 valor"
        Me.XtraTabPage3.Controls.Add(Me.CheckBox28)
        Me.Label42.Location = New System.Drawing.Point(490, 100)
        Me.Label42.Size = New System.Drawing.Size(220, 24)
        Me.Label42.Name = "Label42"
        Me.Label42.Text = "Tamanho combo:"
        Me.XtraTabPage3.Controls.Add(Me.Label42)
        Me.Label43.Location = New System.Drawing.Point(10, 130)
        Me.Label43.Size = New System.Drawing.Size(220, 24)
        Me.Label43.Name = "Label43"
        Me.Label43.Text = "Nome campo filtro:"
        Me.XtraTabPage3.Controls.Add(Me.Label43)
        Me.Label44.Location = New System.Drawing.Point(250, 130)
        Me.Label44.Size = New System.Drawing.Size(220, 24)
        Me.Label44.Name = "Label44"
        Me.Label44.Text = "Titulo campo filtro:"
        Me.XtraTabPage3.Controls.Add(Me.Label44)
        Me.TextBox11.Location = New System.Drawing.Point(490, 130)
        Me.TextBox11.Size = New System.Drawing.Size(220, 24)
        Me.TextBox11.Name = "TextBox11"
        Me.XtraTabPage3.Controls.Add(Me.TextBox11)
        Me.TextBox1.Location = New System.Drawing.Point(10, 160)
        Me.TextBox1.Size = New System.Drawing.Size(220, 24)
        Me.TextBox1.Name = "TextBox1"
        Me.XtraTabPage3.Controls.Add(Me.TextBox1)
        Me.XtraTabPage4.Name = "XtraTabPage4"
        Me.XtraTabPage4.Text = "Filtro 3"
        Me.XtraTabPage4.AutoScroll = True
        Me.TextBox2.Location = New System.Drawing.Point(10, 10)
        Me.TextBox2.Size = New System.Drawing.Size(220, 24)
        Me.TextBox2.Name = "TextBox2"
        Me.XtraTabPage4.Controls.Add(Me.TextBox2)
        Me.CheckBox1.Location = New System.Drawing.Point(250, 10)
        Me.CheckBox1.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Text = "Selecionar 1o item"
        Me.XtraTabPage4.Controls.Add(Me.CheckBox1)
        Me.TextBox3.Location = New System.Drawing.Point(490, 10)
        Me.TextBox3.Size = New System.Drawing.Size(220, 24)
        Me.TextBox3.Name = "TextBox3"
        Me.XtraTabPage4.Controls.Add(Me.TextBox3)
        Me.Label5.Location = New System.Drawing.Point(10, 40)
        Me.Label5.Size = New System.Drawing.Size(220, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Query opcional de filtro: (ex. loja, filial, etc.)"
        Me.XtraTabPage4.Controls.Add(Me.Label5)
        Me.GroupBox3.Location = New System.Drawing.Point(250, 40)
        Me.GroupBox3.Size = New System.Drawing.Size(220, 24)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Text = "(#tfiltro3#) Filtro 3"
        Me.XtraTabPage4.Controls.Add(Me.GroupBox3)
        Me.GroupBox19.Location = New System.Drawing.Point(490, 40)
        Me.GroupBox19.Size = New System.Drawing.Size(220, 24)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Text = "Conexão (opcional)"
        Me.XtraTabPage4.Controls.Add(Me.GroupBox19)
        Me.ComboBox7.Location = New System.Drawing.Point(10, 70)
        Me.ComboBox7.Size = New System.Drawing.Size(220, 24)
        Me.ComboBox7.Name = "ComboBox7"
        Me.XtraTabPage4.Controls.Add(Me.ComboBox7)
        Me.Label48.Location = New System.Drawing.Point(250, 70)
        Me.Label48.Size = New System.Drawing.Size(220, 24)
        Me.Label48.Name = "Label48"
        Me.Label48.Text = "Nome conexão WEB:"
        Me.XtraTabPage4.Controls.Add(Me.Label48)
        Me.ComboBox8.Location = New System.Drawing.Point(490, 70)
        Me.ComboBox8.Size = New System.Drawing.Size(220, 24)
        Me.ComboBox8.Name = "ComboBox8"
        Me.XtraTabPage4.Controls.Add(Me.ComboBox8)
        Me.Label49.Location = New System.Drawing.Point(10, 100)
        Me.Label49.Size = New System.Drawing.Size(220, 24)
        Me.Label49.Name = "Label49"
        Me.Label49.Text = "Nome conexão:"
        Me.XtraTabPage4.Controls.Add(Me.Label49)
        Me.Label50.Location = New System.Drawing.Point(250, 100)
        Me.Label50.Size = New System.Drawing.Size(220, 24)
        Me.Label50.Name = "Label50"
        Me.Label50.Text = "(opcional, por padrão assume do projeto)"
        Me.XtraTabPage4.Controls.Add(Me.Label50)
        Me.GroupBox10.Location = New System.Drawing.Point(490, 100)
        Me.GroupBox10.Size = New System.Drawing.Size(220, 24)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Text = "Opções"
        Me.XtraTabPage4.Controls.Add(Me.GroupBox10)
        Me.CheckBox47.Location = New System.Drawing.Point(10, 130)
        Me.CheckBox47.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox47.Name = "CheckBox47"
        Me.CheckBox47.Text = "Não abrir selecionado"
        Me.XtraTabPage4.Controls.Add(Me.CheckBox47)
        Me.CheckBox40.Location = New System.Drawing.Point(250, 130)
        Me.CheckBox40.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox40.Name = "CheckBox40"
        Me.CheckBox40.Text = "Não mostrar TODOS"
        Me.XtraTabPage4.Controls.Add(Me.CheckBox40)
        Me.CheckBox29.Location = New System.Drawing.Point(490, 130)
        Me.CheckBox29.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox29.Name = "CheckBox29"
        Me.CheckBox29.Text = "Tornar invisivel ao retornar 1 valor"
        Me.XtraTabPage4.Controls.Add(Me.CheckBox29)
        Me.Label3.Location = New System.Drawing.Point(10, 160)
        Me.Label3.Size = New System.Drawing.Size(220, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Tamanho combo:"
        Me.XtraTabPage4.Controls.Add(Me.Label3)
        Me.XtraTabPage5.Name = "XtraTabPage5"
        Me.XtraTabPage5.Text = "Filtro 4"
        Me.XtraTabPage5.AutoScroll = True
        Me.CheckBox10.Location = New System.Drawing.Point(10, 10)
        Me.CheckBox10.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Text = "Mostrar ao final"
        Me.XtraTabPage5.Controls.Add(Me.CheckBox10)
        Me.Label4.Location = New System.Drawing.Point(250, 10)
        Me.Label4.Size = New System.Drawing.Size(220, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Nome campo filtro:"
        Me.XtraTabPage5.Controls.Add(Me.Label4)
        Me.Label16.Location = New System.Drawing.Point(490, 10)
        Me.Label16.Size = New System.Drawing.Size(220, 24)
        Me.Label16.Name = "Label16"
        Me.Label16.Text = "Titulo campo filtro:"
        Me.XtraTabPage5.Controls.Add(Me.Label16)
        Me.TextBox12.Location = New System.Drawing.Point(10, 40)
        Me.TextBox12.Size = New System.Drawing.Size(220, 24)
        Me.TextBox12.Name = "TextBox12"
        Me.XtraTabPage5.Controls.Add(Me.TextBox12)
        Me.TextBox4.Location = New System.Drawing.Point(250, 40)
        Me.TextBox4.Size = New System.Drawing.Size(220, 24)
        Me.TextBox4.Name = "TextBox4"
        Me.XtraTabPage5.Controls.Add(Me.TextBox4)
        Me.TextBox5.Location = New System.Drawing.Point(490, 40)
        Me.TextBox5.Size = New System.Drawing.Size(220, 24)
        Me.TextBox5.Name = "TextBox5"
        Me.XtraTabPage5.Controls.Add(Me.TextBox5)
        Me.CheckBox2.Location = New System.Drawing.Point(10, 70)
        Me.CheckBox2.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Text = "Selecionar 1o item"
        Me.XtraTabPage5.Controls.Add(Me.CheckBox2)
        Me.TextBox6.Location = New System.Drawing.Point(250, 70)
        Me.TextBox6.Size = New System.Drawing.Size(220, 24)
        Me.TextBox6.Name = "TextBox6"
        Me.XtraTabPage5.Controls.Add(Me.TextBox6)
        Me.Label8.Location = New System.Drawing.Point(490, 70)
        Me.Label8.Size = New System.Drawing.Size(220, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Query opcional de filtro: (ex. loja, filial, etc.)"
        Me.XtraTabPage5.Controls.Add(Me.Label8)
        Me.GroupBox4.Location = New System.Drawing.Point(10, 100)
        Me.GroupBox4.Size = New System.Drawing.Size(220, 24)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Text = "(#tfiltro4) Filtro 4"
        Me.XtraTabPage5.Controls.Add(Me.GroupBox4)
        Me.GroupBox20.Location = New System.Drawing.Point(250, 100)
        Me.GroupBox20.Size = New System.Drawing.Size(220, 24)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Text = "Conexão (opcional)"
        Me.XtraTabPage5.Controls.Add(Me.GroupBox20)
        Me.ComboBox9.Location = New System.Drawing.Point(490, 100)
        Me.ComboBox9.Size = New System.Drawing.Size(220, 24)
        Me.ComboBox9.Name = "ComboBox9"
        Me.XtraTabPage5.Controls.Add(Me.ComboBox9)
        Me.Label51.Location = New System.Drawing.Point(10, 130)
        Me.Label51.Size = New System.Drawing.Size(220, 24)
        Me.Label51.Name = "Label51"
        Me.Label51.Text = "Nome conexão WEB:"
        Me.XtraTabPage5.Controls.Add(Me.Label51)
        Me.ComboBox10.Location = New System.Drawing.Point(250, 130)
        Me.ComboBox10.Size = New System.Drawing.Size(220, 24)
        Me.ComboBox10.Name = "ComboBox10"
        Me.XtraTabPage5.Controls.Add(Me.ComboBox10)
        Me.Label52.Location = New System.Drawing.Point(490, 130)
        Me.Label52.Size = New System.Drawing.Size(220, 24)
        Me.Label52.Name = "Label52"
        Me.Label52.Text = "Nome conexão:"
        Me.XtraTabPage5.Controls.Add(Me.Label52)
        Me.Label53.Location = New System.Drawing.Point(10, 160)
        Me.Label53.Size = New System.Drawing.Size(220, 24)
        Me.Label53.Name = "Label53"
        Me.Label53.Text = "(opcional, por padrão assume do projeto)"
        Me.XtraTabPage5.Controls.Add(Me.Label53)
        Me.XtraTabPage6.Name = "XtraTabPage6"
        Me.XtraTabPage6.Text = "Filtro 5"
        Me.XtraTabPage6.AutoScroll = True
        Me.GroupBox11.Location = New System.Drawing.Point(10, 10)
        Me.GroupBox11.Size = New System.Drawing.Size(220, 24)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Text = "Opções"
        Me.XtraTabPage6.Controls.Add(Me.GroupBox11)
        Me.CheckBox48.Location = New System.Drawing.Point(250, 10)
        Me.CheckBox48.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox48.Name = "CheckBox48"
        Me.CheckBox48.Text = "Não abrir selecionado"
        Me.XtraTabPage6.Controls.Add(Me.CheckBox48)
        Me.CheckBox41.Location = New System.Drawing.Point(490, 10)
        Me.CheckBox41.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox41.Name = "CheckBox41"
        Me.CheckBox41.Text = "Não mostrar TODOS"
        Me.XtraTabPage6.Controls.Add(Me.CheckBox41)
        Me.Label6.Location = New System.Drawing.Point(10, 40)
        Me.Label6.Size = New System.Drawing.Size(220, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Tamanho combo:"
        Me.XtraTabPage6.Controls.Add(Me.Label6)
        Me.CheckBox30.Location = New System.Drawing.Point(250, 40)
        Me.CheckBox30.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox30.Name = "CheckBox30"
        Me.CheckBox30.Text = "Tornar invisivel ao retornar 1 valor"
        Me.XtraTabPage6.Controls.Add(Me.CheckBox30)
        Me.CheckBox11.Location = New System.Drawing.Point(490, 40)
        Me.CheckBox11.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Text = "Mostrar ao final"
        Me.XtraTabPage6.Controls.Add(Me.CheckBox11)
        Me.Label7.Location = New System.Drawing.Point(10, 70)
        Me.Label7.Size = New System.Drawing.Size(220, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Nome campo filtro:"
        Me.XtraTabPage6.Controls.Add(Me.Label7)
        Me.Label17.Location = New System.Drawing.Point(250, 70)
        Me.Label17.Size = New System.Drawing.Size(220, 24)
        Me.Label17.Name = "Label17"
        Me.Label17.Text = "Titulo campo filtro:"
        Me.XtraTabPage6.Controls.Add(Me.Label17)
        Me.TextBox16.Location = New System.Drawing.Point(490, 70)
        Me.TextBox16.Size = New System.Drawing.Size(220, 24)
        Me.TextBox16.Name = "TextBox16"
        Me.XtraTabPage6.Controls.Add(Me.TextBox16)
        Me.CheckBox3.Location = New System.Drawing.Point(10, 100)
        Me.CheckBox3.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Text = "Selecionar 1o item"
        Me.XtraTabPage6.Controls.Add(Me.CheckBox3)
        Me.TextBox7.Location = New System.Drawing.Point(250, 100)
        Me.TextBox7.Size = New System.Drawing.Size(220, 24)
        Me.TextBox7.Name = "TextBox7"
        Me.XtraTabPage6.Controls.Add(Me.TextBox7)
        Me.TextBox8.Location = New System.Drawing.Point(490, 100)
        Me.TextBox8.Size = New System.Drawing.Size(220, 24)
        Me.TextBox8.Name = "TextBox8"
        Me.XtraTabPage6.Controls.Add(Me.TextBox8)
        Me.TextBox9.Location = New System.Drawing.Point(10, 130)
        Me.TextBox9.Size = New System.Drawing.Size(220, 24)
        Me.TextBox9.Name = "TextBox9"
        Me.XtraTabPage6.Controls.Add(Me.TextBox9)
        Me.Label11.Location = New System.Drawing.Point(250, 130)
        Me.Label11.Size = New System.Drawing.Size(220, 24)
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "Query opcional de filtro: (ex. loja, filial, etc.)"
        Me.XtraTabPage6.Controls.Add(Me.Label11)
        Me.GroupBox5.Location = New System.Drawing.Point(490, 130)
        Me.GroupBox5.Size = New System.Drawing.Size(220, 24)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Text = "(#tfiltro5) Filtro 5"
        Me.XtraTabPage6.Controls.Add(Me.GroupBox5)
        Me.GroupBox21.Location = New System.Drawing.Point(10, 160)
        Me.GroupBox21.Size = New System.Drawing.Size(220, 24)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Text = "Conexão (opcional)"
        Me.XtraTabPage6.Controls.Add(Me.GroupBox21)
        Me.XtraTabPage7.Name = "XtraTabPage7"
        Me.XtraTabPage7.Text = "Filtro 6"
        Me.XtraTabPage7.AutoScroll = True
        Me.ComboBox11.Location = New System.Drawing.Point(10, 10)
        Me.ComboBox11.Size = New System.Drawing.Size(220, 24)
        Me.ComboBox11.Name = "ComboBox11"
        Me.XtraTabPage7.Controls.Add(Me.ComboBox11)
        Me.Label54.Location = New System.Drawing.Point(250, 10)
        Me.Label54.Size = New System.Drawing.Size(220, 24)
        Me.Label54.Name = "Label54"
        Me.Label54.Text = "Nome conexão WEB:"
        Me.XtraTabPage7.Controls.Add(Me.Label54)
        Me.ComboBox12.Location = New System.Drawing.Point(490, 10)
        Me.ComboBox12.Size = New System.Drawing.Size(220, 24)
        Me.ComboBox12.Name = "ComboBox12"
        Me.XtraTabPage7.Controls.Add(Me.ComboBox12)
        Me.Label55.Location = New System.Drawing.Point(10, 40)
        Me.Label55.Size = New System.Drawing.Size(220, 24)
        Me.Label55.Name = "Label55"
        Me.Label55.Text = "Nome conexão:"
        Me.XtraTabPage7.Controls.Add(Me.Label55)
        Me.Label56.Location = New System.Drawing.Point(250, 40)
        Me.Label56.Size = New System.Drawing.Size(220, 24)
        Me.Label56.Name = "Label56"
        Me.Label56.Text = "(opcional, por padrão assume do projeto)"
        Me.XtraTabPage7.Controls.Add(Me.Label56)
        Me.GroupBox12.Location = New System.Drawing.Point(490, 40)
        Me.GroupBox12.Size = New System.Drawing.Size(220, 24)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Text = "Opções"
        Me.XtraTabPage7.Controls.Add(Me.GroupBox12)
        Me.CheckBox49.Location = New System.Drawing.Point(10, 70)
        Me.CheckBox49.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox49.Name = "CheckBox49"
        Me.CheckBox49.Text = "Não abrir selecionado"
        Me.XtraTabPage7.Controls.Add(Me.CheckBox49)
        Me.CheckBox42.Location = New System.Drawing.Point(250, 70)
        Me.CheckBox42.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox42.Name = "CheckBox42"
        Me.CheckBox42.Text = "Não mostrar TODOS"
        Me.XtraTabPage7.Controls.Add(Me.CheckBox42)
        Me.Label9.Location = New System.Drawing.Point(490, 70)
        Me.Label9.Size = New System.Drawing.Size(220, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Tamanho combo:"
        Me.XtraTabPage7.Controls.Add(Me.Label9)
        Me.CheckBox31.Location = New System.Drawing.Point(10, 100)
        Me.CheckBox31.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox31.Name = "CheckBox31"
        Me.CheckBox31.Text = "Tornar invisivel ao retornar 1 valor"
        Me.XtraTabPage7.Controls.Add(Me.CheckBox31)
        Me.CheckBox12.Location = New System.Drawing.Point(250, 100)
        Me.CheckBox12.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.Text = "Mostrar ao final"
        Me.XtraTabPage7.Controls.Add(Me.CheckBox12)
        Me.Label10.Location = New System.Drawing.Point(490, 100)
        Me.Label10.Size = New System.Drawing.Size(220, 24)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Nome campo filtro:"
        Me.XtraTabPage7.Controls.Add(Me.Label10)
        Me.Label18.Location = New System.Drawing.Point(10, 130)
        Me.Label18.Size = New System.Drawing.Size(220, 24)
        Me.Label18.Name = "Label18"
        Me.Label18.Text = "Titulo campo filtro:"
        Me.XtraTabPage7.Controls.Add(Me.Label18)
        Me.TextBox17.Location = New System.Drawing.Point(250, 130)
        Me.TextBox17.Size = New System.Drawing.Size(220, 24)
        Me.TextBox17.Name = "TextBox17"
        Me.XtraTabPage7.Controls.Add(Me.TextBox17)
        Me.CheckBox6.Location = New System.Drawing.Point(490, 130)
        Me.CheckBox6.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Text = "Selecionar 1o item"
        Me.XtraTabPage7.Controls.Add(Me.CheckBox6)
        Me.TextBox18.Location = New System.Drawing.Point(10, 160)
        Me.TextBox18.Size = New System.Drawing.Size(220, 24)
        Me.TextBox18.Name = "TextBox18"
        Me.XtraTabPage7.Controls.Add(Me.TextBox18)
        Me.XtraTabPage8.Name = "XtraTabPage8"
        Me.XtraTabPage8.Text = "Filtro 7"
        Me.XtraTabPage8.AutoScroll = True
        Me.TextBox19.Location = New System.Drawing.Point(10, 10)
        Me.TextBox19.Size = New System.Drawing.Size(220, 24)
        Me.TextBox19.Name = "TextBox19"
        Me.XtraTabPage8.Controls.Add(Me.TextBox19)
        Me.TextBox20.Location = New System.Drawing.Point(250, 10)
        Me.TextBox20.Size = New System.Drawing.Size(220, 24)
        Me.TextBox20.Name = "TextBox20"
        Me.XtraTabPage8.Controls.Add(Me.TextBox20)
        Me.Label22.Location = New System.Drawing.Point(490, 10)
        Me.Label22.Size = New System.Drawing.Size(220, 24)
        Me.Label22.Name = "Label22"
        Me.Label22.Text = "Query opcional de filtro: (ex. loja, filial, etc.)"
        Me.XtraTabPage8.Controls.Add(Me.Label22)
        Me.GroupBox6.Location = New System.Drawing.Point(10, 40)
        Me.GroupBox6.Size = New System.Drawing.Size(220, 24)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Text = "(#tfiltro6#) Filtro 6"
        Me.XtraTabPage8.Controls.Add(Me.GroupBox6)
        Me.GroupBox22.Location = New System.Drawing.Point(250, 40)
        Me.GroupBox22.Size = New System.Drawing.Size(220, 24)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Text = "Conexão (opcional)"
        Me.XtraTabPage8.Controls.Add(Me.GroupBox22)
        Me.ComboBox13.Location = New System.Drawing.Point(490, 40)
        Me.ComboBox13.Size = New System.Drawing.Size(220, 24)
        Me.ComboBox13.Name = "ComboBox13"
        Me.XtraTabPage8.Controls.Add(Me.ComboBox13)
        Me.Label57.Location = New System.Drawing.Point(10, 70)
        Me.Label57.Size = New System.Drawing.Size(220, 24)
        Me.Label57.Name = "Label57"
        Me.Label57.Text = "Nome conexão WEB:"
        Me.XtraTabPage8.Controls.Add(Me.Label57)
        Me.ComboBox14.Location = New System.Drawing.Point(250, 70)
        Me.ComboBox14.Size = New System.Drawing.Size(220, 24)
        Me.ComboBox14.Name = "ComboBox14"
        Me.XtraTabPage8.Controls.Add(Me.ComboBox14)
        Me.Label58.Location = New System.Drawing.Point(490, 70)
        Me.Label58.Size = New System.Drawing.Size(220, 24)
        Me.Label58.Name = "Label58"
        Me.Label58.Text = "Nome conexão:"
        Me.XtraTabPage8.Controls.Add(Me.Label58)
        Me.Label59.Location = New System.Drawing.Point(10, 100)
        Me.Label59.Size = New System.Drawing.Size(220, 24)
        Me.Label59.Name = "Label59"
        Me.Label59.Text = "(opcional, por padrão assume do projeto)"
        Me.XtraTabPage8.Controls.Add(Me.Label59)
        Me.GroupBox13.Location = New System.Drawing.Point(250, 100)
        Me.GroupBox13.Size = New System.Drawing.Size(220, 24)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Text = "Opções"
        Me.XtraTabPage8.Controls.Add(Me.GroupBox13)
        Me.CheckBox50.Location = New System.Drawing.Point(490, 100)
        Me.CheckBox50.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox50.Name = "CheckBox50"
        Me.CheckBox50.Text = "Não abrir selecionado"
        Me.XtraTabPage8.Controls.Add(Me.CheckBox50)
        Me.CheckBox43.Location = New System.Drawing.Point(10, 130)
        Me.CheckBox43.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox43.Name = "CheckBox43"
        Me.CheckBox43.Text = "Não mostrar TODOS"
        Me.XtraTabPage8.Controls.Add(Me.CheckBox43)
        Me.CheckBox13.Location = New System.Drawing.Point(250, 130)
        Me.CheckBox13.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox13.Text = "Mostrar ao final"
        Me.XtraTabPage8.Controls.Add(Me.CheckBox13)
        Me.Label19.Location = New System.Drawing.Point(490, 130)
        Me.Label19.Size = New System.Drawing.Size(220, 24)
        Me.Label19.Name = "Label19"
        Me.Label19.Text = "Tamanho combo:"
        Me.XtraTabPage8.Controls.Add(Me.Label19)
        Me.CheckBox32.Location = New System.Drawing.Point(10, 160)
        Me.CheckBox32.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox32.Name = "CheckBox32"
        Me.CheckBox32.Text = "Tornar invisivel ao retornar 1 valor"
        Me.XtraTabPage8.Controls.Add(Me.CheckBox32)
        Me.XtraTabPage9.Name = "XtraTabPage9"
        Me.XtraTabPage9.Text = "Filtro 8"
        Me.XtraTabPage9.AutoScroll = True
        Me.Label20.Location = New System.Drawing.Point(10, 10)
        Me.Label20.Size = New System.Drawing.Size(220, 24)
        Me.Label20.Name = "Label20"
        Me.Label20.Text = "Nome campo filtro:"
        Me.XtraTabPage9.Controls.Add(Me.Label20)
        Me.Label21.Location = New System.Drawing.Point(250, 10)
        Me.Label21.Size = New System.Drawing.Size(220, 24)
        Me.Label21.Name = "Label21"
        Me.Label21.Text = "Titulo campo filtro:"
        Me.XtraTabPage9.Controls.Add(Me.Label21)
        Me.TextBox21.Location = New System.Drawing.Point(490, 10)
        Me.TextBox21.Size = New System.Drawing.Size(220, 24)
        Me.TextBox21.Name = "TextBox21"
        Me.XtraTabPage9.Controls.Add(Me.TextBox21)
        Me.CheckBox7.Location = New System.Drawing.Point(10, 40)
        Me.CheckBox7.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Text = "Selecionar 1o item"
        Me.XtraTabPage9.Controls.Add(Me.CheckBox7)
        Me.TextBox22.Location = New System.Drawing.Point(250, 40)
        Me.TextBox22.Size = New System.Drawing.Size(220, 24)
        Me.TextBox22.Name = "TextBox22"
        Me.XtraTabPage9.Controls.Add(Me.TextBox22)
        Me.TextBox23.Location = New System.Drawing.Point(490, 40)
        Me.TextBox23.Size = New System.Drawing.Size(220, 24)
        Me.TextBox23.Name = "TextBox23"
        Me.XtraTabPage9.Controls.Add(Me.TextBox23)
        Me.TextBox28.Location = New System.Drawing.Point(10, 70)
        Me.TextBox28.Size = New System.Drawing.Size(220, 24)
        Me.TextBox28.Name = "TextBox28"
        Me.XtraTabPage9.Controls.Add(Me.TextBox28)
        Me.Label26.Location = New System.Drawing.Point(250, 70)
        Me.Label26.Size = New System.Drawing.Size(220, 24)
        Me.Label26.Name = "Label26"
        Me.Label26.Text = "Query opcional de filtro: (ex. loja, filial, etc.)"
        Me.XtraTabPage9.Controls.Add(Me.Label26)
        Me.GroupBox7.Location = New System.Drawing.Point(490, 70)
        Me.GroupBox7.Size = New System.Drawing.Size(220, 24)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Text = "Filtro 9 (#tfiltro9#)"
        Me.XtraTabPage9.Controls.Add(Me.GroupBox7)
        Me.GroupBox23.Location = New System.Drawing.Point(10, 100)
        Me.GroupBox23.Size = New System.Drawing.Size(220, 24)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Text = "Conexão (opcional)"
        Me.XtraTabPage9.Controls.Add(Me.GroupBox23)
        Me.ComboBox15.Location = New System.Drawing.Point(250, 100)
        Me.ComboBox15.Size = New System.Drawing.Size(220, 24)
        Me.ComboBox15.Name = "ComboBox15"
        Me.XtraTabPage9.Controls.Add(Me.ComboBox15)
        Me.Label60.Location = New System.Drawing.Point(490, 100)
        Me.Label60.Size = New System.Drawing.Size(220, 24)
        Me.Label60.Name = "Label60"
        Me.Label60.Text = "Nome conexão WEB:"
        Me.XtraTabPage9.Controls.Add(Me.Label60)
        Me.ComboBox16.Location = New System.Drawing.Point(10, 130)
        Me.ComboBox16.Size = New System.Drawing.Size(220, 24)
        Me.ComboBox16.Name = "ComboBox16"
        Me.XtraTabPage9.Controls.Add(Me.ComboBox16)
        Me.Label61.Location = New System.Drawing.Point(250, 130)
        Me.Label61.Size = New System.Drawing.Size(220, 24)
        Me.Label61.Name = "Label61"
        Me.Label61.Text = "Nome conexão:"
        Me.XtraTabPage9.Controls.Add(Me.Label61)
        Me.Label62.Location = New System.Drawing.Point(490, 130)
        Me.Label62.Size = New System.Drawing.Size(220, 24)
        Me.Label62.Name = "Label62"
        Me.Label62.Text = "(opcional, por padrão assume do projeto)"
        Me.XtraTabPage9.Controls.Add(Me.Label62)
        Me.GroupBox14.Location = New System.Drawing.Point(10, 160)
        Me.GroupBox14.Size = New System.Drawing.Size(220, 24)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Text = "Opções"
        Me.XtraTabPage9.Controls.Add(Me.GroupBox14)
        Me.XtraTabPage10.Name = "XtraTabPage10"
        Me.XtraTabPage10.Text = "Filtro 9"
        Me.XtraTabPage10.AutoScroll = True
        Me.XtraTabPage10.Controls.Add(Me.XtraTabControl2)
        Me.XtraTabPage10.Controls.Add(Me.XtraTabControl3)
        Me.CheckBox51.Location = New System.Drawing.Point(10, 10)
        Me.CheckBox51.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox51.Name = "CheckBox51"
        Me.CheckBox51.Text = "Não abrir selecionado"
        Me.XtraTabPage10.Controls.Add(Me.CheckBox51)
        Me.CheckBox44.Location = New System.Drawing.Point(250, 10)
        Me.CheckBox44.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox44.Name = "CheckBox44"
        Me.CheckBox44.Text = "Não mostrar TODOS"
        Me.XtraTabPage10.Controls.Add(Me.CheckBox44)
        Me.CheckBox36.Location = New System.Drawing.Point(490, 10)
        Me.CheckBox36.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox36.Name = "CheckBox36"
        Me.CheckBox36.Text = "Mostrar ao final"
        Me.XtraTabPage10.Controls.Add(Me.CheckBox36)
        Me.CheckBox33.Location = New System.Drawing.Point(10, 40)
        Me.CheckBox33.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox33.Name = "CheckBox33"
        Me.CheckBox33.Text = "Tornar invisivel ao retornar 1 valor"
        Me.XtraTabPage10.Controls.Add(Me.CheckBox33)
        Me.Label23.Location = New System.Drawing.Point(250, 40)
        Me.Label23.Size = New System.Drawing.Size(220, 24)
        Me.Label23.Name = "Label23"
        Me.Label23.Text = "Tamanho combo:"
        Me.XtraTabPage10.Controls.Add(Me.Label23)
        Me.Label24.Location = New System.Drawing.Point(490, 40)
        Me.Label24.Size = New System.Drawing.Size(220, 24)
        Me.Label24.Name = "Label24"
        Me.Label24.Text = "Nome campo filtro:"
        Me.XtraTabPage10.Controls.Add(Me.Label24)
        Me.CheckBox37.Location = New System.Drawing.Point(10, 70)
        Me.CheckBox37.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox37.Name = "CheckBox37"
        Me.CheckBox37.Text = "Selecionar 1o item"
        Me.XtraTabPage10.Controls.Add(Me.CheckBox37)
        Me.Label25.Location = New System.Drawing.Point(250, 70)
        Me.Label25.Size = New System.Drawing.Size(220, 24)
        Me.Label25.Name = "Label25"
        Me.Label25.Text = "Titulo campo filtro:"
        Me.XtraTabPage10.Controls.Add(Me.Label25)
        Me.TextBox34.Location = New System.Drawing.Point(490, 70)
        Me.TextBox34.Size = New System.Drawing.Size(220, 24)
        Me.TextBox34.Name = "TextBox34"
        Me.XtraTabPage10.Controls.Add(Me.TextBox34)
        Me.TextBox35.Location = New System.Drawing.Point(10, 100)
        Me.TextBox35.Size = New System.Drawing.Size(220, 24)
        Me.TextBox35.Name = "TextBox35"
        Me.XtraTabPage10.Controls.Add(Me.TextBox35)
        Me.TextBox36.Location = New System.Drawing.Point(250, 100)
        Me.TextBox36.Size = New System.Drawing.Size(220, 24)
        Me.TextBox36.Name = "TextBox36"
        Me.XtraTabPage10.Controls.Add(Me.TextBox36)
        Me.TextBox32.Location = New System.Drawing.Point(490, 100)
        Me.TextBox32.Size = New System.Drawing.Size(220, 24)
        Me.TextBox32.Name = "TextBox32"
        Me.XtraTabPage10.Controls.Add(Me.TextBox32)
        Me.Label41.Location = New System.Drawing.Point(10, 130)
        Me.Label41.Size = New System.Drawing.Size(220, 24)
        Me.Label41.Name = "Label41"
        Me.Label41.Text = "Query opcional de filtro: (ex. loja, filial, etc.)"
        Me.XtraTabPage10.Controls.Add(Me.Label41)
        Me.Label2.Location = New System.Drawing.Point(250, 130)
        Me.Label2.Size = New System.Drawing.Size(220, 24)
        Me.Label2.Name = "Label2"
        Me.XtraTabPage10.Controls.Add(Me.Label2)
        Me.XtraTabControl2.Name = "XtraTabControl2"
        Me.XtraTabControl2.Location = New System.Drawing.Point(10, 10)
        Me.XtraTabControl2.Size = New System.Drawing.Size(720, 300)
        Me.XtraTabControl2.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage11, Me.XtraTabPage12})
        Me.XtraTabPage11.Name = "XtraTabPage11"
        Me.XtraTabPage11.Text = "Filtro livre 1"
        Me.XtraTabPage11.AutoScroll = True
        Me.CheckBox17.Location = New System.Drawing.Point(10, 10)
        Me.CheckBox17.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox17.Name = "CheckBox17"
        Me.CheckBox17.Text = "Ativar Cod. Barras/QR Code (APP)"
        Me.XtraTabPage11.Controls.Add(Me.CheckBox17)
        Me.TextBox30.Location = New System.Drawing.Point(250, 10)
        Me.TextBox30.Size = New System.Drawing.Size(220, 24)
        Me.TextBox30.Name = "TextBox30"
        Me.XtraTabPage11.Controls.Add(Me.TextBox30)
        Me.Label32.Location = New System.Drawing.Point(490, 10)
        Me.Label32.Size = New System.Drawing.Size(220, 24)
        Me.Label32.Name = "Label32"
        Me.Label32.Text = "Nome campo filtro:"
        Me.XtraTabPage11.Controls.Add(Me.Label32)
        Me.TextBox24.Location = New System.Drawing.Point(10, 40)
        Me.TextBox24.Size = New System.Drawing.Size(220, 24)
        Me.TextBox24.Name = "TextBox24"
        Me.XtraTabPage11.Controls.Add(Me.TextBox24)
        Me.Label30.Location = New System.Drawing.Point(250, 40)
        Me.Label30.Size = New System.Drawing.Size(220, 24)
        Me.Label30.Name = "Label30"
        Me.Label30.Text = "Tamanho filtro:"
        Me.XtraTabPage11.Controls.Add(Me.Label30)
        Me.TextBox27.Location = New System.Drawing.Point(490, 40)
        Me.TextBox27.Size = New System.Drawing.Size(220, 24)
        Me.TextBox27.Name = "TextBox27"
        Me.XtraTabPage11.Controls.Add(Me.TextBox27)
        Me.Label29.Location = New System.Drawing.Point(10, 70)
        Me.Label29.Size = New System.Drawing.Size(220, 24)
        Me.Label29.Name = "Label29"
        Me.Label29.Text = "Conteúdo default:"
        Me.XtraTabPage11.Controls.Add(Me.Label29)
        Me.TextBox25.Location = New System.Drawing.Point(250, 70)
        Me.TextBox25.Size = New System.Drawing.Size(220, 24)
        Me.TextBox25.Name = "TextBox25"
        Me.XtraTabPage11.Controls.Add(Me.TextBox25)
        Me.Label27.Location = New System.Drawing.Point(490, 70)
        Me.Label27.Size = New System.Drawing.Size(220, 24)
        Me.Label27.Name = "Label27"
        Me.Label27.Text = "Filtro livre 1:"
        Me.XtraTabPage11.Controls.Add(Me.Label27)
        Me.GroupBox24.Location = New System.Drawing.Point(10, 100)
        Me.GroupBox24.Size = New System.Drawing.Size(220, 24)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Text = "(#tfiltro7#) Filtro 7"
        Me.XtraTabPage11.Controls.Add(Me.GroupBox24)
        Me.GroupBox25.Location = New System.Drawing.Point(250, 100)
        Me.GroupBox25.Size = New System.Drawing.Size(220, 24)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Text = "Conexão (opcional)"
        Me.XtraTabPage11.Controls.Add(Me.GroupBox25)
        Me.ComboBox17.Location = New System.Drawing.Point(490, 100)
        Me.ComboBox17.Size = New System.Drawing.Size(220, 24)
        Me.ComboBox17.Name = "ComboBox17"
        Me.XtraTabPage11.Controls.Add(Me.ComboBox17)
        Me.Label64.Location = New System.Drawing.Point(10, 130)
        Me.Label64.Size = New System.Drawing.Size(220, 24)
        Me.Label64.Name = "Label64"
        Me.Label64.Text = "Nome conexão WEB:"
        Me.XtraTabPage11.Controls.Add(Me.Label64)
        Me.ComboBox18.Location = New System.Drawing.Point(250, 130)
        Me.ComboBox18.Size = New System.Drawing.Size(220, 24)
        Me.ComboBox18.Name = "ComboBox18"
        Me.XtraTabPage11.Controls.Add(Me.ComboBox18)
        Me.Label65.Location = New System.Drawing.Point(490, 130)
        Me.Label65.Size = New System.Drawing.Size(220, 24)
        Me.Label65.Name = "Label65"
        Me.Label65.Text = "Nome conexão:"
        Me.XtraTabPage11.Controls.Add(Me.Label65)
        Me.XtraTabPage12.Name = "XtraTabPage12"
        Me.XtraTabPage12.Text = "Filtro 7"
        Me.XtraTabPage12.AutoScroll = True
        Me.Label66.Location = New System.Drawing.Point(10, 10)
        Me.Label66.Size = New System.Drawing.Size(220, 24)
        Me.Label66.Name = "Label66"
        Me.Label66.Text = "(opcional, por padrão assume do projeto)"
        Me.XtraTabPage12.Controls.Add(Me.Label66)
        Me.GroupBox26.Location = New System.Drawing.Point(250, 10)
        Me.GroupBox26.Size = New System.Drawing.Size(220, 24)
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.Text = "Opções"
        Me.XtraTabPage12.Controls.Add(Me.GroupBox26)
        Me.CheckBox18.Location = New System.Drawing.Point(490, 10)
        Me.CheckBox18.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox18.Name = "CheckBox18"
        Me.CheckBox18.Text = "Não abrir selecionado"
        Me.XtraTabPage12.Controls.Add(Me.CheckBox18)
        Me.CheckBox19.Location = New System.Drawing.Point(10, 40)
        Me.CheckBox19.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox19.Name = "CheckBox19"
        Me.CheckBox19.Text = "Não mostrar TODOS"
        Me.XtraTabPage12.Controls.Add(Me.CheckBox19)
        Me.CheckBox20.Location = New System.Drawing.Point(250, 40)
        Me.CheckBox20.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox20.Name = "CheckBox20"
        Me.CheckBox20.Text = "Mostrar ao final"
        Me.XtraTabPage12.Controls.Add(Me.CheckBox20)
        Me.Label67.Location = New System.Drawing.Point(490, 40)
        Me.Label67.Size = New System.Drawing.Size(220, 24)
        Me.Label67.Name = "Label67"
        Me.Label67.Text = "Tamanho combo:"
        Me.XtraTabPage12.Controls.Add(Me.Label67)
        Me.CheckBox21.Location = New System.Drawing.Point(10, 70)
        Me.CheckBox21.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox21.Name = "CheckBox21"
        Me.CheckBox21.Text = "Tornar invisivel ao retornar 1 valor"
        Me.XtraTabPage12.Controls.Add(Me.CheckBox21)
        Me.Label68.Location = New System.Drawing.Point(250, 70)
        Me.Label68.Size = New System.Drawing.Size(220, 24)
        Me.Label68.Name = "Label68"
        Me.Label68.Text = "Nome campo filtro:"
        Me.XtraTabPage12.Controls.Add(Me.Label68)
        Me.Label69.Location = New System.Drawing.Point(490, 70)
        Me.Label69.Size = New System.Drawing.Size(220, 24)
        Me.Label69.Name = "Label69"
        Me.Label69.Text = "Titulo campo filtro:"
        Me.XtraTabPage12.Controls.Add(Me.Label69)
        Me.TextBox37.Location = New System.Drawing.Point(10, 100)
        Me.TextBox37.Size = New System.Drawing.Size(220, 24)
        Me.TextBox37.Name = "TextBox37"
        Me.XtraTabPage12.Controls.Add(Me.TextBox37)
        Me.CheckBox22.Location = New System.Drawing.Point(250, 100)
        Me.CheckBox22.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox22.Name = "CheckBox22"
        Me.CheckBox22.Text = "Selecionar 1o item"
        Me.XtraTabPage12.Controls.Add(Me.CheckBox22)
        Me.TextBox38.Location = New System.Drawing.Point(490, 100)
        Me.TextBox38.Size = New System.Drawing.Size(220, 24)
        Me.TextBox38.Name = "TextBox38"
        Me.XtraTabPage12.Controls.Add(Me.TextBox38)
        Me.TextBox39.Location = New System.Drawing.Point(10, 130)
        Me.TextBox39.Size = New System.Drawing.Size(220, 24)
        Me.TextBox39.Name = "TextBox39"
        Me.XtraTabPage12.Controls.Add(Me.TextBox39)
        Me.TextBox40.Location = New System.Drawing.Point(250, 130)
        Me.TextBox40.Size = New System.Drawing.Size(220, 24)
        Me.TextBox40.Name = "TextBox40"
        Me.XtraTabPage12.Controls.Add(Me.TextBox40)
        Me.Label70.Location = New System.Drawing.Point(490, 130)
        Me.Label70.Size = New System.Drawing.Size(220, 24)
        Me.Label70.Name = "Label70"
        Me.Label70.Text = "Query opcional de filtro: (ex. loja, filial, etc.)"
        Me.XtraTabPage12.Controls.Add(Me.Label70)
        Me.XtraTabControl3.Name = "XtraTabControl3"
        Me.XtraTabControl3.Location = New System.Drawing.Point(10, 10)
        Me.XtraTabControl3.Size = New System.Drawing.Size(720, 300)
        Me.XtraTabControl3.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage13, Me.XtraTabPage14})
        Me.XtraTabPage13.Name = "XtraTabPage13"
        Me.XtraTabPage13.Text = "Filtro livre 2"
        Me.XtraTabPage13.AutoScroll = True
        Me.GroupBox27.Location = New System.Drawing.Point(10, 10)
        Me.GroupBox27.Size = New System.Drawing.Size(220, 24)
        Me.GroupBox27.Name = "GroupBox27"
        Me.GroupBox27.Text = "(#tfiltro8#) Filtro 8"
        Me.XtraTabPage13.Controls.Add(Me.GroupBox27)
        Me.GroupBox28.Location = New System.Drawing.Point(250, 10)
        Me.GroupBox28.Size = New System.Drawing.Size(220, 24)
        Me.GroupBox28.Name = "GroupBox28"
        Me.GroupBox28.Text = "Conexão (opcional)"
        Me.XtraTabPage13.Controls.Add(Me.GroupBox28)
        Me.ComboBox19.Location = New System.Drawing.Point(490, 10)
        Me.ComboBox19.Size = New System.Drawing.Size(220, 24)
        Me.ComboBox19.Name = "ComboBox19"
        Me.XtraTabPage13.Controls.Add(Me.ComboBox19)
        Me.Label71.Location = New System.Drawing.Point(10, 40)
        Me.Label71.Size = New System.Drawing.Size(220, 24)
        Me.Label71.Name = "Label71"
        Me.Label71.Text = "Nome conexão WEB:"
        Me.XtraTabPage13.Controls.Add(Me.Label71)
        Me.ComboBox20.Location = New System.Drawing.Point(250, 40)
        Me.ComboBox20.Size = New System.Drawing.Size(220, 24)
        Me.ComboBox20.Name = "ComboBox20"
        Me.XtraTabPage13.Controls.Add(Me.ComboBox20)
        Me.Label72.Location = New System.Drawing.Point(490, 40)
        Me.Label72.Size = New System.Drawing.Size(220, 24)
        Me.Label72.Name = "Label72"
        Me.Label72.Text = "Nome conexão:"
        Me.XtraTabPage13.Controls.Add(Me.Label72)
        Me.Label73.Location = New System.Drawing.Point(10, 70)
        Me.Label73.Size = New System.Drawing.Size(220, 24)
        Me.Label73.Name = "Label73"
        Me.Label73.Text = "(opcional, por padrão assume do projeto)"
        Me.XtraTabPage13.Controls.Add(Me.Label73)
        Me.GroupBox29.Location = New System.Drawing.Point(250, 70)
        Me.GroupBox29.Size = New System.Drawing.Size(220, 24)
        Me.GroupBox29.Name = "GroupBox29"
        Me.GroupBox29.Text = "Opções"
        Me.XtraTabPage13.Controls.Add(Me.GroupBox29)
        Me.CheckBox23.Location = New System.Drawing.Point(490, 70)
        Me.CheckBox23.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox23.Name = "CheckBox23"
        Me.CheckBox23.Text = "Não abrir selecionado"
        Me.XtraTabPage13.Controls.Add(Me.CheckBox23)
        Me.CheckBox24.Location = New System.Drawing.Point(10, 100)
        Me.CheckBox24.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox24.Name = "CheckBox24"
        Me.CheckBox24.Text = "Não mostrar TODOS"
        Me.XtraTabPage13.Controls.Add(Me.CheckBox24)
        Me.CheckBox25.Location = New System.Drawing.Point(250, 100)
        Me.CheckBox25.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox25.Name = "CheckBox25"
        Me.CheckBox25.Text = "Mostrar ao final"
        Me.XtraTabPage13.Controls.Add(Me.CheckBox25)
        Me.Label74.Location = New System.Drawing.Point(490, 100)
        Me.Label74.Size = New System.Drawing.Size(220, 24)
        Me.Label74.Name = "Label74"
        Me.Label74.Text = "Tamanho combo:"
        Me.XtraTabPage13.Controls.Add(Me.Label74)
        Me.CheckBox26.Location = New System.Drawing.Point(10, 130)
        Me.CheckBox26.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox26.Name = "CheckBox26"
        Me.CheckBox26.Text = "Tornar invisivel ao retornar 1 valor"
        Me.XtraTabPage13.Controls.Add(Me.CheckBox26)
        Me.Label75.Location = New System.Drawing.Point(250, 130)
        Me.Label75.Size = New System.Drawing.Size(220, 24)
        Me.Label75.Name = "Label75"
        Me.Label75.Text = "Nome campo filtro:"
        Me.XtraTabPage13.Controls.Add(Me.Label75)
        Me.Label76.Location = New System.Drawing.Point(490, 130)
        Me.Label76.Size = New System.Drawing.Size(220, 24)
        Me.Label76.Name = "Label76"
        Me.Label76.Text = "Titulo campo filtro:"
        Me.XtraTabPage13.Controls.Add(Me.Label76)
        Me.XtraTabPage14.Name = "XtraTabPage14"
        Me.XtraTabPage14.Text = "Filtro 8"
        Me.XtraTabPage14.AutoScroll = True
        Me.TextBox41.Location = New System.Drawing.Point(10, 10)
        Me.TextBox41.Size = New System.Drawing.Size(220, 24)
        Me.TextBox41.Name = "TextBox41"
        Me.XtraTabPage14.Controls.Add(Me.TextBox41)
        Me.CheckBox34.Location = New System.Drawing.Point(250, 10)
        Me.CheckBox34.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox34.Name = "CheckBox34"
        Me.CheckBox34.Text = "Selecionar 1o item"
        Me.XtraTabPage14.Controls.Add(Me.CheckBox34)
        Me.TextBox42.Location = New System.Drawing.Point(490, 10)
        Me.TextBox42.Size = New System.Drawing.Size(220, 24)
        Me.TextBox42.Name = "TextBox42"
        Me.XtraTabPage14.Controls.Add(Me.TextBox42)
        Me.TextBox43.Location = New System.Drawing.Point(10, 40)
        Me.TextBox43.Size = New System.Drawing.Size(220, 24)
        Me.TextBox43.Name = "TextBox43"
        Me.XtraTabPage14.Controls.Add(Me.TextBox43)
        Me.TextBox44.Location = New System.Drawing.Point(250, 40)
        Me.TextBox44.Size = New System.Drawing.Size(220, 24)
        Me.TextBox44.Name = "TextBox44"
        Me.XtraTabPage14.Controls.Add(Me.TextBox44)
        Me.Label77.Location = New System.Drawing.Point(490, 40)
        Me.Label77.Size = New System.Drawing.Size(220, 24)
        Me.Label77.Name = "Label77"
        Me.Label77.Text = "Query opcional de filtro: (ex. loja, filial, etc.)"
        Me.XtraTabPage14.Controls.Add(Me.Label77)
        Me.TextBox31.Location = New System.Drawing.Point(10, 70)
        Me.TextBox31.Size = New System.Drawing.Size(220, 24)
        Me.TextBox31.Name = "TextBox31"
        Me.XtraTabPage14.Controls.Add(Me.TextBox31)
        Me.Label33.Location = New System.Drawing.Point(250, 70)
        Me.Label33.Size = New System.Drawing.Size(220, 24)
        Me.Label33.Name = "Label33"
        Me.Label33.Text = "Nome campo filtro:"
        Me.XtraTabPage14.Controls.Add(Me.Label33)
        Me.TextBox29.Location = New System.Drawing.Point(490, 70)
        Me.TextBox29.Size = New System.Drawing.Size(220, 24)
        Me.TextBox29.Name = "TextBox29"
        Me.XtraTabPage14.Controls.Add(Me.TextBox29)
        Me.Label31.Location = New System.Drawing.Point(10, 100)
        Me.Label31.Size = New System.Drawing.Size(220, 24)
        Me.Label31.Name = "Label31"
        Me.Label31.Text = "Tamanho filtro:"
        Me.XtraTabPage14.Controls.Add(Me.Label31)
        Me.TextBox33.Location = New System.Drawing.Point(250, 100)
        Me.TextBox33.Size = New System.Drawing.Size(220, 24)
        Me.TextBox33.Name = "TextBox33"
        Me.XtraTabPage14.Controls.Add(Me.TextBox33)
        Me.Label35.Location = New System.Drawing.Point(490, 100)
        Me.Label35.Size = New System.Drawing.Size(220, 24)
        Me.Label35.Name = "Label35"
        Me.Label35.Text = "Conteúdo default:"
        Me.XtraTabPage14.Controls.Add(Me.Label35)
        Me.Label28.Location = New System.Drawing.Point(10, 130)
        Me.Label28.Size = New System.Drawing.Size(220, 24)
        Me.Label28.Name = "Label28"
        Me.Label28.Text = "Filtro livre 2:"
        Me.XtraTabPage14.Controls.Add(Me.Label28)
        Me.TextBox26.Location = New System.Drawing.Point(250, 130)
        Me.TextBox26.Size = New System.Drawing.Size(220, 24)
        Me.TextBox26.Name = "TextBox26"
        Me.XtraTabPage14.Controls.Add(Me.TextBox26)
        Me.CheckBox14.Location = New System.Drawing.Point(490, 130)
        Me.CheckBox14.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox14.Name = "CheckBox14"
        Me.CheckBox14.Text = "Recarregar ao atualizar"
        Me.XtraTabPage14.Controls.Add(Me.CheckBox14)
        Me.ClientSize = New System.Drawing.Size(780, 560)
        Me.Controls.Add(Me.XtraTabControl1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "form4fn"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
