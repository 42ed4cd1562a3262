<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class form_filtro
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.SairToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConfirmarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CancelarRankingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cbText1 = New System.Windows.Forms.TextBox()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.cbtext2 = New System.Windows.Forms.TextBox()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SairToolStripMenuItem, Me.ConfirmarToolStripMenuItem, Me.CancelarRankingToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(8, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(518, 28)
        Me.MenuStrip1.TabIndex = 5
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'SairToolStripMenuItem
        '
        Me.SairToolStripMenuItem.Image = My.Resources.sair1
        Me.SairToolStripMenuItem.Name = "SairToolStripMenuItem"
        Me.SairToolStripMenuItem.Size = New System.Drawing.Size(62, 24)
        Me.SairToolStripMenuItem.Text = "Sair"
        '
        'ConfirmarToolStripMenuItem
        '
        Me.ConfirmarToolStripMenuItem.Image = My.Resources.executar
        Me.ConfirmarToolStripMenuItem.Name = "ConfirmarToolStripMenuItem"
        Me.ConfirmarToolStripMenuItem.Size = New System.Drawing.Size(103, 24)
        Me.ConfirmarToolStripMenuItem.Text = "Confirmar"
        '
        'CancelarRankingToolStripMenuItem
        '
        Me.CancelarRankingToolStripMenuItem.Image = My.Resources.apagar
        Me.CancelarRankingToolStripMenuItem.Name = "CancelarRankingToolStripMenuItem"
        Me.CancelarRankingToolStripMenuItem.Size = New System.Drawing.Size(151, 24)
        Me.CancelarRankingToolStripMenuItem.Text = "Cancelar Ranking"
        '
        'cbText1
        '
        Me.cbText1.Location = New System.Drawing.Point(102, 53)
        Me.cbText1.Margin = New System.Windows.Forms.Padding(4)
        Me.cbText1.Name = "cbText1"
        Me.cbText1.Size = New System.Drawing.Size(132, 22)
        Me.cbText1.TabIndex = 7
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(13, 53)
        Me.LabelControl1.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(71, 16)
        Me.LabelControl1.TabIndex = 6
        Me.LabelControl1.Text = "Valor inicial:"
        '
        'cbtext2
        '
        Me.cbtext2.Location = New System.Drawing.Point(102, 83)
        Me.cbtext2.Margin = New System.Windows.Forms.Padding(4)
        Me.cbtext2.Name = "cbtext2"
        Me.cbtext2.Size = New System.Drawing.Size(132, 22)
        Me.cbtext2.TabIndex = 9
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(21, 83)
        Me.LabelControl2.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(63, 16)
        Me.LabelControl2.TabIndex = 8
        Me.LabelControl2.Text = "Valor final:"
        '
        'form_filtro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(518, 147)
        Me.Controls.Add(Me.cbtext2)
        Me.Controls.Add(Me.LabelControl2)
        Me.Controls.Add(Me.cbText1)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Name = "form_filtro"
        Me.Text = "form_filtro"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents SairToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ConfirmarToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CancelarRankingToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents cbText1 As TextBox
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cbtext2 As TextBox
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
End Class
