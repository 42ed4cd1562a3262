<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class form_ambiente
    Inherits DevExpress.XtraEditors.XtraForm

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(form_ambiente))
        Me.ComboBox10 = New System.Windows.Forms.ComboBox()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Open1 = New System.Windows.Forms.OpenFileDialog()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.SairToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalvarToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ComboBox10
        '
        Me.ComboBox10.FormattingEnabled = True
        Me.ComboBox10.Items.AddRange(New Object() {"Default", "Black", "Blue", "Caramel", "Coffee", "Dark Side", "Darkroom", "Foggy", "Glass Oceans", "High Contrast", "iMaginary", "Lilian", "Liquid Sky", "London Liquid Sky", "Metropolis", "Metropolis Dark", "Money Twins", "Seven", "Sharp", "Sharp Plus", "Stardust", "The Aslpaht World", "Basic", "The Beizer", "Office 2019 Colerful", "Office 2019 Black", "Office 2019 White", "Office 2019 Dark Gray", "DevExpress Style", "DevExpress Dark Style", "Office 2016 Colerful", "Office 2016 Dark", "Office 2016 Black", "Seven Classic"})
        Me.ComboBox10.Location = New System.Drawing.Point(525, 108)
        Me.ComboBox10.Margin = New System.Windows.Forms.Padding(2)
        Me.ComboBox10.Name = "ComboBox10"
        Me.ComboBox10.Size = New System.Drawing.Size(249, 21)
        Me.ComboBox10.TabIndex = 168
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label95.ForeColor = System.Drawing.Color.Black
        Me.Label95.Location = New System.Drawing.Point(399, 111)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(124, 14)
        Me.Label95.TabIndex = 169
        Me.Label95.Text = "Skin MENU (opcional):"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button1)
        Me.GroupBox2.Controls.Add(Me.PictureBox4)
        Me.GroupBox2.Controls.Add(Me.Button9)
        Me.GroupBox2.Controls.Add(Me.PictureBox2)
        Me.GroupBox2.Controls.Add(Me.Button10)
        Me.GroupBox2.Location = New System.Drawing.Point(41, 36)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(338, 366)
        Me.GroupBox2.TabIndex = 171
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Imagem tela de Login (100x64)"
        '
        'PictureBox4
        '
        Me.PictureBox4.Location = New System.Drawing.Point(101, 269)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(68, 59)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox4.TabIndex = 90
        Me.PictureBox4.TabStop = False
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(17, 232)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(221, 23)
        Me.Button9.TabIndex = 89
        Me.Button9.Text = "Ícone padrão"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(16, 47)
        Me.PictureBox2.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(218, 168)
        Me.PictureBox2.TabIndex = 88
        Me.PictureBox2.TabStop = False
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(16, 18)
        Me.Button10.Margin = New System.Windows.Forms.Padding(2)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(218, 19)
        Me.Button10.TabIndex = 77
        Me.Button10.Text = "Selecionar imagem"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Open1
        '
        Me.Open1.FileName = "OpenFileDialog1"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.Gray
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SairToolStripMenuItem2, Me.ToolStripMenuItem1, Me.SalvarToolStripMenuItem1})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(4, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(807, 24)
        Me.MenuStrip1.TabIndex = 172
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'SairToolStripMenuItem2
        '
        Me.SairToolStripMenuItem2.ForeColor = System.Drawing.Color.White
        Me.SairToolStripMenuItem2.Image = CType(resources.GetObject("SairToolStripMenuItem2.Image"), System.Drawing.Image)
        Me.SairToolStripMenuItem2.Name = "SairToolStripMenuItem2"
        Me.SairToolStripMenuItem2.Size = New System.Drawing.Size(54, 20)
        Me.SairToolStripMenuItem2.Text = "Sair"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.ForeColor = System.Drawing.Color.White
        Me.ToolStripMenuItem1.Image = CType(resources.GetObject("ToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(66, 20)
        Me.ToolStripMenuItem1.Text = "Salvar"
        '
        'SalvarToolStripMenuItem1
        '
        Me.SalvarToolStripMenuItem1.ForeColor = System.Drawing.Color.White
        Me.SalvarToolStripMenuItem1.Image = CType(resources.GetObject("SalvarToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.SalvarToolStripMenuItem1.Name = "SalvarToolStripMenuItem1"
        Me.SalvarToolStripMenuItem1.Size = New System.Drawing.Size(117, 20)
        Me.SalvarToolStripMenuItem1.Text = "Excluir imagem"
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(529, 67)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(198, 21)
        Me.TextBox4.TabIndex = 173
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(427, 70)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(96, 14)
        Me.Label21.TabIndex = 174
        Me.Label21.Text = "Titulo ambiente:"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(252, 19)
        Me.Button1.Margin = New System.Windows.Forms.Padding(2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(68, 71)
        Me.Button1.TabIndex = 91
        Me.Button1.Text = "Remover imagem"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'form_ambiente
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(807, 546)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.ComboBox10)
        Me.Controls.Add(Me.Label95)
        Me.Name = "form_ambiente"
        Me.Text = "form_ambiente"
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ComboBox10 As System.Windows.Forms.ComboBox
    Friend WithEvents Label95 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Open1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents SairToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalvarToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
