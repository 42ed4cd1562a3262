Imports DevExpress.XtraEditors
Imports DevExpress.XtraTab

Partial Class form_prop_dashb
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(form_prop_dashb))
        Me.TablePanel1 = New DevExpress.Utils.Layout.TablePanel()
        Me.GroupControl4 = New DevExpress.XtraEditors.GroupControl()
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.SpinEdit1 = New DevExpress.XtraEditors.SpinEdit()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SimpleButton3 = New DevExpress.XtraEditors.SimpleButton()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.ToggleSwitch1 = New DevExpress.XtraEditors.ToggleSwitch()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl()
        Me.PanelControl5 = New DevExpress.XtraEditors.PanelControl()
        Me.ToggleSwitch3 = New DevExpress.XtraEditors.ToggleSwitch()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PanelControl4 = New DevExpress.XtraEditors.PanelControl()
        Me.ToggleSwitch2 = New DevExpress.XtraEditors.ToggleSwitch()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.SimpleButton5 = New DevExpress.XtraEditors.SimpleButton()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.GroupControl5 = New DevExpress.XtraEditors.GroupControl()
        Me.PanelControl8 = New DevExpress.XtraEditors.PanelControl()
        Me.SpinEdit2 = New DevExpress.XtraEditors.SpinEdit()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.PanelControl6 = New DevExpress.XtraEditors.PanelControl()
        Me.ToggleSwitch4 = New DevExpress.XtraEditors.ToggleSwitch()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.SimpleButton12 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton11 = New DevExpress.XtraEditors.SimpleButton()
        Me.GroupControl6 = New DevExpress.XtraEditors.GroupControl()
        Me.PanelControl9 = New DevExpress.XtraEditors.PanelControl()
        Me.SpinEdit3 = New DevExpress.XtraEditors.SpinEdit()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.PanelControl7 = New DevExpress.XtraEditors.PanelControl()
        Me.ToggleSwitch5 = New DevExpress.XtraEditors.ToggleSwitch()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.SimpleButton15 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton16 = New DevExpress.XtraEditors.SimpleButton()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.SimpleButton4 = New DevExpress.XtraEditors.SimpleButton()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.MenuStrip2 = New System.Windows.Forms.MenuStrip()
        Me.SairToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.status = New System.Windows.Forms.ToolStripTextBox()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPage1 = New DevExpress.XtraTab.XtraTabPage()
        Me.XtraTabPage2 = New DevExpress.XtraTab.XtraTabPage()
        Me.TablePanel2 = New DevExpress.Utils.Layout.TablePanel()
        Me.GroupControl9 = New DevExpress.XtraEditors.GroupControl()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.GroupControl13 = New DevExpress.XtraEditors.GroupControl()
        Me.PanelControl22 = New DevExpress.XtraEditors.PanelControl()
        Me.ToggleSwitch12 = New DevExpress.XtraEditors.ToggleSwitch()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.GroupControl12 = New DevExpress.XtraEditors.GroupControl()
        Me.PanelControl16 = New DevExpress.XtraEditors.PanelControl()
        Me.SpinEdit9 = New DevExpress.XtraEditors.SpinEdit()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.SpinEdit6 = New DevExpress.XtraEditors.SpinEdit()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.GroupControl10 = New DevExpress.XtraEditors.GroupControl()
        Me.PanelControl21 = New DevExpress.XtraEditors.PanelControl()
        Me.ToggleSwitch13 = New DevExpress.XtraEditors.ToggleSwitch()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.PanelControl18 = New DevExpress.XtraEditors.PanelControl()
        Me.ListBoxControl1 = New DevExpress.XtraEditors.ListBoxControl()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.PanelControl17 = New DevExpress.XtraEditors.PanelControl()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.SpinEdit11 = New DevExpress.XtraEditors.SpinEdit()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.GroupControl11 = New DevExpress.XtraEditors.GroupControl()
        Me.SimpleButton22 = New DevExpress.XtraEditors.SimpleButton()
        Me.PanelControl19 = New DevExpress.XtraEditors.PanelControl()
        Me.SpinEdit10 = New DevExpress.XtraEditors.SpinEdit()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.SpinEdit12 = New DevExpress.XtraEditors.SpinEdit()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.PanelControl20 = New DevExpress.XtraEditors.PanelControl()
        Me.SpinEdit8 = New DevExpress.XtraEditors.SpinEdit()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.SpinEdit7 = New DevExpress.XtraEditors.SpinEdit()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.GroupControl14 = New DevExpress.XtraEditors.GroupControl()
        Me.SimpleButton26 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton25 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton24 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton23 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton29 = New DevExpress.XtraEditors.SimpleButton()
        Me.XtraTabPage3 = New DevExpress.XtraTab.XtraTabPage()
        Me.GroupControl7 = New DevExpress.XtraEditors.GroupControl()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.GroupControl8 = New DevExpress.XtraEditors.GroupControl()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Comboan = New System.Windows.Forms.ComboBox()
        Me.Comboval = New System.Windows.Forms.ComboBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Comboper = New System.Windows.Forms.ComboBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.PanelControl15 = New DevExpress.XtraEditors.PanelControl()
        Me.ToggleSwitch11 = New DevExpress.XtraEditors.ToggleSwitch()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.SpinEdit5 = New DevExpress.XtraEditors.SpinEdit()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.SimpleButton21 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton19 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton20 = New DevExpress.XtraEditors.SimpleButton()
        Me.XtraTabPage4 = New DevExpress.XtraTab.XtraTabPage()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.SimpleButton10 = New DevExpress.XtraEditors.SimpleButton()
        Me.PanelControl12 = New DevExpress.XtraEditors.PanelControl()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.ToggleSwitch8 = New DevExpress.XtraEditors.ToggleSwitch()
        Me.SpinEdit4 = New DevExpress.XtraEditors.SpinEdit()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.SimpleButton9 = New DevExpress.XtraEditors.SimpleButton()
        Me.XtraTabPage5 = New DevExpress.XtraTab.XtraTabPage()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.PanelControl14 = New DevExpress.XtraEditors.PanelControl()
        Me.SimpleButton18 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton17 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton14 = New DevExpress.XtraEditors.SimpleButton()
        Me.PanelControl13 = New DevExpress.XtraEditors.PanelControl()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.ToggleSwitch10 = New DevExpress.XtraEditors.ToggleSwitch()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.SimpleButton13 = New DevExpress.XtraEditors.SimpleButton()
        Me.ToggleSwitch9 = New DevExpress.XtraEditors.ToggleSwitch()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.XtraTabPage6 = New DevExpress.XtraTab.XtraTabPage()
        Me.PanelControl11 = New DevExpress.XtraEditors.PanelControl()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.ToggleSwitch7 = New DevExpress.XtraEditors.ToggleSwitch()
        Me.SimpleButton6 = New DevExpress.XtraEditors.SimpleButton()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.XtraTabPage7 = New DevExpress.XtraTab.XtraTabPage()
        Me.CheckBox8 = New System.Windows.Forms.CheckBox()
        Me.ToggleSwitch6 = New DevExpress.XtraEditors.ToggleSwitch()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.XtraTabPage8 = New DevExpress.XtraTab.XtraTabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CheckBox9 = New System.Windows.Forms.CheckBox()
        Me.SimpleButton8 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton7 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton27 = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.TablePanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TablePanel1.SuspendLayout()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl4.SuspendLayout()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        CType(Me.SpinEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.ToggleSwitch1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl3.SuspendLayout()
        CType(Me.PanelControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl5.SuspendLayout()
        CType(Me.ToggleSwitch3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl4.SuspendLayout()
        CType(Me.ToggleSwitch2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl1.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.Panel1.SuspendLayout()
        CType(Me.SplitContainerControl1.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.Panel2.SuspendLayout()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.GroupControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl5.SuspendLayout()
        CType(Me.PanelControl8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl8.SuspendLayout()
        CType(Me.SpinEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl6.SuspendLayout()
        CType(Me.ToggleSwitch4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl6.SuspendLayout()
        CType(Me.PanelControl9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl9.SuspendLayout()
        CType(Me.SpinEdit3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl7.SuspendLayout()
        CType(Me.ToggleSwitch5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip2.SuspendLayout()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.XtraTabPage1.SuspendLayout()
        Me.XtraTabPage2.SuspendLayout()
        CType(Me.TablePanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TablePanel2.SuspendLayout()
        CType(Me.GroupControl9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl9.SuspendLayout()
        CType(Me.GroupControl13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl13.SuspendLayout()
        CType(Me.PanelControl22, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl22.SuspendLayout()
        CType(Me.ToggleSwitch12.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl12.SuspendLayout()
        CType(Me.PanelControl16, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl16.SuspendLayout()
        CType(Me.SpinEdit9.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpinEdit6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl10.SuspendLayout()
        CType(Me.PanelControl21, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl21.SuspendLayout()
        CType(Me.ToggleSwitch13.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl18, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl18.SuspendLayout()
        CType(Me.ListBoxControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl17, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl17.SuspendLayout()
        CType(Me.SpinEdit11.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl11.SuspendLayout()
        CType(Me.PanelControl19, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl19.SuspendLayout()
        CType(Me.SpinEdit10.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpinEdit12.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl20, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl20.SuspendLayout()
        CType(Me.SpinEdit8.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpinEdit7.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl14.SuspendLayout()
        Me.XtraTabPage3.SuspendLayout()
        CType(Me.GroupControl7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl7.SuspendLayout()
        CType(Me.GroupControl8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl8.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.PanelControl15, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl15.SuspendLayout()
        CType(Me.ToggleSwitch11.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpinEdit5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage4.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl12.SuspendLayout()
        CType(Me.ToggleSwitch8.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpinEdit4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage5.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl14.SuspendLayout()
        CType(Me.PanelControl13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl13.SuspendLayout()
        CType(Me.ToggleSwitch10.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ToggleSwitch9.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage6.SuspendLayout()
        CType(Me.PanelControl11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl11.SuspendLayout()
        CType(Me.ToggleSwitch7.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage7.SuspendLayout()
        CType(Me.ToggleSwitch6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage8.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TablePanel1
        '
        Me.TablePanel1.AutoSize = True
        Me.TablePanel1.Columns.AddRange(New DevExpress.Utils.Layout.TablePanelColumn() {New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 50.0!), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 55.0!)})
        Me.TablePanel1.Controls.Add(Me.GroupControl4)
        Me.TablePanel1.Controls.Add(Me.GroupControl3)
        Me.TablePanel1.Controls.Add(Me.GroupControl2)
        Me.TablePanel1.Controls.Add(Me.GroupControl1)
        Me.TablePanel1.Location = New System.Drawing.Point(18, 17)
        Me.TablePanel1.Name = "TablePanel1"
        Me.TablePanel1.Rows.AddRange(New DevExpress.Utils.Layout.TablePanelRow() {New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 59.29!), New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 40.71!)})
        Me.TablePanel1.Size = New System.Drawing.Size(847, 490)
        Me.TablePanel1.TabIndex = 0
        '
        'GroupControl4
        '
        Me.GroupControl4.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GroupControl4.AppearanceCaption.Options.UseFont = True
        Me.TablePanel1.SetColumn(Me.GroupControl4, 1)
        Me.GroupControl4.Controls.Add(Me.PanelControl3)
        Me.GroupControl4.Controls.Add(Me.SimpleButton3)
        Me.GroupControl4.Controls.Add(Me.PanelControl2)
        Me.GroupControl4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl4.Location = New System.Drawing.Point(406, 294)
        Me.GroupControl4.Name = "GroupControl4"
        Me.TablePanel1.SetRow(Me.GroupControl4, 1)
        Me.GroupControl4.Size = New System.Drawing.Size(438, 193)
        Me.GroupControl4.TabIndex = 3
        Me.GroupControl4.Text = "Filtros"
        '
        'PanelControl3
        '
        Me.PanelControl3.Controls.Add(Me.SpinEdit1)
        Me.PanelControl3.Controls.Add(Me.Label3)
        Me.PanelControl3.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl3.Location = New System.Drawing.Point(2, 82)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(434, 65)
        Me.PanelControl3.TabIndex = 5
        '
        'SpinEdit1
        '
        Me.SpinEdit1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.SpinEdit1.Location = New System.Drawing.Point(6, 38)
        Me.SpinEdit1.Name = "SpinEdit1"
        Me.SpinEdit1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.SpinEdit1.Properties.ButtonsStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.SpinEdit1.Size = New System.Drawing.Size(100, 20)
        Me.SpinEdit1.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 17)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(322, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Tamanho fonte do filtro (aplicável a todos na tela, somente web):"
        '
        'SimpleButton3
        '
        Me.SimpleButton3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.SimpleButton3.Location = New System.Drawing.Point(2, 144)
        Me.SimpleButton3.Name = "SimpleButton3"
        Me.SimpleButton3.Size = New System.Drawing.Size(434, 47)
        Me.SimpleButton3.TabIndex = 4
        Me.SimpleButton3.Text = "Filtro padrão"
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.ToggleSwitch1)
        Me.PanelControl2.Controls.Add(Me.Label2)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl2.Location = New System.Drawing.Point(2, 23)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(434, 59)
        Me.PanelControl2.TabIndex = 3
        '
        'ToggleSwitch1
        '
        Me.ToggleSwitch1.Location = New System.Drawing.Point(142, 17)
        Me.ToggleSwitch1.Name = "ToggleSwitch1"
        Me.ToggleSwitch1.Properties.OffText = "Off"
        Me.ToggleSwitch1.Properties.OnText = "On"
        Me.ToggleSwitch1.Size = New System.Drawing.Size(95, 18)
        Me.ToggleSwitch1.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Limpar filtros ao entrar:"
        '
        'GroupControl3
        '
        Me.GroupControl3.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GroupControl3.AppearanceCaption.Options.UseFont = True
        Me.TablePanel1.SetColumn(Me.GroupControl3, 0)
        Me.GroupControl3.Controls.Add(Me.PanelControl5)
        Me.GroupControl3.Controls.Add(Me.PanelControl4)
        Me.GroupControl3.Controls.Add(Me.SimpleButton5)
        Me.GroupControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl3.Location = New System.Drawing.Point(3, 294)
        Me.GroupControl3.Name = "GroupControl3"
        Me.TablePanel1.SetRow(Me.GroupControl3, 1)
        Me.GroupControl3.Size = New System.Drawing.Size(397, 193)
        Me.GroupControl3.TabIndex = 2
        Me.GroupControl3.Text = "Popup (funcionamento web)"
        '
        'PanelControl5
        '
        Me.PanelControl5.Controls.Add(Me.ToggleSwitch3)
        Me.PanelControl5.Controls.Add(Me.Label5)
        Me.PanelControl5.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl5.Location = New System.Drawing.Point(2, 82)
        Me.PanelControl5.Name = "PanelControl5"
        Me.PanelControl5.Size = New System.Drawing.Size(393, 59)
        Me.PanelControl5.TabIndex = 5
        '
        'ToggleSwitch3
        '
        Me.ToggleSwitch3.Location = New System.Drawing.Point(163, 15)
        Me.ToggleSwitch3.Name = "ToggleSwitch3"
        Me.ToggleSwitch3.Properties.OffText = "Off"
        Me.ToggleSwitch3.Properties.OnText = "On"
        Me.ToggleSwitch3.Size = New System.Drawing.Size(95, 18)
        Me.ToggleSwitch3.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 17)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(154, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Ativar popup por componente:"
        '
        'PanelControl4
        '
        Me.PanelControl4.Controls.Add(Me.ToggleSwitch2)
        Me.PanelControl4.Controls.Add(Me.Label4)
        Me.PanelControl4.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl4.Location = New System.Drawing.Point(2, 23)
        Me.PanelControl4.Name = "PanelControl4"
        Me.PanelControl4.Size = New System.Drawing.Size(393, 59)
        Me.PanelControl4.TabIndex = 4
        '
        'ToggleSwitch2
        '
        Me.ToggleSwitch2.Location = New System.Drawing.Point(163, 15)
        Me.ToggleSwitch2.Name = "ToggleSwitch2"
        Me.ToggleSwitch2.Properties.OffText = "Off"
        Me.ToggleSwitch2.Properties.OnText = "On"
        Me.ToggleSwitch2.Size = New System.Drawing.Size(95, 18)
        Me.ToggleSwitch2.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(44, 17)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(113, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Ativar popup por aba:"
        '
        'SimpleButton5
        '
        Me.SimpleButton5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.SimpleButton5.Location = New System.Drawing.Point(2, 124)
        Me.SimpleButton5.Name = "SimpleButton5"
        Me.SimpleButton5.Size = New System.Drawing.Size(393, 67)
        Me.SimpleButton5.TabIndex = 1
        Me.SimpleButton5.Text = "Campos para Popup/Retro"
        '
        'GroupControl2
        '
        Me.GroupControl2.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GroupControl2.AppearanceCaption.Options.UseFont = True
        Me.TablePanel1.SetColumn(Me.GroupControl2, 1)
        Me.GroupControl2.Controls.Add(Me.SplitContainerControl1)
        Me.GroupControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl2.Location = New System.Drawing.Point(406, 3)
        Me.GroupControl2.Name = "GroupControl2"
        Me.TablePanel1.SetRow(Me.GroupControl2, 0)
        Me.GroupControl2.Size = New System.Drawing.Size(438, 285)
        Me.GroupControl2.TabIndex = 1
        Me.GroupControl2.Text = "Aparência (funcionamento web)"
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Location = New System.Drawing.Point(2, 23)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.GroupControl5)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.GroupControl6)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(434, 260)
        Me.SplitContainerControl1.SplitterPosition = 209
        Me.SplitContainerControl1.TabIndex = 0
        '
        'GroupControl5
        '
        Me.GroupControl5.Controls.Add(Me.PanelControl8)
        Me.GroupControl5.Controls.Add(Me.PanelControl6)
        Me.GroupControl5.Controls.Add(Me.SimpleButton12)
        Me.GroupControl5.Controls.Add(Me.SimpleButton11)
        Me.GroupControl5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl5.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl5.Name = "GroupControl5"
        Me.GroupControl5.Size = New System.Drawing.Size(205, 256)
        Me.GroupControl5.TabIndex = 4
        Me.GroupControl5.Text = "Titulo Geral"
        '
        'PanelControl8
        '
        Me.PanelControl8.Controls.Add(Me.SpinEdit2)
        Me.PanelControl8.Controls.Add(Me.Label8)
        Me.PanelControl8.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl8.Location = New System.Drawing.Point(2, 175)
        Me.PanelControl8.Name = "PanelControl8"
        Me.PanelControl8.Size = New System.Drawing.Size(201, 65)
        Me.PanelControl8.TabIndex = 6
        '
        'SpinEdit2
        '
        Me.SpinEdit2.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.SpinEdit2.Location = New System.Drawing.Point(93, 14)
        Me.SpinEdit2.Name = "SpinEdit2"
        Me.SpinEdit2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.SpinEdit2.Properties.ButtonsStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.SpinEdit2.Size = New System.Drawing.Size(80, 20)
        Me.SpinEdit2.TabIndex = 3
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(3, 17)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(84, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Tamanho fonte:"
        '
        'PanelControl6
        '
        Me.PanelControl6.Controls.Add(Me.ToggleSwitch4)
        Me.PanelControl6.Controls.Add(Me.Label6)
        Me.PanelControl6.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl6.Location = New System.Drawing.Point(2, 116)
        Me.PanelControl6.Name = "PanelControl6"
        Me.PanelControl6.Size = New System.Drawing.Size(201, 59)
        Me.PanelControl6.TabIndex = 4
        '
        'ToggleSwitch4
        '
        Me.ToggleSwitch4.Location = New System.Drawing.Point(55, 15)
        Me.ToggleSwitch4.Name = "ToggleSwitch4"
        Me.ToggleSwitch4.Properties.OffText = "Off"
        Me.ToggleSwitch4.Properties.OnText = "On"
        Me.ToggleSwitch4.Size = New System.Drawing.Size(95, 18)
        Me.ToggleSwitch4.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 17)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(46, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Negrito:"
        '
        'SimpleButton12
        '
        Me.SimpleButton12.Dock = System.Windows.Forms.DockStyle.Top
        Me.SimpleButton12.Location = New System.Drawing.Point(2, 69)
        Me.SimpleButton12.Name = "SimpleButton12"
        Me.SimpleButton12.Size = New System.Drawing.Size(201, 47)
        Me.SimpleButton12.TabIndex = 2
        Me.SimpleButton12.Text = "Cor fundo"
        '
        'SimpleButton11
        '
        Me.SimpleButton11.Dock = System.Windows.Forms.DockStyle.Top
        Me.SimpleButton11.Location = New System.Drawing.Point(2, 23)
        Me.SimpleButton11.Name = "SimpleButton11"
        Me.SimpleButton11.Size = New System.Drawing.Size(201, 46)
        Me.SimpleButton11.TabIndex = 1
        Me.SimpleButton11.Text = "Cor letra"
        '
        'GroupControl6
        '
        Me.GroupControl6.Controls.Add(Me.PanelControl9)
        Me.GroupControl6.Controls.Add(Me.PanelControl7)
        Me.GroupControl6.Controls.Add(Me.SimpleButton15)
        Me.GroupControl6.Controls.Add(Me.SimpleButton16)
        Me.GroupControl6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl6.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl6.Name = "GroupControl6"
        Me.GroupControl6.Size = New System.Drawing.Size(215, 260)
        Me.GroupControl6.TabIndex = 5
        Me.GroupControl6.Text = "Titulo do Item"
        '
        'PanelControl9
        '
        Me.PanelControl9.Controls.Add(Me.SpinEdit3)
        Me.PanelControl9.Controls.Add(Me.Label9)
        Me.PanelControl9.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl9.Location = New System.Drawing.Point(2, 175)
        Me.PanelControl9.Name = "PanelControl9"
        Me.PanelControl9.Size = New System.Drawing.Size(211, 65)
        Me.PanelControl9.TabIndex = 7
        '
        'SpinEdit3
        '
        Me.SpinEdit3.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.SpinEdit3.Location = New System.Drawing.Point(93, 14)
        Me.SpinEdit3.Name = "SpinEdit3"
        Me.SpinEdit3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.SpinEdit3.Properties.ButtonsStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.SpinEdit3.Size = New System.Drawing.Size(80, 20)
        Me.SpinEdit3.TabIndex = 3
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(3, 17)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(84, 13)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Tamanho fonte:"
        '
        'PanelControl7
        '
        Me.PanelControl7.Controls.Add(Me.ToggleSwitch5)
        Me.PanelControl7.Controls.Add(Me.Label7)
        Me.PanelControl7.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl7.Location = New System.Drawing.Point(2, 116)
        Me.PanelControl7.Name = "PanelControl7"
        Me.PanelControl7.Size = New System.Drawing.Size(211, 59)
        Me.PanelControl7.TabIndex = 5
        '
        'ToggleSwitch5
        '
        Me.ToggleSwitch5.Location = New System.Drawing.Point(55, 15)
        Me.ToggleSwitch5.Name = "ToggleSwitch5"
        Me.ToggleSwitch5.Properties.OffText = "Off"
        Me.ToggleSwitch5.Properties.OnText = "On"
        Me.ToggleSwitch5.Size = New System.Drawing.Size(95, 18)
        Me.ToggleSwitch5.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(3, 17)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(46, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Negrito:"
        '
        'SimpleButton15
        '
        Me.SimpleButton15.Dock = System.Windows.Forms.DockStyle.Top
        Me.SimpleButton15.Location = New System.Drawing.Point(2, 69)
        Me.SimpleButton15.Name = "SimpleButton15"
        Me.SimpleButton15.Size = New System.Drawing.Size(211, 47)
        Me.SimpleButton15.TabIndex = 2
        Me.SimpleButton15.Text = "Cor fundo"
        '
        'SimpleButton16
        '
        Me.SimpleButton16.Dock = System.Windows.Forms.DockStyle.Top
        Me.SimpleButton16.Location = New System.Drawing.Point(2, 23)
        Me.SimpleButton16.Name = "SimpleButton16"
        Me.SimpleButton16.Size = New System.Drawing.Size(211, 46)
        Me.SimpleButton16.TabIndex = 1
        Me.SimpleButton16.Text = "Cor letra"
        '
        'GroupControl1
        '
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.TablePanel1.SetColumn(Me.GroupControl1, 0)
        Me.GroupControl1.Controls.Add(Me.CheckBox1)
        Me.GroupControl1.Controls.Add(Me.SimpleButton4)
        Me.GroupControl1.Controls.Add(Me.PanelControl1)
        Me.GroupControl1.Controls.Add(Me.SimpleButton2)
        Me.GroupControl1.Controls.Add(Me.SimpleButton1)
        Me.GroupControl1.Controls.Add(Me.MenuStrip1)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(3, 3)
        Me.GroupControl1.Name = "GroupControl1"
        Me.TablePanel1.SetRow(Me.GroupControl1, 0)
        Me.GroupControl1.Size = New System.Drawing.Size(397, 285)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "Geral"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(210, 167)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(179, 17)
        Me.CheckBox1.TabIndex = 3
        Me.CheckBox1.Text = "Não passar aspas no parâmetro"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'SimpleButton4
        '
        Me.SimpleButton4.Location = New System.Drawing.Point(0, 115)
        Me.SimpleButton4.Name = "SimpleButton4"
        Me.SimpleButton4.Size = New System.Drawing.Size(389, 46)
        Me.SimpleButton4.TabIndex = 2
        Me.SimpleButton4.Text = "Parâmetro padrão"
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.PictureBox1)
        Me.PanelControl1.Controls.Add(Me.TextBox1)
        Me.PanelControl1.Controls.Add(Me.Label1)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl1.Location = New System.Drawing.Point(2, 216)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(393, 67)
        Me.PanelControl1.TabIndex = 2
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(366, 34)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(22, 21)
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(5, 34)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(355, 21)
        Me.TextBox1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "tooltip"
        '
        'SimpleButton2
        '
        Me.SimpleButton2.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.SimpleButton2.Appearance.Options.UseFont = True
        Me.SimpleButton2.ImageOptions.Image = CType(resources.GetObject("SimpleButton2.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton2.Location = New System.Drawing.Point(204, 26)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Size = New System.Drawing.Size(188, 72)
        Me.SimpleButton2.TabIndex = 1
        Me.SimpleButton2.Text = "Excluir"
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.SimpleButton1.Appearance.Options.UseFont = True
        Me.SimpleButton1.ImageOptions.Image = CType(resources.GetObject("SimpleButton1.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton1.Location = New System.Drawing.Point(2, 26)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(196, 73)
        Me.SimpleButton1.TabIndex = 0
        Me.SimpleButton1.Text = "Ajuda"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Location = New System.Drawing.Point(2, 23)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(393, 24)
        Me.MenuStrip1.TabIndex = 3
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'MenuStrip2
        '
        Me.MenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SairToolStripMenuItem, Me.status})
        Me.MenuStrip2.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip2.Name = "MenuStrip2"
        Me.MenuStrip2.Size = New System.Drawing.Size(875, 33)
        Me.MenuStrip2.TabIndex = 1
        Me.MenuStrip2.Text = "MenuStrip2"
        '
        'SairToolStripMenuItem
        '
        Me.SairToolStripMenuItem.Image = CType(resources.GetObject("SairToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SairToolStripMenuItem.Name = "SairToolStripMenuItem"
        Me.SairToolStripMenuItem.Size = New System.Drawing.Size(54, 29)
        Me.SairToolStripMenuItem.Text = "Sair"
        '
        'status
        '
        Me.status.Enabled = False
        Me.status.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.status.ForeColor = System.Drawing.Color.Red
        Me.status.Name = "status"
        Me.status.Size = New System.Drawing.Size(300, 29)
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControl1.Location = New System.Drawing.Point(0, 33)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.XtraTabPage1
        Me.XtraTabControl1.Size = New System.Drawing.Size(875, 535)
        Me.XtraTabControl1.TabIndex = 2
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage1, Me.XtraTabPage2, Me.XtraTabPage3, Me.XtraTabPage4, Me.XtraTabPage5, Me.XtraTabPage6, Me.XtraTabPage7, Me.XtraTabPage8})
        '
        'XtraTabPage1
        '
        Me.XtraTabPage1.Controls.Add(Me.TablePanel1)
        Me.XtraTabPage1.Name = "XtraTabPage1"
        Me.XtraTabPage1.Size = New System.Drawing.Size(873, 510)
        Me.XtraTabPage1.Text = "Dashboard"
        '
        'XtraTabPage2
        '
        Me.XtraTabPage2.Controls.Add(Me.TablePanel2)
        Me.XtraTabPage2.Name = "XtraTabPage2"
        Me.XtraTabPage2.Size = New System.Drawing.Size(873, 510)
        Me.XtraTabPage2.Text = "Gráfico"
        '
        'TablePanel2
        '
        Me.TablePanel2.AutoSize = True
        Me.TablePanel2.Columns.AddRange(New DevExpress.Utils.Layout.TablePanelColumn() {New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 50.0!), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 55.0!)})
        Me.TablePanel2.Controls.Add(Me.GroupControl9)
        Me.TablePanel2.Controls.Add(Me.GroupControl10)
        Me.TablePanel2.Controls.Add(Me.GroupControl11)
        Me.TablePanel2.Controls.Add(Me.GroupControl14)
        Me.TablePanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TablePanel2.Location = New System.Drawing.Point(0, 0)
        Me.TablePanel2.Name = "TablePanel2"
        Me.TablePanel2.Rows.AddRange(New DevExpress.Utils.Layout.TablePanelRow() {New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 34.25!), New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 65.75!)})
        Me.TablePanel2.Size = New System.Drawing.Size(873, 510)
        Me.TablePanel2.TabIndex = 1
        '
        'GroupControl9
        '
        Me.GroupControl9.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GroupControl9.AppearanceCaption.Options.UseFont = True
        Me.TablePanel2.SetColumn(Me.GroupControl9, 1)
        Me.GroupControl9.Controls.Add(Me.CheckBox3)
        Me.GroupControl9.Controls.Add(Me.GroupControl13)
        Me.GroupControl9.Controls.Add(Me.GroupControl12)
        Me.GroupControl9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl9.Location = New System.Drawing.Point(419, 178)
        Me.GroupControl9.Name = "GroupControl9"
        Me.TablePanel2.SetRow(Me.GroupControl9, 1)
        Me.GroupControl9.Size = New System.Drawing.Size(451, 329)
        Me.GroupControl9.TabIndex = 3
        Me.GroupControl9.Text = "Mobile/Web"
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.CheckBox3.Location = New System.Drawing.Point(5, 191)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(179, 17)
        Me.CheckBox3.TabIndex = 5
        Me.CheckBox3.Text = "Ativar transparência (web)"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'GroupControl13
        '
        Me.GroupControl13.Controls.Add(Me.PanelControl22)
        Me.GroupControl13.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl13.Location = New System.Drawing.Point(2, 115)
        Me.GroupControl13.Name = "GroupControl13"
        Me.GroupControl13.Size = New System.Drawing.Size(447, 69)
        Me.GroupControl13.TabIndex = 1
        Me.GroupControl13.Text = "Web"
        '
        'PanelControl22
        '
        Me.PanelControl22.Controls.Add(Me.ToggleSwitch12)
        Me.PanelControl22.Controls.Add(Me.Label28)
        Me.PanelControl22.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl22.Location = New System.Drawing.Point(2, 23)
        Me.PanelControl22.Name = "PanelControl22"
        Me.PanelControl22.Size = New System.Drawing.Size(443, 59)
        Me.PanelControl22.TabIndex = 13
        '
        'ToggleSwitch12
        '
        Me.ToggleSwitch12.Location = New System.Drawing.Point(125, 15)
        Me.ToggleSwitch12.Name = "ToggleSwitch12"
        Me.ToggleSwitch12.Properties.OffText = "Off"
        Me.ToggleSwitch12.Properties.OnText = "On"
        Me.ToggleSwitch12.Size = New System.Drawing.Size(95, 18)
        Me.ToggleSwitch12.TabIndex = 1
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(3, 17)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(116, 13)
        Me.Label28.TabIndex = 0
        Me.Label28.Text = "Mostrar todos valores:"
        '
        'GroupControl12
        '
        Me.GroupControl12.Controls.Add(Me.PanelControl16)
        Me.GroupControl12.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl12.Location = New System.Drawing.Point(2, 23)
        Me.GroupControl12.Name = "GroupControl12"
        Me.GroupControl12.Size = New System.Drawing.Size(447, 92)
        Me.GroupControl12.TabIndex = 0
        Me.GroupControl12.Text = "Mobile"
        '
        'PanelControl16
        '
        Me.PanelControl16.Controls.Add(Me.SpinEdit9)
        Me.PanelControl16.Controls.Add(Me.Label24)
        Me.PanelControl16.Controls.Add(Me.SpinEdit6)
        Me.PanelControl16.Controls.Add(Me.Label20)
        Me.PanelControl16.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl16.Location = New System.Drawing.Point(2, 23)
        Me.PanelControl16.Name = "PanelControl16"
        Me.PanelControl16.Size = New System.Drawing.Size(443, 46)
        Me.PanelControl16.TabIndex = 9
        '
        'SpinEdit9
        '
        Me.SpinEdit9.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.SpinEdit9.Location = New System.Drawing.Point(313, 14)
        Me.SpinEdit9.Name = "SpinEdit9"
        Me.SpinEdit9.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.SpinEdit9.Properties.ButtonsStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.SpinEdit9.Size = New System.Drawing.Size(80, 20)
        Me.SpinEdit9.TabIndex = 7
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(207, 17)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(100, 13)
        Me.Label24.TabIndex = 6
        Me.Label24.Text = "Fonte pontos label:"
        '
        'SpinEdit6
        '
        Me.SpinEdit6.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.SpinEdit6.Location = New System.Drawing.Point(103, 13)
        Me.SpinEdit6.Name = "SpinEdit6"
        Me.SpinEdit6.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.SpinEdit6.Properties.ButtonsStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.SpinEdit6.Size = New System.Drawing.Size(80, 20)
        Me.SpinEdit6.TabIndex = 3
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(3, 17)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(94, 13)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = "Fonte argumento:"
        '
        'GroupControl10
        '
        Me.GroupControl10.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GroupControl10.AppearanceCaption.Options.UseFont = True
        Me.TablePanel2.SetColumn(Me.GroupControl10, 0)
        Me.GroupControl10.Controls.Add(Me.PanelControl21)
        Me.GroupControl10.Controls.Add(Me.PanelControl18)
        Me.GroupControl10.Controls.Add(Me.PanelControl17)
        Me.GroupControl10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl10.Location = New System.Drawing.Point(3, 178)
        Me.GroupControl10.Name = "GroupControl10"
        Me.TablePanel2.SetRow(Me.GroupControl10, 1)
        Me.GroupControl10.Size = New System.Drawing.Size(410, 329)
        Me.GroupControl10.TabIndex = 2
        Me.GroupControl10.Text = "Diversos"
        '
        'PanelControl21
        '
        Me.PanelControl21.Controls.Add(Me.ToggleSwitch13)
        Me.PanelControl21.Controls.Add(Me.Label29)
        Me.PanelControl21.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl21.Location = New System.Drawing.Point(2, 181)
        Me.PanelControl21.Name = "PanelControl21"
        Me.PanelControl21.Size = New System.Drawing.Size(406, 59)
        Me.PanelControl21.TabIndex = 12
        '
        'ToggleSwitch13
        '
        Me.ToggleSwitch13.Location = New System.Drawing.Point(104, 15)
        Me.ToggleSwitch13.Name = "ToggleSwitch13"
        Me.ToggleSwitch13.Properties.OffText = "Off"
        Me.ToggleSwitch13.Properties.OnText = "On"
        Me.ToggleSwitch13.Size = New System.Drawing.Size(95, 18)
        Me.ToggleSwitch13.TabIndex = 1
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(3, 17)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(88, 13)
        Me.Label29.TabIndex = 0
        Me.Label29.Text = "Esconder tooltip:"
        '
        'PanelControl18
        '
        Me.PanelControl18.Controls.Add(Me.ListBoxControl1)
        Me.PanelControl18.Controls.Add(Me.Label26)
        Me.PanelControl18.Controls.Add(Me.Label27)
        Me.PanelControl18.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl18.Location = New System.Drawing.Point(2, 69)
        Me.PanelControl18.Name = "PanelControl18"
        Me.PanelControl18.Size = New System.Drawing.Size(406, 112)
        Me.PanelControl18.TabIndex = 11
        '
        'ListBoxControl1
        '
        Me.ListBoxControl1.Items.AddRange(New Object() {"Legenda em numero", "Legenda em moeda", "Legenda em percentual", "Desativar legenda"})
        Me.ListBoxControl1.Location = New System.Drawing.Point(100, 13)
        Me.ListBoxControl1.Name = "ListBoxControl1"
        Me.ListBoxControl1.Size = New System.Drawing.Size(120, 95)
        Me.ListBoxControl1.TabIndex = 12
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(2, 46)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(83, 13)
        Me.Label26.TabIndex = 4
        Me.Label26.Text = "(somente pizza)"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(3, 17)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(81, 13)
        Me.Label27.TabIndex = 0
        Me.Label27.Text = "Ativar legenda:"
        '
        'PanelControl17
        '
        Me.PanelControl17.Controls.Add(Me.Label22)
        Me.PanelControl17.Controls.Add(Me.SpinEdit11)
        Me.PanelControl17.Controls.Add(Me.Label23)
        Me.PanelControl17.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl17.Location = New System.Drawing.Point(2, 23)
        Me.PanelControl17.Name = "PanelControl17"
        Me.PanelControl17.Size = New System.Drawing.Size(406, 46)
        Me.PanelControl17.TabIndex = 10
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(165, 17)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(75, 13)
        Me.Label22.TabIndex = 4
        Me.Label22.Text = "(exceto pizza)"
        '
        'SpinEdit11
        '
        Me.SpinEdit11.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.SpinEdit11.Location = New System.Drawing.Point(72, 14)
        Me.SpinEdit11.Name = "SpinEdit11"
        Me.SpinEdit11.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.SpinEdit11.Properties.ButtonsStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.SpinEdit11.Size = New System.Drawing.Size(80, 20)
        Me.SpinEdit11.TabIndex = 3
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(3, 17)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(63, 13)
        Me.Label23.TabIndex = 0
        Me.Label23.Text = "Ângulo lbal:"
        '
        'GroupControl11
        '
        Me.GroupControl11.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GroupControl11.AppearanceCaption.Options.UseFont = True
        Me.TablePanel2.SetColumn(Me.GroupControl11, 1)
        Me.GroupControl11.Controls.Add(Me.SimpleButton22)
        Me.GroupControl11.Controls.Add(Me.PanelControl19)
        Me.GroupControl11.Controls.Add(Me.PanelControl20)
        Me.GroupControl11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl11.Location = New System.Drawing.Point(419, 3)
        Me.GroupControl11.Name = "GroupControl11"
        Me.TablePanel2.SetRow(Me.GroupControl11, 0)
        Me.GroupControl11.Size = New System.Drawing.Size(451, 169)
        Me.GroupControl11.TabIndex = 1
        Me.GroupControl11.Text = "Fonte"
        '
        'SimpleButton22
        '
        Me.SimpleButton22.Location = New System.Drawing.Point(16, 121)
        Me.SimpleButton22.Name = "SimpleButton22"
        Me.SimpleButton22.Size = New System.Drawing.Size(112, 36)
        Me.SimpleButton22.TabIndex = 10
        Me.SimpleButton22.Text = "Largura e label"
        '
        'PanelControl19
        '
        Me.PanelControl19.Controls.Add(Me.SpinEdit10)
        Me.PanelControl19.Controls.Add(Me.Label31)
        Me.PanelControl19.Controls.Add(Me.SpinEdit12)
        Me.PanelControl19.Controls.Add(Me.Label30)
        Me.PanelControl19.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl19.Location = New System.Drawing.Point(2, 69)
        Me.PanelControl19.Name = "PanelControl19"
        Me.PanelControl19.Size = New System.Drawing.Size(447, 46)
        Me.PanelControl19.TabIndex = 9
        '
        'SpinEdit10
        '
        Me.SpinEdit10.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.SpinEdit10.Location = New System.Drawing.Point(332, 13)
        Me.SpinEdit10.Name = "SpinEdit10"
        Me.SpinEdit10.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.SpinEdit10.Properties.ButtonsStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.SpinEdit10.Size = New System.Drawing.Size(80, 20)
        Me.SpinEdit10.TabIndex = 5
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(219, 16)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(107, 13)
        Me.Label31.TabIndex = 4
        Me.Label31.Text = "Tamanho escala min:"
        '
        'SpinEdit12
        '
        Me.SpinEdit12.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.SpinEdit12.Location = New System.Drawing.Point(127, 13)
        Me.SpinEdit12.Name = "SpinEdit12"
        Me.SpinEdit12.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.SpinEdit12.Properties.ButtonsStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.SpinEdit12.Size = New System.Drawing.Size(80, 20)
        Me.SpinEdit12.TabIndex = 3
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(11, 16)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(111, 13)
        Me.Label30.TabIndex = 0
        Me.Label30.Text = "Tamanho escala max:"
        '
        'PanelControl20
        '
        Me.PanelControl20.Controls.Add(Me.SpinEdit8)
        Me.PanelControl20.Controls.Add(Me.Label21)
        Me.PanelControl20.Controls.Add(Me.SpinEdit7)
        Me.PanelControl20.Controls.Add(Me.Label25)
        Me.PanelControl20.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl20.Location = New System.Drawing.Point(2, 23)
        Me.PanelControl20.Name = "PanelControl20"
        Me.PanelControl20.Size = New System.Drawing.Size(447, 46)
        Me.PanelControl20.TabIndex = 8
        '
        'SpinEdit8
        '
        Me.SpinEdit8.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.SpinEdit8.Location = New System.Drawing.Point(332, 11)
        Me.SpinEdit8.Name = "SpinEdit8"
        Me.SpinEdit8.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.SpinEdit8.Properties.ButtonsStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.SpinEdit8.Size = New System.Drawing.Size(80, 20)
        Me.SpinEdit8.TabIndex = 5
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(226, 14)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(100, 13)
        Me.Label21.TabIndex = 4
        Me.Label21.Text = "Fonte pontos label:"
        '
        'SpinEdit7
        '
        Me.SpinEdit7.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.SpinEdit7.Location = New System.Drawing.Point(127, 11)
        Me.SpinEdit7.Name = "SpinEdit7"
        Me.SpinEdit7.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.SpinEdit7.Properties.ButtonsStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.SpinEdit7.Size = New System.Drawing.Size(80, 20)
        Me.SpinEdit7.TabIndex = 3
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(27, 14)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(94, 13)
        Me.Label25.TabIndex = 0
        Me.Label25.Text = "Fonte argumento:"
        '
        'GroupControl14
        '
        Me.GroupControl14.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GroupControl14.AppearanceCaption.Options.UseFont = True
        Me.TablePanel2.SetColumn(Me.GroupControl14, 0)
        Me.GroupControl14.Controls.Add(Me.SimpleButton26)
        Me.GroupControl14.Controls.Add(Me.SimpleButton25)
        Me.GroupControl14.Controls.Add(Me.SimpleButton24)
        Me.GroupControl14.Controls.Add(Me.SimpleButton23)
        Me.GroupControl14.Controls.Add(Me.SimpleButton29)
        Me.GroupControl14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl14.Location = New System.Drawing.Point(3, 3)
        Me.GroupControl14.Name = "GroupControl14"
        Me.TablePanel2.SetRow(Me.GroupControl14, 0)
        Me.GroupControl14.Size = New System.Drawing.Size(410, 169)
        Me.GroupControl14.TabIndex = 0
        Me.GroupControl14.Text = "Cores"
        '
        'SimpleButton26
        '
        Me.SimpleButton26.Location = New System.Drawing.Point(38, 100)
        Me.SimpleButton26.Name = "SimpleButton26"
        Me.SimpleButton26.Size = New System.Drawing.Size(116, 28)
        Me.SimpleButton26.TabIndex = 14
        Me.SimpleButton26.Text = "Valores por cores"
        '
        'SimpleButton25
        '
        Me.SimpleButton25.Location = New System.Drawing.Point(17, 65)
        Me.SimpleButton25.Name = "SimpleButton25"
        Me.SimpleButton25.Size = New System.Drawing.Size(137, 29)
        Me.SimpleButton25.TabIndex = 13
        Me.SimpleButton25.Text = "Ler esquema de cores"
        '
        'SimpleButton24
        '
        Me.SimpleButton24.Location = New System.Drawing.Point(207, 65)
        Me.SimpleButton24.Name = "SimpleButton24"
        Me.SimpleButton24.Size = New System.Drawing.Size(169, 33)
        Me.SimpleButton24.TabIndex = 12
        Me.SimpleButton24.Text = "Salvar esquema de cores"
        '
        'SimpleButton23
        '
        Me.SimpleButton23.Location = New System.Drawing.Point(207, 37)
        Me.SimpleButton23.Name = "SimpleButton23"
        Me.SimpleButton23.Size = New System.Drawing.Size(105, 26)
        Me.SimpleButton23.TabIndex = 11
        Me.SimpleButton23.Text = "Paleta de Cores"
        '
        'SimpleButton29
        '
        Me.SimpleButton29.Location = New System.Drawing.Point(52, 37)
        Me.SimpleButton29.Name = "SimpleButton29"
        Me.SimpleButton29.Size = New System.Drawing.Size(102, 26)
        Me.SimpleButton29.TabIndex = 5
        Me.SimpleButton29.Text = "Cor fundo"
        '
        'XtraTabPage3
        '
        Me.XtraTabPage3.Controls.Add(Me.GroupControl7)
        Me.XtraTabPage3.Name = "XtraTabPage3"
        Me.XtraTabPage3.Size = New System.Drawing.Size(873, 510)
        Me.XtraTabPage3.Text = "Grade"
        '
        'GroupControl7
        '
        Me.GroupControl7.Controls.Add(Me.CheckBox4)
        Me.GroupControl7.Controls.Add(Me.GroupControl8)
        Me.GroupControl7.Controls.Add(Me.SimpleButton21)
        Me.GroupControl7.Controls.Add(Me.SimpleButton19)
        Me.GroupControl7.Controls.Add(Me.SimpleButton20)
        Me.GroupControl7.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl7.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl7.Name = "GroupControl7"
        Me.GroupControl7.Size = New System.Drawing.Size(873, 510)
        Me.GroupControl7.TabIndex = 5
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.CheckBox4.Location = New System.Drawing.Point(388, 41)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(179, 17)
        Me.CheckBox4.TabIndex = 6
        Me.CheckBox4.Text = "Ativar transparência (web)"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'GroupControl8
        '
        Me.GroupControl8.Controls.Add(Me.GroupBox2)
        Me.GroupControl8.Controls.Add(Me.PanelControl15)
        Me.GroupControl8.Location = New System.Drawing.Point(2, 82)
        Me.GroupControl8.Name = "GroupControl8"
        Me.GroupControl8.Size = New System.Drawing.Size(869, 426)
        Me.GroupControl8.TabIndex = 5
        Me.GroupControl8.Text = "Scroll (somente web)"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox2.Location = New System.Drawing.Point(2, 88)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(865, 159)
        Me.GroupBox2.TabIndex = 11
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Machine Intelligence"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.SimpleButton27)
        Me.GroupBox3.Controls.Add(Me.Comboan)
        Me.GroupBox3.Controls.Add(Me.Comboval)
        Me.GroupBox3.Controls.Add(Me.Label32)
        Me.GroupBox3.Controls.Add(Me.Label33)
        Me.GroupBox3.Controls.Add(Me.Comboper)
        Me.GroupBox3.Controls.Add(Me.Label34)
        Me.GroupBox3.Location = New System.Drawing.Point(7, 51)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(859, 102)
        Me.GroupBox3.TabIndex = 7
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Análise de Tendência"
        '
        'Comboan
        '
        Me.Comboan.FormattingEnabled = True
        Me.Comboan.Location = New System.Drawing.Point(609, 28)
        Me.Comboan.Name = "Comboan"
        Me.Comboan.Size = New System.Drawing.Size(121, 21)
        Me.Comboan.TabIndex = 10
        '
        'Comboval
        '
        Me.Comboval.FormattingEnabled = True
        Me.Comboval.Location = New System.Drawing.Point(338, 28)
        Me.Comboval.Name = "Comboval"
        Me.Comboval.Size = New System.Drawing.Size(121, 21)
        Me.Comboval.TabIndex = 9
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(495, 31)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(108, 13)
        Me.Label32.TabIndex = 8
        Me.Label32.Text = "Campo(s) de análise:"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(246, 31)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(86, 13)
        Me.Label33.TabIndex = 7
        Me.Label33.Text = "Campo de valor:"
        '
        'Comboper
        '
        Me.Comboper.FormattingEnabled = True
        Me.Comboper.Location = New System.Drawing.Point(111, 28)
        Me.Comboper.Name = "Comboper"
        Me.Comboper.Size = New System.Drawing.Size(121, 21)
        Me.Comboper.TabIndex = 6
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(6, 28)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(98, 13)
        Me.Label34.TabIndex = 5
        Me.Label34.Text = "Campo de período:"
        '
        'PanelControl15
        '
        Me.PanelControl15.Controls.Add(Me.ToggleSwitch11)
        Me.PanelControl15.Controls.Add(Me.Label19)
        Me.PanelControl15.Controls.Add(Me.SpinEdit5)
        Me.PanelControl15.Controls.Add(Me.Label18)
        Me.PanelControl15.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl15.Location = New System.Drawing.Point(2, 23)
        Me.PanelControl15.Name = "PanelControl15"
        Me.PanelControl15.Size = New System.Drawing.Size(865, 65)
        Me.PanelControl15.TabIndex = 7
        '
        'ToggleSwitch11
        '
        Me.ToggleSwitch11.Location = New System.Drawing.Point(433, 34)
        Me.ToggleSwitch11.Name = "ToggleSwitch11"
        Me.ToggleSwitch11.Properties.OffText = "Off"
        Me.ToggleSwitch11.Properties.OnText = "On"
        Me.ToggleSwitch11.Size = New System.Drawing.Size(95, 18)
        Me.ToggleSwitch11.TabIndex = 5
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(381, 36)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(45, 13)
        Me.Label19.TabIndex = 4
        Me.Label19.Text = "Rodízio:"
        '
        'SpinEdit5
        '
        Me.SpinEdit5.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.SpinEdit5.Location = New System.Drawing.Point(7, 33)
        Me.SpinEdit5.Name = "SpinEdit5"
        Me.SpinEdit5.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.SpinEdit5.Properties.ButtonsStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.SpinEdit5.Size = New System.Drawing.Size(80, 20)
        Me.SpinEdit5.TabIndex = 3
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(3, 17)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(329, 13)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "Tempo  (em milisegundos. Quanto mais, mais lento!)(zero desativa)"
        '
        'SimpleButton21
        '
        Me.SimpleButton21.Location = New System.Drawing.Point(247, 26)
        Me.SimpleButton21.Name = "SimpleButton21"
        Me.SimpleButton21.Size = New System.Drawing.Size(98, 32)
        Me.SimpleButton21.TabIndex = 3
        Me.SimpleButton21.Text = "Fonte"
        '
        'SimpleButton19
        '
        Me.SimpleButton19.Location = New System.Drawing.Point(126, 23)
        Me.SimpleButton19.Name = "SimpleButton19"
        Me.SimpleButton19.Size = New System.Drawing.Size(80, 35)
        Me.SimpleButton19.TabIndex = 2
        Me.SimpleButton19.Text = "Cores"
        '
        'SimpleButton20
        '
        Me.SimpleButton20.Location = New System.Drawing.Point(2, 23)
        Me.SimpleButton20.Name = "SimpleButton20"
        Me.SimpleButton20.Size = New System.Drawing.Size(89, 35)
        Me.SimpleButton20.TabIndex = 1
        Me.SimpleButton20.Text = "Alinhamento"
        '
        'XtraTabPage4
        '
        Me.XtraTabPage4.Controls.Add(Me.PictureBox2)
        Me.XtraTabPage4.Controls.Add(Me.TextBox2)
        Me.XtraTabPage4.Controls.Add(Me.Label14)
        Me.XtraTabPage4.Controls.Add(Me.SimpleButton10)
        Me.XtraTabPage4.Controls.Add(Me.PanelControl12)
        Me.XtraTabPage4.Controls.Add(Me.SimpleButton9)
        Me.XtraTabPage4.Name = "XtraTabPage4"
        Me.XtraTabPage4.Size = New System.Drawing.Size(873, 510)
        Me.XtraTabPage4.Text = "Gauge"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(397, 79)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(22, 21)
        Me.PictureBox2.TabIndex = 11
        Me.PictureBox2.TabStop = False
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(317, 79)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(74, 21)
        Me.TextBox2.TabIndex = 10
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(235, 87)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(76, 13)
        Me.Label14.TabIndex = 9
        Me.Label14.Text = "Caracter livre:"
        '
        'SimpleButton10
        '
        Me.SimpleButton10.Location = New System.Drawing.Point(11, 71)
        Me.SimpleButton10.Name = "SimpleButton10"
        Me.SimpleButton10.Size = New System.Drawing.Size(92, 29)
        Me.SimpleButton10.TabIndex = 8
        Me.SimpleButton10.Text = "Escalas"
        '
        'PanelControl12
        '
        Me.PanelControl12.Controls.Add(Me.CheckBox5)
        Me.PanelControl12.Controls.Add(Me.ToggleSwitch8)
        Me.PanelControl12.Controls.Add(Me.SpinEdit4)
        Me.PanelControl12.Controls.Add(Me.Label13)
        Me.PanelControl12.Controls.Add(Me.Label12)
        Me.PanelControl12.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl12.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl12.Name = "PanelControl12"
        Me.PanelControl12.Size = New System.Drawing.Size(873, 65)
        Me.PanelControl12.TabIndex = 7
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.CheckBox5.Location = New System.Drawing.Point(426, 23)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(179, 17)
        Me.CheckBox5.TabIndex = 6
        Me.CheckBox5.Text = "Ativar transparência (web)"
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'ToggleSwitch8
        '
        Me.ToggleSwitch8.Location = New System.Drawing.Point(303, 19)
        Me.ToggleSwitch8.Name = "ToggleSwitch8"
        Me.ToggleSwitch8.Properties.OffText = "Off"
        Me.ToggleSwitch8.Properties.OnText = "On"
        Me.ToggleSwitch8.Size = New System.Drawing.Size(95, 18)
        Me.ToggleSwitch8.TabIndex = 1
        '
        'SpinEdit4
        '
        Me.SpinEdit4.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.SpinEdit4.Location = New System.Drawing.Point(73, 14)
        Me.SpinEdit4.Name = "SpinEdit4"
        Me.SpinEdit4.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.SpinEdit4.Properties.ButtonsStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.SpinEdit4.Size = New System.Drawing.Size(80, 20)
        Me.SpinEdit4.TabIndex = 3
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(215, 21)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(82, 13)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Desativar label:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(3, 17)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(64, 13)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Fonte label:"
        '
        'SimpleButton9
        '
        Me.SimpleButton9.Location = New System.Drawing.Point(127, 71)
        Me.SimpleButton9.Name = "SimpleButton9"
        Me.SimpleButton9.Size = New System.Drawing.Size(76, 29)
        Me.SimpleButton9.TabIndex = 3
        Me.SimpleButton9.Text = "Cor fundo"
        '
        'XtraTabPage5
        '
        Me.XtraTabPage5.Controls.Add(Me.PictureBox3)
        Me.XtraTabPage5.Controls.Add(Me.TextBox3)
        Me.XtraTabPage5.Controls.Add(Me.Label16)
        Me.XtraTabPage5.Controls.Add(Me.PanelControl14)
        Me.XtraTabPage5.Controls.Add(Me.PanelControl13)
        Me.XtraTabPage5.Name = "XtraTabPage5"
        Me.XtraTabPage5.Size = New System.Drawing.Size(873, 510)
        Me.XtraTabPage5.Text = "Pivot"
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(85, 152)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(22, 21)
        Me.PictureBox3.TabIndex = 14
        Me.PictureBox3.TabStop = False
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(5, 152)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(74, 21)
        Me.TextBox3.TabIndex = 13
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(3, 135)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(101, 13)
        Me.Label16.TabIndex = 12
        Me.Label16.Text = "Caracter para nulo:"
        '
        'PanelControl14
        '
        Me.PanelControl14.Controls.Add(Me.SimpleButton18)
        Me.PanelControl14.Controls.Add(Me.SimpleButton17)
        Me.PanelControl14.Controls.Add(Me.SimpleButton14)
        Me.PanelControl14.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl14.Location = New System.Drawing.Point(0, 59)
        Me.PanelControl14.Name = "PanelControl14"
        Me.PanelControl14.Size = New System.Drawing.Size(873, 59)
        Me.PanelControl14.TabIndex = 6
        '
        'SimpleButton18
        '
        Me.SimpleButton18.Location = New System.Drawing.Point(368, 17)
        Me.SimpleButton18.Name = "SimpleButton18"
        Me.SimpleButton18.Size = New System.Drawing.Size(136, 25)
        Me.SimpleButton18.TabIndex = 4
        Me.SimpleButton18.Text = "Alinhamento Campos"
        '
        'SimpleButton17
        '
        Me.SimpleButton17.Location = New System.Drawing.Point(205, 17)
        Me.SimpleButton17.Name = "SimpleButton17"
        Me.SimpleButton17.Size = New System.Drawing.Size(136, 25)
        Me.SimpleButton17.TabIndex = 3
        Me.SimpleButton17.Text = "Esconder Valores"
        '
        'SimpleButton14
        '
        Me.SimpleButton14.Location = New System.Drawing.Point(40, 17)
        Me.SimpleButton14.Name = "SimpleButton14"
        Me.SimpleButton14.Size = New System.Drawing.Size(136, 25)
        Me.SimpleButton14.TabIndex = 2
        Me.SimpleButton14.Text = "Tamanho Colunas"
        '
        'PanelControl13
        '
        Me.PanelControl13.Controls.Add(Me.CheckBox6)
        Me.PanelControl13.Controls.Add(Me.ToggleSwitch10)
        Me.PanelControl13.Controls.Add(Me.Label17)
        Me.PanelControl13.Controls.Add(Me.SimpleButton13)
        Me.PanelControl13.Controls.Add(Me.ToggleSwitch9)
        Me.PanelControl13.Controls.Add(Me.Label15)
        Me.PanelControl13.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl13.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl13.Name = "PanelControl13"
        Me.PanelControl13.Size = New System.Drawing.Size(873, 59)
        Me.PanelControl13.TabIndex = 5
        '
        'CheckBox6
        '
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.CheckBox6.Location = New System.Drawing.Point(364, 37)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(179, 17)
        Me.CheckBox6.TabIndex = 6
        Me.CheckBox6.Text = "Ativar transparência (web)"
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'ToggleSwitch10
        '
        Me.ToggleSwitch10.Location = New System.Drawing.Point(549, 18)
        Me.ToggleSwitch10.Name = "ToggleSwitch10"
        Me.ToggleSwitch10.Properties.OffText = "Off"
        Me.ToggleSwitch10.Properties.OnText = "On"
        Me.ToggleSwitch10.Size = New System.Drawing.Size(95, 18)
        Me.ToggleSwitch10.TabIndex = 4
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(365, 20)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(178, 13)
        Me.Label17.TabIndex = 3
        Me.Label17.Text = "Não mostrar label total geral (web):"
        '
        'SimpleButton13
        '
        Me.SimpleButton13.Location = New System.Drawing.Point(205, 17)
        Me.SimpleButton13.Name = "SimpleButton13"
        Me.SimpleButton13.Size = New System.Drawing.Size(136, 25)
        Me.SimpleButton13.TabIndex = 2
        Me.SimpleButton13.Text = "Fonte"
        '
        'ToggleSwitch9
        '
        Me.ToggleSwitch9.Location = New System.Drawing.Point(104, 15)
        Me.ToggleSwitch9.Name = "ToggleSwitch9"
        Me.ToggleSwitch9.Properties.OffText = "Off"
        Me.ToggleSwitch9.Properties.OnText = "On"
        Me.ToggleSwitch9.Size = New System.Drawing.Size(95, 18)
        Me.ToggleSwitch9.TabIndex = 1
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(3, 17)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(95, 13)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Totais em Negrito:"
        '
        'XtraTabPage6
        '
        Me.XtraTabPage6.Controls.Add(Me.PanelControl11)
        Me.XtraTabPage6.Name = "XtraTabPage6"
        Me.XtraTabPage6.Size = New System.Drawing.Size(873, 510)
        Me.XtraTabPage6.Text = "Treemap"
        '
        'PanelControl11
        '
        Me.PanelControl11.Controls.Add(Me.CheckBox7)
        Me.PanelControl11.Controls.Add(Me.ToggleSwitch7)
        Me.PanelControl11.Controls.Add(Me.SimpleButton6)
        Me.PanelControl11.Controls.Add(Me.Label11)
        Me.PanelControl11.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl11.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl11.Name = "PanelControl11"
        Me.PanelControl11.Size = New System.Drawing.Size(873, 59)
        Me.PanelControl11.TabIndex = 5
        '
        'CheckBox7
        '
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.CheckBox7.Location = New System.Drawing.Point(327, 20)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(179, 17)
        Me.CheckBox7.TabIndex = 6
        Me.CheckBox7.Text = "Ativar transparência (web)"
        Me.CheckBox7.UseVisualStyleBackColor = True
        '
        'ToggleSwitch7
        '
        Me.ToggleSwitch7.Location = New System.Drawing.Point(55, 15)
        Me.ToggleSwitch7.Name = "ToggleSwitch7"
        Me.ToggleSwitch7.Properties.OffText = "Off"
        Me.ToggleSwitch7.Properties.OnText = "On"
        Me.ToggleSwitch7.Size = New System.Drawing.Size(95, 18)
        Me.ToggleSwitch7.TabIndex = 1
        '
        'SimpleButton6
        '
        Me.SimpleButton6.Location = New System.Drawing.Point(156, 11)
        Me.SimpleButton6.Name = "SimpleButton6"
        Me.SimpleButton6.Size = New System.Drawing.Size(67, 26)
        Me.SimpleButton6.TabIndex = 0
        Me.SimpleButton6.Text = "Fonte"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(3, 17)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(47, 13)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Sombra:"
        '
        'XtraTabPage7
        '
        Me.XtraTabPage7.Controls.Add(Me.CheckBox8)
        Me.XtraTabPage7.Controls.Add(Me.ToggleSwitch6)
        Me.XtraTabPage7.Controls.Add(Me.Label10)
        Me.XtraTabPage7.Name = "XtraTabPage7"
        Me.XtraTabPage7.Size = New System.Drawing.Size(873, 510)
        Me.XtraTabPage7.Text = "Textbox"
        '
        'CheckBox8
        '
        Me.CheckBox8.AutoSize = True
        Me.CheckBox8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.CheckBox8.Location = New System.Drawing.Point(34, 88)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(179, 17)
        Me.CheckBox8.TabIndex = 6
        Me.CheckBox8.Text = "Ativar transparência (web)"
        Me.CheckBox8.UseVisualStyleBackColor = True
        '
        'ToggleSwitch6
        '
        Me.ToggleSwitch6.Location = New System.Drawing.Point(165, 44)
        Me.ToggleSwitch6.Name = "ToggleSwitch6"
        Me.ToggleSwitch6.Properties.OffText = "Off"
        Me.ToggleSwitch6.Properties.OnText = "On"
        Me.ToggleSwitch6.Size = New System.Drawing.Size(95, 18)
        Me.ToggleSwitch6.TabIndex = 3
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(31, 46)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(128, 13)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Não manter comentários:"
        '
        'XtraTabPage8
        '
        Me.XtraTabPage8.Controls.Add(Me.GroupBox1)
        Me.XtraTabPage8.Name = "XtraTabPage8"
        Me.XtraTabPage8.Size = New System.Drawing.Size(873, 510)
        Me.XtraTabPage8.Text = "Cartão"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CheckBox9)
        Me.GroupBox1.Controls.Add(Me.SimpleButton8)
        Me.GroupBox1.Controls.Add(Me.SimpleButton7)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(873, 510)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "funcionamento web"
        '
        'CheckBox9
        '
        Me.CheckBox9.AutoSize = True
        Me.CheckBox9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.CheckBox9.Location = New System.Drawing.Point(29, 103)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(179, 17)
        Me.CheckBox9.TabIndex = 6
        Me.CheckBox9.Text = "Ativar transparência (web)"
        Me.CheckBox9.UseVisualStyleBackColor = True
        '
        'SimpleButton8
        '
        Me.SimpleButton8.Location = New System.Drawing.Point(111, 34)
        Me.SimpleButton8.Name = "SimpleButton8"
        Me.SimpleButton8.Size = New System.Drawing.Size(84, 33)
        Me.SimpleButton8.TabIndex = 3
        Me.SimpleButton8.Text = "Remover Cor"
        '
        'SimpleButton7
        '
        Me.SimpleButton7.Location = New System.Drawing.Point(29, 34)
        Me.SimpleButton7.Name = "SimpleButton7"
        Me.SimpleButton7.Size = New System.Drawing.Size(67, 33)
        Me.SimpleButton7.TabIndex = 2
        Me.SimpleButton7.Text = "Cor"
        '
        'SimpleButton27
        '
        Me.SimpleButton27.Location = New System.Drawing.Point(9, 67)
        Me.SimpleButton27.Name = "SimpleButton27"
        Me.SimpleButton27.Size = New System.Drawing.Size(75, 23)
        Me.SimpleButton27.TabIndex = 11
        Me.SimpleButton27.Text = "Salvar"
        '
        'form_prop_dashb
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(875, 568)
        Me.Controls.Add(Me.XtraTabControl1)
        Me.Controls.Add(Me.MenuStrip2)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "form_prop_dashb"
        Me.Text = "form_prop_dashb"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.TablePanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TablePanel1.ResumeLayout(False)
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl4.ResumeLayout(False)
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        Me.PanelControl3.PerformLayout()
        CType(Me.SpinEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        Me.PanelControl2.PerformLayout()
        CType(Me.ToggleSwitch1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl3.ResumeLayout(False)
        CType(Me.PanelControl5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl5.ResumeLayout(False)
        Me.PanelControl5.PerformLayout()
        CType(Me.ToggleSwitch3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl4.ResumeLayout(False)
        Me.PanelControl4.PerformLayout()
        CType(Me.ToggleSwitch2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        CType(Me.SplitContainerControl1.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.Panel1.ResumeLayout(False)
        CType(Me.SplitContainerControl1.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.GroupControl5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl5.ResumeLayout(False)
        CType(Me.PanelControl8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl8.ResumeLayout(False)
        Me.PanelControl8.PerformLayout()
        CType(Me.SpinEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl6.ResumeLayout(False)
        Me.PanelControl6.PerformLayout()
        CType(Me.ToggleSwitch4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl6.ResumeLayout(False)
        CType(Me.PanelControl9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl9.ResumeLayout(False)
        Me.PanelControl9.PerformLayout()
        CType(Me.SpinEdit3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl7.ResumeLayout(False)
        Me.PanelControl7.PerformLayout()
        CType(Me.ToggleSwitch5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip2.ResumeLayout(False)
        Me.MenuStrip2.PerformLayout()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.XtraTabPage1.ResumeLayout(False)
        Me.XtraTabPage1.PerformLayout()
        Me.XtraTabPage2.ResumeLayout(False)
        Me.XtraTabPage2.PerformLayout()
        CType(Me.TablePanel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TablePanel2.ResumeLayout(False)
        CType(Me.GroupControl9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl9.ResumeLayout(False)
        Me.GroupControl9.PerformLayout()
        CType(Me.GroupControl13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl13.ResumeLayout(False)
        CType(Me.PanelControl22, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl22.ResumeLayout(False)
        Me.PanelControl22.PerformLayout()
        CType(Me.ToggleSwitch12.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl12.ResumeLayout(False)
        CType(Me.PanelControl16, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl16.ResumeLayout(False)
        Me.PanelControl16.PerformLayout()
        CType(Me.SpinEdit9.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpinEdit6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl10.ResumeLayout(False)
        CType(Me.PanelControl21, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl21.ResumeLayout(False)
        Me.PanelControl21.PerformLayout()
        CType(Me.ToggleSwitch13.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl18, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl18.ResumeLayout(False)
        Me.PanelControl18.PerformLayout()
        CType(Me.ListBoxControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl17, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl17.ResumeLayout(False)
        Me.PanelControl17.PerformLayout()
        CType(Me.SpinEdit11.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl11.ResumeLayout(False)
        CType(Me.PanelControl19, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl19.ResumeLayout(False)
        Me.PanelControl19.PerformLayout()
        CType(Me.SpinEdit10.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpinEdit12.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl20, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl20.ResumeLayout(False)
        Me.PanelControl20.PerformLayout()
        CType(Me.SpinEdit8.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpinEdit7.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl14.ResumeLayout(False)
        Me.XtraTabPage3.ResumeLayout(False)
        CType(Me.GroupControl7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl7.ResumeLayout(False)
        Me.GroupControl7.PerformLayout()
        CType(Me.GroupControl8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl8.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.PanelControl15, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl15.ResumeLayout(False)
        Me.PanelControl15.PerformLayout()
        CType(Me.ToggleSwitch11.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpinEdit5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage4.ResumeLayout(False)
        Me.XtraTabPage4.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl12.ResumeLayout(False)
        Me.PanelControl12.PerformLayout()
        CType(Me.ToggleSwitch8.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpinEdit4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage5.ResumeLayout(False)
        Me.XtraTabPage5.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl14.ResumeLayout(False)
        CType(Me.PanelControl13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl13.ResumeLayout(False)
        Me.PanelControl13.PerformLayout()
        CType(Me.ToggleSwitch10.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ToggleSwitch9.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage6.ResumeLayout(False)
        CType(Me.PanelControl11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl11.ResumeLayout(False)
        Me.PanelControl11.PerformLayout()
        CType(Me.ToggleSwitch7.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage7.ResumeLayout(False)
        Me.XtraTabPage7.PerformLayout()
        CType(Me.ToggleSwitch6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage8.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
