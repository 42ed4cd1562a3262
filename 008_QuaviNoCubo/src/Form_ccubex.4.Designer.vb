Partial Class Form_ccubex
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStripMenuItem87 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem88 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem90 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem91 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem92 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem93 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem94 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem95 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem96 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem98 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem99 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem100 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem101 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem102 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem113 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem114 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem115 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem116 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem117 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem118 As ToolStripMenuItem
    Friend WithEvents dcube1b As AxCCubeX4.AxContourCubeX
    Friend WithEvents dcube1c As AxCCubeX4.AxContourCubeX
    Friend WithEvents dcube1 As AxCCubeX4.AxContourCubeX
    Friend WithEvents ToolStripButton69 As ToolStripButton
    Friend WithEvents ToolStripButton70 As ToolStripButton
    Friend WithEvents ToolStripButton71 As ToolStripButton
    Friend WithEvents ToolStripButton72 As ToolStripButton
    Friend WithEvents MenuStrip2 As MenuStrip
    Friend WithEvents ToolStripMenuItem158 As ToolStripMenuItem
    Friend WithEvents inverteToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AgregaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ExpandeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PercentualToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As ToolStripSeparator
    Friend WithEvents ImprimirToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FavoritosToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem165 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem166 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator18 As ToolStripSeparator
    Friend WithEvents OrdenarporLinhaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OrdenarporColunaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator19 As ToolStripSeparator
End Class
