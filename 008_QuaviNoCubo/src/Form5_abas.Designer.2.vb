' The tab editor (Form5_abas.vb ... Form5_abas.5.vb): its controls, laid out plainly.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form5_abas
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.ArquivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalvarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalvarESairToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportarToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportarToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DuplicarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AgrupamentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SairToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NovaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExcluirToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.status = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Open1 = New System.Windows.Forms.OpenFileDialog()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBox8 = New System.Windows.Forms.RichTextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.TextBox41 = New System.Windows.Forms.TextBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.TextBox42 = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.CheckBox9 = New System.Windows.Forms.CheckBox()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.CheckBox8 = New System.Windows.Forms.CheckBox()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox11 = New System.Windows.Forms.CheckBox()
        Me.CheckBox10 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.ComboBox5 = New System.Windows.Forms.ComboBox()
        Me.CheckBox34 = New System.Windows.Forms.CheckBox()
        Me.CheckBox44 = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.textbox1 = New System.Windows.Forms.ComboBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.List6 = New System.Windows.Forms.ListBox()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.textbox11 = New DevExpress.XtraEditors.MemoEdit()
        Me.SuspendLayout()
        Me.ArquivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SalvarToolStripMenuItem, Me.SalvarESairToolStripMenuItem, Me.ExportarToolStripMenuItem1, Me.ImportarToolStripMenuItem1, Me.DuplicarToolStripMenuItem, Me.AgrupamentoToolStripMenuItem, Me.SairToolStripMenuItem1})
        Me.ArquivoToolStripMenuItem.Name = "ArquivoToolStripMenuItem"
        Me.ArquivoToolStripMenuItem.Text = "Arquivo"
        Me.SalvarToolStripMenuItem.Name = "SalvarToolStripMenuItem"
        Me.SalvarToolStripMenuItem.Text = "Salvar"
        Me.SalvarESairToolStripMenuItem.Name = "SalvarESairToolStripMenuItem"
        Me.SalvarESairToolStripMenuItem.Text = "Salvar e sair"
        Me.ExportarToolStripMenuItem1.Name = "ExportarToolStripMenuItem1"
        Me.ExportarToolStripMenuItem1.Text = "Exportar aba..."
        Me.ImportarToolStripMenuItem1.Name = "ImportarToolStripMenuItem1"
        Me.ImportarToolStripMenuItem1.Text = "Importar aba..."
        Me.DuplicarToolStripMenuItem.Name = "DuplicarToolStripMenuItem"
        Me.DuplicarToolStripMenuItem.Text = "Duplicar"
        Me.AgrupamentoToolStripMenuItem.Name = "AgrupamentoToolStripMenuItem"
        Me.AgrupamentoToolStripMenuItem.Text = "Agrupamento"
        Me.SairToolStripMenuItem1.Name = "SairToolStripMenuItem1"
        Me.SairToolStripMenuItem1.Text = "Sair"
        Me.NovaToolStripMenuItem1.Name = "NovaToolStripMenuItem1"
        Me.NovaToolStripMenuItem1.Text = "Nova"
        Me.ExcluirToolStripMenuItem1.Name = "ExcluirToolStripMenuItem1"
        Me.ExcluirToolStripMenuItem1.Text = "Excluir"
        Me.status.Name = "status"
        Me.SalvarToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArquivoToolStripMenuItem, Me.NovaToolStripMenuItem1, Me.ExcluirToolStripMenuItem1, Me.status})
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.AutoScroll = True
        Me.Open1.Filter = "Imagens|*.bmp;*.jpg;*.png;*.ico|Todos|*.*"
        Me.GroupBox4.Location = New System.Drawing.Point(8, 4)
        Me.GroupBox4.Size = New System.Drawing.Size(370, 150)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Text = "Aba"
        Me.Panel5.Controls.Add(Me.GroupBox4)
        Me.Label18.Location = New System.Drawing.Point(10, 23)
        Me.Label18.Size = New System.Drawing.Size(60, 17)
        Me.Label18.Name = "Label18"
        Me.Label18.Text = "Aba:"
        Me.GroupBox4.Controls.Add(Me.Label18)
        Me.ComboBox1.Location = New System.Drawing.Point(75, 20)
        Me.ComboBox1.Size = New System.Drawing.Size(180, 21)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GroupBox4.Controls.Add(Me.ComboBox1)
        Me.Label19.Location = New System.Drawing.Point(10, 51)
        Me.Label19.Size = New System.Drawing.Size(60, 17)
        Me.Label19.Name = "Label19"
        Me.Label19.Text = "Nome:"
        Me.GroupBox4.Controls.Add(Me.Label19)
        Me.TextBox2.Location = New System.Drawing.Point(75, 48)
        Me.TextBox2.Size = New System.Drawing.Size(280, 20)
        Me.TextBox2.Name = "TextBox2"
        Me.GroupBox4.Controls.Add(Me.TextBox2)
        Me.Label7.Location = New System.Drawing.Point(10, 79)
        Me.Label7.Size = New System.Drawing.Size(60, 17)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Dica:"
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.TextBox8.Location = New System.Drawing.Point(75, 76)
        Me.TextBox8.Size = New System.Drawing.Size(280, 64)
        Me.TextBox8.Name = "TextBox8"
        Me.GroupBox4.Controls.Add(Me.TextBox8)
        Me.GroupBox3.Location = New System.Drawing.Point(386, 4)
        Me.GroupBox3.Size = New System.Drawing.Size(366, 150)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Text = "Cores e fontes"
        Me.Panel5.Controls.Add(Me.GroupBox3)
        Me.Button4.Location = New System.Drawing.Point(10, 20)
        Me.Button4.Size = New System.Drawing.Size(170, 23)
        Me.Button4.Name = "Button4"
        Me.Button4.Text = "Fundo da aba"
        Me.GroupBox3.Controls.Add(Me.Button4)
        Me.Button1.Location = New System.Drawing.Point(186, 20)
        Me.Button1.Size = New System.Drawing.Size(170, 23)
        Me.Button1.Name = "Button1"
        Me.Button1.Text = "Fundo do cabeçalho"
        Me.GroupBox3.Controls.Add(Me.Button1)
        Me.Button13.Location = New System.Drawing.Point(10, 48)
        Me.Button13.Size = New System.Drawing.Size(170, 23)
        Me.Button13.Name = "Button13"
        Me.Button13.Text = "Letras do cabeçalho"
        Me.GroupBox3.Controls.Add(Me.Button13)
        Me.Button12.Location = New System.Drawing.Point(186, 48)
        Me.Button12.Size = New System.Drawing.Size(170, 23)
        Me.Button12.Name = "Button12"
        Me.Button12.Text = "Cabeçalho da aba ativa"
        Me.GroupBox3.Controls.Add(Me.Button12)
        Me.Button8.Location = New System.Drawing.Point(10, 76)
        Me.Button8.Size = New System.Drawing.Size(170, 23)
        Me.Button8.Name = "Button8"
        Me.Button8.Text = "Fonte"
        Me.GroupBox3.Controls.Add(Me.Button8)
        Me.Button11.Location = New System.Drawing.Point(186, 76)
        Me.Button11.Size = New System.Drawing.Size(170, 23)
        Me.Button11.Name = "Button11"
        Me.Button11.Text = "Fonte web"
        Me.GroupBox3.Controls.Add(Me.Button11)
        Me.Label62.Location = New System.Drawing.Point(10, 111)
        Me.Label62.Size = New System.Drawing.Size(75, 17)
        Me.Label62.Name = "Label62"
        Me.Label62.Text = "Texto final:"
        Me.GroupBox3.Controls.Add(Me.Label62)
        Me.TextBox41.Location = New System.Drawing.Point(85, 108)
        Me.TextBox41.Size = New System.Drawing.Size(90, 20)
        Me.TextBox41.Name = "TextBox41"
        Me.GroupBox3.Controls.Add(Me.TextBox41)
        Me.Label63.Location = New System.Drawing.Point(186, 111)
        Me.Label63.Size = New System.Drawing.Size(80, 17)
        Me.Label63.Name = "Label63"
        Me.Label63.Text = "Texto inicial:"
        Me.GroupBox3.Controls.Add(Me.Label63)
        Me.TextBox42.Location = New System.Drawing.Point(266, 108)
        Me.TextBox42.Size = New System.Drawing.Size(90, 20)
        Me.TextBox42.Name = "TextBox42"
        Me.GroupBox3.Controls.Add(Me.TextBox42)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 160)
        Me.GroupBox2.Size = New System.Drawing.Size(370, 130)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Text = "Fundo"
        Me.Panel5.Controls.Add(Me.GroupBox2)
        Me.PictureBox1.Location = New System.Drawing.Point(10, 20)
        Me.PictureBox1.Size = New System.Drawing.Size(120, 80)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.GroupBox2.Controls.Add(Me.PictureBox1)
        Me.Button2.Location = New System.Drawing.Point(140, 20)
        Me.Button2.Size = New System.Drawing.Size(100, 23)
        Me.Button2.Name = "Button2"
        Me.Button2.Text = "Imagem..."
        Me.GroupBox2.Controls.Add(Me.Button2)
        Me.Button3.Location = New System.Drawing.Point(250, 20)
        Me.Button3.Size = New System.Drawing.Size(100, 23)
        Me.Button3.Name = "Button3"
        Me.Button3.Text = "Remover"
        Me.GroupBox2.Controls.Add(Me.Button3)
        Me.Label12.Location = New System.Drawing.Point(140, 53)
        Me.Label12.Size = New System.Drawing.Size(220, 17)
        Me.Label12.Name = "Label12"
        Me.Label12.Text = ""
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.CheckBox3.Location = New System.Drawing.Point(140, 76)
        Me.CheckBox3.Size = New System.Drawing.Size(220, 20)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Text = "Sem fundo no desenvolvimento"
        Me.GroupBox2.Controls.Add(Me.CheckBox3)
        Me.GroupBox1.Location = New System.Drawing.Point(386, 160)
        Me.GroupBox1.Size = New System.Drawing.Size(366, 130)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Text = "Ícone"
        Me.Panel5.Controls.Add(Me.GroupBox1)
        Me.PictureBox2.Location = New System.Drawing.Point(10, 20)
        Me.PictureBox2.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.GroupBox1.Controls.Add(Me.PictureBox2)
        Me.Label9.Location = New System.Drawing.Point(70, 23)
        Me.Label9.Size = New System.Drawing.Size(280, 17)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = ""
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.Label13.Location = New System.Drawing.Point(70, 49)
        Me.Label13.Size = New System.Drawing.Size(55, 17)
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "Largura:"
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.TextBox5.Location = New System.Drawing.Point(125, 46)
        Me.TextBox5.Size = New System.Drawing.Size(50, 20)
        Me.TextBox5.Name = "TextBox5"
        Me.GroupBox1.Controls.Add(Me.TextBox5)
        Me.Label14.Location = New System.Drawing.Point(190, 49)
        Me.Label14.Size = New System.Drawing.Size(50, 17)
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "Altura:"
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.TextBox6.Location = New System.Drawing.Point(240, 46)
        Me.TextBox6.Size = New System.Drawing.Size(50, 20)
        Me.TextBox6.Name = "TextBox6"
        Me.GroupBox1.Controls.Add(Me.TextBox6)
        Me.CheckBox9.Location = New System.Drawing.Point(70, 76)
        Me.CheckBox9.Size = New System.Drawing.Size(170, 20)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Text = "Só o ícone"
        Me.GroupBox1.Controls.Add(Me.CheckBox9)
        Me.Button7.Location = New System.Drawing.Point(70, 100)
        Me.Button7.Size = New System.Drawing.Size(100, 23)
        Me.Button7.Name = "Button7"
        Me.Button7.Text = "Ícone..."
        Me.GroupBox1.Controls.Add(Me.Button7)
        Me.Button6.Location = New System.Drawing.Point(180, 100)
        Me.Button6.Size = New System.Drawing.Size(100, 23)
        Me.Button6.Name = "Button6"
        Me.Button6.Text = "Sem ícone"
        Me.GroupBox1.Controls.Add(Me.Button6)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 296)
        Me.GroupBox5.Size = New System.Drawing.Size(370, 170)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Text = "Opções"
        Me.Panel5.Controls.Add(Me.GroupBox5)
        Me.CheckBox8.Location = New System.Drawing.Point(10, 20)
        Me.CheckBox8.Size = New System.Drawing.Size(170, 20)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Text = "Ocultar nome"
        Me.GroupBox5.Controls.Add(Me.CheckBox8)
        Me.CheckBox7.Location = New System.Drawing.Point(190, 20)
        Me.CheckBox7.Size = New System.Drawing.Size(170, 20)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Text = "Contém BI"
        Me.GroupBox5.Controls.Add(Me.CheckBox7)
        Me.CheckBox1.Location = New System.Drawing.Point(10, 44)
        Me.CheckBox1.Size = New System.Drawing.Size(170, 20)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Text = "Período inicial"
        Me.GroupBox5.Controls.Add(Me.CheckBox1)
        Me.CheckBox5.Location = New System.Drawing.Point(190, 44)
        Me.CheckBox5.Size = New System.Drawing.Size(170, 20)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Text = "Período final"
        Me.GroupBox5.Controls.Add(Me.CheckBox5)
        Me.CheckBox4.Location = New System.Drawing.Point(10, 68)
        Me.CheckBox4.Size = New System.Drawing.Size(170, 20)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Text = "Atualizar"
        Me.GroupBox5.Controls.Add(Me.CheckBox4)
        Me.CheckBox11.Location = New System.Drawing.Point(190, 68)
        Me.CheckBox11.Size = New System.Drawing.Size(170, 20)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Text = "Mobile"
        Me.GroupBox5.Controls.Add(Me.CheckBox11)
        Me.CheckBox10.Location = New System.Drawing.Point(10, 92)
        Me.CheckBox10.Size = New System.Drawing.Size(170, 20)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Text = "Tamanho original"
        Me.GroupBox5.Controls.Add(Me.CheckBox10)
        Me.CheckBox2.Location = New System.Drawing.Point(190, 92)
        Me.CheckBox2.Size = New System.Drawing.Size(170, 20)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Text = "Esticar"
        Me.GroupBox5.Controls.Add(Me.CheckBox2)
        Me.Label6.Location = New System.Drawing.Point(10, 123)
        Me.Label6.Size = New System.Drawing.Size(105, 17)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Altura dashboard:"
        Me.GroupBox5.Controls.Add(Me.Label6)
        Me.TextBox3.Location = New System.Drawing.Point(115, 120)
        Me.TextBox3.Size = New System.Drawing.Size(60, 20)
        Me.TextBox3.Name = "TextBox3"
        Me.GroupBox5.Controls.Add(Me.TextBox3)
        Me.Label15.Location = New System.Drawing.Point(190, 123)
        Me.Label15.Size = New System.Drawing.Size(55, 17)
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "Largura:"
        Me.GroupBox5.Controls.Add(Me.Label15)
        Me.TextBox7.Location = New System.Drawing.Point(245, 120)
        Me.TextBox7.Size = New System.Drawing.Size(60, 20)
        Me.TextBox7.Name = "TextBox7"
        Me.GroupBox5.Controls.Add(Me.TextBox7)
        Me.GroupBox6.Location = New System.Drawing.Point(386, 296)
        Me.GroupBox6.Size = New System.Drawing.Size(366, 80)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Text = "Todas as abas"
        Me.Panel5.Controls.Add(Me.GroupBox6)
        Me.Label24.Location = New System.Drawing.Point(10, 23)
        Me.Label24.Size = New System.Drawing.Size(80, 17)
        Me.Label24.Name = "Label24"
        Me.Label24.Text = "Alinhar abas:"
        Me.GroupBox6.Controls.Add(Me.Label24)
        Me.ComboBox5.Location = New System.Drawing.Point(95, 20)
        Me.ComboBox5.Size = New System.Drawing.Size(120, 21)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox5.Items.AddRange(New Object() {"Topo", "Esquerda", "Direita", "Rodapé"})
        Me.GroupBox6.Controls.Add(Me.ComboBox5)
        Me.CheckBox34.Location = New System.Drawing.Point(10, 48)
        Me.CheckBox34.Size = New System.Drawing.Size(150, 20)
        Me.CheckBox34.Name = "CheckBox34"
        Me.CheckBox34.Text = "Mostrar rodízio"
        Me.GroupBox6.Controls.Add(Me.CheckBox34)
        Me.CheckBox44.Location = New System.Drawing.Point(180, 48)
        Me.CheckBox44.Size = New System.Drawing.Size(170, 20)
        Me.CheckBox44.Name = "CheckBox44"
        Me.CheckBox44.Text = "Rodízio no login"
        Me.GroupBox6.Controls.Add(Me.CheckBox44)
        Me.Label10.Location = New System.Drawing.Point(394, 391)
        Me.Label10.Size = New System.Drawing.Size(75, 17)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Mover para:"
        Me.Panel5.Controls.Add(Me.Label10)
        Me.textbox1.Location = New System.Drawing.Point(470, 388)
        Me.textbox1.Size = New System.Drawing.Size(150, 21)
        Me.textbox1.Name = "textbox1"
        Me.textbox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Panel5.Controls.Add(Me.textbox1)
        Me.Button5.Location = New System.Drawing.Point(630, 386)
        Me.Button5.Size = New System.Drawing.Size(80, 23)
        Me.Button5.Name = "Button5"
        Me.Button5.Text = "Mover"
        Me.Panel5.Controls.Add(Me.Button5)
        Me.Label5.Location = New System.Drawing.Point(8, 475)
        Me.Label5.Size = New System.Drawing.Size(100, 17)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Filtros:"
        Me.Panel5.Controls.Add(Me.Label5)
        Me.ListBox1.Location = New System.Drawing.Point(8, 492)
        Me.ListBox1.Size = New System.Drawing.Size(180, 100)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.Panel5.Controls.Add(Me.ListBox1)
        Me.Label2.Location = New System.Drawing.Point(200, 475)
        Me.Label2.Size = New System.Drawing.Size(100, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Usuários:"
        Me.Panel5.Controls.Add(Me.Label2)
        Me.List6.Location = New System.Drawing.Point(200, 492)
        Me.List6.Size = New System.Drawing.Size(180, 100)
        Me.List6.Name = "List6"
        Me.List6.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.Panel5.Controls.Add(Me.List6)
        Me.Button9.Location = New System.Drawing.Point(0, 0)
        Me.Button9.Size = New System.Drawing.Size(75, 23)
        Me.Button9.Name = "Button9"
        Me.Button9.Visible = False
        Me.Button10.Location = New System.Drawing.Point(0, 0)
        Me.Button10.Size = New System.Drawing.Size(75, 23)
        Me.Button10.Name = "Button10"
        Me.Button10.Visible = False
        Me.textbox11.Location = New System.Drawing.Point(0, 0)
        Me.textbox11.Size = New System.Drawing.Size(100, 60)
        Me.textbox11.Name = "textbox11"
        Me.textbox11.Visible = False
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.ClientSize = New System.Drawing.Size(760, 630)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "Form5_abas"
        Me.Text = "Abas"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
