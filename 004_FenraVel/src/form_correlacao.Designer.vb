<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class form_correlacao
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(form_correlacao))
        Me.Grid1 = New System.Windows.Forms.DataGridView()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.SairToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CorTendênciaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NegativoEmVermelhoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SobreCorrelaçãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.Grid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Grid1
        '
        Me.Grid1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Grid1.DefaultCellStyle = DataGridViewCellStyle1
        Me.Grid1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Grid1.Location = New System.Drawing.Point(0, 24)
        Me.Grid1.Margin = New System.Windows.Forms.Padding(2)
        Me.Grid1.Name = "Grid1"
        Me.Grid1.RowTemplate.Height = 24
        Me.Grid1.Size = New System.Drawing.Size(1094, 706)
        Me.Grid1.TabIndex = 7
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SairToolStripMenuItem, Me.CorTendênciaToolStripMenuItem, Me.SobreCorrelaçãoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(4, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(1094, 24)
        Me.MenuStrip1.TabIndex = 8
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'SairToolStripMenuItem
        '
        Me.SairToolStripMenuItem.Image = CType(resources.GetObject("SairToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SairToolStripMenuItem.Name = "SairToolStripMenuItem"
        Me.SairToolStripMenuItem.Size = New System.Drawing.Size(54, 20)
        Me.SairToolStripMenuItem.Text = "Sair"
        '
        'CorTendênciaToolStripMenuItem
        '
        Me.CorTendênciaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NegativoEmVermelhoToolStripMenuItem})
        Me.CorTendênciaToolStripMenuItem.Name = "CorTendênciaToolStripMenuItem"
        Me.CorTendênciaToolStripMenuItem.Size = New System.Drawing.Size(94, 20)
        Me.CorTendênciaToolStripMenuItem.Text = "Cor Tendência"
        '
        'NegativoEmVermelhoToolStripMenuItem
        '
        Me.NegativoEmVermelhoToolStripMenuItem.Name = "NegativoEmVermelhoToolStripMenuItem"
        Me.NegativoEmVermelhoToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.NegativoEmVermelhoToolStripMenuItem.Text = "Negativo em vermelho"
        '
        'SobreCorrelaçãoToolStripMenuItem
        '
        Me.SobreCorrelaçãoToolStripMenuItem.Name = "SobreCorrelaçãoToolStripMenuItem"
        Me.SobreCorrelaçãoToolStripMenuItem.Size = New System.Drawing.Size(109, 20)
        Me.SobreCorrelaçãoToolStripMenuItem.Text = "Sobre Correlação"
        '
        'form_correlacao
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1094, 1038)
        Me.Controls.Add(Me.Grid1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Name = "form_correlacao"
        Me.Text = "form_correlacao"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.Grid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Grid1 As DataGridView
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents SairToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CorTendênciaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NegativoEmVermelhoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SobreCorrelaçãoToolStripMenuItem As ToolStripMenuItem
End Class
