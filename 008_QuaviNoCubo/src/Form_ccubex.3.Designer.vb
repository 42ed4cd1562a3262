Partial Class Form_ccubex
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStripMenuItem36 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem37 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem38 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem39 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem40 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem41 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem43 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem44 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem45 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem46 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem47 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem48 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem49 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem50 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem61 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem62 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem63 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem64 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem65 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem66 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem67 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem68 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem69 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem70 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem71 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem72 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem73 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem74 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem75 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem76 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem77 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem78 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem79 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem80 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem81 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem82 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem83 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem84 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem85 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem86 As ToolStripMenuItem
End Class
