<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class form_dicn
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(form_dicn))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.SalvarEDairToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SairSemSalvarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportarParaXlsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportarParaExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.ListBox1 = New DevExpress.XtraEditors.ListBoxControl()
        Me.txt = New DevExpress.XtraEditors.MemoEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.TextBox1 = New DevExpress.XtraEditors.MemoEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Button1 = New DevExpress.XtraEditors.SimpleButton()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.ListBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SalvarEDairToolStripMenuItem, Me.SairSemSalvarToolStripMenuItem, Me.ExportarParaXlsToolStripMenuItem, Me.ExportarParaExcelToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(4, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(1047, 24)
        Me.MenuStrip1.TabIndex = 44
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'SalvarEDairToolStripMenuItem
        '
        Me.SalvarEDairToolStripMenuItem.Image = CType(resources.GetObject("SalvarEDairToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SalvarEDairToolStripMenuItem.Name = "SalvarEDairToolStripMenuItem"
        Me.SalvarEDairToolStripMenuItem.Size = New System.Drawing.Size(97, 20)
        Me.SalvarEDairToolStripMenuItem.Text = "Salvar e Sair"
        '
        'SairSemSalvarToolStripMenuItem
        '
        Me.SairSemSalvarToolStripMenuItem.Image = CType(resources.GetObject("SairSemSalvarToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SairSemSalvarToolStripMenuItem.Name = "SairSemSalvarToolStripMenuItem"
        Me.SairSemSalvarToolStripMenuItem.Size = New System.Drawing.Size(112, 20)
        Me.SairSemSalvarToolStripMenuItem.Text = "Sair sem salvar"
        '
        'ExportarParaXlsToolStripMenuItem
        '
        Me.ExportarParaXlsToolStripMenuItem.Name = "ExportarParaXlsToolStripMenuItem"
        Me.ExportarParaXlsToolStripMenuItem.Size = New System.Drawing.Size(111, 20)
        Me.ExportarParaXlsToolStripMenuItem.Text = "Exportar para TXT"
        '
        'ExportarParaExcelToolStripMenuItem
        '
        Me.ExportarParaExcelToolStripMenuItem.Name = "ExportarParaExcelToolStripMenuItem"
        Me.ExportarParaExcelToolStripMenuItem.Size = New System.Drawing.Size(119, 20)
        Me.ExportarParaExcelToolStripMenuItem.Text = "Exportar para Excel"
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.LabelControl2.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Appearance.Options.UseForeColor = True
        Me.LabelControl2.Location = New System.Drawing.Point(276, 40)
        Me.LabelControl2.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(230, 12)
        Me.LabelControl2.TabIndex = 46
        Me.LabelControl2.Text = "Campos (duplo clique adiciona na query)"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Location = New System.Drawing.Point(11, 37)
        Me.LabelControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(215, 12)
        Me.LabelControl1.TabIndex = 45
        Me.LabelControl1.Text = "Tabelas, Períodos, Variáveis e Gauges"
        '
        'ListBox1
        '
        Me.ListBox1.Location = New System.Drawing.Point(13, 55)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(252, 483)
        Me.ListBox1.TabIndex = 47
        '
        'txt
        '
        Me.txt.Location = New System.Drawing.Point(276, 611)
        Me.txt.Margin = New System.Windows.Forms.Padding(2)
        Me.txt.Name = "txt"
        Me.txt.Properties.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt.Properties.Appearance.Font = New System.Drawing.Font("Arial", 7.8!)
        Me.txt.Properties.Appearance.Options.UseBackColor = True
        Me.txt.Properties.Appearance.Options.UseFont = True
        Me.txt.Size = New System.Drawing.Size(657, 145)
        Me.txt.TabIndex = 53
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.LabelControl4.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.Appearance.Options.UseForeColor = True
        Me.LabelControl4.Location = New System.Drawing.Point(276, 591)
        Me.LabelControl4.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(100, 12)
        Me.LabelControl4.TabIndex = 52
        Me.LabelControl4.Text = "Query executada:"
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Location = New System.Drawing.Point(276, 442)
        Me.DataGridView2.Margin = New System.Windows.Forms.Padding(2)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.RowTemplate.Height = 24
        Me.DataGridView2.Size = New System.Drawing.Size(659, 144)
        Me.DataGridView2.TabIndex = 51
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(276, 236)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Properties.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextBox1.Properties.Appearance.Font = New System.Drawing.Font("Arial", 7.8!)
        Me.TextBox1.Properties.Appearance.Options.UseBackColor = True
        Me.TextBox1.Properties.Appearance.Options.UseFont = True
        Me.TextBox1.Size = New System.Drawing.Size(659, 168)
        Me.TextBox1.TabIndex = 50
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Location = New System.Drawing.Point(276, 220)
        Me.LabelControl3.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(33, 12)
        Me.LabelControl3.TabIndex = 49
        Me.LabelControl3.Text = "Query"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(276, 56)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(2)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.Size = New System.Drawing.Size(659, 151)
        Me.DataGridView1.TabIndex = 48
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(276, 410)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(121, 23)
        Me.Button1.TabIndex = 54
        Me.Button1.Text = "Testar Query"
        '
        'form_dicn
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1047, 669)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.txt)
        Me.Controls.Add(Me.LabelControl4)
        Me.Controls.Add(Me.DataGridView2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.LabelControl3)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.LabelControl2)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Name = "form_dicn"
        Me.Text = "form_dicn"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.ListBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents SalvarEDairToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SairSemSalvarToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ExportarParaXlsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ExportarParaExcelToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ListBox1 As DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents txt As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents DataGridView2 As DataGridView
    Friend WithEvents TextBox1 As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents Button1 As DevExpress.XtraEditors.SimpleButton
End Class
