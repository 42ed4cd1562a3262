Partial Class Form_ccubex
    Inherits System.Windows.Forms.Form


    Friend WithEvents ToolStripMenuItem146 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem147 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem148 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem149 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem150 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem151 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem152 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem153 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem154 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem183 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem191 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem203 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem204 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem205 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem206 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AbasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem208 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents removerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sairtoolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem211 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem212 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents CriarScriptToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LimparTodosFiltrosToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LimparTodosFiltrosToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents LimparTodosFiltrosToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents LimparTodosFiltrosToolStripMenuItem3 As ToolStripMenuItem
    Friend WithEvents Save1 As SaveFileDialog
    Friend WithEvents ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem132 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem133 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem142 As ToolStripMenuItem
    Friend WithEvents LocalizarCampoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ValoresToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ValoresToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ValoresToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents ValoresToolStripMenuItem3 As ToolStripMenuItem
    Friend WithEvents ValoresToolStripMenuItem4 As ToolStripMenuItem
    Friend WithEvents ValoresToolStripMenuItem5 As ToolStripMenuItem
    Friend WithEvents ValoresToolStripMenuItem6 As ToolStripMenuItem
End Class
