<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class form_seletor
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
        Me.SelecionarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListBoxcontrol1 = New System.Windows.Forms.ListBox()
        Me.ListBoxcontrol2 = New System.Windows.Forms.ListBox()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SairToolStripMenuItem, Me.SelecionarToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(428, 26)
        Me.MenuStrip1.TabIndex = 2
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'SairToolStripMenuItem
        '
        Me.SairToolStripMenuItem.Name = "SairToolStripMenuItem"
        Me.SairToolStripMenuItem.Size = New System.Drawing.Size(43, 22)
        Me.SairToolStripMenuItem.Text = "Sair"
        '
        'SelecionarToolStripMenuItem
        '
        Me.SelecionarToolStripMenuItem.Name = "SelecionarToolStripMenuItem"
        Me.SelecionarToolStripMenuItem.Size = New System.Drawing.Size(84, 22)
        Me.SelecionarToolStripMenuItem.Text = "Selecionar"
        '
        'ListBoxcontrol1
        '
        Me.ListBoxcontrol1.FormattingEnabled = True
        Me.ListBoxcontrol1.ItemHeight = 16
        Me.ListBoxcontrol1.Location = New System.Drawing.Point(25, 67)
        Me.ListBoxcontrol1.Name = "ListBoxcontrol1"
        Me.ListBoxcontrol1.Size = New System.Drawing.Size(370, 276)
        Me.ListBoxcontrol1.TabIndex = 3
        '
        'ListBoxcontrol2
        '
        Me.ListBoxcontrol2.FormattingEnabled = True
        Me.ListBoxcontrol2.ItemHeight = 16
        Me.ListBoxcontrol2.Location = New System.Drawing.Point(296, 29)
        Me.ListBoxcontrol2.Name = "ListBoxcontrol2"
        Me.ListBoxcontrol2.Size = New System.Drawing.Size(120, 84)
        Me.ListBoxcontrol2.TabIndex = 4
        Me.ListBoxcontrol2.Visible = False
        '
        'form_seletor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(428, 383)
        Me.Controls.Add(Me.ListBoxcontrol2)
        Me.Controls.Add(Me.ListBoxcontrol1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "form_seletor"
        Me.Text = "form_seletor"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents SairToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelecionarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListBoxcontrol1 As System.Windows.Forms.ListBox
    Friend WithEvents ListBoxcontrol2 As System.Windows.Forms.ListBox
End Class
