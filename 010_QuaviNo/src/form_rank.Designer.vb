<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class form_rank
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(form_rank))
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.cbText1 = New System.Windows.Forms.TextBox()
        Me.cbsortorder1 = New System.Windows.Forms.CheckBox()
        Me.cbCheckBox1 = New System.Windows.Forms.CheckBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.SairToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConfirmarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CancelarRankingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(12, 52)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(41, 13)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Numero:"
        '
        'cbText1
        '
        Me.cbText1.Location = New System.Drawing.Point(70, 49)
        Me.cbText1.Name = "cbText1"
        Me.cbText1.Size = New System.Drawing.Size(100, 20)
        Me.cbText1.TabIndex = 1
        '
        'cbsortorder1
        '
        Me.cbsortorder1.AutoSize = True
        Me.cbsortorder1.Location = New System.Drawing.Point(12, 83)
        Me.cbsortorder1.Name = "cbsortorder1"
        Me.cbsortorder1.Size = New System.Drawing.Size(116, 17)
        Me.cbsortorder1.TabIndex = 2
        Me.cbsortorder1.Text = "Ordem ascendente"
        Me.cbsortorder1.UseVisualStyleBackColor = True
        '
        'cbCheckBox1
        '
        Me.cbCheckBox1.AutoSize = True
        Me.cbCheckBox1.Location = New System.Drawing.Point(12, 116)
        Me.cbCheckBox1.Name = "cbCheckBox1"
        Me.cbCheckBox1.Size = New System.Drawing.Size(93, 17)
        Me.cbCheckBox1.TabIndex = 3
        Me.cbCheckBox1.Text = "Mostrar outros"
        Me.cbCheckBox1.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SairToolStripMenuItem, Me.ConfirmarToolStripMenuItem, Me.CancelarRankingToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(401, 24)
        Me.MenuStrip1.TabIndex = 4
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'SairToolStripMenuItem
        '
        Me.SairToolStripMenuItem.Image = CType(resources.GetObject("SairToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SairToolStripMenuItem.Name = "SairToolStripMenuItem"
        Me.SairToolStripMenuItem.Size = New System.Drawing.Size(54, 20)
        Me.SairToolStripMenuItem.Text = "Sair"
        '
        'ConfirmarToolStripMenuItem
        '
        Me.ConfirmarToolStripMenuItem.Name = "ConfirmarToolStripMenuItem"
        Me.ConfirmarToolStripMenuItem.Size = New System.Drawing.Size(73, 20)
        Me.ConfirmarToolStripMenuItem.Text = "Confirmar"
        '
        'CancelarRankingToolStripMenuItem
        '
        Me.CancelarRankingToolStripMenuItem.Name = "CancelarRankingToolStripMenuItem"
        Me.CancelarRankingToolStripMenuItem.Size = New System.Drawing.Size(111, 20)
        Me.CancelarRankingToolStripMenuItem.Text = "Cancelar Ranking"
        '
        'form_rank
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(401, 156)
        Me.Controls.Add(Me.cbCheckBox1)
        Me.Controls.Add(Me.cbsortorder1)
        Me.Controls.Add(Me.cbText1)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "form_rank"
        Me.Text = "Form14"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cbText1 As TextBox
    Friend WithEvents cbsortorder1 As CheckBox
    Friend WithEvents cbCheckBox1 As CheckBox
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents SairToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ConfirmarToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CancelarRankingToolStripMenuItem As ToolStripMenuItem
End Class
