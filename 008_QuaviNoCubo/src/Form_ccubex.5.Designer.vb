Partial Class Form_ccubex
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStripMenuItem169 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem170 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HTMLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WordToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PDFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExcelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExcelmanualToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CSVToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem179 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem180 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem181 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem182 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem184 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem185 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem186 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem187 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem188 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem189 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem190 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem192 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem193 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem194 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem195 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem196 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem197 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem198 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem199 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem200 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NovaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem202 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem51 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem52 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem53 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton7 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton8 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton9 As System.Windows.Forms.ToolStripButton
End Class
