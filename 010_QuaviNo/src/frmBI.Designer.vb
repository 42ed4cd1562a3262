<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBI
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBI))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton10 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton11 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripMenuItem119 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem120 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem121 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem122 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem123 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem124 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem125 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton12 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton13 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton14 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton15 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton16 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton65 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton66 = New System.Windows.Forms.ToolStripButton()
        Me.Pivot = New DevExpress.XtraPivotGrid.PivotGridControl()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.Pivot, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.Silver
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripButton3, Me.ToolStripButton4, Me.ToolStripButton5, Me.ToolStripButton6, Me.ToolStripButton7, Me.ToolStripButton8, Me.ToolStripButton9, Me.ToolStripButton10, Me.ToolStripSeparator4, Me.ToolStripButton11, Me.ToolStripDropDownButton1, Me.ToolStripButton12, Me.ToolStripButton13, Me.ToolStripButton14, Me.ToolStripButton15, Me.ToolStripButton16, Me.ToolStripButton65, Me.ToolStripButton66})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1013, 43)
        Me.ToolStrip1.TabIndex = 13
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 43)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = My.Resources.exportar
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 40)
        Me.ToolStripButton1.Text = "ToolStripButton14"
        Me.ToolStripButton1.ToolTipText = "Novo cenário"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = My.Resources.reg_salvar
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(23, 40)
        Me.ToolStripButton2.Text = "ToolStripButton15"
        Me.ToolStripButton2.ToolTipText = "Salvar cenário"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton3.Image = My.Resources.OPEN
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(23, 40)
        Me.ToolStripButton3.Text = "Abrir cenário"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.AutoSize = False
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton4.Image = My.Resources.favoritos_2
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripButton4.Text = "Abrir/Excluir cenário"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.AutoSize = False
        Me.ToolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton5.Image = My.Resources.Grid_swap
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripButton5.Text = "Inverte"
        Me.ToolStripButton5.ToolTipText = "Inverte"
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.AutoSize = False
        Me.ToolStripButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton6.Image = My.Resources.Grid_collapse
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripButton6.Text = "Agrega"
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.AutoSize = False
        Me.ToolStripButton7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton7.Image = My.Resources.Grid_expand
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripButton7.Text = "Expande"
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.AutoSize = False
        Me.ToolStripButton8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton8.Image = CType(resources.GetObject("ToolStripButton8.Image"), System.Drawing.Image)
        Me.ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripButton8.Text = "Percentual"
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.AutoSize = False
        Me.ToolStripButton9.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton9.Image = My.Resources.SortByFact_row
        Me.ToolStripButton9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripButton9.Text = "Ordenar Linha"
        '
        'ToolStripButton10
        '
        Me.ToolStripButton10.AutoSize = False
        Me.ToolStripButton10.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton10.Image = My.Resources.SortByFact_col
        Me.ToolStripButton10.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton10.Name = "ToolStripButton10"
        Me.ToolStripButton10.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripButton10.Text = "Ordenar Coluna"
        '
        'ToolStripButton11
        '
        Me.ToolStripButton11.AutoSize = False
        Me.ToolStripButton11.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton11.Image = My.Resources.Printer
        Me.ToolStripButton11.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton11.Name = "ToolStripButton11"
        Me.ToolStripButton11.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripButton11.Text = "Imprimir"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.AutoSize = False
        Me.ToolStripDropDownButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem119, Me.ToolStripMenuItem120, Me.ToolStripMenuItem121, Me.ToolStripMenuItem122, Me.ToolStripMenuItem123, Me.ToolStripMenuItem124, Me.ToolStripMenuItem125})
        Me.ToolStripDropDownButton1.Image = My.Resources.exportar
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripDropDownButton1.Text = "Exportar"
        '
        'ToolStripMenuItem119
        '
        Me.ToolStripMenuItem119.Image = My.Resources.exportar_html
        Me.ToolStripMenuItem119.Name = "ToolStripMenuItem119"
        Me.ToolStripMenuItem119.Size = New System.Drawing.Size(145, 22)
        Me.ToolStripMenuItem119.Text = "HTML"
        '
        'ToolStripMenuItem120
        '
        Me.ToolStripMenuItem120.Image = My.Resources.exportar_word
        Me.ToolStripMenuItem120.Name = "ToolStripMenuItem120"
        Me.ToolStripMenuItem120.Size = New System.Drawing.Size(145, 22)
        Me.ToolStripMenuItem120.Text = "Word"
        '
        'ToolStripMenuItem121
        '
        Me.ToolStripMenuItem121.Image = CType(resources.GetObject("ToolStripMenuItem121.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem121.Name = "ToolStripMenuItem121"
        Me.ToolStripMenuItem121.Size = New System.Drawing.Size(145, 22)
        Me.ToolStripMenuItem121.Text = "PDF"
        '
        'ToolStripMenuItem122
        '
        Me.ToolStripMenuItem122.Image = My.Resources.exportar_excel
        Me.ToolStripMenuItem122.Name = "ToolStripMenuItem122"
        Me.ToolStripMenuItem122.Size = New System.Drawing.Size(145, 22)
        Me.ToolStripMenuItem122.Text = "Excel"
        '
        'ToolStripMenuItem123
        '
        Me.ToolStripMenuItem123.Image = My.Resources.exportar_excel
        Me.ToolStripMenuItem123.Name = "ToolStripMenuItem123"
        Me.ToolStripMenuItem123.Size = New System.Drawing.Size(145, 22)
        Me.ToolStripMenuItem123.Text = "Excel-manual"
        '
        'ToolStripMenuItem124
        '
        Me.ToolStripMenuItem124.Image = My.Resources.exportar_excel
        Me.ToolStripMenuItem124.Name = "ToolStripMenuItem124"
        Me.ToolStripMenuItem124.Size = New System.Drawing.Size(145, 22)
        Me.ToolStripMenuItem124.Text = "CSV"
        '
        'ToolStripMenuItem125
        '
        Me.ToolStripMenuItem125.Image = CType(resources.GetObject("ToolStripMenuItem125.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem125.Name = "ToolStripMenuItem125"
        Me.ToolStripMenuItem125.Size = New System.Drawing.Size(145, 22)
        Me.ToolStripMenuItem125.Text = "Texto"
        '
        'ToolStripButton12
        '
        Me.ToolStripButton12.AutoSize = False
        Me.ToolStripButton12.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton12.Image = My.Resources.auto_analise_2
        Me.ToolStripButton12.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton12.Name = "ToolStripButton12"
        Me.ToolStripButton12.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripButton12.Text = "Análise de Tendência"
        '
        'ToolStripButton13
        '
        Me.ToolStripButton13.AutoSize = False
        Me.ToolStripButton13.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton13.Image = My.Resources.correlacionar
        Me.ToolStripButton13.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton13.Name = "ToolStripButton13"
        Me.ToolStripButton13.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripButton13.Text = "Correlação"
        '
        'ToolStripButton14
        '
        Me.ToolStripButton14.AutoSize = False
        Me.ToolStripButton14.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton14.Image = My.Resources.video1
        Me.ToolStripButton14.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton14.Name = "ToolStripButton14"
        Me.ToolStripButton14.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripButton14.Text = "Treeview Horizontal"
        Me.ToolStripButton14.ToolTipText = "Tutorial"
        '
        'ToolStripButton15
        '
        Me.ToolStripButton15.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton15.Image = CType(resources.GetObject("ToolStripButton15.Image"), System.Drawing.Image)
        Me.ToolStripButton15.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton15.Name = "ToolStripButton15"
        Me.ToolStripButton15.Size = New System.Drawing.Size(23, 40)
        Me.ToolStripButton15.Text = "Treeview Horizontal"
        Me.ToolStripButton15.ToolTipText = "TreeView Horizontal"
        '
        'ToolStripButton16
        '
        Me.ToolStripButton16.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton16.Image = CType(resources.GetObject("ToolStripButton16.Image"), System.Drawing.Image)
        Me.ToolStripButton16.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton16.Name = "ToolStripButton16"
        Me.ToolStripButton16.Size = New System.Drawing.Size(23, 40)
        Me.ToolStripButton16.Text = "Treeview Vertical"
        Me.ToolStripButton16.ToolTipText = "Treeview Vertical"
        '
        'ToolStripButton65
        '
        Me.ToolStripButton65.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton65.Image = CType(resources.GetObject("ToolStripButton65.Image"), System.Drawing.Image)
        Me.ToolStripButton65.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton65.Name = "ToolStripButton65"
        Me.ToolStripButton65.Size = New System.Drawing.Size(23, 40)
        Me.ToolStripButton65.Text = "ToolStripButton65"
        Me.ToolStripButton65.ToolTipText = "Ver em gráfico"
        '
        'ToolStripButton66
        '
        Me.ToolStripButton66.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton66.Image = CType(resources.GetObject("ToolStripButton66.Image"), System.Drawing.Image)
        Me.ToolStripButton66.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton66.Name = "ToolStripButton66"
        Me.ToolStripButton66.Size = New System.Drawing.Size(23, 20)
        Me.ToolStripButton66.Text = "Filtro e ranking de valores"
        Me.ToolStripButton66.Visible = False
        '
        'Pivot
        '
        Me.Pivot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pivot.Location = New System.Drawing.Point(0, 43)
        Me.Pivot.Name = "Pivot"
        Me.Pivot.Size = New System.Drawing.Size(1013, 510)
        Me.Pivot.TabIndex = 14
        '
        'frmBI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1013, 553)
        Me.Controls.Add(Me.Pivot)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "frmBI"
        Me.Text = "frmBI"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.Pivot, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton7 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton8 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton9 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton10 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton11 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripMenuItem119 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem120 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem121 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem122 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem123 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem124 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem125 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton12 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton13 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton14 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton15 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton16 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton65 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton66 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Pivot As DevExpress.XtraPivotGrid.PivotGridControl
End Class
